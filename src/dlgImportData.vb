''' <summary>
''' Empty form. InitializeComponent sets only its title and component container.
''' </summary>
Public Class dlgImportData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

End Class
