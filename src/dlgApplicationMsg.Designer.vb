<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgApplicationMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblAppMsg As System.Windows.Forms.Label
    Friend WithEvents prgAppMsgPBar As System.Windows.Forms.ProgressBar

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblAppMsg = New System.Windows.Forms.Label()
        Me.prgAppMsgPBar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblAppMsg
        '
        Me.lblAppMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblAppMsg.Location = New System.Drawing.Point(4, 4)
        Me.lblAppMsg.Name = "lblAppMsg"
        Me.lblAppMsg.Size = New System.Drawing.Size(349, 51)
        Me.lblAppMsg.TabIndex = 0
        '
        'prgAppMsgPBar
        '
        Me.prgAppMsgPBar.Location = New System.Drawing.Point(2, 57)
        Me.prgAppMsgPBar.Name = "prgAppMsgPBar"
        Me.prgAppMsgPBar.Size = New System.Drawing.Size(355, 20)
        Me.prgAppMsgPBar.TabIndex = 1
        '
        'dlgApplicationMsg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(359, 80)
        Me.Controls.Add(Me.prgAppMsgPBar)
        Me.Controls.Add(Me.lblAppMsg)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgApplicationMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

End Class
