Option Strict Off
Option Explicit On 

Partial Class frmMain
#Region "Windows Form Designer generated code "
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
	Friend WithEvents picCompanyLogo As System.Windows.Forms.PictureBox
	Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
	Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem
	Friend WithEvents staMain As System.Windows.Forms.StatusBar
	Friend WithEvents mnuModules As System.Windows.Forms.MenuItem
	Friend WithEvents mnuCRMModule As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCompany As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCustomer As System.Windows.Forms.MenuItem
	Friend WithEvents tmrMain As System.Windows.Forms.Timer
	Friend WithEvents pnlDate As System.Windows.Forms.StatusBarPanel
	Friend WithEvents pnlTime As System.Windows.Forms.StatusBarPanel
	Friend WithEvents lstModules As System.Windows.Forms.ListView
	Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents imlMainIcons As System.Windows.Forms.ImageList
    Friend WithEvents mnuAdministration As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdminUser As System.Windows.Forms.MenuItem
    Friend WithEvents mnuProducts As System.Windows.Forms.MenuItem
	Friend WithEvents mnuQuotation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInvoice As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLookupValues As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReportManager As System.Windows.Forms.MenuItem
    Friend WithEvents tltMain As System.Windows.Forms.ToolTip
    Friend WithEvents mnuPersonnel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQualification As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbsenceManager As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPOS As System.Windows.Forms.MenuItem
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("CRM Module", 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Products", 2)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("POS", 5)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Quotation", 3)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Invoice", 3)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Personnel", 4)
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuModules = New System.Windows.Forms.MenuItem
        Me.mnuCRMModule = New System.Windows.Forms.MenuItem
        Me.mnuCompany = New System.Windows.Forms.MenuItem
        Me.mnuCustomer = New System.Windows.Forms.MenuItem
        Me.mnuProducts = New System.Windows.Forms.MenuItem
        Me.mnuPOS = New System.Windows.Forms.MenuItem
        Me.mnuQuotation = New System.Windows.Forms.MenuItem
        Me.mnuInvoice = New System.Windows.Forms.MenuItem
        Me.mnuPersonnel = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuPreferences = New System.Windows.Forms.MenuItem
        Me.mnuAdministration = New System.Windows.Forms.MenuItem
        Me.mnuAbsenceManager = New System.Windows.Forms.MenuItem
        Me.mnuLookupValues = New System.Windows.Forms.MenuItem
        Me.mnuQualification = New System.Windows.Forms.MenuItem
        Me.mnuReportManager = New System.Windows.Forms.MenuItem
        Me.mnuAdminUser = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.staMain = New System.Windows.Forms.StatusBar
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
        Me.pnlDate = New System.Windows.Forms.StatusBarPanel
        Me.pnlTime = New System.Windows.Forms.StatusBarPanel
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.lstModules = New System.Windows.Forms.ListView
        Me.imlMainIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.picCompanyLogo = New System.Windows.Forms.PictureBox
        Me.tltMain = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuModules, Me.mnuOptions, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 0
        Me.mnuExit.Text = "E&xit"
        '
        'mnuModules
        '
        Me.mnuModules.Index = 1
        Me.mnuModules.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCRMModule, Me.mnuProducts, Me.mnuPOS, Me.mnuQuotation, Me.mnuInvoice, Me.mnuPersonnel})
        Me.mnuModules.Text = "&Modules"
        '
        'mnuCRMModule
        '
        Me.mnuCRMModule.Index = 0
        Me.mnuCRMModule.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuCompany, Me.mnuCustomer})
        Me.mnuCRMModule.Text = "&CRM Module"
        '
        'mnuCompany
        '
        Me.mnuCompany.Index = 0
        Me.mnuCompany.Text = "&Company"
        '
        'mnuCustomer
        '
        Me.mnuCustomer.Index = 1
        Me.mnuCustomer.Text = "&Individual"
        '
        'mnuProducts
        '
        Me.mnuProducts.Index = 1
        Me.mnuProducts.Text = "&Products"
        '
        'mnuPOS
        '
        Me.mnuPOS.Enabled = False
        Me.mnuPOS.Index = 2
        Me.mnuPOS.Text = "P&OS"
        '
        'mnuQuotation
        '
        Me.mnuQuotation.Index = 3
        Me.mnuQuotation.Text = "&Quotation"
        '
        'mnuInvoice
        '
        Me.mnuInvoice.Index = 4
        Me.mnuInvoice.Text = "&Invoice"
        '
        'mnuPersonnel
        '
        Me.mnuPersonnel.Index = 5
        Me.mnuPersonnel.Text = "Perso&nnel"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 2
        Me.mnuOptions.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPreferences, Me.mnuAdministration})
        Me.mnuOptions.Text = "&Options"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Index = 0
        Me.mnuPreferences.Text = "&Preferences"
        '
        'mnuAdministration
        '
        Me.mnuAdministration.Index = 1
        Me.mnuAdministration.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbsenceManager, Me.mnuLookupValues, Me.mnuQualification, Me.mnuReportManager, Me.mnuAdminUser})
        Me.mnuAdministration.Text = "&Administration"
        '
        'mnuAbsenceManager
        '
        Me.mnuAbsenceManager.Index = 0
        Me.mnuAbsenceManager.Text = "&Absence Setup"
        '
        'mnuLookupValues
        '
        Me.mnuLookupValues.Index = 1
        Me.mnuLookupValues.Text = "&Lookup Values"
        '
        'mnuQualification
        '
        Me.mnuQualification.Index = 2
        Me.mnuQualification.Text = "&Qualifications"
        '
        'mnuReportManager
        '
        Me.mnuReportManager.Index = 3
        Me.mnuReportManager.Text = "&Report Manager"
        '
        'mnuAdminUser
        '
        Me.mnuAdminUser.Index = 4
        Me.mnuAdminUser.Text = "&Users"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 0
        Me.mnuAbout.Text = "&About Small Business System"
        '
        'staMain
        '
        Me.staMain.Location = New System.Drawing.Point(0, 406)
        Me.staMain.Name = "staMain"
        Me.staMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation, Me.pnlDate, Me.pnlTime})
        Me.staMain.ShowPanels = True
        Me.staMain.Size = New System.Drawing.Size(580, 26)
        Me.staMain.TabIndex = 0
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Width = 354
        '
        'pnlDate
        '
        Me.pnlDate.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.pnlDate.Text = "Date"
        Me.pnlDate.Width = 110
        '
        'pnlTime
        '
        Me.pnlTime.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.pnlTime.Text = "Time"
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 1000
        '
        'lstModules
        '
        Me.lstModules.Alignment = System.Windows.Forms.ListViewAlignment.Default
        Me.lstModules.AllowColumnReorder = True
        Me.lstModules.AllowDrop = True
        Me.lstModules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstModules.AutoArrange = False
        Me.lstModules.BackColor = System.Drawing.SystemColors.Window
        Me.lstModules.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListViewItem1.Tag = "CRM_Company"
        ListViewItem2.Tag = "Products"
        ListViewItem3.Tag = "POS"
        ListViewItem4.Tag = "Quote"
        ListViewItem5.Tag = "Invoice"
        ListViewItem6.Tag = "Personnel"
        Me.lstModules.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6})
        Me.lstModules.LargeImageList = Me.imlMainIcons
        Me.lstModules.Location = New System.Drawing.Point(6, 92)
        Me.lstModules.MultiSelect = False
        Me.lstModules.Name = "lstModules"
        Me.lstModules.Size = New System.Drawing.Size(566, 309)
        Me.lstModules.TabIndex = 1
        '
        'imlMainIcons
        '
        Me.imlMainIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlMainIcons.ImageSize = New System.Drawing.Size(32, 32)
        Me.imlMainIcons.ImageStream = CType(resources.GetObject("imlMainIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMainIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'picCompanyLogo
        '
        Me.picCompanyLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCompanyLogo.Image = CType(resources.GetObject("picCompanyLogo.Image"), System.Drawing.Image)
        Me.picCompanyLogo.Location = New System.Drawing.Point(502, 6)
        Me.picCompanyLogo.Name = "picCompanyLogo"
        Me.picCompanyLogo.Size = New System.Drawing.Size(70, 83)
        Me.picCompanyLogo.TabIndex = 2
        Me.picCompanyLogo.TabStop = False
        '
        'tltMain
        '
        Me.tltMain.AutoPopDelay = 6000
        Me.tltMain.InitialDelay = 500
        Me.tltMain.ReshowDelay = 100
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(580, 432)
        Me.Controls.Add(Me.picCompanyLogo)
        Me.Controls.Add(Me.lstModules)
        Me.Controls.Add(Me.staMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Small Business System (SBS) - Australian version"
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
