#Region "Imports Statement"

Imports System.Reflection.FieldInfo
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine


#End Region

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProduct))
        Me.tlbProduct = New System.Windows.Forms.ToolBar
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
        Me.imlProduct = New System.Windows.Forms.ImageList(Me.components)
        Me.tltProduct = New System.Windows.Forms.ToolTip(Me.components)
        Me.picProdImage = New System.Windows.Forms.PictureBox
        Me.mnuProduct = New System.Windows.Forms.MainMenu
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
        Me.staProduct = New System.Windows.Forms.StatusBar
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.lblProductID = New System.Windows.Forms.Label
        Me.txtProductID = New System.Windows.Forms.TextBox
        Me.lblDateCreated = New System.Windows.Forms.Label
        Me.txtDateCreated = New System.Windows.Forms.TextBox
        Me.lblProductName = New System.Windows.Forms.Label
        Me.txtProductName = New System.Windows.Forms.TextBox
        Me.lblProdType = New System.Windows.Forms.Label
        Me.cboProductType = New System.Windows.Forms.ComboBox
        Me.lblRecordNumber = New System.Windows.Forms.Label
        Me.lblQuantity = New System.Windows.Forms.Label
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.cboProductGroup = New System.Windows.Forms.ComboBox
        Me.lblProdGroup = New System.Windows.Forms.Label
        Me.txtProdDesc = New System.Windows.Forms.TextBox
        Me.lblProdDesc = New System.Windows.Forms.Label
        Me.cboQtyUnit = New System.Windows.Forms.ComboBox
        Me.lblQtyUnit = New System.Windows.Forms.Label
        Me.txtReorderQty = New System.Windows.Forms.TextBox
        Me.lblReorderLvl = New System.Windows.Forms.Label
        Me.cboSuppCompName = New System.Windows.Forms.ComboBox
        Me.lblSupplierComp = New System.Windows.Forms.Label
        Me.txtProdLitPath = New System.Windows.Forms.TextBox
        Me.lblProdLit = New System.Windows.Forms.Label
        Me.cmdBrowseProdLit = New System.Windows.Forms.Button
        Me.cmdViewProdLit = New System.Windows.Forms.Button
        Me.lbTimeLastModified = New System.Windows.Forms.Label
        Me.txtTimeModified = New System.Windows.Forms.TextBox
        Me.lblModifiedBy = New System.Windows.Forms.Label
        Me.txtModifiedBy = New System.Windows.Forms.TextBox
        Me.txtProductCode = New System.Windows.Forms.TextBox
        Me.lblProductCode = New System.Windows.Forms.Label
        Me.psdProduct = New System.Windows.Forms.PageSetupDialog
        Me.ppdProduct = New System.Windows.Forms.PrintPreviewDialog
        Me.prnProduct = New System.Windows.Forms.PrintDialog
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.lblBarcode = New System.Windows.Forms.Label
        Me.tabMoreProdInfo = New System.Windows.Forms.TabControl
        Me.tabPricing = New System.Windows.Forms.TabPage
        Me.txtMarginwGST = New System.Windows.Forms.TextBox
        Me.txtMargin = New System.Windows.Forms.TextBox
        Me.lblWithGST05 = New System.Windows.Forms.Label
        Me.lblExGST05 = New System.Windows.Forms.Label
        Me.lblMargin = New System.Windows.Forms.Label
        Me.txtHourlyPriceWGST = New System.Windows.Forms.TextBox
        Me.lblWithGST04 = New System.Windows.Forms.Label
        Me.txtHourlyRate = New System.Windows.Forms.TextBox
        Me.lblExGST04 = New System.Windows.Forms.Label
        Me.lblHourlyPrice = New System.Windows.Forms.Label
        Me.txtSellingPriceWGST = New System.Windows.Forms.TextBox
        Me.txtSellingPrice = New System.Windows.Forms.TextBox
        Me.lblWithGST03 = New System.Windows.Forms.Label
        Me.lblExGST03 = New System.Windows.Forms.Label
        Me.lblSellingPrice = New System.Windows.Forms.Label
        Me.txtRRPWGST = New System.Windows.Forms.TextBox
        Me.lblWithGST02 = New System.Windows.Forms.Label
        Me.lblExGST02 = New System.Windows.Forms.Label
        Me.txtRRP = New System.Windows.Forms.TextBox
        Me.lblRRP = New System.Windows.Forms.Label
        Me.lblWithGST01 = New System.Windows.Forms.Label
        Me.txtCostPricewGST = New System.Windows.Forms.TextBox
        Me.lblExGST01 = New System.Windows.Forms.Label
        Me.txtCostPrice = New System.Windows.Forms.TextBox
        Me.lblCostPrice = New System.Windows.Forms.Label
        Me.tabProdImage = New System.Windows.Forms.TabPage
        Me.lblImage1 = New System.Windows.Forms.Label
        Me.cmdChangeImage = New System.Windows.Forms.Button
        Me.tabProdXtraInfo = New System.Windows.Forms.TabPage
        Me.txtAmtSoldToDate = New System.Windows.Forms.TextBox
        Me.lblAmountToDate = New System.Windows.Forms.Label
        Me.lstProdXtraInfo = New System.Windows.Forms.ListView
        Me.clmPXFieldName = New System.Windows.Forms.ColumnHeader
        Me.clmPxFieldValue = New System.Windows.Forms.ColumnHeader
        Me.cmdRemoveXtraInfo = New System.Windows.Forms.Button
        Me.cmdAddXtraInfo = New System.Windows.Forms.Button
        Me.tabRemarks = New System.Windows.Forms.TabPage
        Me.txtRemarks = New System.Windows.Forms.TextBox
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMoreProdInfo.SuspendLayout()
        Me.tabPricing.SuspendLayout()
        Me.tabProdImage.SuspendLayout()
        Me.tabProdXtraInfo.SuspendLayout()
        Me.tabRemarks.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbProduct
        '
        Me.tlbProduct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbProduct.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbProduct.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbProduct.DropDownArrows = True
        Me.tlbProduct.ImageList = Me.imlProduct
        Me.tlbProduct.Location = New System.Drawing.Point(0, 0)
        Me.tlbProduct.Name = "tlbProduct"
        Me.tlbProduct.ShowToolTips = True
        Me.tlbProduct.Size = New System.Drawing.Size(760, 30)
        Me.tlbProduct.TabIndex = 12
        Me.tlbProduct.Wrappable = False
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
        'imlProduct
        '
        Me.imlProduct.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlProduct.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlProduct.ImageStream = CType(resources.GetObject("imlProduct.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlProduct.TransparentColor = System.Drawing.Color.Transparent
        '
        'tltProduct
        '
        Me.tltProduct.AutoPopDelay = 6000
        Me.tltProduct.InitialDelay = 500
        Me.tltProduct.ReshowDelay = 100
        '
        'picProdImage
        '
        Me.picProdImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picProdImage.Location = New System.Drawing.Point(4, 4)
        Me.picProdImage.Name = "picProdImage"
        Me.picProdImage.Size = New System.Drawing.Size(324, 210)
        Me.picProdImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProdImage.TabIndex = 23
        Me.picProdImage.TabStop = False
        Me.tltProduct.SetToolTip(Me.picProdImage, "The image of the product. Double-click will use the default application to view th" & _
                "e image full size.")
        '
        'mnuProduct
        '
        Me.mnuProduct.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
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
        Me.mnuCut.Text = "Cut"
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
        'staProduct
        '
        Me.staProduct.Location = New System.Drawing.Point(0, 492)
        Me.staProduct.Name = "staProduct"
        Me.staProduct.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staProduct.ShowPanels = True
        Me.staProduct.Size = New System.Drawing.Size(760, 26)
        Me.staProduct.TabIndex = 13
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "Product Module"
        Me.pnlInformation.Width = 744
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlProduct
        Me.cmdCancel.Location = New System.Drawing.Point(666, 452)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 25
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlProduct
        Me.cmdSave.Location = New System.Drawing.Point(568, 452)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Text = "&Save"
        '
        'lblProductID
        '
        Me.lblProductID.Location = New System.Drawing.Point(6, 39)
        Me.lblProductID.Name = "lblProductID"
        Me.lblProductID.Size = New System.Drawing.Size(58, 17)
        Me.lblProductID.TabIndex = 16
        Me.lblProductID.Text = "Product ID"
        '
        'txtProductID
        '
        Me.txtProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductID.Location = New System.Drawing.Point(107, 37)
        Me.txtProductID.Name = "txtProductID"
        Me.txtProductID.ReadOnly = True
        Me.txtProductID.Size = New System.Drawing.Size(90, 21)
        Me.txtProductID.TabIndex = 0
        Me.txtProductID.Tag = "PRODUCT_ID,STRING"
        Me.txtProductID.Text = ""
        '
        'lblDateCreated
        '
        Me.lblDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateCreated.Location = New System.Drawing.Point(537, 40)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
        Me.lblDateCreated.TabIndex = 19
        Me.lblDateCreated.Text = "Date/Time Created"
        '
        'txtDateCreated
        '
        Me.txtDateCreated.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateCreated.Location = New System.Drawing.Point(637, 37)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(119, 21)
        Me.txtDateCreated.TabIndex = 27
        Me.txtDateCreated.Tag = "CREATION_DATE,DATE"
        Me.txtDateCreated.Text = ""
        '
        'lblProductName
        '
        Me.lblProductName.Location = New System.Drawing.Point(6, 98)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(75, 14)
        Me.lblProductName.TabIndex = 21
        Me.lblProductName.Text = "Product Name"
        '
        'txtProductName
        '
        Me.txtProductName.Location = New System.Drawing.Point(107, 93)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Size = New System.Drawing.Size(296, 21)
        Me.txtProductName.TabIndex = 4
        Me.txtProductName.Tag = "PRODUCT_NAME,STRING"
        Me.txtProductName.Text = ""
        '
        'lblProdType
        '
        Me.lblProdType.Location = New System.Drawing.Point(370, 40)
        Me.lblProdType.Name = "lblProdType"
        Me.lblProdType.Size = New System.Drawing.Size(70, 15)
        Me.lblProdType.TabIndex = 23
        Me.lblProdType.Text = "Product Type"
        '
        'cboProductType
        '
        Me.cboProductType.Location = New System.Drawing.Point(441, 37)
        Me.cboProductType.Name = "cboProductType"
        Me.cboProductType.Size = New System.Drawing.Size(91, 21)
        Me.cboProductType.Sorted = True
        Me.cboProductType.TabIndex = 2
        Me.cboProductType.Tag = "PRODUCT_TYPE,STRING"
        '
        'lblRecordNumber
        '
        Me.lblRecordNumber.Location = New System.Drawing.Point(598, 8)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(156, 14)
        Me.lblRecordNumber.TabIndex = 52
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'lblQuantity
        '
        Me.lblQuantity.Location = New System.Drawing.Point(416, 93)
        Me.lblQuantity.Name = "lblQuantity"
        Me.lblQuantity.Size = New System.Drawing.Size(47, 15)
        Me.lblQuantity.TabIndex = 53
        Me.lblQuantity.Text = "Quantity"
        '
        'txtQuantity
        '
        Me.txtQuantity.Location = New System.Drawing.Point(468, 93)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.Size = New System.Drawing.Size(62, 21)
        Me.txtQuantity.TabIndex = 5
        Me.txtQuantity.Tag = "QUANTITY,NUMERIC"
        Me.txtQuantity.Text = ""
        '
        'cboProductGroup
        '
        Me.cboProductGroup.Location = New System.Drawing.Point(637, 121)
        Me.cboProductGroup.Name = "cboProductGroup"
        Me.cboProductGroup.Size = New System.Drawing.Size(119, 21)
        Me.cboProductGroup.Sorted = True
        Me.cboProductGroup.TabIndex = 9
        Me.cboProductGroup.Tag = "PRODUCT_GROUP,STRING"
        '
        'lblProdGroup
        '
        Me.lblProdGroup.Location = New System.Drawing.Point(560, 119)
        Me.lblProdGroup.Name = "lblProdGroup"
        Me.lblProdGroup.Size = New System.Drawing.Size(76, 15)
        Me.lblProdGroup.TabIndex = 55
        Me.lblProdGroup.Text = "Product Group"
        '
        'txtProdDesc
        '
        Me.txtProdDesc.Location = New System.Drawing.Point(107, 121)
        Me.txtProdDesc.Name = "txtProdDesc"
        Me.txtProdDesc.Size = New System.Drawing.Size(296, 21)
        Me.txtProdDesc.TabIndex = 7
        Me.txtProdDesc.Tag = "PRODUCT_DESC,STRING"
        Me.txtProdDesc.Text = ""
        '
        'lblProdDesc
        '
        Me.lblProdDesc.Location = New System.Drawing.Point(6, 125)
        Me.lblProdDesc.Name = "lblProdDesc"
        Me.lblProdDesc.Size = New System.Drawing.Size(101, 17)
        Me.lblProdDesc.TabIndex = 57
        Me.lblProdDesc.Text = "Product Description"
        '
        'cboQtyUnit
        '
        Me.cboQtyUnit.Location = New System.Drawing.Point(637, 93)
        Me.cboQtyUnit.Name = "cboQtyUnit"
        Me.cboQtyUnit.Size = New System.Drawing.Size(89, 21)
        Me.cboQtyUnit.Sorted = True
        Me.cboQtyUnit.TabIndex = 6
        Me.cboQtyUnit.Tag = "QUANTITY_UNIT,STRING"
        '
        'lblQtyUnit
        '
        Me.lblQtyUnit.Location = New System.Drawing.Point(566, 94)
        Me.lblQtyUnit.Name = "lblQtyUnit"
        Me.lblQtyUnit.Size = New System.Drawing.Size(70, 15)
        Me.lblQtyUnit.TabIndex = 60
        Me.lblQtyUnit.Text = "Quantity Unit"
        '
        'txtReorderQty
        '
        Me.txtReorderQty.Location = New System.Drawing.Point(468, 121)
        Me.txtReorderQty.Name = "txtReorderQty"
        Me.txtReorderQty.Size = New System.Drawing.Size(62, 21)
        Me.txtReorderQty.TabIndex = 8
        Me.txtReorderQty.Tag = "REORDER_QTY,NUMERIC"
        Me.txtReorderQty.Text = ""
        '
        'lblReorderLvl
        '
        Me.lblReorderLvl.Location = New System.Drawing.Point(418, 116)
        Me.lblReorderLvl.Name = "lblReorderLvl"
        Me.lblReorderLvl.Size = New System.Drawing.Size(49, 27)
        Me.lblReorderLvl.TabIndex = 62
        Me.lblReorderLvl.Text = "Re-order Qty"
        '
        'cboSuppCompName
        '
        Me.cboSuppCompName.Location = New System.Drawing.Point(107, 149)
        Me.cboSuppCompName.Name = "cboSuppCompName"
        Me.cboSuppCompName.Size = New System.Drawing.Size(169, 21)
        Me.cboSuppCompName.Sorted = True
        Me.cboSuppCompName.TabIndex = 10
        Me.cboSuppCompName.Tag = "SUPPLIER_COMP,STRING"
        '
        'lblSupplierComp
        '
        Me.lblSupplierComp.Location = New System.Drawing.Point(6, 151)
        Me.lblSupplierComp.Name = "lblSupplierComp"
        Me.lblSupplierComp.Size = New System.Drawing.Size(97, 15)
        Me.lblSupplierComp.TabIndex = 64
        Me.lblSupplierComp.Text = "Supplier Company"
        '
        'txtProdLitPath
        '
        Me.txtProdLitPath.Location = New System.Drawing.Point(390, 149)
        Me.txtProdLitPath.Name = "txtProdLitPath"
        Me.txtProdLitPath.ReadOnly = True
        Me.txtProdLitPath.Size = New System.Drawing.Size(255, 21)
        Me.txtProdLitPath.TabIndex = 11
        Me.txtProdLitPath.Text = ""
        '
        'lblProdLit
        '
        Me.lblProdLit.Location = New System.Drawing.Point(292, 153)
        Me.lblProdLit.Name = "lblProdLit"
        Me.lblProdLit.Size = New System.Drawing.Size(94, 17)
        Me.lblProdLit.TabIndex = 73
        Me.lblProdLit.Text = "Product Literature"
        '
        'cmdBrowseProdLit
        '
        Me.cmdBrowseProdLit.Location = New System.Drawing.Point(706, 149)
        Me.cmdBrowseProdLit.Name = "cmdBrowseProdLit"
        Me.cmdBrowseProdLit.Size = New System.Drawing.Size(49, 21)
        Me.cmdBrowseProdLit.TabIndex = 29
        Me.cmdBrowseProdLit.Text = "Attach"
        '
        'cmdViewProdLit
        '
        Me.cmdViewProdLit.Location = New System.Drawing.Point(651, 149)
        Me.cmdViewProdLit.Name = "cmdViewProdLit"
        Me.cmdViewProdLit.Size = New System.Drawing.Size(49, 21)
        Me.cmdViewProdLit.TabIndex = 28
        Me.cmdViewProdLit.Text = "View"
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(255, 461)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(99, 13)
        Me.lbTimeLastModified.TabIndex = 111
        Me.lbTimeLastModified.Text = "Time Last Modified"
        '
        'txtTimeModified
        '
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(358, 457)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 21)
        Me.txtTimeModified.TabIndex = 26
        Me.txtTimeModified.Text = ""
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(6, 461)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 109
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(107, 457)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
        Me.txtModifiedBy.TabIndex = 25
        Me.txtModifiedBy.Text = ""
        '
        'txtProductCode
        '
        Me.txtProductCode.Location = New System.Drawing.Point(277, 37)
        Me.txtProductCode.Name = "txtProductCode"
        Me.txtProductCode.Size = New System.Drawing.Size(85, 21)
        Me.txtProductCode.TabIndex = 1
        Me.txtProductCode.Tag = "PRODUCT_CODE,STRING"
        Me.txtProductCode.Text = ""
        '
        'lblProductCode
        '
        Me.lblProductCode.Location = New System.Drawing.Point(204, 40)
        Me.lblProductCode.Name = "lblProductCode"
        Me.lblProductCode.Size = New System.Drawing.Size(72, 16)
        Me.lblProductCode.TabIndex = 112
        Me.lblProductCode.Text = "Product Code"
        '
        'ppdProduct
        '
        Me.ppdProduct.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdProduct.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdProduct.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdProduct.Enabled = True
        Me.ppdProduct.Icon = CType(resources.GetObject("ppdProduct.Icon"), System.Drawing.Icon)
        Me.ppdProduct.Location = New System.Drawing.Point(606, 17)
        Me.ppdProduct.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdProduct.Name = "ppdProduct"
        Me.ppdProduct.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdProduct.Visible = False
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(107, 65)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(169, 21)
        Me.txtBarcode.TabIndex = 3
        Me.txtBarcode.Tag = "BARCODE, STRING"
        Me.txtBarcode.Text = ""
        '
        'lblBarcode
        '
        Me.lblBarcode.Location = New System.Drawing.Point(6, 68)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(80, 14)
        Me.lblBarcode.TabIndex = 114
        Me.lblBarcode.Text = "Barcode Value"
        '
        'tabMoreProdInfo
        '
        Me.tabMoreProdInfo.Controls.Add(Me.tabPricing)
        Me.tabMoreProdInfo.Controls.Add(Me.tabProdImage)
        Me.tabMoreProdInfo.Controls.Add(Me.tabProdXtraInfo)
        Me.tabMoreProdInfo.Controls.Add(Me.tabRemarks)
        Me.tabMoreProdInfo.HotTrack = True
        Me.tabMoreProdInfo.Location = New System.Drawing.Point(6, 180)
        Me.tabMoreProdInfo.Name = "tabMoreProdInfo"
        Me.tabMoreProdInfo.SelectedIndex = 0
        Me.tabMoreProdInfo.ShowToolTips = True
        Me.tabMoreProdInfo.Size = New System.Drawing.Size(747, 267)
        Me.tabMoreProdInfo.TabIndex = 117
        '
        'tabPricing
        '
        Me.tabPricing.Controls.Add(Me.txtMarginwGST)
        Me.tabPricing.Controls.Add(Me.txtMargin)
        Me.tabPricing.Controls.Add(Me.lblWithGST05)
        Me.tabPricing.Controls.Add(Me.lblExGST05)
        Me.tabPricing.Controls.Add(Me.lblMargin)
        Me.tabPricing.Controls.Add(Me.txtHourlyPriceWGST)
        Me.tabPricing.Controls.Add(Me.lblWithGST04)
        Me.tabPricing.Controls.Add(Me.txtHourlyRate)
        Me.tabPricing.Controls.Add(Me.lblExGST04)
        Me.tabPricing.Controls.Add(Me.lblHourlyPrice)
        Me.tabPricing.Controls.Add(Me.txtSellingPriceWGST)
        Me.tabPricing.Controls.Add(Me.txtSellingPrice)
        Me.tabPricing.Controls.Add(Me.lblWithGST03)
        Me.tabPricing.Controls.Add(Me.lblExGST03)
        Me.tabPricing.Controls.Add(Me.lblSellingPrice)
        Me.tabPricing.Controls.Add(Me.txtRRPWGST)
        Me.tabPricing.Controls.Add(Me.lblWithGST02)
        Me.tabPricing.Controls.Add(Me.lblExGST02)
        Me.tabPricing.Controls.Add(Me.txtRRP)
        Me.tabPricing.Controls.Add(Me.lblRRP)
        Me.tabPricing.Controls.Add(Me.lblWithGST01)
        Me.tabPricing.Controls.Add(Me.txtCostPricewGST)
        Me.tabPricing.Controls.Add(Me.lblExGST01)
        Me.tabPricing.Controls.Add(Me.txtCostPrice)
        Me.tabPricing.Controls.Add(Me.lblCostPrice)
        Me.tabPricing.Location = New System.Drawing.Point(4, 22)
        Me.tabPricing.Name = "tabPricing"
        Me.tabPricing.Size = New System.Drawing.Size(739, 241)
        Me.tabPricing.TabIndex = 2
        Me.tabPricing.Text = "Pricing"
        '
        'txtMarginwGST
        '
        Me.txtMarginwGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMarginwGST.Location = New System.Drawing.Point(281, 143)
        Me.txtMarginwGST.Name = "txtMarginwGST"
        Me.txtMarginwGST.ReadOnly = True
        Me.txtMarginwGST.Size = New System.Drawing.Size(116, 21)
        Me.txtMarginwGST.TabIndex = 110
        Me.txtMarginwGST.Text = ""
        '
        'txtMargin
        '
        Me.txtMargin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMargin.Location = New System.Drawing.Point(98, 143)
        Me.txtMargin.Name = "txtMargin"
        Me.txtMargin.ReadOnly = True
        Me.txtMargin.Size = New System.Drawing.Size(116, 21)
        Me.txtMargin.TabIndex = 109
        Me.txtMargin.Text = ""
        '
        'lblWithGST05
        '
        Me.lblWithGST05.Location = New System.Drawing.Point(404, 147)
        Me.lblWithGST05.Name = "lblWithGST05"
        Me.lblWithGST05.Size = New System.Drawing.Size(57, 13)
        Me.lblWithGST05.TabIndex = 113
        Me.lblWithGST05.Text = "(Inc- GST)"
        '
        'lblExGST05
        '
        Me.lblExGST05.Location = New System.Drawing.Point(221, 146)
        Me.lblExGST05.Name = "lblExGST05"
        Me.lblExGST05.Size = New System.Drawing.Size(49, 13)
        Me.lblExGST05.TabIndex = 112
        Me.lblExGST05.Text = "(Ex-GST)"
        '
        'lblMargin
        '
        Me.lblMargin.Location = New System.Drawing.Point(12, 148)
        Me.lblMargin.Name = "lblMargin"
        Me.lblMargin.Size = New System.Drawing.Size(78, 14)
        Me.lblMargin.TabIndex = 111
        Me.lblMargin.Text = "Margin / Profit"
        '
        'txtHourlyPriceWGST
        '
        Me.txtHourlyPriceWGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHourlyPriceWGST.Location = New System.Drawing.Point(281, 109)
        Me.txtHourlyPriceWGST.Name = "txtHourlyPriceWGST"
        Me.txtHourlyPriceWGST.ReadOnly = True
        Me.txtHourlyPriceWGST.Size = New System.Drawing.Size(116, 21)
        Me.txtHourlyPriceWGST.TabIndex = 107
        Me.txtHourlyPriceWGST.Text = ""
        '
        'lblWithGST04
        '
        Me.lblWithGST04.Location = New System.Drawing.Point(404, 112)
        Me.lblWithGST04.Name = "lblWithGST04"
        Me.lblWithGST04.Size = New System.Drawing.Size(53, 13)
        Me.lblWithGST04.TabIndex = 108
        Me.lblWithGST04.Text = "(Inc-GST)"
        '
        'txtHourlyRate
        '
        Me.txtHourlyRate.Location = New System.Drawing.Point(98, 109)
        Me.txtHourlyRate.Name = "txtHourlyRate"
        Me.txtHourlyRate.Size = New System.Drawing.Size(116, 21)
        Me.txtHourlyRate.TabIndex = 104
        Me.txtHourlyRate.Tag = "HOURLY_RATE,NUMERIC"
        Me.txtHourlyRate.Text = ""
        '
        'lblExGST04
        '
        Me.lblExGST04.Location = New System.Drawing.Point(221, 112)
        Me.lblExGST04.Name = "lblExGST04"
        Me.lblExGST04.Size = New System.Drawing.Size(49, 13)
        Me.lblExGST04.TabIndex = 106
        Me.lblExGST04.Text = "(Ex-GST)"
        '
        'lblHourlyPrice
        '
        Me.lblHourlyPrice.Location = New System.Drawing.Point(12, 108)
        Me.lblHourlyPrice.Name = "lblHourlyPrice"
        Me.lblHourlyPrice.Size = New System.Drawing.Size(96, 27)
        Me.lblHourlyPrice.TabIndex = 105
        Me.lblHourlyPrice.Text = "Service Charge / Hourly Rate "
        '
        'txtSellingPriceWGST
        '
        Me.txtSellingPriceWGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSellingPriceWGST.Location = New System.Drawing.Point(281, 75)
        Me.txtSellingPriceWGST.Name = "txtSellingPriceWGST"
        Me.txtSellingPriceWGST.ReadOnly = True
        Me.txtSellingPriceWGST.Size = New System.Drawing.Size(116, 21)
        Me.txtSellingPriceWGST.TabIndex = 99
        Me.txtSellingPriceWGST.Text = ""
        '
        'txtSellingPrice
        '
        Me.txtSellingPrice.Location = New System.Drawing.Point(98, 75)
        Me.txtSellingPrice.Name = "txtSellingPrice"
        Me.txtSellingPrice.Size = New System.Drawing.Size(116, 21)
        Me.txtSellingPrice.TabIndex = 98
        Me.txtSellingPrice.Tag = "SELLING_PRICE,NUMERIC"
        Me.txtSellingPrice.Text = ""
        '
        'lblWithGST03
        '
        Me.lblWithGST03.Location = New System.Drawing.Point(404, 79)
        Me.lblWithGST03.Name = "lblWithGST03"
        Me.lblWithGST03.Size = New System.Drawing.Size(60, 13)
        Me.lblWithGST03.TabIndex = 102
        Me.lblWithGST03.Text = "(Inc-GST)"
        '
        'lblExGST03
        '
        Me.lblExGST03.Location = New System.Drawing.Point(221, 78)
        Me.lblExGST03.Name = "lblExGST03"
        Me.lblExGST03.Size = New System.Drawing.Size(49, 13)
        Me.lblExGST03.TabIndex = 101
        Me.lblExGST03.Text = "(Ex-GST)"
        '
        'lblSellingPrice
        '
        Me.lblSellingPrice.Location = New System.Drawing.Point(12, 77)
        Me.lblSellingPrice.Name = "lblSellingPrice"
        Me.lblSellingPrice.Size = New System.Drawing.Size(64, 14)
        Me.lblSellingPrice.TabIndex = 100
        Me.lblSellingPrice.Text = "Selling Price"
        '
        'txtRRPWGST
        '
        Me.txtRRPWGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRRPWGST.Location = New System.Drawing.Point(281, 41)
        Me.txtRRPWGST.Name = "txtRRPWGST"
        Me.txtRRPWGST.ReadOnly = True
        Me.txtRRPWGST.Size = New System.Drawing.Size(116, 21)
        Me.txtRRPWGST.TabIndex = 96
        Me.txtRRPWGST.Text = ""
        '
        'lblWithGST02
        '
        Me.lblWithGST02.Location = New System.Drawing.Point(404, 45)
        Me.lblWithGST02.Name = "lblWithGST02"
        Me.lblWithGST02.Size = New System.Drawing.Size(53, 13)
        Me.lblWithGST02.TabIndex = 97
        Me.lblWithGST02.Text = "(Inc-GST)"
        '
        'lblExGST02
        '
        Me.lblExGST02.Location = New System.Drawing.Point(221, 45)
        Me.lblExGST02.Name = "lblExGST02"
        Me.lblExGST02.Size = New System.Drawing.Size(49, 13)
        Me.lblExGST02.TabIndex = 95
        Me.lblExGST02.Text = "(Ex-GST)"
        '
        'txtRRP
        '
        Me.txtRRP.Location = New System.Drawing.Point(98, 41)
        Me.txtRRP.Name = "txtRRP"
        Me.txtRRP.Size = New System.Drawing.Size(116, 21)
        Me.txtRRP.TabIndex = 93
        Me.txtRRP.Tag = "RRP,NUMERIC"
        Me.txtRRP.Text = ""
        '
        'lblRRP
        '
        Me.lblRRP.Location = New System.Drawing.Point(12, 43)
        Me.lblRRP.Name = "lblRRP"
        Me.lblRRP.Size = New System.Drawing.Size(24, 14)
        Me.lblRRP.TabIndex = 94
        Me.lblRRP.Text = "RRP"
        '
        'lblWithGST01
        '
        Me.lblWithGST01.Location = New System.Drawing.Point(404, 10)
        Me.lblWithGST01.Name = "lblWithGST01"
        Me.lblWithGST01.Size = New System.Drawing.Size(53, 13)
        Me.lblWithGST01.TabIndex = 92
        Me.lblWithGST01.Text = "(Inc-GST)"
        '
        'txtCostPricewGST
        '
        Me.txtCostPricewGST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCostPricewGST.Location = New System.Drawing.Point(281, 7)
        Me.txtCostPricewGST.Name = "txtCostPricewGST"
        Me.txtCostPricewGST.ReadOnly = True
        Me.txtCostPricewGST.Size = New System.Drawing.Size(116, 21)
        Me.txtCostPricewGST.TabIndex = 87
        Me.txtCostPricewGST.Text = ""
        '
        'lblExGST01
        '
        Me.lblExGST01.Location = New System.Drawing.Point(221, 11)
        Me.lblExGST01.Name = "lblExGST01"
        Me.lblExGST01.Size = New System.Drawing.Size(49, 13)
        Me.lblExGST01.TabIndex = 86
        Me.lblExGST01.Text = "(Ex-GST)"
        '
        'txtCostPrice
        '
        Me.txtCostPrice.Location = New System.Drawing.Point(98, 7)
        Me.txtCostPrice.Name = "txtCostPrice"
        Me.txtCostPrice.Size = New System.Drawing.Size(116, 21)
        Me.txtCostPrice.TabIndex = 80
        Me.txtCostPrice.Tag = "COST_PRICE,NUMERIC"
        Me.txtCostPrice.Text = ""
        '
        'lblCostPrice
        '
        Me.lblCostPrice.Location = New System.Drawing.Point(12, 10)
        Me.lblCostPrice.Name = "lblCostPrice"
        Me.lblCostPrice.Size = New System.Drawing.Size(57, 14)
        Me.lblCostPrice.TabIndex = 81
        Me.lblCostPrice.Text = "Cost Price"
        '
        'tabProdImage
        '
        Me.tabProdImage.Controls.Add(Me.lblImage1)
        Me.tabProdImage.Controls.Add(Me.cmdChangeImage)
        Me.tabProdImage.Controls.Add(Me.picProdImage)
        Me.tabProdImage.Location = New System.Drawing.Point(4, 22)
        Me.tabProdImage.Name = "tabProdImage"
        Me.tabProdImage.Size = New System.Drawing.Size(739, 241)
        Me.tabProdImage.TabIndex = 0
        Me.tabProdImage.Text = "Product Image"
        '
        'lblImage1
        '
        Me.lblImage1.Location = New System.Drawing.Point(5, 219)
        Me.lblImage1.Name = "lblImage1"
        Me.lblImage1.Size = New System.Drawing.Size(47, 13)
        Me.lblImage1.TabIndex = 25
        Me.lblImage1.Text = "Image 1"
        '
        'cmdChangeImage
        '
        Me.cmdChangeImage.Location = New System.Drawing.Point(241, 217)
        Me.cmdChangeImage.Name = "cmdChangeImage"
        Me.cmdChangeImage.Size = New System.Drawing.Size(87, 19)
        Me.cmdChangeImage.TabIndex = 24
        Me.cmdChangeImage.Text = "Change Image"
        '
        'tabProdXtraInfo
        '
        Me.tabProdXtraInfo.Controls.Add(Me.txtAmtSoldToDate)
        Me.tabProdXtraInfo.Controls.Add(Me.lblAmountToDate)
        Me.tabProdXtraInfo.Controls.Add(Me.lstProdXtraInfo)
        Me.tabProdXtraInfo.Controls.Add(Me.cmdRemoveXtraInfo)
        Me.tabProdXtraInfo.Controls.Add(Me.cmdAddXtraInfo)
        Me.tabProdXtraInfo.Location = New System.Drawing.Point(4, 22)
        Me.tabProdXtraInfo.Name = "tabProdXtraInfo"
        Me.tabProdXtraInfo.Size = New System.Drawing.Size(739, 241)
        Me.tabProdXtraInfo.TabIndex = 1
        Me.tabProdXtraInfo.Text = "Extra Information"
        '
        'txtAmtSoldToDate
        '
        Me.txtAmtSoldToDate.Location = New System.Drawing.Point(458, 11)
        Me.txtAmtSoldToDate.Name = "txtAmtSoldToDate"
        Me.txtAmtSoldToDate.ReadOnly = True
        Me.txtAmtSoldToDate.Size = New System.Drawing.Size(85, 21)
        Me.txtAmtSoldToDate.TabIndex = 117
        Me.txtAmtSoldToDate.Tag = "AMT_SOLD_TODATE,NUMERIC"
        Me.txtAmtSoldToDate.Text = ""
        '
        'lblAmountToDate
        '
        Me.lblAmountToDate.Location = New System.Drawing.Point(371, 9)
        Me.lblAmountToDate.Name = "lblAmountToDate"
        Me.lblAmountToDate.Size = New System.Drawing.Size(84, 26)
        Me.lblAmountToDate.TabIndex = 118
        Me.lblAmountToDate.Text = "Amount Sold To Date"
        '
        'lstProdXtraInfo
        '
        Me.lstProdXtraInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmPXFieldName, Me.clmPxFieldValue})
        Me.lstProdXtraInfo.FullRowSelect = True
        Me.lstProdXtraInfo.GridLines = True
        Me.lstProdXtraInfo.Location = New System.Drawing.Point(49, 7)
        Me.lstProdXtraInfo.Name = "lstProdXtraInfo"
        Me.lstProdXtraInfo.Size = New System.Drawing.Size(313, 230)
        Me.lstProdXtraInfo.TabIndex = 62
        Me.lstProdXtraInfo.View = System.Windows.Forms.View.Details
        '
        'clmPXFieldName
        '
        Me.clmPXFieldName.Text = "Field Name"
        Me.clmPXFieldName.Width = 82
        '
        'clmPxFieldValue
        '
        Me.clmPxFieldValue.Text = "Field Value"
        Me.clmPxFieldValue.Width = 218
        '
        'cmdRemoveXtraInfo
        '
        Me.cmdRemoveXtraInfo.Image = CType(resources.GetObject("cmdRemoveXtraInfo.Image"), System.Drawing.Image)
        Me.cmdRemoveXtraInfo.Location = New System.Drawing.Point(7, 48)
        Me.cmdRemoveXtraInfo.Name = "cmdRemoveXtraInfo"
        Me.cmdRemoveXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdRemoveXtraInfo.TabIndex = 61
        '
        'cmdAddXtraInfo
        '
        Me.cmdAddXtraInfo.Image = CType(resources.GetObject("cmdAddXtraInfo.Image"), System.Drawing.Image)
        Me.cmdAddXtraInfo.Location = New System.Drawing.Point(7, 6)
        Me.cmdAddXtraInfo.Name = "cmdAddXtraInfo"
        Me.cmdAddXtraInfo.Size = New System.Drawing.Size(36, 36)
        Me.cmdAddXtraInfo.TabIndex = 60
        '
        'tabRemarks
        '
        Me.tabRemarks.Controls.Add(Me.txtRemarks)
        Me.tabRemarks.Location = New System.Drawing.Point(4, 22)
        Me.tabRemarks.Name = "tabRemarks"
        Me.tabRemarks.Size = New System.Drawing.Size(739, 241)
        Me.tabRemarks.TabIndex = 3
        Me.tabRemarks.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemarks.Location = New System.Drawing.Point(5, 6)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(347, 230)
        Me.txtRemarks.TabIndex = 24
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        '
        'frmProduct
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(760, 518)
        Me.Controls.Add(Me.tabMoreProdInfo)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.txtProductCode)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.txtProdLitPath)
        Me.Controls.Add(Me.txtReorderQty)
        Me.Controls.Add(Me.txtProdDesc)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.txtProductName)
        Me.Controls.Add(Me.txtDateCreated)
        Me.Controls.Add(Me.txtProductID)
        Me.Controls.Add(Me.lblProductCode)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.cmdViewProdLit)
        Me.Controls.Add(Me.cmdBrowseProdLit)
        Me.Controls.Add(Me.lblProdLit)
        Me.Controls.Add(Me.cboSuppCompName)
        Me.Controls.Add(Me.lblSupplierComp)
        Me.Controls.Add(Me.lblReorderLvl)
        Me.Controls.Add(Me.cboQtyUnit)
        Me.Controls.Add(Me.lblQtyUnit)
        Me.Controls.Add(Me.lblProdDesc)
        Me.Controls.Add(Me.cboProductGroup)
        Me.Controls.Add(Me.lblProdGroup)
        Me.Controls.Add(Me.lblQuantity)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.cboProductType)
        Me.Controls.Add(Me.lblProdType)
        Me.Controls.Add(Me.lblProductName)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.lblProductID)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.staProduct)
        Me.Controls.Add(Me.tlbProduct)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuProduct
        Me.Name = "frmProduct"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Module"
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMoreProdInfo.ResumeLayout(False)
        Me.tabPricing.ResumeLayout(False)
        Me.tabProdImage.ResumeLayout(False)
        Me.tabProdXtraInfo.ResumeLayout(False)
        Me.tabRemarks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
