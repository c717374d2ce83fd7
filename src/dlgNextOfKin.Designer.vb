<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgNextOfKin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents imlNextofKin As System.Windows.Forms.ImageList
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboRelationship As System.Windows.Forms.ComboBox
    Friend WithEvents lblRelationship As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNo As System.Windows.Forms.Label
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblHomeNo As System.Windows.Forms.Label
    Friend WithEvents txtHomeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtWorkNo As System.Windows.Forms.TextBox
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblPostcode As System.Windows.Forms.Label
    Friend WithEvents cmdSendEmail As System.Windows.Forms.Button
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblWorkNo As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents cboSuburb As System.Windows.Forms.ComboBox
    Friend WithEvents lblSuburb As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(dlgNextOfKin))
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblFaxNo = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblHomeNo = New System.Windows.Forms.Label()
        Me.txtHomeNo = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtMiddleName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtFaxNo = New System.Windows.Forms.TextBox()
        Me.txtMobileNo = New System.Windows.Forms.TextBox()
        Me.txtWorkNo = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.cboCity = New System.Windows.Forms.ComboBox()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblPostcode = New System.Windows.Forms.Label()
        Me.cmdSendEmail = New System.Windows.Forms.Button()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblMobileNo = New System.Windows.Forms.Label()
        Me.lblWorkNo = New System.Windows.Forms.Label()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.cboState = New System.Windows.Forms.ComboBox()
        Me.cboSuburb = New System.Windows.Forms.ComboBox()
        Me.lblSuburb = New System.Windows.Forms.Label()
        Me.lblAddress2 = New System.Windows.Forms.Label()
        Me.lblAddress1 = New System.Windows.Forms.Label()
        Me.cboRelationship = New System.Windows.Forms.ComboBox()
        Me.lblRelationship = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.imlNextofKin = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.Location = New System.Drawing.Point(210, 136)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(34, 15)
        Me.lblState.TabIndex = 10487
        Me.lblState.Text = "State"
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaxNo.Location = New System.Drawing.Point(388, 74)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(42, 13)
        Me.lblFaxNo.TabIndex = 10486
        Me.lblFaxNo.Text = "Fax  No"
        '
        'lblLastName
        '
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.Location = New System.Drawing.Point(374, 43)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(57, 15)
        Me.lblLastName.TabIndex = 10485
        Me.lblLastName.Text = "Last Name"
        '
        'lblHomeNo
        '
        Me.lblHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomeNo.Location = New System.Drawing.Point(564, 135)
        Me.lblHomeNo.Name = "lblHomeNo"
        Me.lblHomeNo.Size = New System.Drawing.Size(51, 13)
        Me.lblHomeNo.TabIndex = 10483
        Me.lblHomeNo.Text = "Home No"
        '
        'txtHomeNo
        '
        Me.txtHomeNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomeNo.Location = New System.Drawing.Point(617, 132)
        Me.txtHomeNo.Name = "txtHomeNo"
        Me.txtHomeNo.Size = New System.Drawing.Size(119, 21)
        Me.txtHomeNo.TabIndex = 15
        Me.txtHomeNo.Tag = "HOME_NO,STRING"
        Me.txtHomeNo.Text = ""
        '
        'txtLastName
        '
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(435, 39)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(120, 21)
        Me.txtLastName.TabIndex = 5
        Me.txtLastName.Tag = "LAST_NAME,STRING"
        Me.txtLastName.Text = ""
        '
        'txtMiddleName
        '
        Me.txtMiddleName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.Location = New System.Drawing.Point(275, 39)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(83, 21)
        Me.txtMiddleName.TabIndex = 4
        Me.txtMiddleName.Tag = "MIDDLE_NAME,STRING"
        Me.txtMiddleName.Text = ""
        '
        'txtFirstName
        '
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(69, 39)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(122, 21)
        Me.txtFirstName.TabIndex = 3
        Me.txtFirstName.Tag = "FIRST_NAME,STRING"
        Me.txtFirstName.Text = ""
        '
        'txtPostcode
        '
        Me.txtPostcode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostcode.Location = New System.Drawing.Point(435, 101)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(106, 21)
        Me.txtPostcode.TabIndex = 10
        Me.txtPostcode.Tag = "POSTCODE,STRING"
        Me.txtPostcode.Text = ""
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(249, 163)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(225, 21)
        Me.txtEmail.TabIndex = 17
        Me.txtEmail.Tag = "E_MAIL,STRING"
        Me.txtEmail.Text = ""
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaxNo.Location = New System.Drawing.Point(435, 70)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Size = New System.Drawing.Size(106, 21)
        Me.txtFaxNo.TabIndex = 7
        Me.txtFaxNo.Tag = "FAX_NO,STRING"
        Me.txtFaxNo.Text = ""
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobileNo.Location = New System.Drawing.Point(617, 70)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(119, 21)
        Me.txtMobileNo.TabIndex = 8
        Me.txtMobileNo.Tag = "MOBILE_NO,STRING"
        Me.txtMobileNo.Text = ""
        '
        'txtWorkNo
        '
        Me.txtWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkNo.Location = New System.Drawing.Point(617, 101)
        Me.txtWorkNo.Name = "txtWorkNo"
        Me.txtWorkNo.Size = New System.Drawing.Size(119, 21)
        Me.txtWorkNo.TabIndex = 11
        Me.txtWorkNo.Tag = "WORK_NO,STRING"
        Me.txtWorkNo.Text = ""
        '
        'txtAddress2
        '
        Me.txtAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(69, 101)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress2.TabIndex = 9
        Me.txtAddress2.Tag = "ADDRESS_2,STRING"
        Me.txtAddress2.Text = ""
        '
        'txtAddress1
        '
        Me.txtAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(69, 70)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(290, 21)
        Me.txtAddress1.TabIndex = 6
        Me.txtAddress1.Tag = "ADDRESS_1,STRING"
        Me.txtAddress1.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(206, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 10482
        Me.Label2.Text = "Middle Name"
        '
        'lblFirstName
        '
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(7, 42)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(59, 15)
        Me.lblFirstName.TabIndex = 10481
        Me.lblFirstName.Text = "First Name"
        '
        'cboCity
        '
        Me.cboCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCity.Location = New System.Drawing.Point(435, 132)
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(120, 21)
        Me.cboCity.Sorted = True
        Me.cboCity.TabIndex = 14
        Me.cboCity.Tag = "CITY,STRING"
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.Location = New System.Drawing.Point(407, 135)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(23, 15)
        Me.lblCity.TabIndex = 10480
        Me.lblCity.Text = "City"
        '
        'cboTitle
        '
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(69, 8)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(77, 21)
        Me.cboTitle.TabIndex = 1
        Me.cboTitle.Tag = "TITLE,STRING"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(7, 11)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(28, 15)
        Me.lblTitle.TabIndex = 10479
        Me.lblTitle.Text = "Title"
        '
        'lblPostcode
        '
        Me.lblPostcode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostcode.Location = New System.Drawing.Point(381, 105)
        Me.lblPostcode.Name = "lblPostcode"
        Me.lblPostcode.Size = New System.Drawing.Size(49, 13)
        Me.lblPostcode.TabIndex = 10478
        Me.lblPostcode.Text = "Postcode"
        '
        'cmdSendEmail
        '
        Me.cmdSendEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSendEmail.Location = New System.Drawing.Point(483, 163)
        Me.cmdSendEmail.Name = "cmdSendEmail"
        Me.cmdSendEmail.Size = New System.Drawing.Size(73, 21)
        Me.cmdSendEmail.TabIndex = 10470
        Me.cmdSendEmail.Text = "Send"
        '
        'lblEmail
        '
        Me.lblEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(208, 167)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(36, 13)
        Me.lblEmail.TabIndex = 10477
        Me.lblEmail.Text = "E-Mail"
        '
        'lblMobileNo
        '
        Me.lblMobileNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileNo.Location = New System.Drawing.Point(561, 73)
        Me.lblMobileNo.Name = "lblMobileNo"
        Me.lblMobileNo.Size = New System.Drawing.Size(54, 13)
        Me.lblMobileNo.TabIndex = 10476
        Me.lblMobileNo.Text = "Mobile No"
        '
        'lblWorkNo
        '
        Me.lblWorkNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkNo.Location = New System.Drawing.Point(567, 105)
        Me.lblWorkNo.Name = "lblWorkNo"
        Me.lblWorkNo.Size = New System.Drawing.Size(48, 13)
        Me.lblWorkNo.TabIndex = 10475
        Me.lblWorkNo.Text = "Work No"
        '
        'cboCountry
        '
        Me.cboCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCountry.Location = New System.Drawing.Point(69, 163)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(125, 21)
        Me.cboCountry.Sorted = True
        Me.cboCountry.TabIndex = 16
        Me.cboCountry.Tag = "COUNTRY,STRING"
        '
        'lblCountry
        '
        Me.lblCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(7, 166)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(44, 15)
        Me.lblCountry.TabIndex = 10474
        Me.lblCountry.Text = "Country"
        '
        'cboState
        '
        Me.cboState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboState.Location = New System.Drawing.Point(248, 132)
        Me.cboState.Name = "cboState"
        Me.cboState.Size = New System.Drawing.Size(113, 21)
        Me.cboState.Sorted = True
        Me.cboState.TabIndex = 13
        Me.cboState.Tag = "STATE,STRING"
        '
        'cboSuburb
        '
        Me.cboSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSuburb.Location = New System.Drawing.Point(69, 132)
        Me.cboSuburb.Name = "cboSuburb"
        Me.cboSuburb.Size = New System.Drawing.Size(125, 21)
        Me.cboSuburb.Sorted = True
        Me.cboSuburb.TabIndex = 12
        Me.cboSuburb.Tag = "SUBURB,STRING"
        '
        'lblSuburb
        '
        Me.lblSuburb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuburb.Location = New System.Drawing.Point(7, 136)
        Me.lblSuburb.Name = "lblSuburb"
        Me.lblSuburb.Size = New System.Drawing.Size(41, 14)
        Me.lblSuburb.TabIndex = 10473
        Me.lblSuburb.Text = "Suburb"
        '
        'lblAddress2
        '
        Me.lblAddress2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress2.Location = New System.Drawing.Point(7, 105)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress2.TabIndex = 10472
        Me.lblAddress2.Text = "Address 2"
        '
        'lblAddress1
        '
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.Location = New System.Drawing.Point(7, 73)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(55, 13)
        Me.lblAddress1.TabIndex = 10471
        Me.lblAddress1.Text = "Address 1"
        '
        'cboRelationship
        '
        Me.cboRelationship.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRelationship.Location = New System.Drawing.Point(232, 8)
        Me.cboRelationship.Name = "cboRelationship"
        Me.cboRelationship.Size = New System.Drawing.Size(129, 21)
        Me.cboRelationship.TabIndex = 2
        Me.cboRelationship.Tag = "TITLE,STRING"
        '
        'lblRelationship
        '
        Me.lblRelationship.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelationship.Location = New System.Drawing.Point(167, 12)
        Me.lblRelationship.Name = "lblRelationship"
        Me.lblRelationship.Size = New System.Drawing.Size(65, 15)
        Me.lblRelationship.TabIndex = 10489
        Me.lblRelationship.Text = "Relationship"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlNextofKin
        Me.cmdCancel.Location = New System.Drawing.Point(652, 276)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 10491
        Me.cmdCancel.Text = "&Cancel"
        '
        'imlNextofKin
        '
        Me.imlNextofKin.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlNextofKin.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlNextofKin.ImageStream = CType(resources.GetObject("imlNextofKin.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlNextofKin.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmdSave.Enabled = False
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlNextofKin
        Me.cmdSave.Location = New System.Drawing.Point(554, 276)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 10490
        Me.cmdSave.Text = "&Save"
        '
        'txtRemarks
        '
        Me.txtRemarks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(69, 194)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(402, 113)
        Me.txtRemarks.TabIndex = 18
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        '
        'lblRemarks
        '
        Me.lblRemarks.Location = New System.Drawing.Point(7, 197)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(49, 13)
        Me.lblRemarks.TabIndex = 10493
        Me.lblRemarks.Text = "Remarks"
        '
        'dlgNextOfKin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(744, 316)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.txtHomeNo)
        Me.Controls.Add(Me.txtLastName)
        Me.Controls.Add(Me.txtMiddleName)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.txtPostcode)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtFaxNo)
        Me.Controls.Add(Me.txtMobileNo)
        Me.Controls.Add(Me.txtWorkNo)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cboRelationship)
        Me.Controls.Add(Me.lblRelationship)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lblFaxNo)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.lblHomeNo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblFirstName)
        Me.Controls.Add(Me.cboCity)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblPostcode)
        Me.Controls.Add(Me.cmdSendEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblMobileNo)
        Me.Controls.Add(Me.lblWorkNo)
        Me.Controls.Add(Me.cboCountry)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.cboState)
        Me.Controls.Add(Me.cboSuburb)
        Me.Controls.Add(Me.lblSuburb)
        Me.Controls.Add(Me.lblAddress2)
        Me.Controls.Add(Me.lblAddress1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgNextOfKin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Next of Kin"
        Me.ResumeLayout(False)

    End Sub

End Class
