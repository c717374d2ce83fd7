Partial Class dlgTableView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lstDisplay As System.Windows.Forms.ListView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents imlTableView As System.Windows.Forms.ImageList
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents tltTableView As System.Windows.Forms.ToolTip

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgTableView))
        Me.lstDisplay = New System.Windows.Forms.ListView
        Me.cmdClose = New System.Windows.Forms.Button
        Me.imlTableView = New System.Windows.Forms.ImageList(Me.components)
        Me.lblInfo = New System.Windows.Forms.Label
        Me.tltTableView = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lstDisplay
        '
        Me.lstDisplay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDisplay.FullRowSelect = True
        Me.lstDisplay.GridLines = True
        Me.lstDisplay.Location = New System.Drawing.Point(3, 3)
        Me.lstDisplay.MultiSelect = False
        Me.lstDisplay.Name = "lstDisplay"
        Me.lstDisplay.Size = New System.Drawing.Size(538, 279)
        Me.lstDisplay.TabIndex = 0
        Me.lstDisplay.View = System.Windows.Forms.View.Details
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(454, 287)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 26)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        '
        'imlTableView
        '
        Me.imlTableView.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlTableView.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlTableView.ImageStream = CType(resources.GetObject("imlTableView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTableView.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.Location = New System.Drawing.Point(3, 286)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(422, 13)
        Me.lblInfo.TabIndex = 9
        '
        'tltTableView
        '
        Me.tltTableView.AutoPopDelay = 6000
        Me.tltTableView.InitialDelay = 500
        Me.tltTableView.ReshowDelay = 100
        '
        'dlgTableView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(545, 321)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstDisplay)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "dlgTableView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

End Class
