Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStandardEntryForm
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents tbbNewRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSaveRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbDeleteRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbUnlockRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavFirst As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavPrevious As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavLast As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents staStandardForm As System.Windows.Forms.StatusBar
    Friend WithEvents lblRecordNumber As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStandardEntryForm As System.Windows.Forms.MainMenu
    Friend WithEvents tlbStandardEntryForm As System.Windows.Forms.ToolBar
    Friend WithEvents imlStandardEntryForm As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStandardEntryForm))
        Me.staStandardForm = New System.Windows.Forms.StatusBar
        Me.mnuStandardEntryForm = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem
        Me.mnuDeleteRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuBrowse = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.tlbStandardEntryForm = New System.Windows.Forms.ToolBar
        Me.tbbNewRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbSaveRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbDeleteRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator1 = New System.Windows.Forms.ToolBarButton
        Me.tbbUnlockRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator2 = New System.Windows.Forms.ToolBarButton
        Me.tbbNavFirst = New System.Windows.Forms.ToolBarButton
        Me.tbbNavPrevious = New System.Windows.Forms.ToolBarButton
        Me.tbbNavNext = New System.Windows.Forms.ToolBarButton
        Me.tbbNavLast = New System.Windows.Forms.ToolBarButton
        Me.tbbRefresh = New System.Windows.Forms.ToolBarButton
        Me.imlStandardEntryForm = New System.Windows.Forms.ImageList(Me.components)
        Me.lblRecordNumber = New System.Windows.Forms.Label
        Me.lbTimeLastModified = New System.Windows.Forms.Label
        Me.txtTimeModified = New System.Windows.Forms.TextBox
        Me.lblModifiedBy = New System.Windows.Forms.Label
        Me.txtModifiedBy = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'staStandardForm
        '
        Me.staStandardForm.Location = New System.Drawing.Point(0, 577)
        Me.staStandardForm.Name = "staStandardForm"
        Me.staStandardForm.Size = New System.Drawing.Size(777, 25)
        Me.staStandardForm.TabIndex = 0
        '
        'mnuStandardEntryForm
        '
        Me.mnuStandardEntryForm.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewRecord, Me.mnuSaveRecord, Me.mnuDeleteRecord, Me.mnuSeparator11, Me.mnuUnlockRecord, Me.mnuSeparator12, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNewRecord
        '
        Me.mnuNewRecord.Index = 0
        Me.mnuNewRecord.Text = "&New Record"
        '
        'mnuSaveRecord
        '
        Me.mnuSaveRecord.Index = 1
        Me.mnuSaveRecord.Text = "&Save Record"
        '
        'mnuDeleteRecord
        '
        Me.mnuDeleteRecord.Index = 2
        Me.mnuDeleteRecord.Text = "&Delete Record"
        '
        'mnuSeparator11
        '
        Me.mnuSeparator11.Index = 3
        Me.mnuSeparator11.Text = "-"
        '
        'mnuUnlockRecord
        '
        Me.mnuUnlockRecord.Index = 4
        Me.mnuUnlockRecord.Text = "&Unlock Record"
        '
        'mnuSeparator12
        '
        Me.mnuSeparator12.Index = 5
        Me.mnuSeparator12.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 6
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuBrowse
        '
        Me.mnuBrowse.Index = 2
        Me.mnuBrowse.Text = "&Browse"
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 3
        Me.mnuSearch.Text = "&Search"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.Text = "&Help"
        '
        'tlbStandardEntryForm
        '
        Me.tlbStandardEntryForm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbStandardEntryForm.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh})
        Me.tlbStandardEntryForm.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbStandardEntryForm.DropDownArrows = True
        Me.tlbStandardEntryForm.ImageList = Me.imlStandardEntryForm
        Me.tlbStandardEntryForm.Location = New System.Drawing.Point(0, 0)
        Me.tlbStandardEntryForm.Name = "tlbStandardEntryForm"
        Me.tlbStandardEntryForm.ShowToolTips = True
        Me.tlbStandardEntryForm.Size = New System.Drawing.Size(777, 30)
        Me.tlbStandardEntryForm.TabIndex = 12
        Me.tlbStandardEntryForm.Wrappable = False
        '
        'tbbNewRecord
        '
        Me.tbbNewRecord.ImageIndex = 0
        Me.tbbNewRecord.Text = "NEW"
        Me.tbbNewRecord.ToolTipText = "Create new record"
        '
        'tbbSaveRecord
        '
        Me.tbbSaveRecord.ImageIndex = 1
        Me.tbbSaveRecord.Text = "SAVE"
        Me.tbbSaveRecord.ToolTipText = "Save current record"
        '
        'tbbDeleteRecord
        '
        Me.tbbDeleteRecord.ImageIndex = 4
        Me.tbbDeleteRecord.ToolTipText = "Delete current record"
        '
        'tbbSeparator1
        '
        Me.tbbSeparator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbUnlockRecord
        '
        Me.tbbUnlockRecord.ImageIndex = 3
        Me.tbbUnlockRecord.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.tbbUnlockRecord.Text = "UNLOCK"
        Me.tbbUnlockRecord.ToolTipText = "Unlock current record so it can be edited"
        '
        'tbbSeparator2
        '
        Me.tbbSeparator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbNavFirst
        '
        Me.tbbNavFirst.ImageIndex = 9
        Me.tbbNavFirst.Text = "NAV_FIRST"
        Me.tbbNavFirst.ToolTipText = "Navigate to the first record"
        '
        'tbbNavPrevious
        '
        Me.tbbNavPrevious.ImageIndex = 11
        Me.tbbNavPrevious.Text = "NAV_PREVIOUS"
        Me.tbbNavPrevious.ToolTipText = "Navigate to the previous record"
        '
        'tbbNavNext
        '
        Me.tbbNavNext.ImageIndex = 12
        Me.tbbNavNext.Text = "NAV_NEXT"
        Me.tbbNavNext.ToolTipText = "Navigate to the Next Record"
        '
        'tbbNavLast
        '
        Me.tbbNavLast.ImageIndex = 10
        Me.tbbNavLast.Text = "NAV_LAST"
        Me.tbbNavLast.ToolTipText = "Navigate to the last record"
        '
        'tbbRefresh
        '
        Me.tbbRefresh.ImageIndex = 8
        Me.tbbRefresh.Text = "REFRESH"
        Me.tbbRefresh.ToolTipText = "Refresh current record"
        '
        'imlStandardEntryForm
        '
        Me.imlStandardEntryForm.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlStandardEntryForm.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlStandardEntryForm.ImageStream = CType(resources.GetObject("imlStandardEntryForm.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlStandardEntryForm.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblRecordNumber
        '
        Me.lblRecordNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecordNumber.Location = New System.Drawing.Point(611, 9)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(158, 14)
        Me.lblRecordNumber.TabIndex = 52
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTimeLastModified.Location = New System.Drawing.Point(244, 545)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(127, 13)
        Me.lbTimeLastModified.TabIndex = 58
        Me.lbTimeLastModified.Text = "Date/Time Last Modified"
        '
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTimeModified.Location = New System.Drawing.Point(374, 541)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 20)
        Me.txtTimeModified.TabIndex = 57
        Me.txtTimeModified.Text = ""
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedBy.Location = New System.Drawing.Point(9, 545)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 56
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtModifiedBy.Location = New System.Drawing.Point(103, 541)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 20)
        Me.txtModifiedBy.TabIndex = 55
        Me.txtModifiedBy.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlStandardEntryForm
        Me.cmdCancel.Location = New System.Drawing.Point(682, 537)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 54
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlStandardEntryForm
        Me.cmdSave.Location = New System.Drawing.Point(584, 537)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 53
        Me.cmdSave.Text = "&Save"
        '
        'frmStandardEntryForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(777, 602)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.tlbStandardEntryForm)
        Me.Controls.Add(Me.staStandardForm)
        Me.Menu = Me.mnuStandardEntryForm
        Me.Name = "frmStandardEntryForm"
        Me.Text = "frmStandardEntryForm"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
