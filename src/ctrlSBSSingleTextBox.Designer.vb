<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlSBSSingleTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtSingleBox As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtSingleBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtSingleBox
        '
        Me.txtSingleBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtSingleBox.Location = New System.Drawing.Point(4, 2)
        Me.txtSingleBox.Name = "txtSingleBox"
        Me.txtSingleBox.Size = New System.Drawing.Size(123, 20)
        Me.txtSingleBox.TabIndex = 0
        Me.txtSingleBox.Text = ""
        '
        'ctrlSBSSingleTextBox
        '
        Me.Controls.Add(Me.txtSingleBox)
        Me.Name = "ctrlSBSSingleTextBox"
        Me.Size = New System.Drawing.Size(129, 25)
        Me.ResumeLayout(False)

    End Sub

End Class
