''' <summary>
''' Splash form whose three properties pass straight through to its progress bar's maximum and value
''' and to its information label, so a caller can report loading steps while it shows; on load it
''' appends the application's product version to the system name label.
''' </summary>
Public Class frmSplashScreen

    Public Property MaxProgressValue() As Integer
        Get
            MaxProgressValue = prgLoading.Maximum
        End Get
        Set(ByVal value As Integer)
            prgLoading.Maximum = value
        End Set
    End Property
    Public Property CurrentProgressValue() As Integer
        Get
            CurrentProgressValue = prgLoading.Value
        End Get
        Set(ByVal value As Integer)
            ' The WinForms ProgressBar throws ArgumentOutOfRangeException for a value outside its
            ' Minimum to Maximum range, so set MaxProgressValue before advancing this.
            prgLoading.Value = value
        End Set
    End Property
    Public Property CurrentInformation() As String
        Get
            CurrentInformation = lblInformation.Text
        End Get
        Set(ByVal value As String)
            lblInformation.Text = value
        End Set
    End Property

    Private Sub frmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        'initialisation
        InitialiseForm()
        Exit Sub
ErrHandler:
        SBSErrorHandling("frmSplashScreen.vb", "frmSplashScreen_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    ''' <summary>
    ''' Runs once per form instance from the Load handler, so the version suffix is appended only
    ''' once.
    ''' </summary>
    Private Sub InitialiseForm()
        Dim intNumOfRow As Integer
        On Error GoTo ErrHandler

        ' append product version to the system name
        lblSystemName.Text = lblSystemName.Text & "(v" & Application.ProductVersion & ")"

        Exit Sub
ErrHandler:
        SBSErrorHandling("frmSplashScreen.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
End Class
