Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPersonnel))
        Me.lblHomeNo = New System.Windows.Forms.Label()
        Me.txtHomeNo = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.dtpDateOfBirth = New System.Windows.Forms.DateTimePicker()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblMiddleName = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPostCode = New System.Windows.Forms.Label()
        Me.cboGroupTag = New System.Windows.Forms.ComboBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.lblGroupTag = New System.Windows.Forms.Label()
        Me.lblEMail = New System.Windows.Forms.Label()
        Me.lblFaxNumber = New System.Windows.Forms.Label()
        Me.lblMobileNo = New System.Windows.Forms.Label()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.cboSuburb = New System.Windows.Forms.ComboBox()
        Me.lblSuburb = New System.Windows.Forms.Label()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.imlPersonnel = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuPersonnel = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem()
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem()
        Me.mnuImportExport = New System.Windows.Forms.MenuItem()
        Me.mnuImportData = New System.Windows.Forms.MenuItem()
        Me.mnuExportData = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator13 = New System.Windows.Forms.MenuItem()
        Me.mnuPageSetup = New System.Windows.Forms.MenuItem()
        Me.mnuPageSettings = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator121 = New System.Windows.Forms.MenuItem()
        Me.mnuPrintAsText = New System.Windows.Forms.MenuItem()
        Me.mnuPrintAsForm = New System.Windows.Forms.MenuItem()
        Me.mnuPrintPreview = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator14 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.mnuEdit = New System.Windows.Forms.MenuItem()
        Me.mnuUndo = New System.Windows.Forms.MenuItem()
        Me.mnuRedo = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator21 = New System.Windows.Forms.MenuItem()
        Me.mnuCut = New System.Windows.Forms.MenuItem()
        Me.mnuCopy = New System.Windows.Forms.MenuItem()
        Me.mnuPaste = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator22 = New System.Windows.Forms.MenuItem()
        Me.mnuDeleteRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator23 = New System.Windows.Forms.MenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator24 = New System.Windows.Forms.MenuItem()
        Me.mnuFindRecord = New System.Windows.Forms.MenuItem()
        Me.mnuGoTo = New System.Windows.Forms.MenuItem()
        Me.mnuBrowse = New System.Windows.Forms.MenuItem()
        Me.mnuNavFirst = New System.Windows.Forms.MenuItem()
        Me.mnuNavPrevious = New System.Windows.Forms.MenuItem()
        Me.mnuNavNext = New System.Windows.Forms.MenuItem()
        Me.mnuNavLast = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator31 = New System.Windows.Forms.MenuItem()
        Me.mnuTableView = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator32 = New System.Windows.Forms.MenuItem()
        Me.mnuLoadAllRecord = New System.Windows.Forms.MenuItem()
        Me.mnuRefreshRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSearch = New System.Windows.Forms.MenuItem()
        Me.mnuEasySearch = New System.Windows.Forms.MenuItem()
        Me.mnuAdvancedSearch = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.tltPersonnel = New System.Windows.Forms.ToolTip(Me.components)
        Me.psdPersonnel = New System.Windows.Forms.PageSetupDialog()
        Me.prnPersonnel = New System.Windows.Forms.PrintDialog()
        Me.ppdPersonnel = New System.Windows.Forms.PrintPreviewDialog()
        Me.tlbPersonnel = New System.Windows.Forms.ToolBar()
        Me.tbbNewRecord = New System.Windows.Forms.ToolBarButton()
        Me.tbbSaveRecord = New System.Windows.Forms.ToolBarButton()
        Me.tbbDeleteRecord = New System.Windows.Forms.ToolBarButton()
        Me.tbbSeparator1 = New System.Windows.Forms.ToolBarButton()
        Me.tbbUnlockRecord = New System.Windows.Forms.ToolBarButton()
        Me.tbbSeparator2 = New System.Windows.Forms.ToolBarButton()
        Me.tbbNavFirst = New System.Windows.Forms.ToolBarButton()
        Me.tbbNavPrevious = New System.Windows.Forms.ToolBarButton()
        Me.tbbNavNext = New System.Windows.Forms.ToolBarButton()
        Me.tbbNavLast = New System.Windows.Forms.ToolBarButton()
        Me.tbbRefresh = New System.Windows.Forms.ToolBarButton()
        Me.tbbSeparator3 = New System.Windows.Forms.ToolBarButton()
        Me.tbbSearch = New System.Windows.Forms.ToolBarButton()
        Me.tbbSeparator4 = New System.Windows.Forms.ToolBarButton()
        Me.tbbCalcShortcut = New System.Windows.Forms.ToolBarButton()
        Me.txtPersonnelID = New System.Windows.Forms.TextBox()
        Me.cboDepartment = New System.Windows.Forms.ComboBox()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblPersonnelID = New System.Windows.Forms.Label()
        Me.txtDateCreated = New System.Windows.Forms.TextBox()
        Me.lblDateCreated = New System.Windows.Forms.Label()
        Me.staPersonnel = New System.Windows.Forms.StatusBar()
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel()
        Me.txtTimeModified = New System.Windows.Forms.TextBox()
        Me.txtModifiedBy = New System.Windows.Forms.TextBox()
        Me.lbTimeLastModified = New System.Windows.Forms.Label()
        Me.lblModifiedBy = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.tabPersonnelDetails = New System.Windows.Forms.TabControl()
        Me.tabNextOfKin = New System.Windows.Forms.TabPage()
        Me.cmdRemoveNextOfKin = New System.Windows.Forms.Button()
        Me.cmdAddNextOfKin = New System.Windows.Forms.Button()
        Me.lvwNextOfKin = New System.Windows.Forms.ListView()
        Me.clmFirstName = New System.Windows.Forms.ColumnHeader()
        Me.clmLastName = New System.Windows.Forms.ColumnHeader()
        Me.clmRelationship = New System.Windows.Forms.ColumnHeader()
        Me.clmAddress1 = New System.Windows.Forms.ColumnHeader()
        Me.clmCity = New System.Windows.Forms.ColumnHeader()
        Me.clmWorkNo = New System.Windows.Forms.ColumnHeader()
        Me.clmMobileNo = New System.Windows.Forms.ColumnHeader()
        Me.clmHomeNumber = New System.Windows.Forms.ColumnHeader()
        Me.clmFaxNo = New System.Windows.Forms.ColumnHeader()
        Me.clmEmail = New System.Windows.Forms.ColumnHeader()
        Me.tabQualification = New System.Windows.Forms.TabPage()
        Me.lvwQualification = New System.Windows.Forms.ListView()
        Me.clmQualfType = New System.Windows.Forms.ColumnHeader()
        Me.clmQualfDesc = New System.Windows.Forms.ColumnHeader()
        Me.clmDateTaken = New System.Windows.Forms.ColumnHeader()
        Me.clmDateGranted = New System.Windows.Forms.ColumnHeader()
        Me.clmRenewable = New System.Windows.Forms.ColumnHeader()
        Me.clmRenewDate = New System.Windows.Forms.ColumnHeader()
        Me.clmExpired = New System.Windows.Forms.ColumnHeader()
        Me.cmdRemoveQualf = New System.Windows.Forms.Button()
        Me.cmdAddQualf = New System.Windows.Forms.Button()
        Me.tabAbsences = New System.Windows.Forms.TabPage()
        Me.grpAbsQuota = New System.Windows.Forms.GroupBox()
        Me.lblHoursAssumption = New System.Windows.Forms.Label()
        Me.cmdAbsUpdate = New System.Windows.Forms.Button()
        Me.txtNoOfAbsHours = New System.Windows.Forms.TextBox()
        Me.lblHoursAvailable = New System.Windows.Forms.Label()
        Me.cboAbsenceType = New System.Windows.Forms.ComboBox()
        Me.lblAbsenceType = New System.Windows.Forms.Label()
        Me.lvwAbsences = New System.Windows.Forms.ListView()
        Me.clmAbsType = New System.Windows.Forms.ColumnHeader()
        Me.clmDateAbsTaken = New System.Windows.Forms.ColumnHeader()
        Me.clmNoOfHours = New System.Windows.Forms.ColumnHeader()
        Me.clmAbsReason = New System.Windows.Forms.ColumnHeader()
        Me.cmdRemoveAbsences = New System.Windows.Forms.Button()
        Me.cmdAddAbsences = New System.Windows.Forms.Button()
        Me.tabDocuments = New System.Windows.Forms.TabPage()
        Me.cmdModifyDocument = New System.Windows.Forms.Button()
        Me.cmdRemoveDocs = New System.Windows.Forms.Button()
        Me.cmdAddDocs = New System.Windows.Forms.Button()
        Me.lvwDocuments = New System.Windows.Forms.ListView()
        Me.clmContactDocType = New System.Windows.Forms.ColumnHeader()
        Me.clmContactDocName = New System.Windows.Forms.ColumnHeader()
        Me.clmContactDocPath = New System.Windows.Forms.ColumnHeader()
        Me.clmContacDocRemarks = New System.Windows.Forms.ColumnHeader()
        Me.clmCDocCreatedBy = New System.Windows.Forms.ColumnHeader()
        Me.clmCDocCreationDate = New System.Windows.Forms.ColumnHeader()
        Me.clmCDocModifiedBy = New System.Windows.Forms.ColumnHeader()
        Me.clmCDocModifiedDate = New System.Windows.Forms.ColumnHeader()
        Me.tabHistory = New System.Windows.Forms.TabPage()
        Me.cmdRemoveHistory = New System.Windows.Forms.Button()
        Me.cmdAddHistory = New System.Windows.Forms.Button()
        Me.lvwHistory = New System.Windows.Forms.ListView()
        Me.clmHistoryText = New System.Windows.Forms.ColumnHeader()
        Me.clmContactHistModifyDate = New System.Windows.Forms.ColumnHeader()
        Me.clmContactModifiedBy = New System.Windows.Forms.ColumnHeader()
        Me.clmContactHistCreationDate = New System.Windows.Forms.ColumnHeader()
        Me.clmContactHistCreatedBy = New System.Windows.Forms.ColumnHeader()
        Me.tabExtraInfo = New System.Windows.Forms.TabPage()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblAssignedUsername = New System.Windows.Forms.Label()
        Me.lvwXtraInfo = New System.Windows.Forms.ListView()
        Me.clmPXFieldName = New System.Windows.Forms.ColumnHeader()
        Me.clmPxFieldValue = New System.Windows.Forms.ColumnHeader()
        Me.cmdRemoveXtraInfo = New System.Windows.Forms.Button()
        Me.cmdAddXtraInfo = New System.Windows.Forms.Button()
        Me.tabRemarks = New System.Windows.Forms.TabPage()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.lblRecordNumber = New System.Windows.Forms.Label()
        Me.lblRole = New System.Windows.Forms.Label()
        Me.txtJobTitle = New System.Windows.Forms.TextBox()
        Me.rbFullTime = New System.Windows.Forms.RadioButton()
        Me.rbPartTime = New System.Windows.Forms.RadioButton()
        Me.rbCasual = New System.Windows.Forms.RadioButton()
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPersonnelDetails.SuspendLayout()
        Me.tabNextOfKin.SuspendLayout()
        Me.tabQualification.SuspendLayout()
        Me.tabAbsences.SuspendLayout()
        Me.grpAbsQuota.SuspendLayout()
        Me.tabDocuments.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        Me.tabExtraInfo.SuspendLayout()
        Me.tabRemarks.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHomeNo
        '
        Me.lblHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomeNo.Location = New System.Drawing.Point(591, 151)
        Me.lblHomeNo.Name = "lblHomeNo"
        Me.lblHomeNo.Size = New System.Drawing.Size(51, 13)
        Me.lblHomeNo.TabIndex = 122
        Me.lblHomeNo.Text = "Home No"
        '
        'txtHomeNo
        '
        Me.txtHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomeNo.Location = New System.Drawing.Point(644, 147)
        Me.txtHomeNo.Name = "txtHomeNo"
        Me.txtHomeNo.Size = New System.Drawing.Size(119, 21)
        Me.txtHomeNo.TabIndex = 16
        Me.txtHomeNo.Tag = "HOME_NO,STRING"
        Me.txtHomeNo.Text = ""
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(444, 93)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(120, 21)
        Me.txtLastName.TabIndex = 9
        Me.txtLastName.Tag = "LAST_NAME,STRING"
        Me.txtLastName.Text = ""
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(286, 93)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(83, 21)
        Me.txtMiddleName.TabIndex = 8
        Me.txtMiddleName.Tag = "MIDDLE_NAME,STRING"
        Me.txtMiddleName.Text = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(79, 93)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(122, 21)
        Me.txtFirstName.TabIndex = 7
        Me.txtFirstName.Tag = "FIRST_NAME,STRING"
        Me.txtFirstName.Text = ""
        '
        'txtPostCode
        '
        Me.txtPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.Location = New System.Drawing.Point(444, 147)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(106, 21)
        Me.txtPostCode.TabIndex = 15
        Me.txtPostCode.Tag = "POSTCODE,STRING"
        Me.txtPostCode.Text = ""
        '
        'txtEMail
        '
        Me.txtEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMail.Location = New System.Drawing.Point(258, 201)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(225, 21)
        Me.txtEMail.TabIndex = 22
        Me.txtEMail.Tag = "E_MAIL,STRING"
        Me.txtEMail.Text = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNo.Location = New System.Drawing.Point(444, 120)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(106, 21)
        Me.txtFaxNo.TabIndex = 12
        Me.txtFaxNo.Tag = "FAX_NO,STRING"
        Me.txtFaxNo.Text = ""
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNo.Location = New System.Drawing.Point(644, 120)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(119, 21)
        Me.txtMobileNo.TabIndex = 13
        Me.txtMobileNo.Tag = "MOBILE_NO,STRING"
        Me.txtMobileNo.Text = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(79, 147)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress2.TabIndex = 14
        Me.txtAddress2.Tag = "HOME_ADDRESS_2,STRING"
        Me.txtAddress2.Text = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(79, 120)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress1.TabIndex = 11
        Me.txtAddress1.Tag = "HOME_ADDRESS_1,STRING"
        Me.txtAddress1.Text = ""
        '
        'dtpDateOfBirth
        '
        Me.dtpDateOfBirth.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateOfBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateOfBirth.Location = New System.Drawing.Point(644, 93)
        Me.dtpDateOfBirth.Name = "dtpDateOfBirth"
        Me.dtpDateOfBirth.Size = New System.Drawing.Size(119, 21)
        Me.dtpDateOfBirth.TabIndex = 10
        Me.dtpDateOfBirth.Tag = "DOB,DATE"
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateOfBirth.Location = New System.Drawing.Point(574, 97)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(68, 15)
        Me.lblDateOfBirth.TabIndex = 121
        Me.lblDateOfBirth.Text = "Date of Birth"
        '
        'lblLastName
        '
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.Location = New System.Drawing.Point(381, 95)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(57, 15)
        Me.lblLastName.TabIndex = 120
        Me.lblLastName.Text = "Last Name"
        '
        'lblMiddleName
        '
        Me.lblMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiddleName.Location = New System.Drawing.Point(213, 95)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(71, 15)
        Me.lblMiddleName.TabIndex = 119
        Me.lblMiddleName.Text = "Middle Name"
        '
        'lblFirstName
        '
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(6, 95)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(59, 15)
        Me.lblFirstName.TabIndex = 118
        Me.lblFirstName.Text = "First Name"
        '
        'cboCity
        '
        Me.cboCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCity.Location = New System.Drawing.Point(444, 174)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(120, 21)
        Me.cboCity.Sorted = True
        Me.cboCity.TabIndex = 19
        Me.cboCity.Tag = "CITY,STRING"
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(415, 178)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(23, 15)
        Me.lblCity.TabIndex = 117
        Me.lblCity.Text = "City"
        '
        'cboTitle
        '
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(79, 66)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(77, 21)
        Me.cboTitle.TabIndex = 3
        Me.cboTitle.Tag = "TITLE,STRING"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(6, 69)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(32, 15)
        Me.lblTitle.TabIndex = 116
        Me.lblTitle.Text = "Title"
        '
        'lblPostCode
        '
        Me.lblPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostCode.Location = New System.Drawing.Point(389, 150)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(49, 13)
        Me.lblPostCode.TabIndex = 115
        Me.lblPostCode.Text = "Postcode"
        '
        'cboGroupTag
        '
        Me.cboGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupTag.Location = New System.Drawing.Point(412, 66)
        Me.cboGroupTag.Name = "cboGroupTag"
        Me.cboGroupTag.Size = New System.Drawing.Size(117, 21)
        Me.cboGroupTag.Sorted = True
        Me.cboGroupTag.TabIndex = 5
        Me.cboGroupTag.Tag = "GROUPING,STRING"
        '
        'cmdSend
        '
        Me.cmdSend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Location = New System.Drawing.Point(490, 201)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(73, 21)
        Me.cmdSend.TabIndex = 22
        Me.cmdSend.Text = "Send"
        '
        'lblGroupTag
        '
        Me.lblGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupTag.Location = New System.Drawing.Point(355, 69)
        Me.lblGroupTag.Name = "lblGroupTag"
        Me.lblGroupTag.Size = New System.Drawing.Size(57, 15)
        Me.lblGroupTag.TabIndex = 111
        Me.lblGroupTag.Text = "Group Tag"
        '
        'lblEMail
        '
        Me.lblEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMail.Location = New System.Drawing.Point(222, 205)
        Me.lblEMail.Name = "lblEMail"
        Me.lblEMail.Size = New System.Drawing.Size(36, 13)
        Me.lblEMail.TabIndex = 110
        Me.lblEMail.Text = "E-Mail"
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNumber.Location = New System.Drawing.Point(396, 123)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(42, 13)
        Me.lblFaxNumber.TabIndex = 109
        Me.lblFaxNumber.Text = "Fax  No"
        '
        'lblMobileNo
        '
        Me.lblMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileNo.Location = New System.Drawing.Point(588, 124)
        Me.lblMobileNo.Name = "lblMobileNo"
        Me.lblMobileNo.Size = New System.Drawing.Size(54, 13)
        Me.lblMobileNo.TabIndex = 108
        Me.lblMobileNo.Text = "Mobile No"
        '
        'cboCountry
        '
        Me.cboCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.Location = New System.Drawing.Point(79, 201)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(125, 21)
        Me.cboCountry.Sorted = True
        Me.cboCountry.TabIndex = 21
        Me.cboCountry.Tag = "COUNTRY,STRING"
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(6, 204)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(44, 15)
        Me.lblCountry.TabIndex = 106
        Me.lblCountry.Text = "Country"
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.Location = New System.Drawing.Point(258, 174)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(113, 21)
        Me.cboState.Sorted = True
        Me.cboState.TabIndex = 18
        Me.cboState.Tag = "STATE,STRING"
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(224, 178)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(34, 15)
        Me.lblState.TabIndex = 103
        Me.lblState.Text = "State"
        '
        'cboSuburb
        '
        Me.cboSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSuburb.Location = New System.Drawing.Point(79, 174)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Size = New System.Drawing.Size(125, 21)
        Me.cboSuburb.Sorted = True
        Me.cboSuburb.TabIndex = 17
        Me.cboSuburb.Tag = "SUBURB,STRING"
        '
        'lblSuburb
        '
        Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb.Location = New System.Drawing.Point(6, 176)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(41, 14)
        Me.lblSuburb.TabIndex = 100
        Me.lblSuburb.Text = "Suburb"
        '
        'lblAddress2
        '
        Me.lblAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(6, 149)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress2.TabIndex = 97
        Me.lblAddress2.Text = "Address 2"
        '
        'lblAddress1
        '
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(6, 122)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress1.TabIndex = 93
        Me.lblAddress1.Text = "Address 1"
        '
        'imlPersonnel
        '
        Me.imlPersonnel.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlPersonnel.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlPersonnel.ImageStream = CType(resources.GetObject("imlPersonnel.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlPersonnel.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuPersonnel
        '
        Me.mnuPersonnel.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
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
        'tltPersonnel
        '
        Me.tltPersonnel.AutoPopDelay = 6000
        Me.tltPersonnel.InitialDelay = 500
        Me.tltPersonnel.ReshowDelay = 100
        '
        'ppdPersonnel
        '
        Me.ppdPersonnel.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdPersonnel.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdPersonnel.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdPersonnel.Enabled = True
        Me.ppdPersonnel.Icon = CType(resources.GetObject("ppdPersonnel.Icon"), System.Drawing.Icon)
        Me.ppdPersonnel.Location = New System.Drawing.Point(132, 17)
        Me.ppdPersonnel.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdPersonnel.Name = "ppdPersonnel"
        Me.ppdPersonnel.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdPersonnel.Visible = False
        '
        'tlbPersonnel
        '
        Me.tlbPersonnel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbPersonnel.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbPersonnel.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbPersonnel.DropDownArrows = True
        Me.tlbPersonnel.ImageList = Me.imlPersonnel
        Me.tlbPersonnel.Location = New System.Drawing.Point(0, 0)
        Me.tlbPersonnel.Name = "tlbPersonnel"
        Me.tlbPersonnel.ShowToolTips = True
        Me.tlbPersonnel.Size = New System.Drawing.Size(771, 30)
        Me.tlbPersonnel.TabIndex = 123
        Me.tlbPersonnel.Wrappable = False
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
        'txtPersonnelID
        '
        Me.txtPersonnelID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPersonnelID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersonnelID.Location = New System.Drawing.Point(78, 39)
        Me.txtPersonnelID.Name = "txtPersonnelID"
        Me.txtPersonnelID.ReadOnly = True
        Me.txtPersonnelID.Size = New System.Drawing.Size(122, 21)
        Me.txtPersonnelID.TabIndex = 1
        Me.txtPersonnelID.Tag = "PERSONNEL_ID,STRING"
        Me.txtPersonnelID.Text = ""
        '
        'cboDepartment
        '
        Me.cboDepartment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDepartment.Location = New System.Drawing.Point(228, 66)
        Me.cboDepartment.Name = "cboDepartment"
        Me.cboDepartment.Size = New System.Drawing.Size(117, 21)
        Me.cboDepartment.Sorted = True
        Me.cboDepartment.TabIndex = 4
        Me.cboDepartment.Tag = "DEPARTMENT,STRING"
        '
        'lblDepartment
        '
        Me.lblDepartment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartment.Location = New System.Drawing.Point(166, 69)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(64, 15)
        Me.lblDepartment.TabIndex = 127
        Me.lblDepartment.Text = "Department"
        '
        'lblPersonnelID
        '
        Me.lblPersonnelID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonnelID.Location = New System.Drawing.Point(6, 41)
        Me.lblPersonnelID.Name = "lblPersonnelID"
        Me.lblPersonnelID.Size = New System.Drawing.Size(68, 13)
        Me.lblPersonnelID.TabIndex = 125
        Me.lblPersonnelID.Text = "Personnel ID"
        '
        'txtDateCreated
        '
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateCreated.Location = New System.Drawing.Point(632, 39)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(131, 21)
        Me.txtDateCreated.TabIndex = 129
        Me.txtDateCreated.Tag = "CREATION_DATE,DATE"
        Me.txtDateCreated.Text = ""
        '
        'lblDateCreated
        '
        Me.lblDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateCreated.Location = New System.Drawing.Point(535, 43)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
        Me.lblDateCreated.TabIndex = 128
        Me.lblDateCreated.Text = "Date/Time Created"
        '
        'staPersonnel
        '
        Me.staPersonnel.Location = New System.Drawing.Point(0, 595)
        Me.staPersonnel.Name = "staPersonnel"
        Me.staPersonnel.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staPersonnel.ShowPanels = True
        Me.staPersonnel.Size = New System.Drawing.Size(771, 26)
        Me.staPersonnel.TabIndex = 130
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "Personnel Module"
        Me.pnlInformation.Width = 755
        '
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(344, 558)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 21)
        Me.txtTimeModified.TabIndex = 135
        Me.txtTimeModified.Tag = "MODIFIED_TIME,DATE"
        Me.txtTimeModified.Text = ""
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(98, 558)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
        Me.txtModifiedBy.TabIndex = 133
        Me.txtModifiedBy.Tag = "MODIFIED_BY,STRING"
        Me.txtModifiedBy.Text = ""
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(239, 562)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(100, 13)
        Me.lbTimeLastModified.TabIndex = 136
        Me.lbTimeLastModified.Text = "Time Last Modified"
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(4, 562)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 134
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlPersonnel
        Me.cmdCancel.Location = New System.Drawing.Point(677, 552)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 132
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlPersonnel
        Me.cmdSave.Location = New System.Drawing.Point(579, 552)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 131
        Me.cmdSave.Text = "&Save"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpStartDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(644, 174)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(119, 21)
        Me.dtpStartDate.TabIndex = 20
        Me.dtpStartDate.Tag = "START_DATE,DATE"
        '
        'lblStartDate
        '
        Me.lblStartDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartDate.Location = New System.Drawing.Point(585, 177)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(54, 15)
        Me.lblStartDate.TabIndex = 138
        Me.lblStartDate.Text = "Start date"
        '
        'tabPersonnelDetails
        '
        Me.tabPersonnelDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPersonnelDetails.Controls.Add(Me.tabNextOfKin)
        Me.tabPersonnelDetails.Controls.Add(Me.tabQualification)
        Me.tabPersonnelDetails.Controls.Add(Me.tabAbsences)
        Me.tabPersonnelDetails.Controls.Add(Me.tabDocuments)
        Me.tabPersonnelDetails.Controls.Add(Me.tabHistory)
        Me.tabPersonnelDetails.Controls.Add(Me.tabExtraInfo)
        Me.tabPersonnelDetails.Controls.Add(Me.tabRemarks)
        Me.tabPersonnelDetails.Location = New System.Drawing.Point(6, 236)
        Me.tabPersonnelDetails.Name = "tabPersonnelDetails"
        Me.tabPersonnelDetails.SelectedIndex = 0
        Me.tabPersonnelDetails.Size = New System.Drawing.Size(757, 309)
        Me.tabPersonnelDetails.TabIndex = 24
        '
        'tabNextOfKin
        '
        Me.tabNextOfKin.Controls.Add(Me.cmdRemoveNextOfKin)
        Me.tabNextOfKin.Controls.Add(Me.cmdAddNextOfKin)
        Me.tabNextOfKin.Controls.Add(Me.lvwNextOfKin)
        Me.tabNextOfKin.Location = New System.Drawing.Point(4, 22)
        Me.tabNextOfKin.Name = "tabNextOfKin"
        Me.tabNextOfKin.Size = New System.Drawing.Size(749, 283)
        Me.tabNextOfKin.TabIndex = 0
        Me.tabNextOfKin.Text = "Next of kin"
        '
        'cmdRemoveNextOfKin
        '
        Me.cmdRemoveNextOfKin.Image = CType(resources.GetObject("cmdRemoveNextOfKin.Image"), System.Drawing.Image)
        Me.cmdRemoveNextOfKin.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveNextOfKin.Name = "cmdRemoveNextOfKin"
        Me.cmdRemoveNextOfKin.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveNextOfKin.TabIndex = 57
        '
        'cmdAddNextOfKin
        '
        Me.cmdAddNextOfKin.Image = CType(resources.GetObject("cmdAddNextOfKin.Image"), System.Drawing.Image)
        Me.cmdAddNextOfKin.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddNextOfKin.Name = "cmdAddNextOfKin"
        Me.cmdAddNextOfKin.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddNextOfKin.TabIndex = 56
        '
        'lvwNextOfKin
        '
        Me.lvwNextOfKin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwNextOfKin.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmFirstName, Me.clmLastName, Me.clmRelationship, Me.clmAddress1, Me.clmCity, Me.clmWorkNo, Me.clmMobileNo, Me.clmHomeNumber, Me.clmFaxNo, Me.clmEmail})
        Me.lvwNextOfKin.FullRowSelect = True
        Me.lvwNextOfKin.GridLines = True
        Me.lvwNextOfKin.HideSelection = False
        Me.lvwNextOfKin.Location = New System.Drawing.Point(47, 8)
        Me.lvwNextOfKin.Name = "lvwNextOfKin"
        Me.lvwNextOfKin.Size = New System.Drawing.Size(697, 269)
        Me.lvwNextOfKin.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwNextOfKin.TabIndex = 55
        Me.lvwNextOfKin.View = System.Windows.Forms.View.Details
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
        'clmRelationship
        '
        Me.clmRelationship.Text = "Relationship"
        Me.clmRelationship.Width = 77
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
        'clmHomeNumber
        '
        Me.clmHomeNumber.Text = "Home Number"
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
        'tabQualification
        '
        Me.tabQualification.Controls.Add(Me.lvwQualification)
        Me.tabQualification.Controls.Add(Me.cmdRemoveQualf)
        Me.tabQualification.Controls.Add(Me.cmdAddQualf)
        Me.tabQualification.Location = New System.Drawing.Point(4, 22)
        Me.tabQualification.Name = "tabQualification"
        Me.tabQualification.Size = New System.Drawing.Size(749, 283)
        Me.tabQualification.TabIndex = 3
        Me.tabQualification.Text = "Qualification"
        '
        'lvwQualification
        '
        Me.lvwQualification.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmQualfType, Me.clmQualfDesc, Me.clmDateTaken, Me.clmDateGranted, Me.clmRenewable, Me.clmRenewDate, Me.clmExpired})
        Me.lvwQualification.FullRowSelect = True
        Me.lvwQualification.GridLines = True
        Me.lvwQualification.Location = New System.Drawing.Point(47, 8)
        Me.lvwQualification.Name = "lvwQualification"
        Me.lvwQualification.Size = New System.Drawing.Size(697, 269)
        Me.lvwQualification.TabIndex = 60
        Me.lvwQualification.View = System.Windows.Forms.View.Details
        '
        'clmQualfType
        '
        Me.clmQualfType.Text = "Type"
        Me.clmQualfType.Width = 102
        '
        'clmQualfDesc
        '
        Me.clmQualfDesc.Text = "Description"
        Me.clmQualfDesc.Width = 234
        '
        'clmDateTaken
        '
        Me.clmDateTaken.Text = "Date Taken"
        Me.clmDateTaken.Width = 86
        '
        'clmDateGranted
        '
        Me.clmDateGranted.Text = "Date Granted"
        Me.clmDateGranted.Width = 93
        '
        'clmRenewable
        '
        Me.clmRenewable.Text = "Renewable"
        Me.clmRenewable.Width = 77
        '
        'clmRenewDate
        '
        Me.clmRenewDate.Text = "Renew Date"
        Me.clmRenewDate.Width = 91
        '
        'clmExpired
        '
        Me.clmExpired.Text = "Expired"
        '
        'cmdRemoveQualf
        '
        Me.cmdRemoveQualf.Image = CType(resources.GetObject("cmdRemoveQualf.Image"), System.Drawing.Image)
        Me.cmdRemoveQualf.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveQualf.Name = "cmdRemoveQualf"
        Me.cmdRemoveQualf.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveQualf.TabIndex = 59
        '
        'cmdAddQualf
        '
        Me.cmdAddQualf.Image = CType(resources.GetObject("cmdAddQualf.Image"), System.Drawing.Image)
        Me.cmdAddQualf.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddQualf.Name = "cmdAddQualf"
        Me.cmdAddQualf.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddQualf.TabIndex = 58
        '
        'tabAbsences
        '
        Me.tabAbsences.Controls.Add(Me.grpAbsQuota)
        Me.tabAbsences.Controls.Add(Me.lvwAbsences)
        Me.tabAbsences.Controls.Add(Me.cmdRemoveAbsences)
        Me.tabAbsences.Controls.Add(Me.cmdAddAbsences)
        Me.tabAbsences.Location = New System.Drawing.Point(4, 22)
        Me.tabAbsences.Name = "tabAbsences"
        Me.tabAbsences.Size = New System.Drawing.Size(749, 283)
        Me.tabAbsences.TabIndex = 6
        Me.tabAbsences.Text = "Absences"
        '
        'grpAbsQuota
        '
        Me.grpAbsQuota.Controls.Add(Me.lblHoursAssumption)
        Me.grpAbsQuota.Controls.Add(Me.cmdAbsUpdate)
        Me.grpAbsQuota.Controls.Add(Me.txtNoOfAbsHours)
        Me.grpAbsQuota.Controls.Add(Me.lblHoursAvailable)
        Me.grpAbsQuota.Controls.Add(Me.cboAbsenceType)
        Me.grpAbsQuota.Controls.Add(Me.lblAbsenceType)
        Me.grpAbsQuota.Location = New System.Drawing.Point(455, 4)
        Me.grpAbsQuota.Name = "grpAbsQuota"
        Me.grpAbsQuota.Size = New System.Drawing.Size(290, 274)
        Me.grpAbsQuota.TabIndex = 64
        Me.grpAbsQuota.TabStop = False
        Me.grpAbsQuota.Text = "Absence Quota"
        '
        'lblHoursAssumption
        '
        Me.lblHoursAssumption.Location = New System.Drawing.Point(143, 76)
        Me.lblHoursAssumption.Name = "lblHoursAssumption"
        Me.lblHoursAssumption.Size = New System.Drawing.Size(125, 16)
        Me.lblHoursAssumption.TabIndex = 7
        '
        'cmdAbsUpdate
        '
        Me.cmdAbsUpdate.Location = New System.Drawing.Point(8, 124)
        Me.cmdAbsUpdate.Name = "cmdAbsUpdate"
        Me.cmdAbsUpdate.Size = New System.Drawing.Size(117, 23)
        Me.cmdAbsUpdate.TabIndex = 6
        Me.cmdAbsUpdate.Text = "Calculate hours"
        '
        'txtNoOfAbsHours
        '
        Me.txtNoOfAbsHours.Location = New System.Drawing.Point(8, 95)
        Me.txtNoOfAbsHours.Name = "txtNoOfAbsHours"
        Me.txtNoOfAbsHours.Size = New System.Drawing.Size(174, 21)
        Me.txtNoOfAbsHours.TabIndex = 3
        Me.txtNoOfAbsHours.Text = ""
        '
        'lblHoursAvailable
        '
        Me.lblHoursAvailable.Location = New System.Drawing.Point(8, 76)
        Me.lblHoursAvailable.Name = "lblHoursAvailable"
        Me.lblHoursAvailable.Size = New System.Drawing.Size(138, 16)
        Me.lblHoursAvailable.TabIndex = 2
        Me.lblHoursAvailable.Text = "Number of Hours Available"
        '
        'cboAbsenceType
        '
        Me.cboAbsenceType.Location = New System.Drawing.Point(8, 43)
        Me.cboAbsenceType.Name = "cboAbsenceType"
        Me.cboAbsenceType.Size = New System.Drawing.Size(174, 21)
        Me.cboAbsenceType.TabIndex = 1
        '
        'lblAbsenceType
        '
        Me.lblAbsenceType.Location = New System.Drawing.Point(8, 24)
        Me.lblAbsenceType.Name = "lblAbsenceType"
        Me.lblAbsenceType.Size = New System.Drawing.Size(81, 17)
        Me.lblAbsenceType.TabIndex = 0
        Me.lblAbsenceType.Text = "Absence Type"
        '
        'lvwAbsences
        '
        Me.lvwAbsences.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmAbsType, Me.clmDateAbsTaken, Me.clmNoOfHours, Me.clmAbsReason})
        Me.lvwAbsences.FullRowSelect = True
        Me.lvwAbsences.GridLines = True
        Me.lvwAbsences.Location = New System.Drawing.Point(47, 8)
        Me.lvwAbsences.Name = "lvwAbsences"
        Me.lvwAbsences.Size = New System.Drawing.Size(400, 269)
        Me.lvwAbsences.TabIndex = 63
        Me.lvwAbsences.View = System.Windows.Forms.View.Details
        '
        'clmAbsType
        '
        Me.clmAbsType.Text = "Type"
        Me.clmAbsType.Width = 104
        '
        'clmDateAbsTaken
        '
        Me.clmDateAbsTaken.Text = "Date Taken"
        Me.clmDateAbsTaken.Width = 116
        '
        'clmNoOfHours
        '
        Me.clmNoOfHours.Text = "No of Hours"
        Me.clmNoOfHours.Width = 80
        '
        'clmAbsReason
        '
        Me.clmAbsReason.Text = "Reason"
        Me.clmAbsReason.Width = 157
        '
        'cmdRemoveAbsences
        '
        Me.cmdRemoveAbsences.Image = CType(resources.GetObject("cmdRemoveAbsences.Image"), System.Drawing.Image)
        Me.cmdRemoveAbsences.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveAbsences.Name = "cmdRemoveAbsences"
        Me.cmdRemoveAbsences.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveAbsences.TabIndex = 62
        '
        'cmdAddAbsences
        '
        Me.cmdAddAbsences.Image = CType(resources.GetObject("cmdAddAbsences.Image"), System.Drawing.Image)
        Me.cmdAddAbsences.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddAbsences.Name = "cmdAddAbsences"
        Me.cmdAddAbsences.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddAbsences.TabIndex = 61
        '
        'tabDocuments
        '
        Me.tabDocuments.Controls.Add(Me.cmdModifyDocument)
        Me.tabDocuments.Controls.Add(Me.cmdRemoveDocs)
        Me.tabDocuments.Controls.Add(Me.cmdAddDocs)
        Me.tabDocuments.Controls.Add(Me.lvwDocuments)
        Me.tabDocuments.Location = New System.Drawing.Point(4, 22)
        Me.tabDocuments.Name = "tabDocuments"
        Me.tabDocuments.Size = New System.Drawing.Size(749, 283)
        Me.tabDocuments.TabIndex = 2
        Me.tabDocuments.Text = "Documents"
        '
        'cmdModifyDocument
        '
        Me.cmdModifyDocument.Image = CType(resources.GetObject("cmdModifyDocument.Image"), System.Drawing.Image)
        Me.cmdModifyDocument.Location = New System.Drawing.Point(6, 92)
        Me.cmdModifyDocument.Name = "cmdModifyDocument"
        Me.cmdModifyDocument.Size = New System.Drawing.Size(36, 36)
        Me.cmdModifyDocument.TabIndex = 30
        '
        'cmdRemoveDocs
        '
        Me.cmdRemoveDocs.Image = CType(resources.GetObject("cmdRemoveDocs.Image"), System.Drawing.Image)
        Me.cmdRemoveDocs.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveDocs.Name = "cmdRemoveDocs"
        Me.cmdRemoveDocs.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveDocs.TabIndex = 29
        '
        'cmdAddDocs
        '
        Me.cmdAddDocs.Image = CType(resources.GetObject("cmdAddDocs.Image"), System.Drawing.Image)
        Me.cmdAddDocs.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddDocs.Name = "cmdAddDocs"
        Me.cmdAddDocs.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddDocs.TabIndex = 28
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
        Me.lvwDocuments.Location = New System.Drawing.Point(47, 8)
        Me.lvwDocuments.Name = "lvwDocuments"
        Me.lvwDocuments.Size = New System.Drawing.Size(697, 269)
        Me.lvwDocuments.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwDocuments.TabIndex = 27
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
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.cmdRemoveHistory)
        Me.tabHistory.Controls.Add(Me.cmdAddHistory)
        Me.tabHistory.Controls.Add(Me.lvwHistory)
        Me.tabHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(749, 283)
        Me.tabHistory.TabIndex = 1
        Me.tabHistory.Text = "History"
        '
        'cmdRemoveHistory
        '
        Me.cmdRemoveHistory.Image = CType(resources.GetObject("cmdRemoveHistory.Image"), System.Drawing.Image)
        Me.cmdRemoveHistory.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveHistory.Name = "cmdRemoveHistory"
        Me.cmdRemoveHistory.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveHistory.TabIndex = 65
        '
        'cmdAddHistory
        '
        Me.cmdAddHistory.Image = CType(resources.GetObject("cmdAddHistory.Image"), System.Drawing.Image)
        Me.cmdAddHistory.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddHistory.Name = "cmdAddHistory"
        Me.cmdAddHistory.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddHistory.TabIndex = 64
        '
        'lvwHistory
        '
        Me.lvwHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmHistoryText, Me.clmContactHistModifyDate, Me.clmContactModifiedBy, Me.clmContactHistCreationDate, Me.clmContactHistCreatedBy})
        Me.lvwHistory.FullRowSelect = True
        Me.lvwHistory.GridLines = True
        Me.lvwHistory.HideSelection = False
        Me.lvwHistory.Location = New System.Drawing.Point(47, 8)
        Me.lvwHistory.Name = "lvwHistory"
        Me.lvwHistory.Size = New System.Drawing.Size(697, 269)
        Me.lvwHistory.TabIndex = 63
        Me.lvwHistory.View = System.Windows.Forms.View.Details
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
        'tabExtraInfo
        '
        Me.tabExtraInfo.Controls.Add(Me.txtUsername)
        Me.tabExtraInfo.Controls.Add(Me.lblAssignedUsername)
        Me.tabExtraInfo.Controls.Add(Me.lvwXtraInfo)
        Me.tabExtraInfo.Controls.Add(Me.cmdRemoveXtraInfo)
        Me.tabExtraInfo.Controls.Add(Me.cmdAddXtraInfo)
        Me.tabExtraInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabExtraInfo.Name = "tabExtraInfo"
        Me.tabExtraInfo.Size = New System.Drawing.Size(749, 283)
        Me.tabExtraInfo.TabIndex = 4
        Me.tabExtraInfo.Text = "Extra Information"
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(491, 9)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(106, 21)
        Me.txtUsername.TabIndex = 116
        Me.txtUsername.Tag = "USERNAME,STRING"
        Me.txtUsername.Text = ""
        '
        'lblAssignedUsername
        '
        Me.lblAssignedUsername.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssignedUsername.Location = New System.Drawing.Point(389, 11)
        Me.lblAssignedUsername.Name = "lblAssignedUsername"
        Me.lblAssignedUsername.Size = New System.Drawing.Size(105, 13)
        Me.lblAssignedUsername.TabIndex = 117
        Me.lblAssignedUsername.Text = "Assigned Username"
        '
        'lvwXtraInfo
        '
        Me.lvwXtraInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmPXFieldName, Me.clmPxFieldValue})
        Me.lvwXtraInfo.FullRowSelect = True
        Me.lvwXtraInfo.GridLines = True
        Me.lvwXtraInfo.Location = New System.Drawing.Point(47, 8)
        Me.lvwXtraInfo.Name = "lvwXtraInfo"
        Me.lvwXtraInfo.Size = New System.Drawing.Size(331, 268)
        Me.lvwXtraInfo.TabIndex = 68
        Me.lvwXtraInfo.View = System.Windows.Forms.View.Details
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
        Me.cmdRemoveXtraInfo.Location = New System.Drawing.Point(6, 50)
        Me.cmdRemoveXtraInfo.Name = "cmdRemoveXtraInfo"
        Me.cmdRemoveXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveXtraInfo.TabIndex = 67
        '
        'cmdAddXtraInfo
        '
        Me.cmdAddXtraInfo.Image = CType(resources.GetObject("cmdAddXtraInfo.Image"), System.Drawing.Image)
        Me.cmdAddXtraInfo.Location = New System.Drawing.Point(6, 8)
        Me.cmdAddXtraInfo.Name = "cmdAddXtraInfo"
        Me.cmdAddXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddXtraInfo.TabIndex = 66
        '
        'tabRemarks
        '
        Me.tabRemarks.Controls.Add(Me.txtRemarks)
        Me.tabRemarks.Location = New System.Drawing.Point(4, 22)
        Me.tabRemarks.Name = "tabRemarks"
        Me.tabRemarks.Size = New System.Drawing.Size(749, 283)
        Me.tabRemarks.TabIndex = 5
        Me.tabRemarks.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(7, 8)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(388, 268)
        Me.txtRemarks.TabIndex = 21
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        '
        'lblRecordNumber
        '
        Me.lblRecordNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecordNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordNumber.Location = New System.Drawing.Point(617, 8)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(151, 14)
        Me.lblRecordNumber.TabIndex = 10422
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'lblRole
        '
        Me.lblRole.Location = New System.Drawing.Point(226, 42)
        Me.lblRole.Name = "lblRole"
        Me.lblRole.Size = New System.Drawing.Size(70, 14)
        Me.lblRole.TabIndex = 10423
        Me.lblRole.Text = "Role/Job title"
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Location = New System.Drawing.Point(297, 39)
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(230, 21)
        Me.txtJobTitle.TabIndex = 2
        Me.txtJobTitle.Tag = "JOB_TITLE,STRING"
        Me.txtJobTitle.Text = ""
        '
        'rbFullTime
        '
        Me.rbFullTime.Checked = True
        Me.rbFullTime.Location = New System.Drawing.Point(535, 68)
        Me.rbFullTime.Name = "rbFullTime"
        Me.rbFullTime.Size = New System.Drawing.Size(68, 19)
        Me.rbFullTime.TabIndex = 10427
        Me.rbFullTime.TabStop = True
        Me.rbFullTime.Text = "Full Time"
        '
        'rbPartTime
        '
        Me.rbPartTime.Location = New System.Drawing.Point(611, 68)
        Me.rbPartTime.Name = "rbPartTime"
        Me.rbPartTime.Size = New System.Drawing.Size(70, 19)
        Me.rbPartTime.TabIndex = 10428
        Me.rbPartTime.Text = "Part Time"
        '
        'rbCasual
        '
        Me.rbCasual.Location = New System.Drawing.Point(689, 68)
        Me.rbCasual.Name = "rbCasual"
        Me.rbCasual.Size = New System.Drawing.Size(68, 19)
        Me.rbCasual.TabIndex = 10429
        Me.rbCasual.Text = "Casual"
        '
        'frmPersonnel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(771, 621)
        Me.Controls.Add(Me.rbCasual)
        Me.Controls.Add(Me.rbPartTime)
        Me.Controls.Add(Me.rbFullTime)
        Me.Controls.Add(Me.txtJobTitle)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.txtDateCreated)
        Me.Controls.Add(Me.txtPersonnelID)
        Me.Controls.Add(Me.txtHomeNo)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtMiddleName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtPostCode)
        Me.Controls.Add(Me.txtEMail)
        Me.Controls.Add(Me.txtFaxNo)
        Me.Controls.Add(Me.txtMobileNo)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblRole)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.tabPersonnelDetails)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.staPersonnel)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.cboDepartment)
        Me.Controls.Add(Me.lblDepartment)
        Me.Controls.Add(Me.lblPersonnelID)
        Me.Controls.Add(Me.tlbPersonnel)
        Me.Controls.Add(Me.lblHomeNo)
        Me.Controls.Add(Me.dtpDateOfBirth)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblMiddleName)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.cboCity)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblPostCode)
        Me.Controls.Add(Me.cboGroupTag)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.lblGroupTag)
        Me.Controls.Add(Me.lblEMail)
        Me.Controls.Add(Me.lblFaxNumber)
        Me.Controls.Add(Me.lblMobileNo)
        Me.Controls.Add(Me.cboCountry)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.cboSuburb)
        Me.Controls.Add(Me.lblSuburb)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu = Me.mnuPersonnel
        Me.Name = "frmPersonnel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Personnel Module"
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPersonnelDetails.ResumeLayout(False)
        Me.tabNextOfKin.ResumeLayout(False)
        Me.tabQualification.ResumeLayout(False)
        Me.tabAbsences.ResumeLayout(False)
        Me.grpAbsQuota.ResumeLayout(False)
        Me.tabDocuments.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabExtraInfo.ResumeLayout(False)
        Me.tabRemarks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
