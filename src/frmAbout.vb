''' <summary>
''' About dialog that shows the running application's product version once loaded and opens the link
''' label's text through the shell when clicked; each handler sends any runtime error to
''' SBSErrorHandling with its file and method name rather than raising it.
''' </summary>
Public Class frmAbout

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        InitialiseForm()

        Exit Sub

ErrorHandler:

        SBSErrorHandling("frmAbout.vb", "frmAbout_Load", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lblOBTELINComp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblOBTELINComp.LinkClicked

        On Error GoTo ErrorHandler

        ' The label's displayed text itself is the target passed to the shell, so editing that
        ' text changes what opens.
        Process.Start(lblOBTELINComp.Text)

        Exit Sub

ErrorHandler:

        SBSErrorHandling("frmAbout.vb", "lblOBTELINComp_LinkClicked", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub InitialiseForm()

        On Error GoTo ErrorHandler

        lblVersion.Text = "v" & Application.ProductVersion

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmAbout.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
End Class
