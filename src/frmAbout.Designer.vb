<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblSBS As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblOBTELINComp As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSBS = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblOBTELINComp = New System.Windows.Forms.LinkLabel
        Me.lblCreatedBy = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblSBS
        '
        Me.lblSBS.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSBS.Location = New System.Drawing.Point(7, 5)
        Me.lblSBS.Name = "lblSBS"
        Me.lblSBS.Size = New System.Drawing.Size(375, 23)
        Me.lblSBS.TabIndex = 0
        Me.lblSBS.Text = "Small Business System - Australian version"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(7, 32)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(375, 23)
        Me.lblVersion.TabIndex = 1
        '
        'lblOBTELINComp
        '
        Me.lblOBTELINComp.Location = New System.Drawing.Point(5, 121)
        Me.lblOBTELINComp.Name = "lblOBTELINComp"
        Me.lblOBTELINComp.Size = New System.Drawing.Size(177, 17)
        Me.lblOBTELINComp.TabIndex = 2
        Me.lblOBTELINComp.TabStop = True
        Me.lblOBTELINComp.Text = "http://www.obtelin.example"
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreatedBy.Location = New System.Drawing.Point(5, 102)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(375, 16)
        Me.lblCreatedBy.TabIndex = 3
        Me.lblCreatedBy.Text = "I-CAT Computing"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(387, 143)
        Me.Controls.Add(Me.lblCreatedBy)
        Me.Controls.Add(Me.lblOBTELINComp)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblSBS)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Small Business System - Australian version"
        Me.ResumeLayout(False)

    End Sub

End Class
