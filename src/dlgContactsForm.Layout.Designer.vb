Partial Class dlgContactsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgContactsForm))
        Me.imlContacts = New System.Windows.Forms.ImageList(Me.components)
        Me.tabContacts = New System.Windows.Forms.TabControl()
        Me.tabContactDetails = New System.Windows.Forms.TabPage()
        Me.chkSameAddressAsCompany = New System.Windows.Forms.CheckBox()
        Me.lbTimeLastModified = New System.Windows.Forms.Label()
        Me.txtTimeModified = New System.Windows.Forms.TextBox()
        Me.lblModifiedBy = New System.Windows.Forms.Label()
        Me.txtModifiedBy = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.lblMobileNo = New System.Windows.Forms.Label()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.lblFaxNo = New System.Windows.Forms.Label()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.lblWorkNo = New System.Windows.Forms.Label()
        Me.txtWorkNo = New System.Windows.Forms.TextBox()
        Me.lblHomeNo = New System.Windows.Forms.Label()
        Me.txtHomeNo = New System.Windows.Forms.TextBox()
        Me.grpNameCard = New System.Windows.Forms.GroupBox()
        Me.cmdChangeImg = New System.Windows.Forms.Button()
        Me.pctNameCard = New System.Windows.Forms.PictureBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.dtpDateOfBirth = New System.Windows.Forms.DateTimePicker()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblPostCode = New System.Windows.Forms.Label()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.cboSuburb = New System.Windows.Forms.ComboBox()
        Me.lblSuburb = New System.Windows.Forms.Label()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.lblCreationDate = New System.Windows.Forms.Label()
        Me.txtCreationDate = New System.Windows.Forms.TextBox()
        Me.cboGroupTag = New System.Windows.Forms.ComboBox()
        Me.lblGroupTag = New System.Windows.Forms.Label()
        Me.cboPosition = New System.Windows.Forms.ComboBox()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.lblMiddleName = New System.Windows.Forms.Label()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblContactID = New System.Windows.Forms.Label()
        Me.txtContactID = New System.Windows.Forms.TextBox()
        Me.tabContactHistory = New System.Windows.Forms.TabPage()
        Me.cmdRemoveContactHist = New System.Windows.Forms.Button()
        Me.cmdAddContactHist = New System.Windows.Forms.Button()
        Me.lstContactHistory = New System.Windows.Forms.ListView()
        Me.clmHistoryText = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactHistModifyDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactModifiedBy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactHistCreationDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactHistCreatedBy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabContactDocument = New System.Windows.Forms.TabPage()
        Me.cmdModifyContactDoc = New System.Windows.Forms.Button()
        Me.cmdRemoveContactDoc = New System.Windows.Forms.Button()
        Me.cmdAddContactDoc = New System.Windows.Forms.Button()
        Me.lstContactDocument = New System.Windows.Forms.ListView()
        Me.clmContactDocType = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactDocName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactDocPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactDocRemarks = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCDocCreatedBy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCDocCreationDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCDocModifiedBy = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmCDocModifiedDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabContactExtraInfo = New System.Windows.Forms.TabPage()
        Me.cmdRemoveXtraInfo = New System.Windows.Forms.Button()
        Me.cmdAddXtraInfo = New System.Windows.Forms.Button()
        Me.lstExtraInfo = New System.Windows.Forms.ListView()
        Me.clmContactEIFieldName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.clmContactEIFieldValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.tltContacts = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabContacts.SuspendLayout()
        Me.tabContactDetails.SuspendLayout()
        Me.grpNameCard.SuspendLayout()
        Me.tabContactHistory.SuspendLayout()
        Me.tabContactDocument.SuspendLayout()
        Me.tabContactExtraInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlContacts
        '
        Me.imlContacts.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlContacts.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlContacts.ImageStream = CType(resources.GetObject("imlContacts.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlContacts.TransparentColor = System.Drawing.Color.Transparent
        '
        'tabContacts
        '
        Me.tabContacts.Controls.Add(Me.tabContactDetails)
        Me.tabContacts.Controls.Add(Me.tabContactHistory)
        Me.tabContacts.Controls.Add(Me.tabContactDocument)
        Me.tabContacts.Controls.Add(Me.tabContactExtraInfo)
        Me.tabContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabContacts.Location = New System.Drawing.Point(8, 7)
        Me.tabContacts.Name = "tabContacts"
        Me.tabContacts.SelectedIndex = 0
        Me.tabContacts.Size = New System.Drawing.Size(658, 476)
        Me.tabContacts.TabIndex = 0
        '
        'tabContactDetails
        '
        Me.tabContactDetails.Controls.Add(Me.chkSameAddressAsCompany)
        Me.tabContactDetails.Controls.Add(Me.lbTimeLastModified)
        Me.tabContactDetails.Controls.Add(Me.txtTimeModified)
        Me.tabContactDetails.Controls.Add(Me.lblModifiedBy)
        Me.tabContactDetails.Controls.Add(Me.txtModifiedBy)
        Me.tabContactDetails.Controls.Add(Me.txtRemarks)
        Me.tabContactDetails.Controls.Add(Me.lblRemarks)
        Me.tabContactDetails.Controls.Add(Me.lblMobileNo)
        Me.tabContactDetails.Controls.Add(Me.txtMobileNo)
        Me.tabContactDetails.Controls.Add(Me.lblFaxNo)
        Me.tabContactDetails.Controls.Add(Me.txtFaxNo)
        Me.tabContactDetails.Controls.Add(Me.lblWorkNo)
        Me.tabContactDetails.Controls.Add(Me.txtWorkNo)
        Me.tabContactDetails.Controls.Add(Me.lblHomeNo)
        Me.tabContactDetails.Controls.Add(Me.txtHomeNo)
        Me.tabContactDetails.Controls.Add(Me.grpNameCard)
        Me.tabContactDetails.Controls.Add(Me.lblEmail)
        Me.tabContactDetails.Controls.Add(Me.cmdSend)
        Me.tabContactDetails.Controls.Add(Me.txtEMail)
        Me.tabContactDetails.Controls.Add(Me.cboCity)
        Me.tabContactDetails.Controls.Add(Me.lblCity)
        Me.tabContactDetails.Controls.Add(Me.dtpDateOfBirth)
        Me.tabContactDetails.Controls.Add(Me.lblDateOfBirth)
        Me.tabContactDetails.Controls.Add(Me.cboCountry)
        Me.tabContactDetails.Controls.Add(Me.lblCountry)
        Me.tabContactDetails.Controls.Add(Me.lblPostCode)
        Me.tabContactDetails.Controls.Add(Me.txtPostCode)
        Me.tabContactDetails.Controls.Add(Me.cboState)
        Me.tabContactDetails.Controls.Add(Me.lblState)
        Me.tabContactDetails.Controls.Add(Me.cboSuburb)
        Me.tabContactDetails.Controls.Add(Me.lblSuburb)
        Me.tabContactDetails.Controls.Add(Me.lblAddress2)
        Me.tabContactDetails.Controls.Add(Me.txtAddress2)
        Me.tabContactDetails.Controls.Add(Me.lblAddress1)
        Me.tabContactDetails.Controls.Add(Me.txtAddress1)
        Me.tabContactDetails.Controls.Add(Me.lblCreationDate)
        Me.tabContactDetails.Controls.Add(Me.txtCreationDate)
        Me.tabContactDetails.Controls.Add(Me.cboGroupTag)
        Me.tabContactDetails.Controls.Add(Me.lblGroupTag)
        Me.tabContactDetails.Controls.Add(Me.cboPosition)
        Me.tabContactDetails.Controls.Add(Me.lblPosition)
        Me.tabContactDetails.Controls.Add(Me.lblLastName)
        Me.tabContactDetails.Controls.Add(Me.txtLastName)
        Me.tabContactDetails.Controls.Add(Me.lblMiddleName)
        Me.tabContactDetails.Controls.Add(Me.txtMiddleName)
        Me.tabContactDetails.Controls.Add(Me.lblFirstName)
        Me.tabContactDetails.Controls.Add(Me.txtFirstName)
        Me.tabContactDetails.Controls.Add(Me.cboTitle)
        Me.tabContactDetails.Controls.Add(Me.lblTitle)
        Me.tabContactDetails.Controls.Add(Me.lblContactID)
        Me.tabContactDetails.Controls.Add(Me.txtContactID)
        Me.tabContactDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabContactDetails.Name = "tabContactDetails"
        Me.tabContactDetails.Size = New System.Drawing.Size(650, 450)
        Me.tabContactDetails.TabIndex = 0
        Me.tabContactDetails.Text = "Details"
        '
        'chkSameAddressAsCompany
        '
        Me.chkSameAddressAsCompany.Location = New System.Drawing.Point(73, 94)
        Me.chkSameAddressAsCompany.Name = "chkSameAddressAsCompany"
        Me.chkSameAddressAsCompany.Size = New System.Drawing.Size(221, 18)
        Me.chkSameAddressAsCompany.TabIndex = 192
        Me.chkSameAddressAsCompany.Text = "Copy address details from main record"
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(7, 418)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(127, 13)
        Me.lbTimeLastModified.TabIndex = 191
        Me.lbTimeLastModified.Text = "Date/Time Last Modified"
        '
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(138, 415)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(190, 21)
        Me.txtTimeModified.TabIndex = 190
        Me.txtTimeModified.Text = ""
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(8, 388)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(88, 13)
        Me.lblModifiedBy.TabIndex = 189
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(137, 388)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(190, 21)
        Me.txtModifiedBy.TabIndex = 188
        Me.txtModifiedBy.Text = ""
        '
        'txtRemarks
        '
        Me.txtRemarks.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(73, 233)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemarks.Size = New System.Drawing.Size(273, 148)
        Me.txtRemarks.TabIndex = 187
        Me.txtRemarks.Text = ""
        '
        'lblRemarks
        '
        Me.lblRemarks.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarks.Location = New System.Drawing.Point(12, 233)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(49, 12)
        Me.lblRemarks.TabIndex = 186
        Me.lblRemarks.Text = "Remarks"
        '
        'lblMobileNo
        '
        Me.lblMobileNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileNo.Location = New System.Drawing.Point(477, 206)
        Me.lblMobileNo.Name = "lblMobileNo"
        Me.lblMobileNo.Size = New System.Drawing.Size(54, 15)
        Me.lblMobileNo.TabIndex = 185
        Me.lblMobileNo.Text = "Mobile No"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNo.Location = New System.Drawing.Point(534, 204)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(94, 21)
        Me.txtMobileNo.TabIndex = 184
        Me.txtMobileNo.Text = ""
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNo.Location = New System.Drawing.Point(492, 151)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(39, 15)
        Me.lblFaxNo.TabIndex = 183
        Me.lblFaxNo.Text = "Fax No"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNo.Location = New System.Drawing.Point(534, 148)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(94, 21)
        Me.txtFaxNo.TabIndex = 182
        Me.txtFaxNo.Text = ""
        '
        'lblWorkNo
        '
        Me.lblWorkNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkNo.Location = New System.Drawing.Point(483, 179)
        Me.lblWorkNo.Name = "lblWorkNo"
        Me.lblWorkNo.Size = New System.Drawing.Size(48, 15)
        Me.lblWorkNo.TabIndex = 181
        Me.lblWorkNo.Text = "Work No"
        '
        'txtWorkNo
        '
        Me.txtWorkNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkNo.Location = New System.Drawing.Point(534, 176)
        Me.txtWorkNo.Name = "txtWorkNo"
        Me.txtWorkNo.Size = New System.Drawing.Size(94, 21)
        Me.txtWorkNo.TabIndex = 180
        Me.txtWorkNo.Text = ""
        '
        'lblHomeNo
        '
        Me.lblHomeNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomeNo.Location = New System.Drawing.Point(315, 207)
        Me.lblHomeNo.Name = "lblHomeNo"
        Me.lblHomeNo.Size = New System.Drawing.Size(52, 15)
        Me.lblHomeNo.TabIndex = 179
        Me.lblHomeNo.Text = "Home No"
        '
        'txtHomeNo
        '
        Me.txtHomeNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomeNo.Location = New System.Drawing.Point(376, 204)
        Me.txtHomeNo.Name = "txtHomeNo"
        Me.txtHomeNo.Size = New System.Drawing.Size(94, 21)
        Me.txtHomeNo.TabIndex = 178
        Me.txtHomeNo.Text = ""
        '
        'grpNameCard
        '
        Me.grpNameCard.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpNameCard.Controls.Add(Me.cmdChangeImg)
        Me.grpNameCard.Controls.Add(Me.pctNameCard)
        Me.grpNameCard.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNameCard.Location = New System.Drawing.Point(357, 231)
        Me.grpNameCard.Name = "grpNameCard"
        Me.grpNameCard.Size = New System.Drawing.Size(272, 200)
        Me.grpNameCard.TabIndex = 177
        Me.grpNameCard.TabStop = False
        Me.grpNameCard.Text = "Name Card"
        '
        'cmdChangeImg
        '
        Me.cmdChangeImg.Location = New System.Drawing.Point(175, 174)
        Me.cmdChangeImg.Name = "cmdChangeImg"
        Me.cmdChangeImg.Size = New System.Drawing.Size(89, 21)
        Me.cmdChangeImg.TabIndex = 1
        Me.cmdChangeImg.Text = "Change Image"
        '
        'pctNameCard
        '
        Me.pctNameCard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pctNameCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctNameCard.Location = New System.Drawing.Point(7, 17)
        Me.pctNameCard.Name = "pctNameCard"
        Me.pctNameCard.Size = New System.Drawing.Size(257, 155)
        Me.pctNameCard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctNameCard.TabIndex = 0
        Me.pctNameCard.TabStop = False
        Me.tltContacts.SetToolTip(Me.pctNameCard, "The image of the contact's namecard. Double-click will use window's default applic" & _
                "ation to view the image full size.")
        '
        'lblEmail
        '
        Me.lblEmail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(12, 207)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(36, 15)
        Me.lblEmail.TabIndex = 176
        Me.lblEmail.Text = "E-mail"
        '
        'cmdSend
        '
        Me.cmdSend.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSend.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Location = New System.Drawing.Point(244, 205)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(59, 20)
        Me.cmdSend.TabIndex = 175
        Me.cmdSend.Text = "Send"
        '
        'txtEMail
        '
        Me.txtEMail.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtEMail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMail.Location = New System.Drawing.Point(74, 205)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(163, 21)
        Me.txtEMail.TabIndex = 174
        Me.txtEMail.Text = ""
        '
        'cboCity
        '
        Me.cboCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCity.ItemHeight = 13
        Me.cboCity.Location = New System.Drawing.Point(477, 121)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(153, 21)
        Me.cboCity.Sorted = True
        Me.cboCity.TabIndex = 172
        '
        'lblCity
        '
        Me.lblCity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(444, 124)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(24, 15)
        Me.lblCity.TabIndex = 173
        Me.lblCity.Text = "City"
        '
        'dtpDateOfBirth
        '
        Me.dtpDateOfBirth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtpDateOfBirth.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateOfBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateOfBirth.Location = New System.Drawing.Point(477, 94)
        Me.dtpDateOfBirth.Name = "dtpDateOfBirth"
        Me.dtpDateOfBirth.Size = New System.Drawing.Size(153, 21)
        Me.dtpDateOfBirth.TabIndex = 171
        Me.dtpDateOfBirth.Value = New Date(2006, 2, 14, 10, 49, 2, 690)
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblDateOfBirth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateOfBirth.Location = New System.Drawing.Point(407, 96)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(68, 15)
        Me.lblDateOfBirth.TabIndex = 170
        Me.lblDateOfBirth.Text = "Date of Birth"
        '
        'cboCountry
        '
        Me.cboCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.ItemHeight = 13
        Me.cboCountry.Location = New System.Drawing.Point(364, 176)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(108, 21)
        Me.cboCountry.Sorted = True
        Me.cboCountry.TabIndex = 168
        '
        'lblCountry
        '
        Me.lblCountry.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(316, 178)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(43, 15)
        Me.lblCountry.TabIndex = 169
        Me.lblCountry.Text = "Country"
        '
        'lblPostCode
        '
        Me.lblPostCode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostCode.Location = New System.Drawing.Point(343, 151)
        Me.lblPostCode.Name = "lblPostCode"
        Me.lblPostCode.Size = New System.Drawing.Size(49, 15)
        Me.lblPostCode.TabIndex = 167
        Me.lblPostCode.Text = "Postcode"
        '
        'txtPostCode
        '
        Me.txtPostCode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtPostCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostCode.Location = New System.Drawing.Point(398, 148)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Size = New System.Drawing.Size(72, 21)
        Me.txtPostCode.TabIndex = 162
        Me.txtPostCode.Text = ""
        '
        'cboState
        '
        Me.cboState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.ItemHeight = 13
        Me.cboState.Location = New System.Drawing.Point(224, 175)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(80, 21)
        Me.cboState.Sorted = True
        Me.cboState.TabIndex = 161
        '
        'lblState
        '
        Me.lblState.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(190, 177)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(34, 15)
        Me.lblState.TabIndex = 166
        Me.lblState.Text = "State"
        '
        'cboSuburb
        '
        Me.cboSuburb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSuburb.ItemHeight = 13
        Me.cboSuburb.Location = New System.Drawing.Point(73, 175)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Size = New System.Drawing.Size(107, 21)
        Me.cboSuburb.Sorted = True
        Me.cboSuburb.TabIndex = 160
        '
        'lblSuburb
        '
        Me.lblSuburb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb.Location = New System.Drawing.Point(12, 178)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(43, 15)
        Me.lblSuburb.TabIndex = 165
        Me.lblSuburb.Text = "Suburb"
        '
        'lblAddress2
        '
        Me.lblAddress2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(12, 153)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress2.TabIndex = 164
        Me.lblAddress2.Text = "Address 2"
        '
        'txtAddress2
        '
        Me.txtAddress2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(73, 148)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(262, 21)
        Me.txtAddress2.TabIndex = 159
        Me.txtAddress2.Text = ""
        '
        'lblAddress1
        '
        Me.lblAddress1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(12, 124)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress1.TabIndex = 163
        Me.lblAddress1.Text = "Address 1"
        '
        'txtAddress1
        '
        Me.txtAddress1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(73, 121)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(316, 21)
        Me.txtAddress1.TabIndex = 158
        Me.txtAddress1.Text = ""
        '
        'lblCreationDate
        '
        Me.lblCreationDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCreationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreationDate.Location = New System.Drawing.Point(389, 14)
        Me.lblCreationDate.Name = "lblCreationDate"
        Me.lblCreationDate.Size = New System.Drawing.Size(75, 16)
        Me.lblCreationDate.TabIndex = 157
        Me.lblCreationDate.Text = "Creation Date"
        '
        'txtCreationDate
        '
        Me.txtCreationDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCreationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCreationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreationDate.Location = New System.Drawing.Point(469, 12)
        Me.txtCreationDate.Name = "txtCreationDate"
        Me.txtCreationDate.ReadOnly = True
        Me.txtCreationDate.Size = New System.Drawing.Size(162, 21)
        Me.txtCreationDate.TabIndex = 156
        Me.txtCreationDate.Text = ""
        '
        'cboGroupTag
        '
        Me.cboGroupTag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGroupTag.ItemHeight = 13
        Me.cboGroupTag.Location = New System.Drawing.Point(477, 39)
        Me.cboGroupTag.Name = "cboGroupTag"
        Me.cboGroupTag.Size = New System.Drawing.Size(117, 21)
        Me.cboGroupTag.TabIndex = 154
        '
        'lblGroupTag
        '
        Me.lblGroupTag.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGroupTag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupTag.Location = New System.Drawing.Point(412, 42)
        Me.lblGroupTag.Name = "lblGroupTag"
        Me.lblGroupTag.Size = New System.Drawing.Size(58, 15)
        Me.lblGroupTag.TabIndex = 155
        Me.lblGroupTag.Text = "Group Tag"
        '
        'cboPosition
        '
        Me.cboPosition.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPosition.ItemHeight = 13
        Me.cboPosition.Location = New System.Drawing.Point(287, 39)
        Me.cboPosition.Name = "cboPosition"
        Me.cboPosition.Size = New System.Drawing.Size(104, 21)
        Me.cboPosition.TabIndex = 153
        '
        'lblPosition
        '
        Me.lblPosition.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblPosition.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.Location = New System.Drawing.Point(238, 42)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(45, 13)
        Me.lblPosition.TabIndex = 152
        Me.lblPosition.Text = "Position"
        '
        'lblLastName
        '
        Me.lblLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.Location = New System.Drawing.Point(412, 71)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(59, 15)
        Me.lblLastName.TabIndex = 151
        Me.lblLastName.Text = "Last Name"
        '
        'txtLastName
        '
        Me.txtLastName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(477, 67)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(153, 21)
        Me.txtLastName.TabIndex = 150
        Me.txtLastName.Text = ""
        '
        'lblMiddleName
        '
        Me.lblMiddleName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiddleName.Location = New System.Drawing.Point(214, 70)
        Me.lblMiddleName.Name = "lblMiddleName"
        Me.lblMiddleName.Size = New System.Drawing.Size(71, 15)
        Me.lblMiddleName.TabIndex = 149
        Me.lblMiddleName.Text = "Middle Name"
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(287, 67)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(103, 21)
        Me.txtMiddleName.TabIndex = 148
        Me.txtMiddleName.Text = ""
        '
        'lblFirstName
        '
        Me.lblFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(12, 69)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(59, 15)
        Me.lblFirstName.TabIndex = 147
        Me.lblFirstName.Text = "First Name"
        '
        'txtFirstName
        '
        Me.txtFirstName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(73, 67)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(131, 21)
        Me.txtFirstName.TabIndex = 146
        Me.txtFirstName.Text = ""
        '
        'cboTitle
        '
        Me.cboTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.ItemHeight = 13
        Me.cboTitle.Location = New System.Drawing.Point(73, 39)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(72, 21)
        Me.cboTitle.TabIndex = 145
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 43)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(32, 15)
        Me.lblTitle.TabIndex = 144
        Me.lblTitle.Text = "Title"
        '
        'lblContactID
        '
        Me.lblContactID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblContactID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactID.Location = New System.Drawing.Point(12, 14)
        Me.lblContactID.Name = "lblContactID"
        Me.lblContactID.Size = New System.Drawing.Size(59, 16)
        Me.lblContactID.TabIndex = 143
        Me.lblContactID.Text = "Contact ID"
        '
        'txtContactID
        '
        Me.txtContactID.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtContactID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContactID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactID.Location = New System.Drawing.Point(73, 12)
        Me.txtContactID.Name = "txtContactID"
        Me.txtContactID.ReadOnly = True
        Me.txtContactID.Size = New System.Drawing.Size(113, 21)
        Me.txtContactID.TabIndex = 142
        Me.txtContactID.Text = ""
        '
        'tabContactHistory
        '
        Me.tabContactHistory.Controls.Add(Me.cmdRemoveContactHist)
        Me.tabContactHistory.Controls.Add(Me.cmdAddContactHist)
        Me.tabContactHistory.Controls.Add(Me.lstContactHistory)
        Me.tabContactHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabContactHistory.Name = "tabContactHistory"
        Me.tabContactHistory.Size = New System.Drawing.Size(650, 450)
        Me.tabContactHistory.TabIndex = 2
        Me.tabContactHistory.Text = "History"
        '
        'cmdRemoveContactHist
        '
        Me.cmdRemoveContactHist.Image = CType(resources.GetObject("cmdRemoveContactHist.Image"), System.Drawing.Image)
        Me.cmdRemoveContactHist.Location = New System.Drawing.Point(7, 60)
        Me.cmdRemoveContactHist.Name = "cmdRemoveContactHist"
        Me.cmdRemoveContactHist.Size = New System.Drawing.Size(42, 45)
        Me.cmdRemoveContactHist.TabIndex = 59
        '
        'cmdAddContactHist
        '
        Me.cmdAddContactHist.Image = CType(resources.GetObject("cmdAddContactHist.Image"), System.Drawing.Image)
        Me.cmdAddContactHist.Location = New System.Drawing.Point(7, 8)
        Me.cmdAddContactHist.Name = "cmdAddContactHist"
        Me.cmdAddContactHist.Size = New System.Drawing.Size(42, 45)
        Me.cmdAddContactHist.TabIndex = 58
        '
        'lstContactHistory
        '
        Me.lstContactHistory.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmHistoryText, Me.clmContactHistModifyDate, Me.clmContactModifiedBy, Me.clmContactHistCreationDate, Me.clmContactHistCreatedBy})
        Me.lstContactHistory.FullRowSelect = True
        Me.lstContactHistory.GridLines = True
        Me.lstContactHistory.HideSelection = False
        Me.lstContactHistory.Location = New System.Drawing.Point(55, 8)
        Me.lstContactHistory.Name = "lstContactHistory"
        Me.lstContactHistory.Size = New System.Drawing.Size(588, 435)
        Me.lstContactHistory.TabIndex = 57
        Me.lstContactHistory.View = System.Windows.Forms.View.Details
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
        'tabContactDocument
        '
        Me.tabContactDocument.Controls.Add(Me.cmdModifyContactDoc)
        Me.tabContactDocument.Controls.Add(Me.cmdRemoveContactDoc)
        Me.tabContactDocument.Controls.Add(Me.cmdAddContactDoc)
        Me.tabContactDocument.Controls.Add(Me.lstContactDocument)
        Me.tabContactDocument.Location = New System.Drawing.Point(4, 22)
        Me.tabContactDocument.Name = "tabContactDocument"
        Me.tabContactDocument.Size = New System.Drawing.Size(650, 450)
        Me.tabContactDocument.TabIndex = 1
        Me.tabContactDocument.Text = "Document"
        '
        'cmdModifyContactDoc
        '
        Me.cmdModifyContactDoc.Image = CType(resources.GetObject("cmdModifyContactDoc.Image"), System.Drawing.Image)
        Me.cmdModifyContactDoc.Location = New System.Drawing.Point(7, 112)
        Me.cmdModifyContactDoc.Name = "cmdModifyContactDoc"
        Me.cmdModifyContactDoc.Size = New System.Drawing.Size(42, 45)
        Me.cmdModifyContactDoc.TabIndex = 57
        Me.tltContacts.SetToolTip(Me.cmdModifyContactDoc, "Edit / View document details")
        '
        'cmdRemoveContactDoc
        '
        Me.cmdRemoveContactDoc.Image = CType(resources.GetObject("cmdRemoveContactDoc.Image"), System.Drawing.Image)
        Me.cmdRemoveContactDoc.Location = New System.Drawing.Point(7, 60)
        Me.cmdRemoveContactDoc.Name = "cmdRemoveContactDoc"
        Me.cmdRemoveContactDoc.Size = New System.Drawing.Size(42, 45)
        Me.cmdRemoveContactDoc.TabIndex = 56
        '
        'cmdAddContactDoc
        '
        Me.cmdAddContactDoc.Image = CType(resources.GetObject("cmdAddContactDoc.Image"), System.Drawing.Image)
        Me.cmdAddContactDoc.Location = New System.Drawing.Point(7, 8)
        Me.cmdAddContactDoc.Name = "cmdAddContactDoc"
        Me.cmdAddContactDoc.Size = New System.Drawing.Size(42, 45)
        Me.cmdAddContactDoc.TabIndex = 55
        '
        'lstContactDocument
        '
        Me.lstContactDocument.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmContactDocType, Me.clmContactDocName, Me.clmContactDocPath, Me.clmContactDocRemarks, Me.clmCDocCreatedBy, Me.clmCDocCreationDate, Me.clmCDocModifiedBy, Me.clmCDocModifiedDate})
        Me.lstContactDocument.FullRowSelect = True
        Me.lstContactDocument.GridLines = True
        Me.lstContactDocument.HideSelection = False
        Me.lstContactDocument.Location = New System.Drawing.Point(55, 7)
        Me.lstContactDocument.Name = "lstContactDocument"
        Me.lstContactDocument.Size = New System.Drawing.Size(588, 435)
        Me.lstContactDocument.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstContactDocument.TabIndex = 0
        Me.lstContactDocument.View = System.Windows.Forms.View.Details
        '
        'clmContactDocType
        '
        Me.clmContactDocType.Text = "Type"
        Me.clmContactDocType.Width = 87
        '
        'clmContactDocName
        '
        Me.clmContactDocName.Text = "Name"
        Me.clmContactDocName.Width = 189
        '
        'clmContactDocPath
        '
        Me.clmContactDocPath.Text = "Path"
        Me.clmContactDocPath.Width = 206
        '
        'clmContactDocRemarks
        '
        Me.clmContactDocRemarks.Text = "Remarks"
        '
        'clmCDocCreatedBy
        '
        Me.clmCDocCreatedBy.Text = "Created By"
        '
        'clmCDocCreationDate
        '
        Me.clmCDocCreationDate.Text = "Creation Date"
        '
        'clmCDocModifiedBy
        '
        Me.clmCDocModifiedBy.Text = "Modified By"
        '
        'clmCDocModifiedDate
        '
        Me.clmCDocModifiedDate.Text = "Modify Date"
        '
        'tabContactExtraInfo
        '
        Me.tabContactExtraInfo.Controls.Add(Me.cmdRemoveXtraInfo)
        Me.tabContactExtraInfo.Controls.Add(Me.cmdAddXtraInfo)
        Me.tabContactExtraInfo.Controls.Add(Me.lstExtraInfo)
        Me.tabContactExtraInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabContactExtraInfo.Name = "tabContactExtraInfo"
        Me.tabContactExtraInfo.Size = New System.Drawing.Size(650, 450)
        Me.tabContactExtraInfo.TabIndex = 3
        Me.tabContactExtraInfo.Text = "Extra Information"
        '
        'cmdRemoveXtraInfo
        '
        Me.cmdRemoveXtraInfo.Image = CType(resources.GetObject("cmdRemoveXtraInfo.Image"), System.Drawing.Image)
        Me.cmdRemoveXtraInfo.Location = New System.Drawing.Point(7, 60)
        Me.cmdRemoveXtraInfo.Name = "cmdRemoveXtraInfo"
        Me.cmdRemoveXtraInfo.Size = New System.Drawing.Size(42, 45)
        Me.cmdRemoveXtraInfo.TabIndex = 59
        '
        'cmdAddXtraInfo
        '
        Me.cmdAddXtraInfo.Image = CType(resources.GetObject("cmdAddXtraInfo.Image"), System.Drawing.Image)
        Me.cmdAddXtraInfo.Location = New System.Drawing.Point(7, 8)
        Me.cmdAddXtraInfo.Name = "cmdAddXtraInfo"
        Me.cmdAddXtraInfo.Size = New System.Drawing.Size(42, 45)
        Me.cmdAddXtraInfo.TabIndex = 58
        '
        'lstExtraInfo
        '
        Me.lstExtraInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmContactEIFieldName, Me.clmContactEIFieldValue})
        Me.lstExtraInfo.FullRowSelect = True
        Me.lstExtraInfo.GridLines = True
        Me.lstExtraInfo.HideSelection = False
        Me.lstExtraInfo.Location = New System.Drawing.Point(55, 8)
        Me.lstExtraInfo.Name = "lstExtraInfo"
        Me.lstExtraInfo.Size = New System.Drawing.Size(588, 435)
        Me.lstExtraInfo.TabIndex = 57
        Me.lstExtraInfo.View = System.Windows.Forms.View.Details
        '
        'clmContactEIFieldName
        '
        Me.clmContactEIFieldName.Text = "Field Name"
        Me.clmContactEIFieldName.Width = 84
        '
        'clmContactEIFieldValue
        '
        Me.clmContactEIFieldValue.Text = "Field Value"
        Me.clmContactEIFieldValue.Width = 456
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlContacts
        Me.cmdCancel.Location = New System.Drawing.Point(579, 489)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 143
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.Enabled = False
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlContacts
        Me.cmdSave.Location = New System.Drawing.Point(481, 489)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 142
        Me.cmdSave.Text = "&Save"
        '
        'tltContacts
        '
        Me.tltContacts.AutoPopDelay = 6000
        Me.tltContacts.InitialDelay = 500
        Me.tltContacts.ReshowDelay = 100
        '
        'dlgContactsForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(678, 528)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.tabContacts)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgContactsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contact Details for"
        Me.tabContacts.ResumeLayout(False)
        Me.tabContactDetails.ResumeLayout(False)
        Me.grpNameCard.ResumeLayout(False)
        Me.tabContactHistory.ResumeLayout(False)
        Me.tabContactDocument.ResumeLayout(False)
        Me.tabContactExtraInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
