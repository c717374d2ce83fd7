Partial Class dlgReportManager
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
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblReportID As System.Windows.Forms.Label
    Friend WithEvents txtReportID As System.Windows.Forms.TextBox
    Friend WithEvents lblReportDesc As System.Windows.Forms.Label
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents grpReport As System.Windows.Forms.GroupBox
    Friend WithEvents lstReportIDs As System.Windows.Forms.ListBox
    Friend WithEvents cmdAddReport As System.Windows.Forms.Button
    Friend WithEvents lblReportPath As System.Windows.Forms.Label
    Friend WithEvents cboModule As System.Windows.Forms.ComboBox
    Friend WithEvents lblModuleToAttach As System.Windows.Forms.Label
    Friend WithEvents dlgOpenReport As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtReportDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtReportPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemoveReport As System.Windows.Forms.Button
    Friend WithEvents tltReportManager As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgReportManager))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lblReportID = New System.Windows.Forms.Label
        Me.txtReportID = New System.Windows.Forms.TextBox
        Me.txtReportDesc = New System.Windows.Forms.TextBox
        Me.lblReportDesc = New System.Windows.Forms.Label
        Me.txtReportPath = New System.Windows.Forms.TextBox
        Me.lblReportPath = New System.Windows.Forms.Label
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.grpReport = New System.Windows.Forms.GroupBox
        Me.cmdRemoveReport = New System.Windows.Forms.Button
        Me.cmdAddReport = New System.Windows.Forms.Button
        Me.lstReportIDs = New System.Windows.Forms.ListBox
        Me.cboModule = New System.Windows.Forms.ComboBox
        Me.lblModuleToAttach = New System.Windows.Forms.Label
        Me.dlgOpenReport = New System.Windows.Forms.OpenFileDialog
        Me.tltReportManager = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpReport.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(402, 233)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 147
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType(0, System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(305, 233)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 146
        Me.cmdSave.Text = "&Save"
        '
        'lblReportID
        '
        Me.lblReportID.Location = New System.Drawing.Point(222, 11)
        Me.lblReportID.Name = "lblReportID"
        Me.lblReportID.Size = New System.Drawing.Size(55, 15)
        Me.lblReportID.TabIndex = 148
        Me.lblReportID.Text = "Report ID"
        '
        'txtReportID
        '
        Me.txtReportID.BackColor = System.Drawing.Color.White
        Me.txtReportID.Location = New System.Drawing.Point(222, 29)
        Me.txtReportID.Name = "txtReportID"
        Me.txtReportID.Size = New System.Drawing.Size(266, 21)
        Me.txtReportID.TabIndex = 149
        Me.txtReportID.Text = ""
        '
        'txtReportDesc
        '
        Me.txtReportDesc.Location = New System.Drawing.Point(222, 75)
        Me.txtReportDesc.Name = "txtReportDesc"
        Me.txtReportDesc.Size = New System.Drawing.Size(266, 21)
        Me.txtReportDesc.TabIndex = 151
        Me.txtReportDesc.Text = ""
        '
        'lblReportDesc
        '
        Me.lblReportDesc.Location = New System.Drawing.Point(222, 58)
        Me.lblReportDesc.Name = "lblReportDesc"
        Me.lblReportDesc.Size = New System.Drawing.Size(104, 15)
        Me.lblReportDesc.TabIndex = 150
        Me.lblReportDesc.Text = "Report Description"
        '
        'txtReportPath
        '
        Me.txtReportPath.BackColor = System.Drawing.Color.White
        Me.txtReportPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReportPath.Location = New System.Drawing.Point(222, 168)
        Me.txtReportPath.Name = "txtReportPath"
        Me.txtReportPath.ReadOnly = True
        Me.txtReportPath.Size = New System.Drawing.Size(266, 21)
        Me.txtReportPath.TabIndex = 153
        Me.txtReportPath.Text = ""
        '
        'lblReportPath
        '
        Me.lblReportPath.Location = New System.Drawing.Point(222, 152)
        Me.lblReportPath.Name = "lblReportPath"
        Me.lblReportPath.Size = New System.Drawing.Size(69, 15)
        Me.lblReportPath.TabIndex = 152
        Me.lblReportPath.Text = "Report Path"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(413, 194)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.TabIndex = 154
        Me.cmdBrowse.Text = "Browse"
        '
        'grpReport
        '
        Me.grpReport.Controls.Add(Me.cmdRemoveReport)
        Me.grpReport.Controls.Add(Me.cmdAddReport)
        Me.grpReport.Controls.Add(Me.lstReportIDs)
        Me.grpReport.Location = New System.Drawing.Point(6, 6)
        Me.grpReport.Name = "grpReport"
        Me.grpReport.Size = New System.Drawing.Size(207, 260)
        Me.grpReport.TabIndex = 155
        Me.grpReport.TabStop = False
        Me.grpReport.Text = "Report List"
        '
        'cmdRemoveReport
        '
        Me.cmdRemoveReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveReport.Image = CType(resources.GetObject("cmdRemoveReport.Image"), System.Drawing.Image)
        Me.cmdRemoveReport.Location = New System.Drawing.Point(161, 60)
        Me.cmdRemoveReport.Name = "cmdRemoveReport"
        Me.cmdRemoveReport.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveReport.TabIndex = 59
        '
        'cmdAddReport
        '
        Me.cmdAddReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddReport.Image = CType(resources.GetObject("cmdAddReport.Image"), System.Drawing.Image)
        Me.cmdAddReport.Location = New System.Drawing.Point(161, 16)
        Me.cmdAddReport.Name = "cmdAddReport"
        Me.cmdAddReport.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddReport.TabIndex = 58
        '
        'lstReportIDs
        '
        Me.lstReportIDs.Location = New System.Drawing.Point(6, 16)
        Me.lstReportIDs.Name = "lstReportIDs"
        Me.lstReportIDs.Size = New System.Drawing.Size(147, 238)
        Me.lstReportIDs.Sorted = True
        Me.lstReportIDs.TabIndex = 3
        '
        'cboModule
        '
        Me.cboModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModule.Location = New System.Drawing.Point(222, 121)
        Me.cboModule.Name = "cboModule"
        Me.cboModule.Size = New System.Drawing.Size(266, 21)
        Me.cboModule.Sorted = True
        Me.cboModule.TabIndex = 156
        '
        'lblModuleToAttach
        '
        Me.lblModuleToAttach.Location = New System.Drawing.Point(222, 105)
        Me.lblModuleToAttach.Name = "lblModuleToAttach"
        Me.lblModuleToAttach.Size = New System.Drawing.Size(104, 15)
        Me.lblModuleToAttach.TabIndex = 157
        Me.lblModuleToAttach.Text = "Attached to Module"
        '
        'tltReportManager
        '
        Me.tltReportManager.AutoPopDelay = 6000
        Me.tltReportManager.InitialDelay = 500
        Me.tltReportManager.ReshowDelay = 100
        '
        'dlgReportManager
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(494, 272)
        Me.Controls.Add(Me.lblModuleToAttach)
        Me.Controls.Add(Me.cboModule)
        Me.Controls.Add(Me.grpReport)
        Me.Controls.Add(Me.cmdBrowse)
        Me.Controls.Add(Me.txtReportPath)
        Me.Controls.Add(Me.lblReportPath)
        Me.Controls.Add(Me.txtReportDesc)
        Me.Controls.Add(Me.lblReportDesc)
        Me.Controls.Add(Me.txtReportID)
        Me.Controls.Add(Me.lblReportID)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgReportManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report Manager"
        Me.grpReport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
