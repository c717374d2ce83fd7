Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInvoice))
        Me.rbCurrent = New System.Windows.Forms.RadioButton
        Me.txtInvoiceVersion = New System.Windows.Forms.TextBox
        Me.mnuRefreshRecord = New System.Windows.Forms.MenuItem
        Me.mnuLoadAllRecord = New System.Windows.Forms.MenuItem
        Me.grpRecipient = New System.Windows.Forms.GroupBox
        Me.cboContacts = New System.Windows.Forms.ComboBox
        Me.lblContacts = New System.Windows.Forms.Label
        Me.lblABNACNNo = New System.Windows.Forms.Label
        Me.txtABNACNNo = New System.Windows.Forms.TextBox
        Me.cmdChangeCustType = New System.Windows.Forms.Button
        Me.txtContactDetails = New System.Windows.Forms.TextBox
        Me.lblContactDetails = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.cboCustCompName = New System.Windows.Forms.ComboBox
        Me.mnuSearch = New System.Windows.Forms.MenuItem
        Me.mnuEasySearch = New System.Windows.Forms.MenuItem
        Me.mnuAdvancedSearch = New System.Windows.Forms.MenuItem
        Me.mnuSeparator32 = New System.Windows.Forms.MenuItem
        Me.txtInvoiceID = New System.Windows.Forms.TextBox
        Me.mnuSeparator31 = New System.Windows.Forms.MenuItem
        Me.txtDateCreated = New System.Windows.Forms.TextBox
        Me.mnuTableView = New System.Windows.Forms.MenuItem
        Me.rbObsolete = New System.Windows.Forms.RadioButton
        Me.lblInvoiceStatus = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblInvoiceID = New System.Windows.Forms.Label
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.lblDateCreated = New System.Windows.Forms.Label
        Me.clmPriceExGST = New System.Windows.Forms.ColumnHeader
        Me.clmGST = New System.Windows.Forms.ColumnHeader
        Me.clmPriceIncGST = New System.Windows.Forms.ColumnHeader
        Me.clmProductCode = New System.Windows.Forms.ColumnHeader
        Me.clmQuantity = New System.Windows.Forms.ColumnHeader
        Me.clmItemDesc = New System.Windows.Forms.ColumnHeader
        Me.dtpInvoiceDate = New System.Windows.Forms.DateTimePicker
        Me.cmdVersion = New System.Windows.Forms.Button
        Me.lblInvoiceDate = New System.Windows.Forms.Label
        Me.clmTotal = New System.Windows.Forms.ColumnHeader
        Me.clmProductID = New System.Windows.Forms.ColumnHeader
        Me.grpInvoiceDetails = New System.Windows.Forms.GroupBox
        Me.cmdMoveDown = New System.Windows.Forms.Button
        Me.cmdMoveUp = New System.Windows.Forms.Button
        Me.cmdRecalculate = New System.Windows.Forms.Button
        Me.lblTotalGST = New System.Windows.Forms.Label
        Me.txtTotalGST = New System.Windows.Forms.TextBox
        Me.lblInvoiceValue = New System.Windows.Forms.Label
        Me.txtInvoiceValue = New System.Windows.Forms.TextBox
        Me.lstInvoiceDetails = New System.Windows.Forms.ListView
        Me.clmLineNo = New System.Windows.Forms.ColumnHeader
        Me.cmdRemoveDetails = New System.Windows.Forms.Button
        Me.cmdAddDetails = New System.Windows.Forms.Button
        Me.tbbDeleteRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator1 = New System.Windows.Forms.ToolBarButton
        Me.tbbUnlockRecord = New System.Windows.Forms.ToolBarButton
        Me.cmdViewReport = New System.Windows.Forms.Button
        Me.tbbNewRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbSaveRecord = New System.Windows.Forms.ToolBarButton
        Me.tbbNavNext = New System.Windows.Forms.ToolBarButton
        Me.tbbNavLast = New System.Windows.Forms.ToolBarButton
        Me.tbbRefresh = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator2 = New System.Windows.Forms.ToolBarButton
        Me.tbbNavFirst = New System.Windows.Forms.ToolBarButton
        Me.tbbNavPrevious = New System.Windows.Forms.ToolBarButton
        Me.txtTimeModified = New System.Windows.Forms.TextBox
        Me.txtModifiedBy = New System.Windows.Forms.TextBox
        Me.lblRemarks = New System.Windows.Forms.Label
        Me.lbTimeLastModified = New System.Windows.Forms.Label
        Me.lblModifiedBy = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.imlInvoice = New System.Windows.Forms.ImageList(Me.components)
        Me.cboReportTemplate = New System.Windows.Forms.ComboBox
        Me.tltInvoice = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblReportTemplate = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.tlbInvoice = New System.Windows.Forms.ToolBar
        Me.tbbSeparator3 = New System.Windows.Forms.ToolBarButton
        Me.tbbSearch = New System.Windows.Forms.ToolBarButton
        Me.tbbSeparator4 = New System.Windows.Forms.ToolBarButton
        Me.tbbCalcShortcut = New System.Windows.Forms.ToolBarButton
        Me.cmdSave = New System.Windows.Forms.Button
        Me.mnuCreateAVersion = New System.Windows.Forms.MenuItem
        Me.mnuSeparator14 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem
        Me.mnuNavPrevious = New System.Windows.Forms.MenuItem
        Me.mnuNavNext = New System.Windows.Forms.MenuItem
        Me.mnuNavLast = New System.Windows.Forms.MenuItem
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
        Me.mnuSeparator25 = New System.Windows.Forms.MenuItem
        Me.mnuFindRecord = New System.Windows.Forms.MenuItem
        Me.mnuGoTo = New System.Windows.Forms.MenuItem
        Me.mnuBrowse = New System.Windows.Forms.MenuItem
        Me.mnuNavFirst = New System.Windows.Forms.MenuItem
        Me.staInvoice = New System.Windows.Forms.StatusBar
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
        Me.mnuInvoice = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem
        Me.mnuImportExport = New System.Windows.Forms.MenuItem
        Me.mnuImportData = New System.Windows.Forms.MenuItem
        Me.mnuExportData = New System.Windows.Forms.MenuItem
        Me.mnuSeparator13 = New System.Windows.Forms.MenuItem
        Me.mnuPrintSetup = New System.Windows.Forms.MenuItem
        Me.mnuPageSettings = New System.Windows.Forms.MenuItem
        Me.mnuSeparator121 = New System.Windows.Forms.MenuItem
        Me.mnuPrintAsText = New System.Windows.Forms.MenuItem
        Me.mnuPrintAsForm = New System.Windows.Forms.MenuItem
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.lblRecordNumber = New System.Windows.Forms.Label
        Me.lblInvDueDate = New System.Windows.Forms.Label
        Me.dtpInvDueDate = New System.Windows.Forms.DateTimePicker
        Me.cboInvoicePaid = New System.Windows.Forms.ComboBox
        Me.lblInvoicePaid = New System.Windows.Forms.Label
        Me.psdInvoice = New System.Windows.Forms.PageSetupDialog
        Me.ppdInvoice = New System.Windows.Forms.PrintPreviewDialog
        Me.prnInvoice = New System.Windows.Forms.PrintDialog
        Me.chkUseOutlookCal = New System.Windows.Forms.CheckBox
        Me.chkRemindUser = New System.Windows.Forms.CheckBox
        Me.grpRecipient.SuspendLayout()
        Me.grpInvoiceDetails.SuspendLayout()
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbCurrent
        '
        Me.rbCurrent.Checked = True
        Me.rbCurrent.Location = New System.Drawing.Point(170, 74)
        Me.rbCurrent.Name = "rbCurrent"
        Me.rbCurrent.Size = New System.Drawing.Size(61, 14)
        Me.rbCurrent.TabIndex = 94
        Me.rbCurrent.TabStop = True
        Me.rbCurrent.Text = "Current"
        '
        'txtInvoiceVersion
        '
        Me.txtInvoiceVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceVersion.Location = New System.Drawing.Point(285, 40)
        Me.txtInvoiceVersion.Name = "txtInvoiceVersion"
        Me.txtInvoiceVersion.ReadOnly = True
        Me.txtInvoiceVersion.Size = New System.Drawing.Size(25, 21)
        Me.txtInvoiceVersion.TabIndex = 88
        Me.txtInvoiceVersion.Tag = "INVOICE_VERSION,NUMERIC"
        Me.txtInvoiceVersion.Text = ""
        '
        'mnuRefreshRecord
        '
        Me.mnuRefreshRecord.Index = 8
        Me.mnuRefreshRecord.Text = "&Refresh Record"
        '
        'mnuLoadAllRecord
        '
        Me.mnuLoadAllRecord.Index = 7
        Me.mnuLoadAllRecord.Text = "Load &All Record"
        '
        'grpRecipient
        '
        Me.grpRecipient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRecipient.Controls.Add(Me.cboContacts)
        Me.grpRecipient.Controls.Add(Me.lblContacts)
        Me.grpRecipient.Controls.Add(Me.lblABNACNNo)
        Me.grpRecipient.Controls.Add(Me.txtABNACNNo)
        Me.grpRecipient.Controls.Add(Me.cmdChangeCustType)
        Me.grpRecipient.Controls.Add(Me.txtContactDetails)
        Me.grpRecipient.Controls.Add(Me.lblContactDetails)
        Me.grpRecipient.Controls.Add(Me.txtAddress)
        Me.grpRecipient.Controls.Add(Me.lblAddress)
        Me.grpRecipient.Controls.Add(Me.cboCustCompName)
        Me.grpRecipient.Location = New System.Drawing.Point(7, 159)
        Me.grpRecipient.Name = "grpRecipient"
        Me.grpRecipient.Size = New System.Drawing.Size(764, 136)
        Me.grpRecipient.TabIndex = 95
        Me.grpRecipient.TabStop = False
        Me.grpRecipient.Text = "Recipient Details"
        '
        'cboContacts
        '
        Me.cboContacts.Location = New System.Drawing.Point(378, 20)
        Me.cboContacts.Name = "cboContacts"
        Me.cboContacts.Size = New System.Drawing.Size(136, 21)
        Me.cboContacts.TabIndex = 80
        Me.cboContacts.Tag = "CONTACT_NAME,STRING"
        '
        'lblContacts
        '
        Me.lblContacts.Location = New System.Drawing.Point(315, 24)
        Me.lblContacts.Name = "lblContacts"
        Me.lblContacts.Size = New System.Drawing.Size(49, 13)
        Me.lblContacts.TabIndex = 79
        Me.lblContacts.Text = "Contacts"
        '
        'lblABNACNNo
        '
        Me.lblABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblABNACNNo.Location = New System.Drawing.Point(537, 22)
        Me.lblABNACNNo.Name = "lblABNACNNo"
        Me.lblABNACNNo.Size = New System.Drawing.Size(75, 13)
        Me.lblABNACNNo.TabIndex = 78
        Me.lblABNACNNo.Text = "ABN / ACN No"
        '
        'txtABNACNNo
        '
        Me.txtABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtABNACNNo.Location = New System.Drawing.Point(613, 19)
        Me.txtABNACNNo.Name = "txtABNACNNo"
        Me.txtABNACNNo.Size = New System.Drawing.Size(144, 21)
        Me.txtABNACNNo.TabIndex = 77
        Me.txtABNACNNo.Tag = "ABN_ACN_NUMBER,STRING"
        Me.txtABNACNNo.Text = ""
        '
        'cmdChangeCustType
        '
        Me.cmdChangeCustType.Location = New System.Drawing.Point(10, 19)
        Me.cmdChangeCustType.Name = "cmdChangeCustType"
        Me.cmdChangeCustType.Size = New System.Drawing.Size(126, 21)
        Me.cmdChangeCustType.TabIndex = 74
        Me.cmdChangeCustType.Text = "Customer Name"
        Me.cmdChangeCustType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContactDetails
        '
        Me.txtContactDetails.Location = New System.Drawing.Point(378, 49)
        Me.txtContactDetails.Multiline = True
        Me.txtContactDetails.Name = "txtContactDetails"
        Me.txtContactDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContactDetails.Size = New System.Drawing.Size(245, 78)
        Me.txtContactDetails.TabIndex = 73
        Me.txtContactDetails.Tag = "CONTACT_DETAILS,STRING"
        Me.txtContactDetails.Text = ""
        '
        'lblContactDetails
        '
        Me.lblContactDetails.Location = New System.Drawing.Point(315, 47)
        Me.lblContactDetails.Name = "lblContactDetails"
        Me.lblContactDetails.Size = New System.Drawing.Size(55, 31)
        Me.lblContactDetails.TabIndex = 72
        Me.lblContactDetails.Text = "Contact Details"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(57, 49)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(245, 78)
        Me.txtAddress.TabIndex = 71
        Me.txtAddress.Tag = "CUSTOMER_ADDRESS,STRING"
        Me.txtAddress.Text = ""
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(10, 50)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(44, 14)
        Me.lblAddress.TabIndex = 70
        Me.lblAddress.Text = "Address"
        '
        'cboCustCompName
        '
        Me.cboCustCompName.Location = New System.Drawing.Point(142, 19)
        Me.cboCustCompName.Name = "cboCustCompName"
        Me.cboCustCompName.Size = New System.Drawing.Size(161, 21)
        Me.cboCustCompName.Sorted = True
        Me.cboCustCompName.TabIndex = 67
        Me.cboCustCompName.Tag = "CUSTOMER_NAME,STRING"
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
        'mnuSeparator32
        '
        Me.mnuSeparator32.Index = 6
        Me.mnuSeparator32.Text = "-"
        '
        'txtInvoiceID
        '
        Me.txtInvoiceID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceID.Location = New System.Drawing.Point(97, 40)
        Me.txtInvoiceID.Name = "txtInvoiceID"
        Me.txtInvoiceID.ReadOnly = True
        Me.txtInvoiceID.Size = New System.Drawing.Size(139, 21)
        Me.txtInvoiceID.TabIndex = 84
        Me.txtInvoiceID.Tag = "INVOICE_ID,STRING"
        Me.txtInvoiceID.Text = ""
        '
        'mnuSeparator31
        '
        Me.mnuSeparator31.Index = 4
        Me.mnuSeparator31.Text = "-"
        '
        'txtDateCreated
        '
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateCreated.Location = New System.Drawing.Point(638, 40)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(131, 21)
        Me.txtDateCreated.TabIndex = 86
        Me.txtDateCreated.Tag = "CREATION_DATE,DATE"
        Me.txtDateCreated.Text = ""
        '
        'mnuTableView
        '
        Me.mnuTableView.Index = 5
        Me.mnuTableView.Text = "&Table View"
        '
        'rbObsolete
        '
        Me.rbObsolete.Location = New System.Drawing.Point(95, 74)
        Me.rbObsolete.Name = "rbObsolete"
        Me.rbObsolete.Size = New System.Drawing.Size(68, 14)
        Me.rbObsolete.TabIndex = 93
        Me.rbObsolete.Text = "Obsolete"
        '
        'lblInvoiceStatus
        '
        Me.lblInvoiceStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceStatus.Location = New System.Drawing.Point(9, 73)
        Me.lblInvoiceStatus.Name = "lblInvoiceStatus"
        Me.lblInvoiceStatus.Size = New System.Drawing.Size(76, 14)
        Me.lblInvoiceStatus.TabIndex = 92
        Me.lblInvoiceStatus.Text = "Invoice Status"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(244, 44)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(41, 13)
        Me.lblVersion.TabIndex = 89
        Me.lblVersion.Text = "Version"
        '
        'lblInvoiceID
        '
        Me.lblInvoiceID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceID.Location = New System.Drawing.Point(9, 43)
        Me.lblInvoiceID.Name = "lblInvoiceID"
        Me.lblInvoiceID.Size = New System.Drawing.Size(81, 13)
        Me.lblInvoiceID.TabIndex = 87
        Me.lblInvoiceID.Text = "Invoice ID / No"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.Text = "&Help"
        '
        'lblDateCreated
        '
        Me.lblDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateCreated.Location = New System.Drawing.Point(538, 44)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
        Me.lblDateCreated.TabIndex = 85
        Me.lblDateCreated.Text = "Date/Time Created"
        '
        'clmPriceExGST
        '
        Me.clmPriceExGST.Text = "Price ex-GST"
        Me.clmPriceExGST.Width = 84
        '
        'clmGST
        '
        Me.clmGST.Text = "GST"
        Me.clmGST.Width = 47
        '
        'clmPriceIncGST
        '
        Me.clmPriceIncGST.Text = "Price Inc GST"
        Me.clmPriceIncGST.Width = 83
        '
        'clmProductCode
        '
        Me.clmProductCode.Text = "Product Code"
        Me.clmProductCode.Width = 83
        '
        'clmQuantity
        '
        Me.clmQuantity.Text = "Quantity"
        Me.clmQuantity.Width = 55
        '
        'clmItemDesc
        '
        Me.clmItemDesc.Text = "Item Description"
        Me.clmItemDesc.Width = 266
        '
        'dtpInvoiceDate
        '
        Me.dtpInvoiceDate.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpInvoiceDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInvoiceDate.Location = New System.Drawing.Point(638, 71)
        Me.dtpInvoiceDate.Name = "dtpInvoiceDate"
        Me.dtpInvoiceDate.Size = New System.Drawing.Size(131, 21)
        Me.dtpInvoiceDate.TabIndex = 98
        Me.dtpInvoiceDate.Tag = "INVOICE_DATE,DATE"
        '
        'cmdVersion
        '
        Me.cmdVersion.Location = New System.Drawing.Point(293, 6)
        Me.cmdVersion.Name = "cmdVersion"
        Me.cmdVersion.Size = New System.Drawing.Size(52, 21)
        Me.cmdVersion.TabIndex = 99
        Me.cmdVersion.Text = "Version"
        '
        'lblInvoiceDate
        '
        Me.lblInvoiceDate.Location = New System.Drawing.Point(538, 75)
        Me.lblInvoiceDate.Name = "lblInvoiceDate"
        Me.lblInvoiceDate.Size = New System.Drawing.Size(67, 18)
        Me.lblInvoiceDate.TabIndex = 97
        Me.lblInvoiceDate.Text = "Invoice Date"
        '
        'clmTotal
        '
        Me.clmTotal.Text = "Total"
        '
        'clmProductID
        '
        Me.clmProductID.Text = "Product ID"
        Me.clmProductID.Width = 72
        '
        'grpInvoiceDetails
        '
        Me.grpInvoiceDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpInvoiceDetails.Controls.Add(Me.cmdMoveDown)
        Me.grpInvoiceDetails.Controls.Add(Me.cmdMoveUp)
        Me.grpInvoiceDetails.Controls.Add(Me.cmdRecalculate)
        Me.grpInvoiceDetails.Controls.Add(Me.lblTotalGST)
        Me.grpInvoiceDetails.Controls.Add(Me.txtTotalGST)
        Me.grpInvoiceDetails.Controls.Add(Me.lblInvoiceValue)
        Me.grpInvoiceDetails.Controls.Add(Me.txtInvoiceValue)
        Me.grpInvoiceDetails.Controls.Add(Me.lstInvoiceDetails)
        Me.grpInvoiceDetails.Controls.Add(Me.cmdRemoveDetails)
        Me.grpInvoiceDetails.Controls.Add(Me.cmdAddDetails)
        Me.grpInvoiceDetails.Location = New System.Drawing.Point(7, 300)
        Me.grpInvoiceDetails.Name = "grpInvoiceDetails"
        Me.grpInvoiceDetails.Size = New System.Drawing.Size(764, 296)
        Me.grpInvoiceDetails.TabIndex = 96
        Me.grpInvoiceDetails.TabStop = False
        Me.grpInvoiceDetails.Text = "Invoice Details"
        '
        'cmdMoveDown
        '
        Me.cmdMoveDown.Image = CType(resources.GetObject("cmdMoveDown.Image"), System.Drawing.Image)
        Me.cmdMoveDown.Location = New System.Drawing.Point(9, 162)
        Me.cmdMoveDown.Name = "cmdMoveDown"
        Me.cmdMoveDown.Size = New System.Drawing.Size(40, 40)
        Me.cmdMoveDown.TabIndex = 64
        '
        'cmdMoveUp
        '
        Me.cmdMoveUp.Image = CType(resources.GetObject("cmdMoveUp.Image"), System.Drawing.Image)
        Me.cmdMoveUp.Location = New System.Drawing.Point(9, 116)
        Me.cmdMoveUp.Name = "cmdMoveUp"
        Me.cmdMoveUp.Size = New System.Drawing.Size(40, 40)
        Me.cmdMoveUp.TabIndex = 63
        '
        'cmdRecalculate
        '
        Me.cmdRecalculate.Image = CType(resources.GetObject("cmdRecalculate.Image"), System.Drawing.Image)
        Me.cmdRecalculate.Location = New System.Drawing.Point(9, 208)
        Me.cmdRecalculate.Name = "cmdRecalculate"
        Me.cmdRecalculate.Size = New System.Drawing.Size(40, 40)
        Me.cmdRecalculate.TabIndex = 62
        '
        'lblTotalGST
        '
        Me.lblTotalGST.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalGST.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGST.Location = New System.Drawing.Point(343, 263)
        Me.lblTotalGST.Name = "lblTotalGST"
        Me.lblTotalGST.Size = New System.Drawing.Size(53, 13)
        Me.lblTotalGST.TabIndex = 61
        Me.lblTotalGST.Text = "Total GST"
        '
        'txtTotalGST
        '
        Me.txtTotalGST.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalGST.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGST.Location = New System.Drawing.Point(400, 260)
        Me.txtTotalGST.Name = "txtTotalGST"
        Me.txtTotalGST.ReadOnly = True
        Me.txtTotalGST.Size = New System.Drawing.Size(103, 21)
        Me.txtTotalGST.TabIndex = 60
        Me.txtTotalGST.Text = ""
        '
        'lblInvoiceValue
        '
        Me.lblInvoiceValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInvoiceValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceValue.Location = New System.Drawing.Point(518, 259)
        Me.lblInvoiceValue.Name = "lblInvoiceValue"
        Me.lblInvoiceValue.Size = New System.Drawing.Size(84, 27)
        Me.lblInvoiceValue.TabIndex = 59
        Me.lblInvoiceValue.Text = "Total Invoice Value (inc GST)"
        '
        'txtInvoiceValue
        '
        Me.txtInvoiceValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvoiceValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceValue.Location = New System.Drawing.Point(615, 260)
        Me.txtInvoiceValue.Name = "txtInvoiceValue"
        Me.txtInvoiceValue.ReadOnly = True
        Me.txtInvoiceValue.Size = New System.Drawing.Size(143, 21)
        Me.txtInvoiceValue.TabIndex = 58
        Me.txtInvoiceValue.Text = ""
        '
        'lstInvoiceDetails
        '
        Me.lstInvoiceDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstInvoiceDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmLineNo, Me.clmProductID, Me.clmProductCode, Me.clmQuantity, Me.clmItemDesc, Me.clmPriceExGST, Me.clmGST, Me.clmPriceIncGST, Me.clmTotal})
        Me.lstInvoiceDetails.FullRowSelect = True
        Me.lstInvoiceDetails.GridLines = True
        Me.lstInvoiceDetails.HideSelection = False
        Me.lstInvoiceDetails.Location = New System.Drawing.Point(56, 26)
        Me.lstInvoiceDetails.Name = "lstInvoiceDetails"
        Me.lstInvoiceDetails.Size = New System.Drawing.Size(702, 221)
        Me.lstInvoiceDetails.TabIndex = 57
        Me.lstInvoiceDetails.View = System.Windows.Forms.View.Details
        '
        'clmLineNo
        '
        Me.clmLineNo.Text = "Line No"
        Me.clmLineNo.Width = 49
        '
        'cmdRemoveDetails
        '
        Me.cmdRemoveDetails.Image = CType(resources.GetObject("cmdRemoveDetails.Image"), System.Drawing.Image)
        Me.cmdRemoveDetails.Location = New System.Drawing.Point(9, 70)
        Me.cmdRemoveDetails.Name = "cmdRemoveDetails"
        Me.cmdRemoveDetails.Size = New System.Drawing.Size(40, 40)
        Me.cmdRemoveDetails.TabIndex = 56
        '
        'cmdAddDetails
        '
        Me.cmdAddDetails.Image = CType(resources.GetObject("cmdAddDetails.Image"), System.Drawing.Image)
        Me.cmdAddDetails.Location = New System.Drawing.Point(9, 24)
        Me.cmdAddDetails.Name = "cmdAddDetails"
        Me.cmdAddDetails.Size = New System.Drawing.Size(40, 40)
        Me.cmdAddDetails.TabIndex = 55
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
        'cmdViewReport
        '
        Me.cmdViewReport.Location = New System.Drawing.Point(468, 71)
        Me.cmdViewReport.Name = "cmdViewReport"
        Me.cmdViewReport.Size = New System.Drawing.Size(59, 23)
        Me.cmdViewReport.TabIndex = 104
        Me.cmdViewReport.Text = "View Rpt"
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
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(372, 610)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 21)
        Me.txtTimeModified.TabIndex = 80
        Me.txtTimeModified.Text = ""
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(101, 610)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
        Me.txtModifiedBy.TabIndex = 78
        Me.txtModifiedBy.Text = ""
        '
        'lblRemarks
        '
        Me.lblRemarks.Location = New System.Drawing.Point(9, 106)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(47, 14)
        Me.lblRemarks.TabIndex = 100
        Me.lblRemarks.Text = "Remarks"
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(242, 614)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(127, 13)
        Me.lbTimeLastModified.TabIndex = 81
        Me.lbTimeLastModified.Text = "Date/Time Last Modified"
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(7, 614)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 79
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlInvoice
        Me.cmdCancel.Location = New System.Drawing.Point(682, 606)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 77
        Me.cmdCancel.Text = "&Cancel"
        '
        'imlInvoice
        '
        Me.imlInvoice.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlInvoice.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlInvoice.ImageStream = CType(resources.GetObject("imlInvoice.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlInvoice.TransparentColor = System.Drawing.Color.Transparent
        '
        'cboReportTemplate
        '
        Me.cboReportTemplate.Location = New System.Drawing.Point(350, 72)
        Me.cboReportTemplate.Name = "cboReportTemplate"
        Me.cboReportTemplate.Size = New System.Drawing.Size(114, 21)
        Me.cboReportTemplate.Sorted = True
        Me.cboReportTemplate.TabIndex = 103
        Me.cboReportTemplate.Tag = "REPORT_TEMPLATE,STRING"
        '
        'tltInvoice
        '
        Me.tltInvoice.AutoPopDelay = 6000
        Me.tltInvoice.InitialDelay = 500
        Me.tltInvoice.ReshowDelay = 100
        '
        'lblReportTemplate
        '
        Me.lblReportTemplate.Location = New System.Drawing.Point(244, 74)
        Me.lblReportTemplate.Name = "lblReportTemplate"
        Me.lblReportTemplate.Size = New System.Drawing.Size(103, 15)
        Me.lblReportTemplate.TabIndex = 102
        Me.lblReportTemplate.Text = "Report Template ID"
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(96, 104)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(430, 21)
        Me.txtRemarks.TabIndex = 101
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        '
        'tlbInvoice
        '
        Me.tlbInvoice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbInvoice.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbInvoice.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbInvoice.DropDownArrows = True
        Me.tlbInvoice.ImageList = Me.imlInvoice
        Me.tlbInvoice.Location = New System.Drawing.Point(0, 0)
        Me.tlbInvoice.Name = "tlbInvoice"
        Me.tlbInvoice.ShowToolTips = True
        Me.tlbInvoice.Size = New System.Drawing.Size(777, 30)
        Me.tlbInvoice.TabIndex = 82
        Me.tlbInvoice.Wrappable = False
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
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlInvoice
        Me.cmdSave.Location = New System.Drawing.Point(584, 606)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 76
        Me.cmdSave.Text = "&Save"
        '
        'mnuCreateAVersion
        '
        Me.mnuCreateAVersion.Index = 11
        Me.mnuCreateAVersion.Text = "Create a &Version"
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
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUndo, Me.mnuRedo, Me.mnuSeparator21, Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.mnuSeparator22, Me.mnuDeleteRecord, Me.mnuSeparator23, Me.mnuSelectAll, Me.mnuSeparator24, Me.mnuCreateAVersion, Me.mnuSeparator25, Me.mnuFindRecord, Me.mnuGoTo})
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
        'mnuSeparator25
        '
        Me.mnuSeparator25.Index = 12
        Me.mnuSeparator25.Text = "-"
        '
        'mnuFindRecord
        '
        Me.mnuFindRecord.Index = 13
        Me.mnuFindRecord.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuFindRecord.Text = "&Find Record"
        '
        'mnuGoTo
        '
        Me.mnuGoTo.Index = 14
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
        'staInvoice
        '
        Me.staInvoice.Location = New System.Drawing.Point(0, 644)
        Me.staInvoice.Name = "staInvoice"
        Me.staInvoice.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staInvoice.ShowPanels = True
        Me.staInvoice.Size = New System.Drawing.Size(777, 26)
        Me.staInvoice.TabIndex = 106
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "Invoice Module"
        Me.pnlInformation.Width = 761
        '
        'mnuInvoice
        '
        Me.mnuInvoice.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewRecord, Me.mnuSaveRecord, Me.mnuSeparator11, Me.mnuUnlockRecord, Me.mnuSeparator12, Me.mnuImportExport, Me.mnuSeparator13, Me.mnuPrintSetup, Me.mnuPrintPreview, Me.mnuPrint, Me.mnuSeparator14, Me.mnuExit})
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
        'mnuPrintSetup
        '
        Me.mnuPrintSetup.Index = 7
        Me.mnuPrintSetup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPageSettings, Me.mnuSeparator121, Me.mnuPrintAsText, Me.mnuPrintAsForm})
        Me.mnuPrintSetup.Text = "Print Set&up"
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
        'lblRecordNumber
        '
        Me.lblRecordNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecordNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordNumber.Location = New System.Drawing.Point(619, 8)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(151, 14)
        Me.lblRecordNumber.TabIndex = 107
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'lblInvDueDate
        '
        Me.lblInvDueDate.Location = New System.Drawing.Point(538, 106)
        Me.lblInvDueDate.Name = "lblInvDueDate"
        Me.lblInvDueDate.Size = New System.Drawing.Size(91, 18)
        Me.lblInvDueDate.TabIndex = 108
        Me.lblInvDueDate.Text = "Invoice Due Date"
        '
        'dtpInvDueDate
        '
        Me.dtpInvDueDate.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpInvDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpInvDueDate.Location = New System.Drawing.Point(638, 104)
        Me.dtpInvDueDate.Name = "dtpInvDueDate"
        Me.dtpInvDueDate.Size = New System.Drawing.Size(131, 21)
        Me.dtpInvDueDate.TabIndex = 109
        Me.dtpInvDueDate.Tag = "INVOICE_DUE_DATE,DATE"
        '
        'cboInvoicePaid
        '
        Me.cboInvoicePaid.Location = New System.Drawing.Point(418, 40)
        Me.cboInvoicePaid.Name = "cboInvoicePaid"
        Me.cboInvoicePaid.Size = New System.Drawing.Size(110, 21)
        Me.cboInvoicePaid.TabIndex = 110
        Me.cboInvoicePaid.Tag = "INVOICE_PAID,STRING"
        '
        'lblInvoicePaid
        '
        Me.lblInvoicePaid.Location = New System.Drawing.Point(351, 44)
        Me.lblInvoicePaid.Name = "lblInvoicePaid"
        Me.lblInvoicePaid.Size = New System.Drawing.Size(66, 16)
        Me.lblInvoicePaid.TabIndex = 111
        Me.lblInvoicePaid.Text = "Invoice Paid"
        '
        'ppdInvoice
        '
        Me.ppdInvoice.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdInvoice.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdInvoice.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdInvoice.Enabled = True
        Me.ppdInvoice.Icon = CType(resources.GetObject("ppdInvoice.Icon"), System.Drawing.Icon)
        Me.ppdInvoice.Location = New System.Drawing.Point(463, 17)
        Me.ppdInvoice.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdInvoice.Name = "ppdInvoice"
        Me.ppdInvoice.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdInvoice.Visible = False
        '
        'chkUseOutlookCal
        '
        Me.chkUseOutlookCal.Enabled = False
        Me.chkUseOutlookCal.Location = New System.Drawing.Point(601, 135)
        Me.chkUseOutlookCal.Name = "chkUseOutlookCal"
        Me.chkUseOutlookCal.Size = New System.Drawing.Size(168, 12)
        Me.chkUseOutlookCal.TabIndex = 152
        Me.chkUseOutlookCal.Text = "Create a reminder in Outlook"
        '
        'chkRemindUser
        '
        Me.chkRemindUser.Location = New System.Drawing.Point(393, 135)
        Me.chkRemindUser.Name = "chkRemindUser"
        Me.chkRemindUser.Size = New System.Drawing.Size(203, 12)
        Me.chkRemindUser.TabIndex = 151
        Me.chkRemindUser.Text = "Remind me when this invoice is due"
        '
        'frmInvoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(777, 670)
        Me.Controls.Add(Me.chkUseOutlookCal)
        Me.Controls.Add(Me.chkRemindUser)
        Me.Controls.Add(Me.lblInvoicePaid)
        Me.Controls.Add(Me.cboInvoicePaid)
        Me.Controls.Add(Me.dtpInvDueDate)
        Me.Controls.Add(Me.lblInvDueDate)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.grpRecipient)
        Me.Controls.Add(Me.txtInvoiceID)
        Me.Controls.Add(Me.txtDateCreated)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.rbCurrent)
        Me.Controls.Add(Me.txtInvoiceVersion)
        Me.Controls.Add(Me.rbObsolete)
        Me.Controls.Add(Me.lblInvoiceStatus)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblInvoiceID)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.dtpInvoiceDate)
        Me.Controls.Add(Me.cmdVersion)
        Me.Controls.Add(Me.lblInvoiceDate)
        Me.Controls.Add(Me.grpInvoiceDetails)
        Me.Controls.Add(Me.cmdViewReport)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cboReportTemplate)
        Me.Controls.Add(Me.lblReportTemplate)
        Me.Controls.Add(Me.tlbInvoice)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.staInvoice)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuInvoice
        Me.Name = "frmInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invoice Module"
        Me.grpRecipient.ResumeLayout(False)
        Me.grpInvoiceDetails.ResumeLayout(False)
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
