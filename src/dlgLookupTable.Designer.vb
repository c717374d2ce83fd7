Partial Class dlgLookupTable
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tbbRemove As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tlbLookupTable As System.Windows.Forms.ToolBar
    Friend WithEvents imlLookupTable As System.Windows.Forms.ImageList
    Friend WithEvents lstLookupTable As System.Windows.Forms.ListView
    Friend WithEvents lblLookupSection As System.Windows.Forms.Label
    Friend WithEvents cboLookupSection As System.Windows.Forms.ComboBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents tltLookupTable As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgLookupTable))
        Me.tlbLookupTable = New System.Windows.Forms.ToolBar()
        Me.tbbRemove = New System.Windows.Forms.ToolBarButton()
        Me.imlLookupTable = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lstLookupTable = New System.Windows.Forms.ListView()
        Me.lblLookupSection = New System.Windows.Forms.Label()
        Me.cboLookupSection = New System.Windows.Forms.ComboBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.tltLookupTable = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'tlbLookupTable
        '
        Me.tlbLookupTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlbLookupTable.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbRemove})
        Me.tlbLookupTable.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbLookupTable.DropDownArrows = True
        Me.tlbLookupTable.ImageList = Me.imlLookupTable
        Me.tlbLookupTable.Location = New System.Drawing.Point(0, 0)
        Me.tlbLookupTable.Name = "tlbLookupTable"
        Me.tlbLookupTable.ShowToolTips = True
        Me.tlbLookupTable.Size = New System.Drawing.Size(541, 30)
        Me.tlbLookupTable.TabIndex = 5
        '
        'tbbRemove
        '
        Me.tbbRemove.ImageIndex = 16
        Me.tbbRemove.Text = "Remove"
        '
        'imlLookupTable
        '
        Me.imlLookupTable.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlLookupTable.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlLookupTable.ImageStream = CType(resources.GetObject("imlLookupTable.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlLookupTable.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(448, 314)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 26)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'lstLookupTable
        '
        Me.lstLookupTable.FullRowSelect = True
        Me.lstLookupTable.GridLines = True
        Me.lstLookupTable.Location = New System.Drawing.Point(4, 59)
        Me.lstLookupTable.Name = "lstLookupTable"
        Me.lstLookupTable.Size = New System.Drawing.Size(532, 246)
        Me.lstLookupTable.TabIndex = 3
        Me.lstLookupTable.View = System.Windows.Forms.View.Details
        '
        'lblLookupSection
        '
        Me.lblLookupSection.Location = New System.Drawing.Point(4, 36)
        Me.lblLookupSection.Name = "lblLookupSection"
        Me.lblLookupSection.Size = New System.Drawing.Size(82, 15)
        Me.lblLookupSection.TabIndex = 6
        Me.lblLookupSection.Text = "Lookup Section"
        '
        'cboLookupSection
        '
        Me.cboLookupSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLookupSection.Items.AddRange(New Object() {"Countries", "Standard Lookup"})
        Me.cboLookupSection.Location = New System.Drawing.Point(94, 34)
        Me.cboLookupSection.Name = "cboLookupSection"
        Me.cboLookupSection.Size = New System.Drawing.Size(180, 21)
        Me.cboLookupSection.Sorted = True
        Me.cboLookupSection.TabIndex = 7
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(4, 311)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(422, 13)
        Me.lblInfo.TabIndex = 8
        '
        'tltLookupTable
        '
        Me.tltLookupTable.AutoPopDelay = 6000
        Me.tltLookupTable.InitialDelay = 500
        Me.tltLookupTable.ReshowDelay = 100
        '
        'dlgLookupTable
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(541, 348)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cboLookupSection)
        Me.Controls.Add(Me.lblLookupSection)
        Me.Controls.Add(Me.tlbLookupTable)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lstLookupTable)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLookupTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lookup Table"
        Me.ResumeLayout(False)

    End Sub

End Class
