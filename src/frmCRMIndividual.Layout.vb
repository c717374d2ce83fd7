Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCRMIndividual))
		Me.txtCustomerID = New System.Windows.Forms.TextBox
		Me.lblCustomerID = New System.Windows.Forms.Label
		Me.grpDetails = New System.Windows.Forms.GroupBox
		Me.cmdModifyDocument = New System.Windows.Forms.Button
		Me.tabCustDetails = New System.Windows.Forms.TabControl
		Me.tabCustHistory = New System.Windows.Forms.TabPage
		Me.lstHistory = New System.Windows.Forms.ListView
		Me.clmHistText = New System.Windows.Forms.ColumnHeader
		Me.cmHistModifyDate = New System.Windows.Forms.ColumnHeader
		Me.clmHistModifyBy = New System.Windows.Forms.ColumnHeader
		Me.clmHistCreationDate = New System.Windows.Forms.ColumnHeader
		Me.clmHistCreatedBy = New System.Windows.Forms.ColumnHeader
		Me.tabCustDocuments = New System.Windows.Forms.TabPage
		Me.lstDocuments = New System.Windows.Forms.ListView
		Me.clmContactDocType = New System.Windows.Forms.ColumnHeader
		Me.clmContactDocName = New System.Windows.Forms.ColumnHeader
		Me.clmContactDocPath = New System.Windows.Forms.ColumnHeader
		Me.clmContacDocRemarks = New System.Windows.Forms.ColumnHeader
		Me.clmCDocCreatedBy = New System.Windows.Forms.ColumnHeader
		Me.clmCDocCreationDate = New System.Windows.Forms.ColumnHeader
		Me.clmCDocModifiedBy = New System.Windows.Forms.ColumnHeader
		Me.clmCDocModifiedDate = New System.Windows.Forms.ColumnHeader
		Me.tabCustExtraInfo = New System.Windows.Forms.TabPage
		Me.lstExtraInfo = New System.Windows.Forms.ListView
		Me.clmEIFieldName = New System.Windows.Forms.ColumnHeader
		Me.clmEIFieldValue = New System.Windows.Forms.ColumnHeader
		Me.tabRemarks = New System.Windows.Forms.TabPage
		Me.txtRemarks = New System.Windows.Forms.TextBox
		Me.cmdRemoveDetails = New System.Windows.Forms.Button
		Me.cmdAddDetails = New System.Windows.Forms.Button
		Me.staCustSupplier = New System.Windows.Forms.StatusBar
		Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
		Me.cmdSave = New System.Windows.Forms.Button
		Me.imlCustomer = New System.Windows.Forms.ImageList(Me.components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.mnuCustomer = New System.Windows.Forms.MainMenu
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
		Me.tlbCustomer = New System.Windows.Forms.ToolBar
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
		Me.lblWorkNo = New System.Windows.Forms.Label
		Me.txtWorkNo = New System.Windows.Forms.TextBox
		Me.lblMobileNo = New System.Windows.Forms.Label
		Me.txtMobileNo = New System.Windows.Forms.TextBox
		Me.lblFaxNumber = New System.Windows.Forms.Label
		Me.txtFaxNo = New System.Windows.Forms.TextBox
		Me.lblEMail = New System.Windows.Forms.Label
		Me.txtEMail = New System.Windows.Forms.TextBox
		Me.lblGroupTag = New System.Windows.Forms.Label
		Me.cmdSend = New System.Windows.Forms.Button
		Me.lblTotalSale = New System.Windows.Forms.Label
		Me.txtTotalSale = New System.Windows.Forms.TextBox
		Me.lblModifiedBy = New System.Windows.Forms.Label
		Me.txtModifiedBy = New System.Windows.Forms.TextBox
		Me.lbTimeLastModified = New System.Windows.Forms.Label
		Me.txtTimeModified = New System.Windows.Forms.TextBox
		Me.cboRegOffice = New System.Windows.Forms.ComboBox
		Me.cboGroupTag = New System.Windows.Forms.ComboBox
		Me.lblPostCode = New System.Windows.Forms.Label
		Me.txtPostCode = New System.Windows.Forms.TextBox
		Me.lblRecordNumber = New System.Windows.Forms.Label
		Me.cboCustomerType = New System.Windows.Forms.ComboBox
		Me.lblCustomerType = New System.Windows.Forms.Label
		Me.tltCRMCustomer = New System.Windows.Forms.ToolTip(Me.components)
		Me.cboTitle = New System.Windows.Forms.ComboBox
		Me.lblTitle = New System.Windows.Forms.Label
		Me.cboCity = New System.Windows.Forms.ComboBox
		Me.lblCity = New System.Windows.Forms.Label
		Me.lblLastName = New System.Windows.Forms.Label
		Me.txtLastName = New System.Windows.Forms.TextBox
		Me.lblMiddleName = New System.Windows.Forms.Label
		Me.txtMiddleName = New System.Windows.Forms.TextBox
		Me.lblFirstName = New System.Windows.Forms.Label
		Me.txtFirstName = New System.Windows.Forms.TextBox
		Me.dtpDateOfBirth = New System.Windows.Forms.DateTimePicker
		Me.lblDateOfBirth = New System.Windows.Forms.Label
		Me.lblHomeNo = New System.Windows.Forms.Label
		Me.txtHomeNo = New System.Windows.Forms.TextBox
		Me.psdCRMIndiv = New System.Windows.Forms.PageSetupDialog
		Me.prnCRMIndiv = New System.Windows.Forms.PrintDialog
		Me.ppdCRMIndiv = New System.Windows.Forms.PrintPreviewDialog
		Me.grpDetails.SuspendLayout()
		Me.tabCustDetails.SuspendLayout()
		Me.tabCustHistory.SuspendLayout()
		Me.tabCustDocuments.SuspendLayout()
		Me.tabCustExtraInfo.SuspendLayout()
		Me.tabRemarks.SuspendLayout()
		CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtCustomerID
		'
		Me.txtCustomerID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCustomerID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCustomerID.Location = New System.Drawing.Point(84, 40)
		Me.txtCustomerID.Name = "txtCustomerID"
		Me.txtCustomerID.ReadOnly = True
		Me.txtCustomerID.Size = New System.Drawing.Size(122, 21)
		Me.txtCustomerID.TabIndex = 0
		Me.txtCustomerID.Tag = "CUSTOMER_ID,STRING"
		Me.txtCustomerID.Text = ""
		'
		'lblCustomerID
		'
		Me.lblCustomerID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomerID.Location = New System.Drawing.Point(11, 42)
		Me.lblCustomerID.Name = "lblCustomerID"
		Me.lblCustomerID.Size = New System.Drawing.Size(68, 13)
		Me.lblCustomerID.TabIndex = 1
		Me.lblCustomerID.Text = "Customer ID"
		'
		'grpDetails
		'
		Me.grpDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.grpDetails.Controls.Add(Me.cmdModifyDocument)
		Me.grpDetails.Controls.Add(Me.tabCustDetails)
		Me.grpDetails.Controls.Add(Me.cmdRemoveDetails)
		Me.grpDetails.Controls.Add(Me.cmdAddDetails)
		Me.grpDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.grpDetails.Location = New System.Drawing.Point(6, 233)
		Me.grpDetails.Name = "grpDetails"
		Me.grpDetails.Size = New System.Drawing.Size(763, 293)
		Me.grpDetails.TabIndex = 28
		Me.grpDetails.TabStop = False
		Me.grpDetails.Text = "Details"
		'
		'cmdModifyDocument
		'
		Me.cmdModifyDocument.Image = CType(resources.GetObject("cmdModifyDocument.Image"), System.Drawing.Image)
		Me.cmdModifyDocument.Location = New System.Drawing.Point(7, 101)
		Me.cmdModifyDocument.Name = "cmdModifyDocument"
		Me.cmdModifyDocument.Size = New System.Drawing.Size(36, 36)
		Me.cmdModifyDocument.TabIndex = 26
		'
		'tabCustDetails
		'
		Me.tabCustDetails.Controls.Add(Me.tabCustHistory)
		Me.tabCustDetails.Controls.Add(Me.tabCustDocuments)
		Me.tabCustDetails.Controls.Add(Me.tabCustExtraInfo)
		Me.tabCustDetails.Controls.Add(Me.tabRemarks)
		Me.tabCustDetails.Location = New System.Drawing.Point(46, 14)
		Me.tabCustDetails.Name = "tabCustDetails"
		Me.tabCustDetails.SelectedIndex = 0
		Me.tabCustDetails.Size = New System.Drawing.Size(703, 273)
		Me.tabCustDetails.TabIndex = 27
		'
		'tabCustHistory
		'
		Me.tabCustHistory.BackColor = System.Drawing.SystemColors.Control
		Me.tabCustHistory.Controls.Add(Me.lstHistory)
		Me.tabCustHistory.ForeColor = System.Drawing.SystemColors.ControlText
		Me.tabCustHistory.Location = New System.Drawing.Point(4, 22)
		Me.tabCustHistory.Name = "tabCustHistory"
		Me.tabCustHistory.Size = New System.Drawing.Size(695, 247)
		Me.tabCustHistory.TabIndex = 0
		Me.tabCustHistory.Text = "History"
		'
		'lstHistory
		'
		Me.lstHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.lstHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmHistText, Me.cmHistModifyDate, Me.clmHistModifyBy, Me.clmHistCreationDate, Me.clmHistCreatedBy})
		Me.lstHistory.FullRowSelect = True
		Me.lstHistory.GridLines = True
		Me.lstHistory.HideSelection = False
		Me.lstHistory.Location = New System.Drawing.Point(0, 1)
		Me.lstHistory.Name = "lstHistory"
		Me.lstHistory.Size = New System.Drawing.Size(695, 245)
		Me.lstHistory.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.lstHistory.TabIndex = 4
		Me.lstHistory.View = System.Windows.Forms.View.Details
		'
		'clmHistText
		'
		Me.clmHistText.Text = "Text"
		Me.clmHistText.Width = 298
		'
		'cmHistModifyDate
		'
		Me.cmHistModifyDate.Text = "Modify Date"
		Me.cmHistModifyDate.Width = 102
		'
		'clmHistModifyBy
		'
		Me.clmHistModifyBy.Text = "Modify By"
		Me.clmHistModifyBy.Width = 96
		'
		'clmHistCreationDate
		'
		Me.clmHistCreationDate.Text = "Creation Date"
		Me.clmHistCreationDate.Width = 97
		'
		'clmHistCreatedBy
		'
		Me.clmHistCreatedBy.Text = "Created by"
		Me.clmHistCreatedBy.Width = 88
		'
		'tabCustDocuments
		'
		Me.tabCustDocuments.Controls.Add(Me.lstDocuments)
		Me.tabCustDocuments.Location = New System.Drawing.Point(4, 22)
		Me.tabCustDocuments.Name = "tabCustDocuments"
		Me.tabCustDocuments.Size = New System.Drawing.Size(695, 247)
		Me.tabCustDocuments.TabIndex = 1
		Me.tabCustDocuments.Text = "Documents"
		'
		'lstDocuments
		'
		Me.lstDocuments.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.lstDocuments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmContactDocType, Me.clmContactDocName, Me.clmContactDocPath, Me.clmContacDocRemarks, Me.clmCDocCreatedBy, Me.clmCDocCreationDate, Me.clmCDocModifiedBy, Me.clmCDocModifiedDate})
		Me.lstDocuments.FullRowSelect = True
		Me.lstDocuments.GridLines = True
		Me.lstDocuments.HideSelection = False
		Me.lstDocuments.Location = New System.Drawing.Point(0, 1)
		Me.lstDocuments.Name = "lstDocuments"
		Me.lstDocuments.Size = New System.Drawing.Size(695, 245)
		Me.lstDocuments.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.lstDocuments.TabIndex = 5
		Me.lstDocuments.View = System.Windows.Forms.View.Details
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
		'tabCustExtraInfo
		'
		Me.tabCustExtraInfo.Controls.Add(Me.lstExtraInfo)
		Me.tabCustExtraInfo.Location = New System.Drawing.Point(4, 22)
		Me.tabCustExtraInfo.Name = "tabCustExtraInfo"
		Me.tabCustExtraInfo.Size = New System.Drawing.Size(695, 247)
		Me.tabCustExtraInfo.TabIndex = 2
		Me.tabCustExtraInfo.Text = "Extra Information"
		'
		'lstExtraInfo
		'
		Me.lstExtraInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.lstExtraInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmEIFieldName, Me.clmEIFieldValue})
		Me.lstExtraInfo.FullRowSelect = True
		Me.lstExtraInfo.GridLines = True
		Me.lstExtraInfo.HideSelection = False
		Me.lstExtraInfo.Location = New System.Drawing.Point(0, 1)
		Me.lstExtraInfo.Name = "lstExtraInfo"
		Me.lstExtraInfo.Size = New System.Drawing.Size(361, 245)
		Me.lstExtraInfo.Sorting = System.Windows.Forms.SortOrder.Ascending
		Me.lstExtraInfo.TabIndex = 5
		Me.lstExtraInfo.View = System.Windows.Forms.View.Details
		'
		'clmEIFieldName
		'
		Me.clmEIFieldName.Text = "Field Name"
		Me.clmEIFieldName.Width = 107
		'
		'clmEIFieldValue
		'
		Me.clmEIFieldValue.Text = "Field Value"
		Me.clmEIFieldValue.Width = 236
		'
		'tabRemarks
		'
		Me.tabRemarks.Controls.Add(Me.txtRemarks)
		Me.tabRemarks.Location = New System.Drawing.Point(4, 22)
		Me.tabRemarks.Name = "tabRemarks"
		Me.tabRemarks.Size = New System.Drawing.Size(695, 247)
		Me.tabRemarks.TabIndex = 3
		Me.tabRemarks.Text = "Remarks"
		'
		'txtRemarks
		'
		Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRemarks.Location = New System.Drawing.Point(0, 1)
		Me.txtRemarks.Multiline = True
		Me.txtRemarks.Name = "txtRemarks"
		Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtRemarks.Size = New System.Drawing.Size(405, 245)
		Me.txtRemarks.TabIndex = 22
		Me.txtRemarks.Tag = "REMARKS,STRING"
		Me.txtRemarks.Text = ""
		'
		'cmdRemoveDetails
		'
		Me.cmdRemoveDetails.Image = CType(resources.GetObject("cmdRemoveDetails.Image"), System.Drawing.Image)
		Me.cmdRemoveDetails.Location = New System.Drawing.Point(7, 60)
		Me.cmdRemoveDetails.Name = "cmdRemoveDetails"
		Me.cmdRemoveDetails.Size = New System.Drawing.Size(36, 36)
		Me.cmdRemoveDetails.TabIndex = 25
		'
		'cmdAddDetails
		'
		Me.cmdAddDetails.Image = CType(resources.GetObject("cmdAddDetails.Image"), System.Drawing.Image)
		Me.cmdAddDetails.Location = New System.Drawing.Point(7, 19)
		Me.cmdAddDetails.Name = "cmdAddDetails"
		Me.cmdAddDetails.Size = New System.Drawing.Size(36, 36)
		Me.cmdAddDetails.TabIndex = 24
		'
		'staCustSupplier
		'
		Me.staCustSupplier.Location = New System.Drawing.Point(0, 574)
		Me.staCustSupplier.Name = "staCustSupplier"
		Me.staCustSupplier.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
		Me.staCustSupplier.ShowPanels = True
		Me.staCustSupplier.Size = New System.Drawing.Size(775, 26)
		Me.staCustSupplier.TabIndex = 4
		'
		'pnlInformation
		'
		Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
		Me.pnlInformation.Text = "CRM Module - Customer"
		Me.pnlInformation.Width = 759
		'
		'cmdSave
		'
		Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSave.Enabled = False
		Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdSave.ImageIndex = 1
		Me.cmdSave.ImageList = Me.imlCustomer
		Me.cmdSave.Location = New System.Drawing.Point(583, 533)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.Size = New System.Drawing.Size(86, 31)
		Me.cmdSave.TabIndex = 22
		Me.cmdSave.Text = "&Save"
		'
		'imlCustomer
		'
		Me.imlCustomer.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.imlCustomer.ImageSize = New System.Drawing.Size(16, 16)
		Me.imlCustomer.ImageStream = CType(resources.GetObject("imlCustomer.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlCustomer.TransparentColor = System.Drawing.Color.Transparent
		'
		'cmdCancel
		'
		Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdCancel.ImageIndex = 5
		Me.cmdCancel.ImageList = Me.imlCustomer
		Me.cmdCancel.Location = New System.Drawing.Point(681, 533)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
		Me.cmdCancel.TabIndex = 23
		Me.cmdCancel.Text = "&Cancel"
		'
		'mnuCustomer
		'
		Me.mnuCustomer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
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
		Me.mnuPrintAsText.Text = "Print As Text"
		'
		'mnuPrintAsForm
		'
		Me.mnuPrintAsForm.Checked = True
		Me.mnuPrintAsForm.Index = 3
		Me.mnuPrintAsForm.Text = "Print As Form"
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
		Me.lblDateCreated.Location = New System.Drawing.Point(536, 43)
		Me.lblDateCreated.Name = "lblDateCreated"
		Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
		Me.lblDateCreated.TabIndex = 8
		Me.lblDateCreated.Text = "Date/Time Created"
		'
		'txtDateCreated
		'
		Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDateCreated.Location = New System.Drawing.Point(637, 40)
		Me.txtDateCreated.Name = "txtDateCreated"
		Me.txtDateCreated.ReadOnly = True
		Me.txtDateCreated.Size = New System.Drawing.Size(131, 21)
		Me.txtDateCreated.TabIndex = 29
		Me.txtDateCreated.Tag = "CREATION_DATE,DATE"
		Me.txtDateCreated.Text = ""
		'
		'tlbCustomer
		'
		Me.tlbCustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.tlbCustomer.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
		Me.tlbCustomer.ButtonSize = New System.Drawing.Size(16, 16)
		Me.tlbCustomer.DropDownArrows = True
		Me.tlbCustomer.ImageList = Me.imlCustomer
		Me.tlbCustomer.Location = New System.Drawing.Point(0, 0)
		Me.tlbCustomer.Name = "tlbCustomer"
		Me.tlbCustomer.ShowToolTips = True
		Me.tlbCustomer.Size = New System.Drawing.Size(775, 30)
		Me.tlbCustomer.TabIndex = 11
		Me.tlbCustomer.Wrappable = False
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
		Me.lblAddress1.Location = New System.Drawing.Point(11, 123)
		Me.lblAddress1.Name = "lblAddress1"
		Me.lblAddress1.Size = New System.Drawing.Size(55, 13)
		Me.lblAddress1.TabIndex = 13
		Me.lblAddress1.Text = "Address 1"
		'
		'txtAddress1
		'
		Me.txtAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress1.Location = New System.Drawing.Point(84, 122)
		Me.txtAddress1.Name = "txtAddress1"
		Me.txtAddress1.Size = New System.Drawing.Size(290, 21)
		Me.txtAddress1.TabIndex = 9
		Me.txtAddress1.Tag = "ADDRESS_1,STRING"
		Me.txtAddress1.Text = ""
		'
		'txtAddress2
		'
		Me.txtAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddress2.Location = New System.Drawing.Point(84, 149)
		Me.txtAddress2.Name = "txtAddress2"
		Me.txtAddress2.Size = New System.Drawing.Size(290, 21)
		Me.txtAddress2.TabIndex = 12
		Me.txtAddress2.Tag = "ADDRESS_2,STRING"
		Me.txtAddress2.Text = ""
		'
		'lblAddress2
		'
		Me.lblAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddress2.Location = New System.Drawing.Point(11, 151)
		Me.lblAddress2.Name = "lblAddress2"
		Me.lblAddress2.Size = New System.Drawing.Size(55, 13)
		Me.lblAddress2.TabIndex = 15
		Me.lblAddress2.Text = "Address 2"
		'
		'lblSuburb
		'
		Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSuburb.Location = New System.Drawing.Point(11, 179)
		Me.lblSuburb.Name = "lblSuburb"
		Me.lblSuburb.Size = New System.Drawing.Size(41, 14)
		Me.lblSuburb.TabIndex = 17
		Me.lblSuburb.Text = "Suburb"
		'
		'cboSuburb
		'
		Me.cboSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboSuburb.Location = New System.Drawing.Point(84, 176)
		Me.cboSuburb.Name = "cboSuburb"
		Me.cboSuburb.Size = New System.Drawing.Size(125, 21)
		Me.cboSuburb.Sorted = True
		Me.cboSuburb.TabIndex = 15
		Me.cboSuburb.Tag = "SUBURB,STRING"
		'
		'cboState
		'
		Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboState.Location = New System.Drawing.Point(263, 176)
		Me.cboState.Name = "cboState"
		Me.cboState.Size = New System.Drawing.Size(113, 21)
		Me.cboState.Sorted = True
		Me.cboState.TabIndex = 16
		Me.cboState.Tag = "STATE,STRING"
		'
		'lblState
		'
		Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblState.Location = New System.Drawing.Point(229, 180)
		Me.lblState.Name = "lblState"
		Me.lblState.Size = New System.Drawing.Size(34, 15)
		Me.lblState.TabIndex = 19
		Me.lblState.Text = "State"
		'
		'lblRegOffice
		'
		Me.lblRegOffice.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRegOffice.Location = New System.Drawing.Point(539, 68)
		Me.lblRegOffice.Name = "lblRegOffice"
		Me.lblRegOffice.Size = New System.Drawing.Size(96, 15)
		Me.lblRegOffice.TabIndex = 22
		Me.lblRegOffice.Text = "Registration Office"
		'
		'cboCountry
		'
		Me.cboCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCountry.Location = New System.Drawing.Point(84, 204)
		Me.cboCountry.Name = "cboCountry"
		Me.cboCountry.Size = New System.Drawing.Size(125, 21)
		Me.cboCountry.Sorted = True
		Me.cboCountry.TabIndex = 19
		Me.cboCountry.Tag = "COUNTRY,STRING"
		'
		'lblCountry
		'
		Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCountry.Location = New System.Drawing.Point(11, 207)
		Me.lblCountry.Name = "lblCountry"
		Me.lblCountry.Size = New System.Drawing.Size(44, 15)
		Me.lblCountry.TabIndex = 23
		Me.lblCountry.Text = "Country"
		'
		'lblWorkNo
		'
		Me.lblWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblWorkNo.Location = New System.Drawing.Point(599, 151)
		Me.lblWorkNo.Name = "lblWorkNo"
		Me.lblWorkNo.Size = New System.Drawing.Size(48, 13)
		Me.lblWorkNo.TabIndex = 26
		Me.lblWorkNo.Text = "Work No"
		'
		'txtWorkNo
		'
		Me.txtWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtWorkNo.Location = New System.Drawing.Point(649, 149)
		Me.txtWorkNo.Name = "txtWorkNo"
		Me.txtWorkNo.Size = New System.Drawing.Size(119, 21)
		Me.txtWorkNo.TabIndex = 14
		Me.txtWorkNo.Tag = "WORK_NO,STRING"
		Me.txtWorkNo.Text = ""
		'
		'lblMobileNo
		'
		Me.lblMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMobileNo.Location = New System.Drawing.Point(593, 125)
		Me.lblMobileNo.Name = "lblMobileNo"
		Me.lblMobileNo.Size = New System.Drawing.Size(54, 13)
		Me.lblMobileNo.TabIndex = 28
		Me.lblMobileNo.Text = "Mobile No"
		'
		'txtMobileNo
		'
		Me.txtMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMobileNo.Location = New System.Drawing.Point(649, 122)
		Me.txtMobileNo.Name = "txtMobileNo"
		Me.txtMobileNo.Size = New System.Drawing.Size(119, 21)
		Me.txtMobileNo.TabIndex = 11
		Me.txtMobileNo.Tag = "MOBILE_NO,STRING"
		Me.txtMobileNo.Text = ""
		'
		'lblFaxNumber
		'
		Me.lblFaxNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFaxNumber.Location = New System.Drawing.Point(401, 125)
		Me.lblFaxNumber.Name = "lblFaxNumber"
		Me.lblFaxNumber.Size = New System.Drawing.Size(42, 13)
		Me.lblFaxNumber.TabIndex = 30
		Me.lblFaxNumber.Text = "Fax  No"
		'
		'txtFaxNo
		'
		Me.txtFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFaxNo.Location = New System.Drawing.Point(449, 122)
		Me.txtFaxNo.Name = "txtFaxNo"
		Me.txtFaxNo.Size = New System.Drawing.Size(106, 21)
		Me.txtFaxNo.TabIndex = 10
		Me.txtFaxNo.Tag = "FAX_NO,STRING"
		Me.txtFaxNo.Text = ""
		'
		'lblEMail
		'
		Me.lblEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEMail.Location = New System.Drawing.Point(227, 207)
		Me.lblEMail.Name = "lblEMail"
		Me.lblEMail.Size = New System.Drawing.Size(36, 13)
		Me.lblEMail.TabIndex = 34
		Me.lblEMail.Text = "E-Mail"
		'
		'txtEMail
		'
		Me.txtEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEMail.Location = New System.Drawing.Point(263, 204)
		Me.txtEMail.Name = "txtEMail"
		Me.txtEMail.Size = New System.Drawing.Size(225, 21)
		Me.txtEMail.TabIndex = 20
		Me.txtEMail.Tag = "E_MAIL,STRING"
		Me.txtEMail.Text = ""
		'
		'lblGroupTag
		'
		Me.lblGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblGroupTag.Location = New System.Drawing.Point(339, 68)
		Me.lblGroupTag.Name = "lblGroupTag"
		Me.lblGroupTag.Size = New System.Drawing.Size(57, 15)
		Me.lblGroupTag.TabIndex = 36
		Me.lblGroupTag.Text = "Group Tag"
		'
		'cmdSend
		'
		Me.cmdSend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSend.Location = New System.Drawing.Point(499, 203)
		Me.cmdSend.Name = "cmdSend"
		Me.cmdSend.Size = New System.Drawing.Size(73, 21)
		Me.cmdSend.TabIndex = 38
		Me.cmdSend.Text = "Send"
		'
		'lblTotalSale
		'
		Me.lblTotalSale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTotalSale.Location = New System.Drawing.Point(593, 206)
		Me.lblTotalSale.Name = "lblTotalSale"
		Me.lblTotalSale.Size = New System.Drawing.Size(54, 13)
		Me.lblTotalSale.TabIndex = 40
		Me.lblTotalSale.Text = "Total Sale"
		'
		'txtTotalSale
		'
		Me.txtTotalSale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTotalSale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTotalSale.Location = New System.Drawing.Point(649, 204)
		Me.txtTotalSale.Name = "txtTotalSale"
		Me.txtTotalSale.ReadOnly = True
		Me.txtTotalSale.Size = New System.Drawing.Size(119, 21)
		Me.txtTotalSale.TabIndex = 39
		Me.txtTotalSale.Tag = "SALES_VALUE,NUMERIC"
		Me.txtTotalSale.Text = ""
		'
		'lblModifiedBy
		'
		Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModifiedBy.Location = New System.Drawing.Point(10, 543)
		Me.lblModifiedBy.Name = "lblModifiedBy"
		Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
		Me.lblModifiedBy.TabIndex = 42
		Me.lblModifiedBy.Text = "Last Modified By"
		'
		'txtModifiedBy
		'
		Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtModifiedBy.Location = New System.Drawing.Point(104, 539)
		Me.txtModifiedBy.Name = "txtModifiedBy"
		Me.txtModifiedBy.ReadOnly = True
		Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
		Me.txtModifiedBy.TabIndex = 41
		Me.txtModifiedBy.Tag = "MODIFIED_BY,STRING"
		Me.txtModifiedBy.Text = ""
		'
		'lbTimeLastModified
		'
		Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbTimeLastModified.Location = New System.Drawing.Point(245, 543)
		Me.lbTimeLastModified.Name = "lbTimeLastModified"
		Me.lbTimeLastModified.Size = New System.Drawing.Size(100, 13)
		Me.lbTimeLastModified.TabIndex = 44
		Me.lbTimeLastModified.Text = "Time Last Modified"
		'
		'txtTimeModified
		'
		Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTimeModified.Location = New System.Drawing.Point(350, 539)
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
		Me.cboRegOffice.Location = New System.Drawing.Point(637, 67)
		Me.cboRegOffice.Name = "cboRegOffice"
		Me.cboRegOffice.Size = New System.Drawing.Size(131, 21)
		Me.cboRegOffice.Sorted = True
		Me.cboRegOffice.TabIndex = 4
		Me.cboRegOffice.Tag = "JOIN_LOC,STRING"
		'
		'cboGroupTag
		'
		Me.cboGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboGroupTag.Location = New System.Drawing.Point(400, 67)
		Me.cboGroupTag.Name = "cboGroupTag"
		Me.cboGroupTag.Size = New System.Drawing.Size(117, 21)
		Me.cboGroupTag.Sorted = True
		Me.cboGroupTag.TabIndex = 3
		Me.cboGroupTag.Tag = "GROUPING,STRING"
		'
		'lblPostCode
		'
		Me.lblPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPostCode.Location = New System.Drawing.Point(394, 152)
		Me.lblPostCode.Name = "lblPostCode"
		Me.lblPostCode.Size = New System.Drawing.Size(49, 13)
		Me.lblPostCode.TabIndex = 50
		Me.lblPostCode.Text = "Postcode"
		'
		'txtPostCode
		'
		Me.txtPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPostCode.Location = New System.Drawing.Point(449, 149)
		Me.txtPostCode.Name = "txtPostCode"
		Me.txtPostCode.Size = New System.Drawing.Size(106, 21)
		Me.txtPostCode.TabIndex = 13
		Me.txtPostCode.Tag = "POSTCODE,STRING"
		Me.txtPostCode.Text = ""
		'
		'lblRecordNumber
		'
		Me.lblRecordNumber.Location = New System.Drawing.Point(619, 8)
		Me.lblRecordNumber.Name = "lblRecordNumber"
		Me.lblRecordNumber.Size = New System.Drawing.Size(151, 14)
		Me.lblRecordNumber.TabIndex = 51
		Me.lblRecordNumber.Text = "[Record No :"
		'
		'cboCustomerType
		'
		Me.cboCustomerType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCustomerType.Location = New System.Drawing.Point(400, 40)
		Me.cboCustomerType.Name = "cboCustomerType"
		Me.cboCustomerType.Size = New System.Drawing.Size(117, 21)
		Me.cboCustomerType.Sorted = True
		Me.cboCustomerType.TabIndex = 2
		Me.cboCustomerType.Tag = "CUSTOMER_TYPE,STRING"
		'
		'lblCustomerType
		'
		Me.lblCustomerType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustomerType.Location = New System.Drawing.Point(316, 42)
		Me.lblCustomerType.Name = "lblCustomerType"
		Me.lblCustomerType.Size = New System.Drawing.Size(80, 15)
		Me.lblCustomerType.TabIndex = 53
		Me.lblCustomerType.Text = "Customer Type"
		'
		'tltCRMCustomer
		'
		Me.tltCRMCustomer.AutoPopDelay = 6000
		Me.tltCRMCustomer.InitialDelay = 500
		Me.tltCRMCustomer.ReshowDelay = 100
		'
		'cboTitle
		'
		Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboTitle.Location = New System.Drawing.Point(84, 67)
		Me.cboTitle.Name = "cboTitle"
		Me.cboTitle.Size = New System.Drawing.Size(77, 21)
		Me.cboTitle.TabIndex = 1
		Me.cboTitle.Tag = "TITLE,STRING"
		'
		'lblTitle
		'
		Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitle.Location = New System.Drawing.Point(11, 70)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(32, 15)
		Me.lblTitle.TabIndex = 54
		Me.lblTitle.Text = "Title"
		'
		'cboCity
		'
		Me.cboCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCity.Location = New System.Drawing.Point(449, 176)
		Me.cboCity.Name = "cboCity"
		Me.cboCity.Size = New System.Drawing.Size(125, 21)
		Me.cboCity.Sorted = True
		Me.cboCity.TabIndex = 17
		Me.cboCity.Tag = "CITY,STRING"
		'
		'lblCity
		'
		Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCity.Location = New System.Drawing.Point(420, 180)
		Me.lblCity.Name = "lblCity"
		Me.lblCity.Size = New System.Drawing.Size(23, 15)
		Me.lblCity.TabIndex = 71
		Me.lblCity.Text = "City"
		'
		'lblLastName
		'
		Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLastName.Location = New System.Drawing.Point(386, 97)
		Me.lblLastName.Name = "lblLastName"
		Me.lblLastName.Size = New System.Drawing.Size(57, 15)
		Me.lblLastName.TabIndex = 77
		Me.lblLastName.Text = "Last Name"
		'
		'txtLastName
		'
		Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLastName.Location = New System.Drawing.Point(449, 95)
		Me.txtLastName.Name = "txtLastName"
		Me.txtLastName.Size = New System.Drawing.Size(125, 21)
		Me.txtLastName.TabIndex = 7
		Me.txtLastName.Tag = "LAST_NAME,STRING"
		Me.txtLastName.Text = ""
		'
		'lblMiddleName
		'
		Me.lblMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMiddleName.Location = New System.Drawing.Point(218, 97)
		Me.lblMiddleName.Name = "lblMiddleName"
		Me.lblMiddleName.Size = New System.Drawing.Size(71, 15)
		Me.lblMiddleName.TabIndex = 75
		Me.lblMiddleName.Text = "Middle Name"
		'
		'txtMiddleName
		'
		Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtMiddleName.Location = New System.Drawing.Point(291, 95)
		Me.txtMiddleName.Name = "txtMiddleName"
		Me.txtMiddleName.Size = New System.Drawing.Size(83, 21)
		Me.txtMiddleName.TabIndex = 6
		Me.txtMiddleName.Tag = "MIDDLE_NAME,STRING"
		Me.txtMiddleName.Text = ""
		'
		'lblFirstName
		'
		Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblFirstName.Location = New System.Drawing.Point(11, 96)
		Me.lblFirstName.Name = "lblFirstName"
		Me.lblFirstName.Size = New System.Drawing.Size(59, 15)
		Me.lblFirstName.TabIndex = 73
		Me.lblFirstName.Text = "First Name"
		'
		'txtFirstName
		'
		Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtFirstName.Location = New System.Drawing.Point(84, 95)
		Me.txtFirstName.Name = "txtFirstName"
		Me.txtFirstName.Size = New System.Drawing.Size(122, 21)
		Me.txtFirstName.TabIndex = 5
		Me.txtFirstName.Tag = "FIRST_NAME,STRING"
		Me.txtFirstName.Text = ""
		'
		'dtpDateOfBirth
		'
		Me.dtpDateOfBirth.CustomFormat = "ddd, dd-MMM-yyyy"
		Me.dtpDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.dtpDateOfBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpDateOfBirth.Location = New System.Drawing.Point(649, 95)
		Me.dtpDateOfBirth.Name = "dtpDateOfBirth"
		Me.dtpDateOfBirth.Size = New System.Drawing.Size(119, 21)
		Me.dtpDateOfBirth.TabIndex = 8
		Me.dtpDateOfBirth.Tag = "DOB,DATE"
		'
		'lblDateOfBirth
		'
		Me.lblDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDateOfBirth.Location = New System.Drawing.Point(579, 98)
		Me.lblDateOfBirth.Name = "lblDateOfBirth"
		Me.lblDateOfBirth.Size = New System.Drawing.Size(68, 15)
		Me.lblDateOfBirth.TabIndex = 78
		Me.lblDateOfBirth.Text = "Date of Birth"
		'
		'lblHomeNo
		'
		Me.lblHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblHomeNo.Location = New System.Drawing.Point(596, 179)
		Me.lblHomeNo.Name = "lblHomeNo"
		Me.lblHomeNo.Size = New System.Drawing.Size(51, 13)
		Me.lblHomeNo.TabIndex = 81
		Me.lblHomeNo.Text = "Home No"
		'
		'txtHomeNo
		'
		Me.txtHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtHomeNo.Location = New System.Drawing.Point(649, 176)
		Me.txtHomeNo.Name = "txtHomeNo"
		Me.txtHomeNo.Size = New System.Drawing.Size(119, 21)
		Me.txtHomeNo.TabIndex = 18
		Me.txtHomeNo.Tag = "HOME_NO,STRING"
		Me.txtHomeNo.Text = ""
		'
		'psdCRMIndiv
		'
		'
		'prnCRMIndiv
		'
		'
		'ppdCRMIndiv
		'
		Me.ppdCRMIndiv.AutoScrollMargin = New System.Drawing.Size(0, 0)
		Me.ppdCRMIndiv.AutoScrollMinSize = New System.Drawing.Size(0, 0)
		Me.ppdCRMIndiv.ClientSize = New System.Drawing.Size(400, 300)
		Me.ppdCRMIndiv.Enabled = True
		Me.ppdCRMIndiv.Icon = CType(resources.GetObject("ppdCRMIndiv.Icon"), System.Drawing.Icon)
		Me.ppdCRMIndiv.Location = New System.Drawing.Point(615, 17)
		Me.ppdCRMIndiv.MinimumSize = New System.Drawing.Size(375, 250)
		Me.ppdCRMIndiv.Name = "ppdCRMIndiv"
		Me.ppdCRMIndiv.TransparencyKey = System.Drawing.Color.Empty
		Me.ppdCRMIndiv.Visible = False
		'
		'frmCRMIndividual
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(775, 600)
		Me.Controls.Add(Me.lblHomeNo)
		Me.Controls.Add(Me.txtHomeNo)
		Me.Controls.Add(Me.txtLastName)
		Me.Controls.Add(Me.txtMiddleName)
		Me.Controls.Add(Me.txtFirstName)
		Me.Controls.Add(Me.txtPostCode)
		Me.Controls.Add(Me.txtTimeModified)
		Me.Controls.Add(Me.txtModifiedBy)
		Me.Controls.Add(Me.txtTotalSale)
		Me.Controls.Add(Me.txtEMail)
		Me.Controls.Add(Me.txtFaxNo)
		Me.Controls.Add(Me.txtMobileNo)
		Me.Controls.Add(Me.txtWorkNo)
		Me.Controls.Add(Me.txtAddress2)
		Me.Controls.Add(Me.txtAddress1)
		Me.Controls.Add(Me.txtDateCreated)
		Me.Controls.Add(Me.txtCustomerID)
		Me.Controls.Add(Me.dtpDateOfBirth)
		Me.Controls.Add(Me.lblDateOfBirth)
		Me.Controls.Add(Me.lblLastName)
		Me.Controls.Add(Me.lblMiddleName)
		Me.Controls.Add(Me.lblFirstName)
		Me.Controls.Add(Me.cboCity)
		Me.Controls.Add(Me.lblCity)
		Me.Controls.Add(Me.cboTitle)
		Me.Controls.Add(Me.lblTitle)
		Me.Controls.Add(Me.cboCustomerType)
		Me.Controls.Add(Me.lblCustomerType)
		Me.Controls.Add(Me.lblRecordNumber)
		Me.Controls.Add(Me.lblPostCode)
		Me.Controls.Add(Me.cboGroupTag)
		Me.Controls.Add(Me.cboRegOffice)
		Me.Controls.Add(Me.lbTimeLastModified)
		Me.Controls.Add(Me.lblModifiedBy)
		Me.Controls.Add(Me.lblTotalSale)
		Me.Controls.Add(Me.cmdSend)
		Me.Controls.Add(Me.lblGroupTag)
		Me.Controls.Add(Me.lblEMail)
		Me.Controls.Add(Me.lblFaxNumber)
		Me.Controls.Add(Me.lblMobileNo)
		Me.Controls.Add(Me.lblWorkNo)
		Me.Controls.Add(Me.cboCountry)
		Me.Controls.Add(Me.lblCountry)
		Me.Controls.Add(Me.lblRegOffice)
		Me.Controls.Add(Me.cboState)
		Me.Controls.Add(Me.lblState)
		Me.Controls.Add(Me.cboSuburb)
		Me.Controls.Add(Me.lblSuburb)
		Me.Controls.Add(Me.lblAddress2)
		Me.Controls.Add(Me.lblAddress1)
		Me.Controls.Add(Me.tlbCustomer)
		Me.Controls.Add(Me.lblDateCreated)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.staCustSupplier)
		Me.Controls.Add(Me.grpDetails)
		Me.Controls.Add(Me.lblCustomerID)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.mnuCustomer
		Me.MinimumSize = New System.Drawing.Size(640, 480)
		Me.Name = "frmCRMIndividual"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "CRM Module - Individuals"
		Me.grpDetails.ResumeLayout(False)
		Me.tabCustDetails.ResumeLayout(False)
		Me.tabCustHistory.ResumeLayout(False)
		Me.tabCustDocuments.ResumeLayout(False)
		Me.tabCustExtraInfo.ResumeLayout(False)
		Me.tabRemarks.ResumeLayout(False)
		CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
