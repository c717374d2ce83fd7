Partial Class frmCRMCompany
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCRMCompany))
        Me.txtCompanyID = New System.Windows.Forms.TextBox
        Me.lblCompanyID = New System.Windows.Forms.Label
        Me.imlCompany = New System.Windows.Forms.ImageList(Me.components)
        Me.staCustCompany = New System.Windows.Forms.StatusBar
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.mnuCustCompany = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem
        Me.mnuImportExport = New System.Windows.Forms.MenuItem
        Me.mnuImportData = New System.Windows.Forms.MenuItem
        Me.mnuExportData = New System.Windows.Forms.MenuItem
        Me.mnuSeparator13 = New System.Windows.Forms.MenuItem
        Me.mnuPageSetup = New System.Windows.Forms.MenuItem
        Me.mnuPageSettings = New System.Windows.Forms.MenuItem
        Me.mnuSeparator121 = New System.Windows.Forms.MenuItem
        Me.mnuPrintAsText = New System.Windows.Forms.MenuItem
        Me.mnuPrintAsForm = New System.Windows.Forms.MenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.mnuSeparator14 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuUndo = New System.Windows.Forms.MenuItem
        Me.mnuRedo = New System.Windows.Forms.MenuItem
        Me.mnuSeparator21 = New System.Windows.Forms.MenuItem
        Me.mnuCut = New System.Windows.Forms.MenuItem
        Me.mnuCopy = New System.Windows.Forms.MenuItem
        Me.mnuPaste = New System.Windows.Forms.MenuItem
        Me.mnuSeparator22 = New System.Windows.Forms.MenuItem
        Me.mnuDeleteRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator23 = New System.Windows.Forms.MenuItem
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem
        Me.mnuSeparator24 = New System.Windows.Forms.MenuItem
        Me.mnuFindRecord = New System.Windows.Forms.MenuItem
        Me.mnuGoTo = New System.Windows.Forms.MenuItem
        Me.mnuBrowse = New System.Windows.Forms.MenuItem
        Me.mnuNavFirst = New System.Windows.Forms.MenuItem
        Me.mnuNavPrevious = New System.Windows.Forms.MenuItem
        Me.mnuNavNext = New System.Windows.Forms.MenuItem
        Me.mnuNavLast = New System.Windows.Forms.MenuItem
        Me.mnuSeparator31 = New System.Windows.Forms.MenuItem
        Me.mnuTableView = New System.Windows.Forms.MenuItem
        Me.mnuSeparator32 = New System.Windows.Forms.MenuItem
        Me.mnuLoadAllRecord = New System.Windows.Forms.MenuItem
        Me.mnuRefreshRecord = New System.Windows.Forms.MenuItem
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.mnuEasySearch = New System.Windows.Forms.MenuItem
        Me.mnuAdvancedSearch = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.lblDateCreated = New System.Windows.Forms.Label
        Me.txtDateCreated = New System.Windows.Forms.TextBox
        Me.lblCompanyName = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.tlbCustCompany = New System.Windows.Forms.ToolBar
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
        Me.tbbSeparator3 = New System.Windows.Forms.ToolBarButton
        Me.tbbSearch = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator4 = New System.Windows.Forms.ToolBarButton
        Me.tbbCalcShortcut = New System.Windows.Forms.ToolBarButton
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.lblSuburb = New System.Windows.Forms.Label
        Me.cboSuburb = New System.Windows.Forms.ComboBox
        Me.cboState = New System.Windows.Forms.ComboBox
        Me.lblState = New System.Windows.Forms.Label
        Me.lblRegOffice = New System.Windows.Forms.Label
        Me.cboCountry = New System.Windows.Forms.ComboBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.lblPhNumber1 = New System.Windows.Forms.Label
        Me.txtPhNumber1 = New System.Windows.Forms.TextBox
        Me.lblPhNumber2 = New System.Windows.Forms.Label
        Me.txtPhNumber2 = New System.Windows.Forms.TextBox
        Me.lblFaxNumber = New System.Windows.Forms.Label
        Me.txtFaxNumber = New System.Windows.Forms.TextBox
        Me.lblWebPage = New System.Windows.Forms.Label
        Me.txtWebPage = New System.Windows.Forms.TextBox
        Me.lblEMail = New System.Windows.Forms.Label
        Me.txtEMail = New System.Windows.Forms.TextBox
        Me.lblGroupTag = New System.Windows.Forms.Label
        Me.cmdViewPage = New System.Windows.Forms.Button
        Me.cmdSend = New System.Windows.Forms.Button
        Me.lblModifiedBy = New System.Windows.Forms.Label
        Me.txtModifiedBy = New System.Windows.Forms.TextBox
        Me.lbTimeLastModified = New System.Windows.Forms.Label
        Me.txtTimeModified = New System.Windows.Forms.TextBox
        Me.cboRegOffice = New System.Windows.Forms.ComboBox
        Me.cboGroupTag = New System.Windows.Forms.ComboBox
        Me.lblPostCode = New System.Windows.Forms.Label
        Me.txtPostCode = New System.Windows.Forms.TextBox
        Me.lblRecordNumber = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.cboCity = New System.Windows.Forms.ComboBox
        Me.cboCompanyType = New System.Windows.Forms.ComboBox
        Me.lblCompanyType = New System.Windows.Forms.Label
        Me.lblABNACNNo = New System.Windows.Forms.Label
        Me.txtABNACNNo = New System.Windows.Forms.TextBox
        Me.tltCRMCompany = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdRemoveContact = New System.Windows.Forms.Button
        Me.cmdAddContact = New System.Windows.Forms.Button
        Me.lstContacts = New System.Windows.Forms.ListView
        Me.clmFirstName = New System.Windows.Forms.ColumnHeader
        Me.clmLastName = New System.Windows.Forms.ColumnHeader
        Me.clmPosition = New System.Windows.Forms.ColumnHeader
        Me.clmAddress1 = New System.Windows.Forms.ColumnHeader
        Me.clmCity = New System.Windows.Forms.ColumnHeader
        Me.clmWorkNo = New System.Windows.Forms.ColumnHeader
        Me.clmMobileNo = New System.Windows.Forms.ColumnHeader
        Me.clmFaxNo = New System.Windows.Forms.ColumnHeader
        Me.clmEmail = New System.Windows.Forms.ColumnHeader
        Me.clmGrouping = New System.Windows.Forms.ColumnHeader
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.txtTotalSale = New System.Windows.Forms.TextBox
        Me.cboPayTerms = New System.Windows.Forms.ComboBox
        Me.lblPayTerms = New System.Windows.Forms.Label
        Me.lblDays = New System.Windows.Forms.Label
        Me.prnCRMCompany = New System.Windows.Forms.PrintDialog
        Me.psdCRMCompany = New System.Windows.Forms.PageSetupDialog
        Me.ppdCRMCompany = New System.Windows.Forms.PrintPreviewDialog
        Me.tabCRMCompany = New System.Windows.Forms.TabControl
        Me.tabContacts = New System.Windows.Forms.TabPage
        Me.grpContacts = New System.Windows.Forms.GroupBox
        Me.tabHistory = New System.Windows.Forms.TabPage
        Me.cmdRemoveCompHist = New System.Windows.Forms.Button
        Me.cmdAddCompHist = New System.Windows.Forms.Button
        Me.lvwCRMCompHistory = New System.Windows.Forms.ListView
        Me.clmHistoryText = New System.Windows.Forms.ColumnHeader
        Me.clmContactHistModifyDate = New System.Windows.Forms.ColumnHeader
        Me.clmContactModifiedBy = New System.Windows.Forms.ColumnHeader
        Me.clmContactHistCreationDate = New System.Windows.Forms.ColumnHeader
        Me.clmContactHistCreatedBy = New System.Windows.Forms.ColumnHeader
        Me.tabOpportunites = New System.Windows.Forms.TabPage
        Me.lvwOpportunities = New System.Windows.Forms.ListView
        Me.clmOppTopic = New System.Windows.Forms.ColumnHeader
        Me.clmSummary = New System.Windows.Forms.ColumnHeader
        Me.clmContactName = New System.Windows.Forms.ColumnHeader
        Me.clmFollowUpDate = New System.Windows.Forms.ColumnHeader
        Me.clmImportance = New System.Windows.Forms.ColumnHeader
        Me.clmCreationDate = New System.Windows.Forms.ColumnHeader
        Me.clmCreatedBy = New System.Windows.Forms.ColumnHeader
        Me.cmdRemoveOpp = New System.Windows.Forms.Button
        Me.cmdAddOpp = New System.Windows.Forms.Button
        Me.tabDocuments = New System.Windows.Forms.TabPage
        Me.cmdModifyDocument = New System.Windows.Forms.Button
        Me.cmdRemoveDocs = New System.Windows.Forms.Button
        Me.cmdAddDocs = New System.Windows.Forms.Button
        Me.lvwDocuments = New System.Windows.Forms.ListView
        Me.clmContactDocType = New System.Windows.Forms.ColumnHeader
        Me.clmContactDocName = New System.Windows.Forms.ColumnHeader
        Me.clmContactDocPath = New System.Windows.Forms.ColumnHeader
        Me.clmContacDocRemarks = New System.Windows.Forms.ColumnHeader
        Me.clmCDocCreatedBy = New System.Windows.Forms.ColumnHeader
        Me.clmCDocCreationDate = New System.Windows.Forms.ColumnHeader
        Me.clmCDocModifiedBy = New System.Windows.Forms.ColumnHeader
        Me.clmCDocModifiedDate = New System.Windows.Forms.ColumnHeader
        Me.tabExtraInfo = New System.Windows.Forms.TabPage
        Me.lvwCompXtraInfo = New System.Windows.Forms.ListView
        Me.clmPXFieldName = New System.Windows.Forms.ColumnHeader
        Me.clmPxFieldValue = New System.Windows.Forms.ColumnHeader
        Me.cmdRemoveXtraInfo = New System.Windows.Forms.Button
        Me.cmdAddXtraInfo = New System.Windows.Forms.Button
        Me.lblTotalSale = New System.Windows.Forms.Label
        Me.tabRemarks = New System.Windows.Forms.TabPage
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCRMCompany.SuspendLayout()
        Me.tabContacts.SuspendLayout()
        Me.grpContacts.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabOpportunites.SuspendLayout()
        Me.tabDocuments.SuspendLayout()
        Me.tabExtraInfo.SuspendLayout()
        Me.tabRemarks.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCompanyID
        '
        Me.txtCompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompanyID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyID.Location = New System.Drawing.Point(96, 40)
        Me.txtCompanyID.Name = "txtCompanyID"
        Me.txtCompanyID.ReadOnly = True
        Me.txtCompanyID.Size = New System.Drawing.Size(139, 21)
        Me.txtCompanyID.TabIndex = 0
        Me.txtCompanyID.Tag = "COMPANY_ID,STRING"
        Me.txtCompanyID.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtCompanyID, "System assigned company ID")
        '
        'lblCompanyID
        '
        Me.lblCompanyID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyID.Location = New System.Drawing.Point(10, 44)
        Me.lblCompanyID.Name = "lblCompanyID"
        Me.lblCompanyID.Size = New System.Drawing.Size(68, 13)
        Me.lblCompanyID.TabIndex = 19
        Me.lblCompanyID.Text = "Client ID"
        '
        'imlCompany
        '
        Me.imlCompany.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlCompany.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlCompany.ImageStream = CType(resources.GetObject("imlCompany.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlCompany.TransparentColor = System.Drawing.Color.Transparent
        '
        'staCustCompany
        '
        Me.staCustCompany.Location = New System.Drawing.Point(0, 574)
        Me.staCustCompany.Name = "staCustCompany"
        Me.staCustCompany.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staCustCompany.ShowPanels = True
        Me.staCustCompany.Size = New System.Drawing.Size(775, 26)
        Me.staCustCompany.TabIndex = 4
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "CRM Module"
        Me.pnlInformation.Width = 759
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlCompany
        Me.cmdSave.Location = New System.Drawing.Point(583, 533)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 19
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlCompany
        Me.cmdCancel.Location = New System.Drawing.Point(681, 533)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 20
        Me.cmdCancel.Text = "&Cancel"
        '
        'mnuCustCompany
        '
        Me.mnuCustCompany.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewRecord, Me.mnuSaveRecord, Me.mnuSeparator11, Me.mnuUnlockRecord, Me.mnuSeparator12, Me.mnuImportExport, Me.mnuSeparator13, Me.mnuPageSetup, Me.mnuPrintPreview, Me.mnuPrint, Me.mnuSeparator14, Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuNewRecord
        '
        Me.mnuNewRecord.Index = 0
        Me.mnuNewRecord.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNewRecord.Text = "&New Record"
        '
        'mnuSaveRecord
        '
        Me.mnuSaveRecord.Index = 1
        Me.mnuSaveRecord.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSaveRecord.Text = "&Save Record"
        '
        'mnuSeparator11
        '
        Me.mnuSeparator11.Index = 2
        Me.mnuSeparator11.Text = "-"
        '
        'mnuUnlockRecord
        '
        Me.mnuUnlockRecord.Index = 3
        Me.mnuUnlockRecord.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuUnlockRecord.Text = "&Unlock Record"
        '
        'mnuSeparator12
        '
        Me.mnuSeparator12.Index = 4
        Me.mnuSeparator12.Text = "-"
        '
        'mnuImportExport
        '
        Me.mnuImportExport.Index = 5
        Me.mnuImportExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuImportData, Me.mnuExportData})
        Me.mnuImportExport.Text = "Impor&t && Export"
        '
        'mnuImportData
        '
        Me.mnuImportData.Index = 0
        Me.mnuImportData.Text = "Import Data"
        '
        'mnuExportData
        '
        Me.mnuExportData.Index = 1
        Me.mnuExportData.Text = "Export Data"
        '
        'mnuSeparator13
        '
        Me.mnuSeparator13.Index = 6
        Me.mnuSeparator13.Text = "-"
        '
        'mnuPageSetup
        '
        Me.mnuPageSetup.Index = 7
        Me.mnuPageSetup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPageSettings, Me.mnuSeparator121, Me.mnuPrintAsText, Me.mnuPrintAsForm})
        Me.mnuPageSetup.Text = "Page Set&up"
        '
        'mnuPageSettings
        '
        Me.mnuPageSettings.Index = 0
        Me.mnuPageSettings.Text = "Page Settings"
        '
        'mnuSeparator121
        '
        Me.mnuSeparator121.Index = 1
        Me.mnuSeparator121.Text = "-"
        '
        'mnuPrintAsText
        '
        Me.mnuPrintAsText.Index = 2
        Me.mnuPrintAsText.Text = "Print as Text"
        '
        'mnuPrintAsForm
        '
        Me.mnuPrintAsForm.Checked = True
        Me.mnuPrintAsForm.Index = 3
        Me.mnuPrintAsForm.Text = "Print as Form"
        '
        'mnuPrintPreview
        '
        Me.mnuPrintPreview.Index = 8
        Me.mnuPrintPreview.Text = "Print Pre&view"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 9
        Me.mnuPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPrint.Text = "&Print"
        '
        'mnuSeparator14
        '
        Me.mnuSeparator14.Index = 10
        Me.mnuSeparator14.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 11
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndo, Me.mnuRedo, Me.mnuSeparator21, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSeparator22, Me.mnuDeleteRecord, Me.mnuSeparator23, Me.mnuSelectAll, Me.mnuSeparator24, Me.mnuFindRecord, Me.mnuGoTo})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuUndo
        '
        Me.mnuUndo.Index = 0
        Me.mnuUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuUndo.Text = "&Undo"
        '
        'mnuRedo
        '
        Me.mnuRedo.Index = 1
        Me.mnuRedo.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.mnuRedo.Text = "&Redo"
        '
        'mnuSeparator21
        '
        Me.mnuSeparator21.Index = 2
        Me.mnuSeparator21.Text = "-"
        '
        'mnuCut
        '
        Me.mnuCut.Index = 3
        Me.mnuCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuCut.Text = "Cu&t"
        '
        'mnuCopy
        '
        Me.mnuCopy.Index = 4
        Me.mnuCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuCopy.Text = "&Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Index = 5
        Me.mnuPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuPaste.Text = "&Paste"
        '
        'mnuSeparator22
        '
        Me.mnuSeparator22.Index = 6
        Me.mnuSeparator22.Text = "-"
        '
        'mnuDeleteRecord
        '
        Me.mnuDeleteRecord.Index = 7
        Me.mnuDeleteRecord.Shortcut = System.Windows.Forms.Shortcut.ShiftDel
        Me.mnuDeleteRecord.Text = "&Delete Record"
        '
        'mnuSeparator23
        '
        Me.mnuSeparator23.Index = 8
        Me.mnuSeparator23.Text = "-"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Index = 9
        Me.mnuSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuSelectAll.Text = "Select &All"
        '
        'mnuSeparator24
        '
        Me.mnuSeparator24.Index = 10
        Me.mnuSeparator24.Text = "-"
        '
        'mnuFindRecord
        '
        Me.mnuFindRecord.Index = 11
        Me.mnuFindRecord.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuFindRecord.Text = "&Find Record"
        '
        'mnuGoTo
        '
        Me.mnuGoTo.Index = 12
        Me.mnuGoTo.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.mnuGoTo.Text = "&Go To..."
        '
        'mnuBrowse
        '
        Me.mnuBrowse.Index = 2
        Me.mnuBrowse.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNavFirst, Me.mnuNavPrevious, Me.mnuNavNext, Me.mnuNavLast, Me.mnuSeparator31, Me.mnuTableView, Me.mnuSeparator32, Me.mnuLoadAllRecord, Me.mnuRefreshRecord})
        Me.mnuBrowse.Text = "&Browse"
        '
        'mnuNavFirst
        '
        Me.mnuNavFirst.Index = 0
        Me.mnuNavFirst.Text = "&First Record"
        '
        'mnuNavPrevious
        '
        Me.mnuNavPrevious.Index = 1
        Me.mnuNavPrevious.Text = "&Previous Record"
        '
        'mnuNavNext
        '
        Me.mnuNavNext.Index = 2
        Me.mnuNavNext.Text = "&Next Record"
        '
        'mnuNavLast
        '
        Me.mnuNavLast.Index = 3
        Me.mnuNavLast.Text = "&Last Record"
        '
        'mnuSeparator31
        '
        Me.mnuSeparator31.Index = 4
        Me.mnuSeparator31.Text = "-"
        '
        'mnuTableView
        '
        Me.mnuTableView.Index = 5
        Me.mnuTableView.Text = "&Table View"
        '
        'mnuSeparator32
        '
        Me.mnuSeparator32.Index = 6
        Me.mnuSeparator32.Text = "-"
        '
        'mnuLoadAllRecord
        '
        Me.mnuLoadAllRecord.Index = 7
        Me.mnuLoadAllRecord.Text = "Load &All Record"
        '
        'mnuRefreshRecord
        '
        Me.mnuRefreshRecord.Index = 8
        Me.mnuRefreshRecord.Text = "&Refresh Record"
        '
        'mnuSearch
        '
        Me.mnuSearch.Index = 3
        Me.mnuSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEasySearch, Me.mnuAdvancedSearch})
        Me.mnuSearch.Text = "&Search"
        '
        'mnuEasySearch
        '
        Me.mnuEasySearch.Checked = True
        Me.mnuEasySearch.Index = 0
        Me.mnuEasySearch.Text = "&Easy Mode"
        '
        'mnuAdvancedSearch
        '
        Me.mnuAdvancedSearch.Index = 1
        Me.mnuAdvancedSearch.Text = "&Advanced Mode"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.Text = "&Help"
        '
        'lblDateCreated
        '
        Me.lblDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateCreated.Location = New System.Drawing.Point(538, 43)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
        Me.lblDateCreated.TabIndex = 8
        Me.lblDateCreated.Text = "Date/Time Created"
        '
        'txtDateCreated
        '
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateCreated.Location = New System.Drawing.Point(639, 40)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(129, 21)
        Me.txtDateCreated.TabIndex = 18
        Me.txtDateCreated.Tag = "CREATION_DATE,DATE"
        Me.txtDateCreated.Text = ""
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Location = New System.Drawing.Point(10, 70)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(86, 13)
        Me.lblCompanyName.TabIndex = 10
        Me.lblCompanyName.Text = "Client Name"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompanyName.Location = New System.Drawing.Point(96, 66)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(219, 21)
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.Tag = "COMPANY_NAME,STRING"
        Me.txtCompanyName.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtCompanyName, "Company Name")
        '
        'tlbCustCompany
        '
        Me.tlbCustCompany.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbCustCompany.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbCustCompany.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbCustCompany.DropDownArrows = True
        Me.tlbCustCompany.ImageList = Me.imlCompany
        Me.tlbCustCompany.Location = New System.Drawing.Point(0, 0)
        Me.tlbCustCompany.Name = "tlbCustCompany"
        Me.tlbCustCompany.ShowToolTips = True
        Me.tlbCustCompany.Size = New System.Drawing.Size(775, 30)
        Me.tlbCustCompany.TabIndex = 11
        Me.tlbCustCompany.Wrappable = False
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
        Me.tbbDeleteRecord.Text = "DELETE"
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
        'tbbSeparator3
        '
        Me.tbbSeparator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbSearch
        '
        Me.tbbSearch.ImageIndex = 7
        Me.tbbSearch.Text = "SEARCH"
        Me.tbbSearch.ToolTipText = "Search Records"
        '
        'tbbSeparator4
        '
        Me.tbbSeparator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbCalcShortcut
        '
        Me.tbbCalcShortcut.ImageIndex = 15
        Me.tbbCalcShortcut.Text = "CALC"
        Me.tbbCalcShortcut.ToolTipText = "Shortcut to default calculator application"
        '
        'lblAddress1
        '
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(10, 96)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress1.TabIndex = 13
        Me.lblAddress1.Text = "Address 1"
        '
        'txtAddress1
        '
        Me.txtAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(96, 92)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress1.TabIndex = 5
        Me.txtAddress1.Tag = "ADDRESS_1,STRING"
        Me.txtAddress1.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtAddress1, "Address of the company")
        '
        'txtAddress2
        '
        Me.txtAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(96, 118)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress2.TabIndex = 8
        Me.txtAddress2.Tag = "ADDRESS_2,STRING"
        Me.txtAddress2.Text = ""
        '
        'lblAddress2
        '
        Me.lblAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(10, 119)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress2.TabIndex = 15
        Me.lblAddress2.Text = "Address 2"
        '
        'lblSuburb
        '
        Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb.Location = New System.Drawing.Point(10, 148)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(41, 15)
        Me.lblSuburb.TabIndex = 17
        Me.lblSuburb.Text = "Suburb"
        '
        'cboSuburb
        '
        Me.cboSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSuburb.Location = New System.Drawing.Point(96, 144)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Size = New System.Drawing.Size(125, 21)
        Me.cboSuburb.Sorted = True
        Me.cboSuburb.TabIndex = 11
        Me.cboSuburb.Tag = "SUBURB,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboSuburb, "The suburb where the company is located")
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.Location = New System.Drawing.Point(274, 144)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(113, 21)
        Me.cboState.Sorted = True
        Me.cboState.TabIndex = 12
        Me.cboState.Tag = "STATE,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboState, "The state where the company is located")
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(240, 148)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(34, 15)
        Me.lblState.TabIndex = 19
        Me.lblState.Text = "State"
        '
        'lblRegOffice
        '
        Me.lblRegOffice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegOffice.Location = New System.Drawing.Point(541, 68)
        Me.lblRegOffice.Name = "lblRegOffice"
        Me.lblRegOffice.Size = New System.Drawing.Size(96, 15)
        Me.lblRegOffice.TabIndex = 22
        Me.lblRegOffice.Text = "Registration Office"
        '
        'cboCountry
        '
        Me.cboCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.Location = New System.Drawing.Point(660, 144)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(107, 21)
        Me.cboCountry.Sorted = True
        Me.cboCountry.TabIndex = 14
        Me.cboCountry.Tag = "COUNTRY,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboCountry, "The country where the company is located")
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(613, 147)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(43, 15)
        Me.lblCountry.TabIndex = 23
        Me.lblCountry.Text = "Country"
        '
        'lblPhNumber1
        '
        Me.lblPhNumber1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhNumber1.Location = New System.Drawing.Point(404, 96)
        Me.lblPhNumber1.Name = "lblPhNumber1"
        Me.lblPhNumber1.Size = New System.Drawing.Size(62, 13)
        Me.lblPhNumber1.TabIndex = 26
        Me.lblPhNumber1.Text = "Phone No 1"
        '
        'txtPhNumber1
        '
        Me.txtPhNumber1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhNumber1.Location = New System.Drawing.Point(473, 92)
        Me.txtPhNumber1.Name = "txtPhNumber1"
        Me.txtPhNumber1.Size = New System.Drawing.Size(108, 21)
        Me.txtPhNumber1.TabIndex = 6
        Me.txtPhNumber1.Tag = "PHONE_NO1,STRING"
        Me.txtPhNumber1.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtPhNumber1, "Main phone number")
        '
        'lblPhNumber2
        '
        Me.lblPhNumber2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhNumber2.Location = New System.Drawing.Point(594, 95)
        Me.lblPhNumber2.Name = "lblPhNumber2"
        Me.lblPhNumber2.Size = New System.Drawing.Size(62, 13)
        Me.lblPhNumber2.TabIndex = 28
        Me.lblPhNumber2.Text = "Phone No 2"
        '
        'txtPhNumber2
        '
        Me.txtPhNumber2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhNumber2.Location = New System.Drawing.Point(660, 92)
        Me.txtPhNumber2.Name = "txtPhNumber2"
        Me.txtPhNumber2.Size = New System.Drawing.Size(107, 21)
        Me.txtPhNumber2.TabIndex = 7
        Me.txtPhNumber2.Tag = "PHONE_NO2,STRING"
        Me.txtPhNumber2.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtPhNumber2, "Additional phone number")
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNumber.Location = New System.Drawing.Point(614, 122)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(42, 13)
        Me.lblFaxNumber.TabIndex = 30
        Me.lblFaxNumber.Text = "Fax  No"
        '
        'txtFaxNumber
        '
        Me.txtFaxNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNumber.Location = New System.Drawing.Point(660, 118)
        Me.txtFaxNumber.Name = "txtFaxNumber"
        Me.txtFaxNumber.Size = New System.Drawing.Size(109, 21)
        Me.txtFaxNumber.TabIndex = 10
        Me.txtFaxNumber.Tag = "FAX_NO,STRING"
        Me.txtFaxNumber.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtFaxNumber, "Main fax number")
        '
        'lblWebPage
        '
        Me.lblWebPage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebPage.Location = New System.Drawing.Point(360, 173)
        Me.lblWebPage.Name = "lblWebPage"
        Me.lblWebPage.Size = New System.Drawing.Size(53, 13)
        Me.lblWebPage.TabIndex = 32
        Me.lblWebPage.Text = "Webpage"
        '
        'txtWebPage
        '
        Me.txtWebPage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWebPage.Location = New System.Drawing.Point(414, 171)
        Me.txtWebPage.Name = "txtWebPage"
        Me.txtWebPage.Size = New System.Drawing.Size(290, 21)
        Me.txtWebPage.TabIndex = 16
        Me.txtWebPage.Tag = "WEBPAGE_ADD,STRING"
        Me.txtWebPage.Text = ""
        '
        'lblEMail
        '
        Me.lblEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMail.Location = New System.Drawing.Point(10, 175)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(40, 13)
        Me.lblEMail.TabIndex = 34
        Me.lblEMail.Text = "E-Mail"
        '
        'txtEMail
        '
        Me.txtEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMail.Location = New System.Drawing.Point(96, 171)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(176, 21)
        Me.txtEMail.TabIndex = 15
        Me.txtEMail.Tag = "E_MAIL,STRING"
        Me.txtEMail.Text = ""
        '
        'lblGroupTag
        '
        Me.lblGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupTag.Location = New System.Drawing.Point(338, 68)
        Me.lblGroupTag.Name = "lblGroupTag"
        Me.lblGroupTag.Size = New System.Drawing.Size(57, 15)
        Me.lblGroupTag.TabIndex = 36
        Me.lblGroupTag.Text = "Group Tag"
        '
        'cmdViewPage
        '
        Me.cmdViewPage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewPage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdViewPage.ImageList = Me.imlCompany
        Me.cmdViewPage.Location = New System.Drawing.Point(711, 170)
        Me.cmdViewPage.Name = "cmdViewPage"
        Me.cmdViewPage.Size = New System.Drawing.Size(58, 21)
        Me.cmdViewPage.TabIndex = 37
        Me.cmdViewPage.Text = "View"
        '
        'cmdSend
        '
        Me.cmdSend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Location = New System.Drawing.Point(281, 171)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(57, 19)
        Me.cmdSend.TabIndex = 38
        Me.cmdSend.Text = "Send"
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(10, 541)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 42
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(104, 537)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
        Me.txtModifiedBy.TabIndex = 41
        Me.txtModifiedBy.Tag = "MODIFIED_BY,STRING"
        Me.txtModifiedBy.Text = ""
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(245, 541)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(127, 13)
        Me.lbTimeLastModified.TabIndex = 44
        Me.lbTimeLastModified.Text = "Date/Time Last Modified"
        '
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(375, 537)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 21)
        Me.txtTimeModified.TabIndex = 43
        Me.txtTimeModified.Tag = "MODIFIED_TIME,DATE"
        Me.txtTimeModified.Text = ""
        '
        'cboRegOffice
        '
        Me.cboRegOffice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRegOffice.Location = New System.Drawing.Point(639, 66)
        Me.cboRegOffice.Name = "cboRegOffice"
        Me.cboRegOffice.Size = New System.Drawing.Size(131, 21)
        Me.cboRegOffice.Sorted = True
        Me.cboRegOffice.TabIndex = 4
        Me.cboRegOffice.Tag = "JOIN_LOC,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboRegOffice, "The branch that registered this record, only usefull if you have multiple branche" & _
                "s")
        '
        'cboGroupTag
        '
        Me.cboGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupTag.Location = New System.Drawing.Point(400, 66)
        Me.cboGroupTag.Name = "cboGroupTag"
        Me.cboGroupTag.Size = New System.Drawing.Size(117, 21)
        Me.cboGroupTag.Sorted = True
        Me.cboGroupTag.TabIndex = 3
        Me.cboGroupTag.Tag = "GROUPING,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboGroupTag, "Grouping tag")
        '
        'lblPostCode
        '
        Me.lblPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostCode.Location = New System.Drawing.Point(417, 148)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(49, 13)
        Me.lblPostCode.TabIndex = 50
        Me.lblPostCode.Text = "Postcode"
        '
        'txtPostCode
        '
        Me.txtPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.Location = New System.Drawing.Point(473, 144)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(76, 21)
        Me.txtPostCode.TabIndex = 13
        Me.txtPostCode.Tag = "POSTCODE,STRING"
        Me.txtPostCode.Text = ""
        '
        'lblRecordNumber
        '
        Me.lblRecordNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecordNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordNumber.Location = New System.Drawing.Point(617, 8)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(151, 14)
        Me.lblRecordNumber.TabIndex = 51
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(443, 121)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(23, 13)
        Me.lblCity.TabIndex = 54
        Me.lblCity.Text = "City"
        '
        'cboCity
        '
        Me.cboCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCity.Location = New System.Drawing.Point(473, 118)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(109, 21)
        Me.cboCity.TabIndex = 9
        Me.cboCity.Tag = "CITY,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboCity, "The city where the company is located. ")
        '
        'cboCompanyType
        '
        Me.cboCompanyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCompanyType.Location = New System.Drawing.Point(400, 40)
        Me.cboCompanyType.Name = "cboCompanyType"
        Me.cboCompanyType.Size = New System.Drawing.Size(117, 21)
        Me.cboCompanyType.Sorted = True
        Me.cboCompanyType.TabIndex = 2
        Me.cboCompanyType.Tag = "COMPANY_TYPE,STRING"
        Me.tltCRMCompany.SetToolTip(Me.cboCompanyType, "Grouping of company based on its type")
        '
        'lblCompanyType
        '
        Me.lblCompanyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyType.Location = New System.Drawing.Point(316, 41)
        Me.lblCompanyType.Name = "lblCompanyType"
        Me.lblCompanyType.Size = New System.Drawing.Size(79, 15)
        Me.lblCompanyType.TabIndex = 57
        Me.lblCompanyType.Text = "Client Type"
        '
        'lblABNACNNo
        '
        Me.lblABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblABNACNNo.Location = New System.Drawing.Point(10, 201)
        Me.lblABNACNNo.Name = "lblABNACNNo"
        Me.lblABNACNNo.Size = New System.Drawing.Size(86, 13)
        Me.lblABNACNNo.TabIndex = 59
        Me.lblABNACNNo.Text = "ABN / ACN No"
        '
        'txtABNACNNo
        '
        Me.txtABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtABNACNNo.Location = New System.Drawing.Point(96, 197)
        Me.txtABNACNNo.Name = "txtABNACNNo"
        Me.txtABNACNNo.Size = New System.Drawing.Size(176, 21)
        Me.txtABNACNNo.TabIndex = 17
        Me.txtABNACNNo.Tag = "ABN_ACN_NUMBER,STRING"
        Me.txtABNACNNo.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtABNACNNo, "ABN or ACN of the company")
        '
        'tltCRMCompany
        '
        Me.tltCRMCompany.AutoPopDelay = 6000
        Me.tltCRMCompany.InitialDelay = 500
        Me.tltCRMCompany.ReshowDelay = 100
        '
        'cmdRemoveContact
        '
        Me.cmdRemoveContact.Image = CType(resources.GetObject("cmdRemoveContact.Image"), System.Drawing.Image)
        Me.cmdRemoveContact.Location = New System.Drawing.Point(7, 57)
        Me.cmdRemoveContact.Name = "cmdRemoveContact"
        Me.cmdRemoveContact.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveContact.TabIndex = 54
        Me.tltCRMCompany.SetToolTip(Me.cmdRemoveContact, "Delete a contact")
        '
        'cmdAddContact
        '
        Me.cmdAddContact.Image = CType(resources.GetObject("cmdAddContact.Image"), System.Drawing.Image)
        Me.cmdAddContact.Location = New System.Drawing.Point(7, 15)
        Me.cmdAddContact.Name = "cmdAddContact"
        Me.cmdAddContact.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddContact.TabIndex = 53
        Me.tltCRMCompany.SetToolTip(Me.cmdAddContact, "Add a contact for this company")
        '
        'lstContacts
        '
        Me.lstContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmFirstName, Me.clmLastName, Me.clmPosition, Me.clmAddress1, Me.clmCity, Me.clmWorkNo, Me.clmMobileNo, Me.clmFaxNo, Me.clmEmail, Me.clmGrouping})
        Me.lstContacts.FullRowSelect = True
        Me.lstContacts.GridLines = True
        Me.lstContacts.HideSelection = False
        Me.lstContacts.Location = New System.Drawing.Point(47, 15)
        Me.lstContacts.Name = "lstContacts"
        Me.lstContacts.Size = New System.Drawing.Size(690, 250)
        Me.lstContacts.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstContacts.StateImageList = Me.imlCompany
        Me.lstContacts.TabIndex = 3
        Me.tltCRMCompany.SetToolTip(Me.lstContacts, "Double-click on highlighted row to get more information")
        Me.lstContacts.View = System.Windows.Forms.View.Details
        '
        'clmFirstName
        '
        Me.clmFirstName.Text = "First Name"
        Me.clmFirstName.Width = 83
        '
        'clmLastName
        '
        Me.clmLastName.Text = "Last Name"
        Me.clmLastName.Width = 87
        '
        'clmPosition
        '
        Me.clmPosition.Text = "Position"
        '
        'clmAddress1
        '
        Me.clmAddress1.Text = "Address1"
        Me.clmAddress1.Width = 190
        '
        'clmCity
        '
        Me.clmCity.Text = "City"
        '
        'clmWorkNo
        '
        Me.clmWorkNo.Text = "Work No"
        Me.clmWorkNo.Width = 90
        '
        'clmMobileNo
        '
        Me.clmMobileNo.Text = "Mobile No"
        Me.clmMobileNo.Width = 70
        '
        'clmFaxNo
        '
        Me.clmFaxNo.Text = "Fax No"
        '
        'clmEmail
        '
        Me.clmEmail.Text = "E-mail"
        Me.clmEmail.Width = 87
        '
        'clmGrouping
        '
        Me.clmGrouping.Text = "Grouping"
        '
        'txtRemarks
        '
        Me.txtRemarks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(5, 6)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(388, 262)
        Me.txtRemarks.TabIndex = 20
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtRemarks, "Enter any remarks for this company")
        '
        'txtTotalSale
        '
        Me.txtTotalSale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalSale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalSale.Location = New System.Drawing.Point(447, 9)
        Me.txtTotalSale.Name = "txtTotalSale"
        Me.txtTotalSale.ReadOnly = True
        Me.txtTotalSale.Size = New System.Drawing.Size(143, 21)
        Me.txtTotalSale.TabIndex = 41
        Me.txtTotalSale.Tag = "SALES_VALUE,NUMERIC"
        Me.txtTotalSale.Text = ""
        Me.tltCRMCompany.SetToolTip(Me.txtTotalSale, "Total sale / purchase made by this company")
        '
        'cboPayTerms
        '
        Me.cboPayTerms.Location = New System.Drawing.Point(365, 197)
        Me.cboPayTerms.Name = "cboPayTerms"
        Me.cboPayTerms.Size = New System.Drawing.Size(91, 21)
        Me.cboPayTerms.TabIndex = 18
        Me.cboPayTerms.Tag = "PAYMENT_TERMS,NUMERIC"
        '
        'lblPayTerms
        '
        Me.lblPayTerms.Location = New System.Drawing.Point(282, 200)
        Me.lblPayTerms.Name = "lblPayTerms"
        Me.lblPayTerms.Size = New System.Drawing.Size(82, 14)
        Me.lblPayTerms.TabIndex = 61
        Me.lblPayTerms.Text = "Payment Terms"
        '
        'lblDays
        '
        Me.lblDays.Location = New System.Drawing.Point(459, 200)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(37, 14)
        Me.lblDays.TabIndex = 62
        Me.lblDays.Text = "(Days)"
        Me.lblDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ppdCRMCompany
        '
        Me.ppdCRMCompany.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdCRMCompany.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdCRMCompany.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdCRMCompany.Enabled = True
        Me.ppdCRMCompany.Icon = CType(resources.GetObject("ppdCRMCompany.Icon"), System.Drawing.Icon)
        Me.ppdCRMCompany.Location = New System.Drawing.Point(66, 87)
        Me.ppdCRMCompany.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdCRMCompany.Name = "ppdCRMCompany"
        Me.ppdCRMCompany.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdCRMCompany.Visible = False
        '
        'tabCRMCompany
        '
        Me.tabCRMCompany.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCRMCompany.Controls.Add(Me.tabContacts)
        Me.tabCRMCompany.Controls.Add(Me.tabHistory)
        Me.tabCRMCompany.Controls.Add(Me.tabOpportunites)
        Me.tabCRMCompany.Controls.Add(Me.tabDocuments)
        Me.tabCRMCompany.Controls.Add(Me.tabExtraInfo)
        Me.tabCRMCompany.Controls.Add(Me.tabRemarks)
        Me.tabCRMCompany.Location = New System.Drawing.Point(8, 225)
        Me.tabCRMCompany.Name = "tabCRMCompany"
        Me.tabCRMCompany.SelectedIndex = 0
        Me.tabCRMCompany.Size = New System.Drawing.Size(760, 302)
        Me.tabCRMCompany.TabIndex = 63
        '
        'tabContacts
        '
        Me.tabContacts.Controls.Add(Me.grpContacts)
        Me.tabContacts.Location = New System.Drawing.Point(4, 22)
        Me.tabContacts.Name = "tabContacts"
        Me.tabContacts.Size = New System.Drawing.Size(752, 276)
        Me.tabContacts.TabIndex = 0
        Me.tabContacts.Text = "Contacts"
        '
        'grpContacts
        '
        Me.grpContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpContacts.Controls.Add(Me.cmdRemoveContact)
        Me.grpContacts.Controls.Add(Me.cmdAddContact)
        Me.grpContacts.Controls.Add(Me.lstContacts)
        Me.grpContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContacts.Location = New System.Drawing.Point(6, 1)
        Me.grpContacts.Name = "grpContacts"
        Me.grpContacts.Size = New System.Drawing.Size(744, 271)
        Me.grpContacts.TabIndex = 53
        Me.grpContacts.TabStop = False
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.cmdRemoveCompHist)
        Me.tabHistory.Controls.Add(Me.cmdAddCompHist)
        Me.tabHistory.Controls.Add(Me.lvwCRMCompHistory)
        Me.tabHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(752, 276)
        Me.tabHistory.TabIndex = 3
        Me.tabHistory.Text = "History"
        '
        'cmdRemoveCompHist
        '
        Me.cmdRemoveCompHist.Image = CType(resources.GetObject("cmdRemoveCompHist.Image"), System.Drawing.Image)
        Me.cmdRemoveCompHist.Location = New System.Drawing.Point(7, 50)
        Me.cmdRemoveCompHist.Name = "cmdRemoveCompHist"
        Me.cmdRemoveCompHist.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveCompHist.TabIndex = 62
        '
        'cmdAddCompHist
        '
        Me.cmdAddCompHist.Image = CType(resources.GetObject("cmdAddCompHist.Image"), System.Drawing.Image)
        Me.cmdAddCompHist.Location = New System.Drawing.Point(7, 7)
        Me.cmdAddCompHist.Name = "cmdAddCompHist"
        Me.cmdAddCompHist.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddCompHist.TabIndex = 61
        '
        'lvwCRMCompHistory
        '
        Me.lvwCRMCompHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmHistoryText, Me.clmContactHistModifyDate, Me.clmContactModifiedBy, Me.clmContactHistCreationDate, Me.clmContactHistCreatedBy})
        Me.lvwCRMCompHistory.FullRowSelect = True
        Me.lvwCRMCompHistory.GridLines = True
        Me.lvwCRMCompHistory.HideSelection = False
        Me.lvwCRMCompHistory.Location = New System.Drawing.Point(48, 7)
        Me.lvwCRMCompHistory.Name = "lvwCRMCompHistory"
        Me.lvwCRMCompHistory.Size = New System.Drawing.Size(697, 262)
        Me.lvwCRMCompHistory.TabIndex = 60
        Me.lvwCRMCompHistory.View = System.Windows.Forms.View.Details
        '
        'clmHistoryText
        '
        Me.clmHistoryText.Text = "Text"
        Me.clmHistoryText.Width = 290
        '
        'clmContactHistModifyDate
        '
        Me.clmContactHistModifyDate.Text = "Modify Date"
        Me.clmContactHistModifyDate.Width = 112
        '
        'clmContactModifiedBy
        '
        Me.clmContactModifiedBy.Text = "Modified By"
        Me.clmContactModifiedBy.Width = 105
        '
        'clmContactHistCreationDate
        '
        Me.clmContactHistCreationDate.Text = "Creation Date"
        Me.clmContactHistCreationDate.Width = 100
        '
        'clmContactHistCreatedBy
        '
        Me.clmContactHistCreatedBy.Text = "Created By"
        Me.clmContactHistCreatedBy.Width = 83
        '
        'tabOpportunites
        '
        Me.tabOpportunites.Controls.Add(Me.lvwOpportunities)
        Me.tabOpportunites.Controls.Add(Me.cmdRemoveOpp)
        Me.tabOpportunites.Controls.Add(Me.cmdAddOpp)
        Me.tabOpportunites.Location = New System.Drawing.Point(4, 22)
        Me.tabOpportunites.Name = "tabOpportunites"
        Me.tabOpportunites.Size = New System.Drawing.Size(752, 276)
        Me.tabOpportunites.TabIndex = 1
        Me.tabOpportunites.Text = "Opportunities"
        '
        'lvwOpportunities
        '
        Me.lvwOpportunities.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmOppTopic, Me.clmSummary, Me.clmContactName, Me.clmFollowUpDate, Me.clmImportance, Me.clmCreationDate, Me.clmCreatedBy})
        Me.lvwOpportunities.FullRowSelect = True
        Me.lvwOpportunities.GridLines = True
        Me.lvwOpportunities.Location = New System.Drawing.Point(48, 7)
        Me.lvwOpportunities.Name = "lvwOpportunities"
        Me.lvwOpportunities.Size = New System.Drawing.Size(697, 262)
        Me.lvwOpportunities.TabIndex = 65
        Me.lvwOpportunities.View = System.Windows.Forms.View.Details
        '
        'clmOppTopic
        '
        Me.clmOppTopic.Text = "Topic"
        Me.clmOppTopic.Width = 99
        '
        'clmSummary
        '
        Me.clmSummary.Text = "Summary"
        Me.clmSummary.Width = 240
        '
        'clmContactName
        '
        Me.clmContactName.Text = "Contact Name"
        Me.clmContactName.Width = 87
        '
        'clmFollowUpDate
        '
        Me.clmFollowUpDate.Text = "Follow Up Date"
        Me.clmFollowUpDate.Width = 93
        '
        'clmImportance
        '
        Me.clmImportance.Text = "Importance"
        Me.clmImportance.Width = 81
        '
        'clmCreationDate
        '
        Me.clmCreationDate.Text = "Creation Date"
        Me.clmCreationDate.Width = 97
        '
        'clmCreatedBy
        '
        Me.clmCreatedBy.Text = "Created By"
        Me.clmCreatedBy.Width = 90
        '
        'cmdRemoveOpp
        '
        Me.cmdRemoveOpp.Image = CType(resources.GetObject("cmdRemoveOpp.Image"), System.Drawing.Image)
        Me.cmdRemoveOpp.Location = New System.Drawing.Point(7, 50)
        Me.cmdRemoveOpp.Name = "cmdRemoveOpp"
        Me.cmdRemoveOpp.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveOpp.TabIndex = 64
        '
        'cmdAddOpp
        '
        Me.cmdAddOpp.Image = CType(resources.GetObject("cmdAddOpp.Image"), System.Drawing.Image)
        Me.cmdAddOpp.Location = New System.Drawing.Point(7, 7)
        Me.cmdAddOpp.Name = "cmdAddOpp"
        Me.cmdAddOpp.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddOpp.TabIndex = 63
        '
        'tabDocuments
        '
        Me.tabDocuments.Controls.Add(Me.cmdModifyDocument)
        Me.tabDocuments.Controls.Add(Me.cmdRemoveDocs)
        Me.tabDocuments.Controls.Add(Me.cmdAddDocs)
        Me.tabDocuments.Controls.Add(Me.lvwDocuments)
        Me.tabDocuments.Location = New System.Drawing.Point(4, 22)
        Me.tabDocuments.Name = "tabDocuments"
        Me.tabDocuments.Size = New System.Drawing.Size(752, 276)
        Me.tabDocuments.TabIndex = 5
        Me.tabDocuments.Text = "Documents"
        '
        'cmdModifyDocument
        '
        Me.cmdModifyDocument.Image = CType(resources.GetObject("cmdModifyDocument.Image"), System.Drawing.Image)
        Me.cmdModifyDocument.Location = New System.Drawing.Point(7, 92)
        Me.cmdModifyDocument.Name = "cmdModifyDocument"
        Me.cmdModifyDocument.Size = New System.Drawing.Size(36, 36)
        Me.cmdModifyDocument.TabIndex = 34
        '
        'cmdRemoveDocs
        '
        Me.cmdRemoveDocs.Image = CType(resources.GetObject("cmdRemoveDocs.Image"), System.Drawing.Image)
        Me.cmdRemoveDocs.Location = New System.Drawing.Point(7, 50)
        Me.cmdRemoveDocs.Name = "cmdRemoveDocs"
        Me.cmdRemoveDocs.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveDocs.TabIndex = 33
        '
        'cmdAddDocs
        '
        Me.cmdAddDocs.Image = CType(resources.GetObject("cmdAddDocs.Image"), System.Drawing.Image)
        Me.cmdAddDocs.Location = New System.Drawing.Point(7, 7)
        Me.cmdAddDocs.Name = "cmdAddDocs"
        Me.cmdAddDocs.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddDocs.TabIndex = 32
        '
        'lvwDocuments
        '
        Me.lvwDocuments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwDocuments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmContactDocType, Me.clmContactDocName, Me.clmContactDocPath, Me.clmContacDocRemarks, Me.clmCDocCreatedBy, Me.clmCDocCreationDate, Me.clmCDocModifiedBy, Me.clmCDocModifiedDate})
        Me.lvwDocuments.FullRowSelect = True
        Me.lvwDocuments.GridLines = True
        Me.lvwDocuments.HideSelection = False
        Me.lvwDocuments.Location = New System.Drawing.Point(48, 7)
        Me.lvwDocuments.Name = "lvwDocuments"
        Me.lvwDocuments.Size = New System.Drawing.Size(697, 262)
        Me.lvwDocuments.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwDocuments.TabIndex = 31
        Me.lvwDocuments.View = System.Windows.Forms.View.Details
        '
        'clmContactDocType
        '
        Me.clmContactDocType.Text = "Type"
        Me.clmContactDocType.Width = 92
        '
        'clmContactDocName
        '
        Me.clmContactDocName.Text = "Name"
        Me.clmContactDocName.Width = 122
        '
        'clmContactDocPath
        '
        Me.clmContactDocPath.Text = "Path"
        Me.clmContactDocPath.Width = 255
        '
        'clmContacDocRemarks
        '
        Me.clmContacDocRemarks.Text = "Remarks"
        '
        'clmCDocCreatedBy
        '
        Me.clmCDocCreatedBy.Text = "Created By"
        Me.clmCDocCreatedBy.Width = 87
        '
        'clmCDocCreationDate
        '
        Me.clmCDocCreationDate.Text = "Creation Date"
        Me.clmCDocCreationDate.Width = 94
        '
        'clmCDocModifiedBy
        '
        Me.clmCDocModifiedBy.Text = "Modified By"
        '
        'clmCDocModifiedDate
        '
        Me.clmCDocModifiedDate.Text = "Modify Date"
        '
        'tabExtraInfo
        '
        Me.tabExtraInfo.Controls.Add(Me.lvwCompXtraInfo)
        Me.tabExtraInfo.Controls.Add(Me.cmdRemoveXtraInfo)
        Me.tabExtraInfo.Controls.Add(Me.cmdAddXtraInfo)
        Me.tabExtraInfo.Controls.Add(Me.txtTotalSale)
        Me.tabExtraInfo.Controls.Add(Me.lblTotalSale)
        Me.tabExtraInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabExtraInfo.Name = "tabExtraInfo"
        Me.tabExtraInfo.Size = New System.Drawing.Size(752, 276)
        Me.tabExtraInfo.TabIndex = 4
        Me.tabExtraInfo.Text = "Extra Information"
        '
        'lvwCompXtraInfo
        '
        Me.lvwCompXtraInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmPXFieldName, Me.clmPxFieldValue})
        Me.lvwCompXtraInfo.FullRowSelect = True
        Me.lvwCompXtraInfo.GridLines = True
        Me.lvwCompXtraInfo.Location = New System.Drawing.Point(49, 7)
        Me.lvwCompXtraInfo.Name = "lvwCompXtraInfo"
        Me.lvwCompXtraInfo.Size = New System.Drawing.Size(331, 262)
        Me.lvwCompXtraInfo.TabIndex = 65
        Me.lvwCompXtraInfo.View = System.Windows.Forms.View.Details
        '
        'clmPXFieldName
        '
        Me.clmPXFieldName.Text = "Field Name"
        Me.clmPXFieldName.Width = 82
        '
        'clmPxFieldValue
        '
        Me.clmPxFieldValue.Text = "Field Value"
        Me.clmPxFieldValue.Width = 234
        '
        'cmdRemoveXtraInfo
        '
        Me.cmdRemoveXtraInfo.Image = CType(resources.GetObject("cmdRemoveXtraInfo.Image"), System.Drawing.Image)
        Me.cmdRemoveXtraInfo.Location = New System.Drawing.Point(7, 50)
        Me.cmdRemoveXtraInfo.Name = "cmdRemoveXtraInfo"
        Me.cmdRemoveXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveXtraInfo.TabIndex = 64
        '
        'cmdAddXtraInfo
        '
        Me.cmdAddXtraInfo.Image = CType(resources.GetObject("cmdAddXtraInfo.Image"), System.Drawing.Image)
        Me.cmdAddXtraInfo.Location = New System.Drawing.Point(7, 7)
        Me.cmdAddXtraInfo.Name = "cmdAddXtraInfo"
        Me.cmdAddXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddXtraInfo.TabIndex = 63
        '
        'lblTotalSale
        '
        Me.lblTotalSale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSale.Location = New System.Drawing.Point(389, 12)
        Me.lblTotalSale.Name = "lblTotalSale"
        Me.lblTotalSale.Size = New System.Drawing.Size(55, 13)
        Me.lblTotalSale.TabIndex = 42
        Me.lblTotalSale.Text = "Total Sale"
        '
        'tabRemarks
        '
        Me.tabRemarks.Controls.Add(Me.txtRemarks)
        Me.tabRemarks.Location = New System.Drawing.Point(4, 22)
        Me.tabRemarks.Name = "tabRemarks"
        Me.tabRemarks.Size = New System.Drawing.Size(752, 276)
        Me.tabRemarks.TabIndex = 2
        Me.tabRemarks.Text = "Remarks"
        '
        'frmCRMCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(775, 600)
        Me.Controls.Add(Me.tabCRMCompany)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.lblPayTerms)
        Me.Controls.Add(Me.cboPayTerms)
        Me.Controls.Add(Me.lblABNACNNo)
        Me.Controls.Add(Me.txtABNACNNo)
        Me.Controls.Add(Me.txtPostCode)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.txtEMail)
        Me.Controls.Add(Me.txtWebPage)
        Me.Controls.Add(Me.txtFaxNumber)
        Me.Controls.Add(Me.txtPhNumber2)
        Me.Controls.Add(Me.txtPhNumber1)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtDateCreated)
        Me.Controls.Add(Me.txtCompanyID)
        Me.Controls.Add(Me.cboCompanyType)
        Me.Controls.Add(Me.lblCompanyType)
        Me.Controls.Add(Me.cboCity)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.lblPostCode)
        Me.Controls.Add(Me.cboGroupTag)
        Me.Controls.Add(Me.cboRegOffice)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.cmdViewPage)
        Me.Controls.Add(Me.lblGroupTag)
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.lblWebPage)
        Me.Controls.Add(Me.lblFaxNumber)
        Me.Controls.Add(Me.lblPhNumber2)
        Me.Controls.Add(Me.lblPhNumber1)
        Me.Controls.Add(Me.cboCountry)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblRegOffice)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.cboSuburb)
        Me.Controls.Add(Me.lblSuburb)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Controls.Add(Me.tlbCustCompany)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.staCustCompany)
        Me.Controls.Add(Me.lblCompanyID)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuCustCompany
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "frmCRMCompany"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CRM Module - Companies"
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCRMCompany.ResumeLayout(False)
        Me.tabContacts.ResumeLayout(False)
        Me.grpContacts.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabOpportunites.ResumeLayout(False)
        Me.tabDocuments.ResumeLayout(False)
        Me.tabExtraInfo.ResumeLayout(False)
        Me.tabRemarks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
