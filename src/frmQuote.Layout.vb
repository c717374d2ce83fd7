Option Explicit On 

Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Imports System.Management

Partial Public Class frmQuote
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuote))
        Me.lbTimeLastModified = New System.Windows.Forms.Label()
        Me.txtTimeModified = New System.Windows.Forms.TextBox()
        Me.lblModifiedBy = New System.Windows.Forms.Label()
        Me.txtModifiedBy = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.imlQuote = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.tltQuote = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlbQuote = New System.Windows.Forms.ToolBar()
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
        Me.lblRecordNumber = New System.Windows.Forms.Label()
        Me.mnuQuote = New System.Windows.Forms.MainMenu()
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem()
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem()
        Me.mnuImportExport = New System.Windows.Forms.MenuItem()
        Me.mnuImportData = New System.Windows.Forms.MenuItem()
        Me.mnuExportData = New System.Windows.Forms.MenuItem()
        Me.mnuExportForReport = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator13 = New System.Windows.Forms.MenuItem()
        Me.mnuPrintSetup = New System.Windows.Forms.MenuItem()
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
        Me.mnuCreateAVersion = New System.Windows.Forms.MenuItem()
        Me.mnuSeparator25 = New System.Windows.Forms.MenuItem()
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
        Me.lblDateCreated = New System.Windows.Forms.Label()
        Me.txtDateCreated = New System.Windows.Forms.TextBox()
        Me.lblQuoteID = New System.Windows.Forms.Label()
        Me.txtQuoteID = New System.Windows.Forms.TextBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtQuoteVersion = New System.Windows.Forms.TextBox()
        Me.lblInvoiceID = New System.Windows.Forms.Label()
        Me.txtInvoiceID = New System.Windows.Forms.TextBox()
        Me.lblQuoteStatus = New System.Windows.Forms.Label()
        Me.rbObsolete = New System.Windows.Forms.RadioButton()
        Me.rbCurrent = New System.Windows.Forms.RadioButton()
        Me.grpRecipient = New System.Windows.Forms.GroupBox()
        Me.cboContacts = New System.Windows.Forms.ComboBox()
        Me.lblContacts = New System.Windows.Forms.Label()
        Me.cmdChangeCustType = New System.Windows.Forms.Button()
        Me.txtContactDetails = New System.Windows.Forms.TextBox()
        Me.lblContactDetails = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblABNACNNo = New System.Windows.Forms.Label()
        Me.txtABNACNNo = New System.Windows.Forms.TextBox()
        Me.cboCustCompName = New System.Windows.Forms.ComboBox()
        Me.grpQuoteDetails = New System.Windows.Forms.GroupBox()
        Me.cmdMoveDown = New System.Windows.Forms.Button()
        Me.cmdMoveUp = New System.Windows.Forms.Button()
        Me.cmdRecalculate = New System.Windows.Forms.Button()
        Me.lblTotalGST = New System.Windows.Forms.Label()
        Me.txtTotalGST = New System.Windows.Forms.TextBox()
        Me.lblQuoteValue = New System.Windows.Forms.Label()
        Me.txtQuoteValue = New System.Windows.Forms.TextBox()
        Me.lstQuoteDetails = New System.Windows.Forms.ListView()
        Me.clmLineNo = New System.Windows.Forms.ColumnHeader()
        Me.clmProductID = New System.Windows.Forms.ColumnHeader()
        Me.clmProductCode = New System.Windows.Forms.ColumnHeader()
        Me.clmQuantity = New System.Windows.Forms.ColumnHeader()
        Me.clmItemDesc = New System.Windows.Forms.ColumnHeader()
        Me.clmPriceExGST = New System.Windows.Forms.ColumnHeader()
        Me.clmGST = New System.Windows.Forms.ColumnHeader()
        Me.clmPriceIncGST = New System.Windows.Forms.ColumnHeader()
        Me.clmTotal = New System.Windows.Forms.ColumnHeader()
        Me.cmdRemoveDetails = New System.Windows.Forms.Button()
        Me.cmdAddDetails = New System.Windows.Forms.Button()
        Me.lblQuoteDate = New System.Windows.Forms.Label()
        Me.dtpQuoteDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdVersion = New System.Windows.Forms.Button()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.cboReportTemplate = New System.Windows.Forms.ComboBox()
        Me.lblReportTemplate = New System.Windows.Forms.Label()
        Me.cmdViewReport = New System.Windows.Forms.Button()
        Me.cmdGenerateInvoice = New System.Windows.Forms.Button()
        Me.staQuote = New System.Windows.Forms.StatusBar()
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel()
        Me.psdQuote = New System.Windows.Forms.PageSetupDialog()
        Me.ppdQuote = New System.Windows.Forms.PrintPreviewDialog()
        Me.prnQuote = New System.Windows.Forms.PrintDialog()
        Me.grpRecipient.SuspendLayout()
        Me.grpQuoteDetails.SuspendLayout()
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbTimeLastModified
        '
        Me.lbTimeLastModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbTimeLastModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimeLastModified.Location = New System.Drawing.Point(242, 610)
        Me.lbTimeLastModified.Name = "lbTimeLastModified"
        Me.lbTimeLastModified.Size = New System.Drawing.Size(127, 13)
        Me.lbTimeLastModified.TabIndex = 50
        Me.lbTimeLastModified.Text = "Date/Time Last Modified"
        '
        'txtTimeModified
        '
        Me.txtTimeModified.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTimeModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTimeModified.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeModified.Location = New System.Drawing.Point(372, 606)
        Me.txtTimeModified.Name = "txtTimeModified"
        Me.txtTimeModified.ReadOnly = True
        Me.txtTimeModified.Size = New System.Drawing.Size(145, 21)
        Me.txtTimeModified.TabIndex = 49
        Me.txtTimeModified.Tag = "MODIFIED_TIME,STRING"
        Me.txtTimeModified.Text = ""
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiedBy.Location = New System.Drawing.Point(7, 610)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(90, 13)
        Me.lblModifiedBy.TabIndex = 48
        Me.lblModifiedBy.Text = "Last Modified By"
        '
        'txtModifiedBy
        '
        Me.txtModifiedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtModifiedBy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtModifiedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModifiedBy.Location = New System.Drawing.Point(101, 606)
        Me.txtModifiedBy.Name = "txtModifiedBy"
        Me.txtModifiedBy.ReadOnly = True
        Me.txtModifiedBy.Size = New System.Drawing.Size(131, 21)
        Me.txtModifiedBy.TabIndex = 47
        Me.txtModifiedBy.Tag = "MODIFIED_BY,STRING"
        Me.txtModifiedBy.Text = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.ImageIndex = 5
        Me.cmdCancel.ImageList = Me.imlQuote
        Me.cmdCancel.Location = New System.Drawing.Point(682, 600)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(86, 31)
        Me.cmdCancel.TabIndex = 46
        Me.cmdCancel.Text = "&Cancel"
        '
        'imlQuote
        '
        Me.imlQuote.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlQuote.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlQuote.ImageStream = CType(resources.GetObject("imlQuote.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlQuote.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Enabled = False
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imlQuote
        Me.cmdSave.Location = New System.Drawing.Point(584, 600)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 31)
        Me.cmdSave.TabIndex = 45
        Me.cmdSave.Text = "&Save"
        '
        'tltQuote
        '
        Me.tltQuote.AutoPopDelay = 6000
        Me.tltQuote.InitialDelay = 500
        Me.tltQuote.ReshowDelay = 100
        '
        'tlbQuote
        '
        Me.tlbQuote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbQuote.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbQuote.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbQuote.DropDownArrows = True
        Me.tlbQuote.ImageList = Me.imlQuote
        Me.tlbQuote.Location = New System.Drawing.Point(0, 0)
        Me.tlbQuote.Name = "tlbQuote"
        Me.tlbQuote.ShowToolTips = True
        Me.tlbQuote.Size = New System.Drawing.Size(777, 30)
        Me.tlbQuote.TabIndex = 51
        Me.tlbQuote.Wrappable = False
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
        'lblRecordNumber
        '
        Me.lblRecordNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecordNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordNumber.Location = New System.Drawing.Point(619, 8)
        Me.lblRecordNumber.Name = "lblRecordNumber"
        Me.lblRecordNumber.Size = New System.Drawing.Size(151, 14)
        Me.lblRecordNumber.TabIndex = 52
        Me.lblRecordNumber.Text = "[Record No :"
        '
        'mnuQuote
        '
        Me.mnuQuote.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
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
        Me.mnuImportExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuImportData, Me.mnuExportData, Me.mnuExportForReport})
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
        'mnuExportForReport
        '
        Me.mnuExportForReport.Enabled = False
        Me.mnuExportForReport.Index = 2
        Me.mnuExportForReport.Text = "Export Data for Report Template"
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
        'mnuCreateAVersion
        '
        Me.mnuCreateAVersion.Index = 11
        Me.mnuCreateAVersion.Text = "&Create a Version"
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
        Me.lblDateCreated.Location = New System.Drawing.Point(537, 44)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(99, 15)
        Me.lblDateCreated.TabIndex = 54
        Me.lblDateCreated.Text = "Date/Time Created"
        '
        'txtDateCreated
        '
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateCreated.Location = New System.Drawing.Point(638, 40)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(131, 21)
        Me.txtDateCreated.TabIndex = 55
        Me.txtDateCreated.Tag = "CREATION_DATE,STRING"
        Me.txtDateCreated.Text = ""
        '
        'lblQuoteID
        '
        Me.lblQuoteID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuoteID.Location = New System.Drawing.Point(9, 43)
        Me.lblQuoteID.Name = "lblQuoteID"
        Me.lblQuoteID.Size = New System.Drawing.Size(76, 13)
        Me.lblQuoteID.TabIndex = 56
        Me.lblQuoteID.Text = "Quote ID / No"
        '
        'txtQuoteID
        '
        Me.txtQuoteID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuoteID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuoteID.Location = New System.Drawing.Point(95, 40)
        Me.txtQuoteID.Name = "txtQuoteID"
        Me.txtQuoteID.ReadOnly = True
        Me.txtQuoteID.Size = New System.Drawing.Size(139, 21)
        Me.txtQuoteID.TabIndex = 53
        Me.txtQuoteID.Tag = "QUOTE_ID,STRING"
        Me.txtQuoteID.Text = ""
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(244, 44)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(41, 13)
        Me.lblVersion.TabIndex = 58
        Me.lblVersion.Text = "Version"
        '
        'txtQuoteVersion
        '
        Me.txtQuoteVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuoteVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuoteVersion.Location = New System.Drawing.Point(285, 40)
        Me.txtQuoteVersion.Name = "txtQuoteVersion"
        Me.txtQuoteVersion.ReadOnly = True
        Me.txtQuoteVersion.Size = New System.Drawing.Size(25, 21)
        Me.txtQuoteVersion.TabIndex = 57
        Me.txtQuoteVersion.Tag = "QUOTE_VERSION,NUMERIC"
        Me.txtQuoteVersion.Text = ""
        '
        'lblInvoiceID
        '
        Me.lblInvoiceID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceID.Location = New System.Drawing.Point(9, 100)
        Me.lblInvoiceID.Name = "lblInvoiceID"
        Me.lblInvoiceID.Size = New System.Drawing.Size(57, 13)
        Me.lblInvoiceID.TabIndex = 60
        Me.lblInvoiceID.Text = "Invoice ID"
        '
        'txtInvoiceID
        '
        Me.txtInvoiceID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoiceID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceID.Location = New System.Drawing.Point(95, 97)
        Me.txtInvoiceID.Name = "txtInvoiceID"
        Me.txtInvoiceID.ReadOnly = True
        Me.txtInvoiceID.Size = New System.Drawing.Size(139, 21)
        Me.txtInvoiceID.TabIndex = 59
        Me.txtInvoiceID.Tag = "INVOICE_ID,STRING"
        Me.txtInvoiceID.Text = ""
        '
        'lblQuoteStatus
        '
        Me.lblQuoteStatus.Location = New System.Drawing.Point(9, 71)
        Me.lblQuoteStatus.Name = "lblQuoteStatus"
        Me.lblQuoteStatus.Size = New System.Drawing.Size(69, 14)
        Me.lblQuoteStatus.TabIndex = 61
        Me.lblQuoteStatus.Text = "Quote Status"
        '
        'rbObsolete
        '
        Me.rbObsolete.Location = New System.Drawing.Point(95, 72)
        Me.rbObsolete.Name = "rbObsolete"
        Me.rbObsolete.Size = New System.Drawing.Size(66, 14)
        Me.rbObsolete.TabIndex = 62
        Me.rbObsolete.Text = "Obsolete"
        '
        'rbCurrent
        '
        Me.rbCurrent.Checked = True
        Me.rbCurrent.Location = New System.Drawing.Point(170, 72)
        Me.rbCurrent.Name = "rbCurrent"
        Me.rbCurrent.Size = New System.Drawing.Size(66, 14)
        Me.rbCurrent.TabIndex = 63
        Me.rbCurrent.TabStop = True
        Me.rbCurrent.Text = "Current"
        '
        'grpRecipient
        '
        Me.grpRecipient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRecipient.Controls.Add(Me.cboContacts)
        Me.grpRecipient.Controls.Add(Me.lblContacts)
        Me.grpRecipient.Controls.Add(Me.cmdChangeCustType)
        Me.grpRecipient.Controls.Add(Me.txtContactDetails)
        Me.grpRecipient.Controls.Add(Me.lblContactDetails)
        Me.grpRecipient.Controls.Add(Me.txtAddress)
        Me.grpRecipient.Controls.Add(Me.lblAddress)
        Me.grpRecipient.Controls.Add(Me.lblABNACNNo)
        Me.grpRecipient.Controls.Add(Me.txtABNACNNo)
        Me.grpRecipient.Controls.Add(Me.cboCustCompName)
        Me.grpRecipient.Location = New System.Drawing.Point(7, 155)
        Me.grpRecipient.Name = "grpRecipient"
        Me.grpRecipient.Size = New System.Drawing.Size(764, 131)
        Me.grpRecipient.TabIndex = 64
        Me.grpRecipient.TabStop = False
        Me.grpRecipient.Text = "Recipient Details"
        '
        'cboContacts
        '
        Me.cboContacts.Location = New System.Drawing.Point(378, 24)
        Me.cboContacts.Name = "cboContacts"
        Me.cboContacts.Size = New System.Drawing.Size(136, 21)
        Me.cboContacts.TabIndex = 76
        Me.cboContacts.Tag = "CONTACT_NAME,STRING"
        '
        'lblContacts
        '
        Me.lblContacts.Location = New System.Drawing.Point(315, 29)
        Me.lblContacts.Name = "lblContacts"
        Me.lblContacts.Size = New System.Drawing.Size(49, 13)
        Me.lblContacts.TabIndex = 75
        Me.lblContacts.Text = "Contacts"
        '
        'cmdChangeCustType
        '
        Me.cmdChangeCustType.Location = New System.Drawing.Point(10, 24)
        Me.cmdChangeCustType.Name = "cmdChangeCustType"
        Me.cmdChangeCustType.Size = New System.Drawing.Size(126, 21)
        Me.cmdChangeCustType.TabIndex = 74
        Me.cmdChangeCustType.Text = "Customer Name"
        Me.cmdChangeCustType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContactDetails
        '
        Me.txtContactDetails.Location = New System.Drawing.Point(378, 54)
        Me.txtContactDetails.Multiline = True
        Me.txtContactDetails.Name = "txtContactDetails"
        Me.txtContactDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContactDetails.Size = New System.Drawing.Size(245, 65)
        Me.txtContactDetails.TabIndex = 73
        Me.txtContactDetails.Tag = "CONTACT_DETAILS,STRING"
        Me.txtContactDetails.Text = ""
        '
        'lblContactDetails
        '
        Me.lblContactDetails.Location = New System.Drawing.Point(315, 52)
        Me.lblContactDetails.Name = "lblContactDetails"
        Me.lblContactDetails.Size = New System.Drawing.Size(58, 31)
        Me.lblContactDetails.TabIndex = 72
        Me.lblContactDetails.Text = "Contact Details"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(57, 54)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(245, 65)
        Me.txtAddress.TabIndex = 71
        Me.txtAddress.Tag = "CUSTOMER_ADDRESS,STRING"
        Me.txtAddress.Text = ""
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(10, 55)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(44, 14)
        Me.lblAddress.TabIndex = 70
        Me.lblAddress.Text = "Address"
        '
        'lblABNACNNo
        '
        Me.lblABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblABNACNNo.Location = New System.Drawing.Point(537, 28)
        Me.lblABNACNNo.Name = "lblABNACNNo"
        Me.lblABNACNNo.Size = New System.Drawing.Size(75, 13)
        Me.lblABNACNNo.TabIndex = 69
        Me.lblABNACNNo.Text = "ABN / ACN No"
        '
        'txtABNACNNo
        '
        Me.txtABNACNNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtABNACNNo.Location = New System.Drawing.Point(613, 24)
        Me.txtABNACNNo.Name = "txtABNACNNo"
        Me.txtABNACNNo.Size = New System.Drawing.Size(144, 21)
        Me.txtABNACNNo.TabIndex = 68
        Me.txtABNACNNo.Tag = "ABN_ACN_NUMBER,STRING"
        Me.txtABNACNNo.Text = ""
        '
        'cboCustCompName
        '
        Me.cboCustCompName.Location = New System.Drawing.Point(142, 24)
        Me.cboCustCompName.Name = "cboCustCompName"
        Me.cboCustCompName.Size = New System.Drawing.Size(161, 21)
        Me.cboCustCompName.Sorted = True
        Me.cboCustCompName.TabIndex = 67
        Me.cboCustCompName.Tag = "CUSTOMER_NAME,STRING"
        '
        'grpQuoteDetails
        '
        Me.grpQuoteDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpQuoteDetails.Controls.Add(Me.cmdMoveDown)
        Me.grpQuoteDetails.Controls.Add(Me.cmdMoveUp)
        Me.grpQuoteDetails.Controls.Add(Me.cmdRecalculate)
        Me.grpQuoteDetails.Controls.Add(Me.lblTotalGST)
        Me.grpQuoteDetails.Controls.Add(Me.txtTotalGST)
        Me.grpQuoteDetails.Controls.Add(Me.lblQuoteValue)
        Me.grpQuoteDetails.Controls.Add(Me.txtQuoteValue)
        Me.grpQuoteDetails.Controls.Add(Me.lstQuoteDetails)
        Me.grpQuoteDetails.Controls.Add(Me.cmdRemoveDetails)
        Me.grpQuoteDetails.Controls.Add(Me.cmdAddDetails)
        Me.grpQuoteDetails.Location = New System.Drawing.Point(7, 294)
        Me.grpQuoteDetails.Name = "grpQuoteDetails"
        Me.grpQuoteDetails.Size = New System.Drawing.Size(764, 296)
        Me.grpQuoteDetails.TabIndex = 65
        Me.grpQuoteDetails.TabStop = False
        Me.grpQuoteDetails.Text = "Quote Details"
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
        Me.lblTotalGST.Location = New System.Drawing.Point(343, 266)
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
        Me.txtTotalGST.Location = New System.Drawing.Point(400, 263)
        Me.txtTotalGST.Name = "txtTotalGST"
        Me.txtTotalGST.ReadOnly = True
        Me.txtTotalGST.Size = New System.Drawing.Size(103, 21)
        Me.txtTotalGST.TabIndex = 60
        Me.txtTotalGST.Text = ""
        '
        'lblQuoteValue
        '
        Me.lblQuoteValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuoteValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuoteValue.Location = New System.Drawing.Point(518, 260)
        Me.lblQuoteValue.Name = "lblQuoteValue"
        Me.lblQuoteValue.Size = New System.Drawing.Size(94, 27)
        Me.lblQuoteValue.TabIndex = 59
        Me.lblQuoteValue.Text = "Total Quote Value (inc GST)"
        '
        'txtQuoteValue
        '
        Me.txtQuoteValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuoteValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuoteValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuoteValue.Location = New System.Drawing.Point(615, 263)
        Me.txtQuoteValue.Name = "txtQuoteValue"
        Me.txtQuoteValue.ReadOnly = True
        Me.txtQuoteValue.Size = New System.Drawing.Size(143, 21)
        Me.txtQuoteValue.TabIndex = 58
        Me.txtQuoteValue.Text = ""
        '
        'lstQuoteDetails
        '
        Me.lstQuoteDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstQuoteDetails.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmLineNo, Me.clmProductID, Me.clmProductCode, Me.clmQuantity, Me.clmItemDesc, Me.clmPriceExGST, Me.clmGST, Me.clmPriceIncGST, Me.clmTotal})
        Me.lstQuoteDetails.FullRowSelect = True
        Me.lstQuoteDetails.GridLines = True
        Me.lstQuoteDetails.HideSelection = False
        Me.lstQuoteDetails.Location = New System.Drawing.Point(56, 25)
        Me.lstQuoteDetails.Name = "lstQuoteDetails"
        Me.lstQuoteDetails.Size = New System.Drawing.Size(702, 224)
        Me.lstQuoteDetails.TabIndex = 57
        Me.lstQuoteDetails.View = System.Windows.Forms.View.Details
        '
        'clmLineNo
        '
        Me.clmLineNo.Text = "Line No"
        Me.clmLineNo.Width = 49
        '
        'clmProductID
        '
        Me.clmProductID.Text = "Product ID"
        Me.clmProductID.Width = 72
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
        'clmTotal
        '
        Me.clmTotal.Text = "Total"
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
        'lblQuoteDate
        '
        Me.lblQuoteDate.Location = New System.Drawing.Point(327, 43)
        Me.lblQuoteDate.Name = "lblQuoteDate"
        Me.lblQuoteDate.Size = New System.Drawing.Size(61, 18)
        Me.lblQuoteDate.TabIndex = 66
        Me.lblQuoteDate.Text = "Quote Date"
        '
        'dtpQuoteDate
        '
        Me.dtpQuoteDate.CustomFormat = "ddd, dd-MMM-yyyy"
        Me.dtpQuoteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpQuoteDate.Location = New System.Drawing.Point(391, 40)
        Me.dtpQuoteDate.Name = "dtpQuoteDate"
        Me.dtpQuoteDate.Size = New System.Drawing.Size(136, 21)
        Me.dtpQuoteDate.TabIndex = 67
        Me.dtpQuoteDate.Tag = "QUOTE_DATE,STRING"
        '
        'cmdVersion
        '
        Me.cmdVersion.Location = New System.Drawing.Point(293, 6)
        Me.cmdVersion.Name = "cmdVersion"
        Me.cmdVersion.Size = New System.Drawing.Size(52, 21)
        Me.cmdVersion.TabIndex = 68
        Me.cmdVersion.Text = "Version"
        '
        'lblRemarks
        '
        Me.lblRemarks.Location = New System.Drawing.Point(9, 131)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(47, 14)
        Me.lblRemarks.TabIndex = 69
        Me.lblRemarks.Text = "Remarks"
        '
        'txtRemarks
        '
        Me.txtRemarks.Location = New System.Drawing.Point(96, 129)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(430, 21)
        Me.txtRemarks.TabIndex = 70
        Me.txtRemarks.Tag = "REMARKS,STRING"
        Me.txtRemarks.Text = ""
        '
        'cboReportTemplate
        '
        Me.cboReportTemplate.Location = New System.Drawing.Point(350, 72)
        Me.cboReportTemplate.Name = "cboReportTemplate"
        Me.cboReportTemplate.Size = New System.Drawing.Size(114, 21)
        Me.cboReportTemplate.Sorted = True
        Me.cboReportTemplate.TabIndex = 72
        Me.cboReportTemplate.Tag = "REPORT_TEMPLATE,STRING"
        '
        'lblReportTemplate
        '
        Me.lblReportTemplate.Location = New System.Drawing.Point(244, 74)
        Me.lblReportTemplate.Name = "lblReportTemplate"
        Me.lblReportTemplate.Size = New System.Drawing.Size(103, 15)
        Me.lblReportTemplate.TabIndex = 71
        Me.lblReportTemplate.Text = "Report Template ID"
        '
        'cmdViewReport
        '
        Me.cmdViewReport.Location = New System.Drawing.Point(468, 71)
        Me.cmdViewReport.Name = "cmdViewReport"
        Me.cmdViewReport.Size = New System.Drawing.Size(59, 23)
        Me.cmdViewReport.TabIndex = 73
        Me.cmdViewReport.Text = "View Rpt"
        '
        'cmdGenerateInvoice
        '
        Me.cmdGenerateInvoice.Location = New System.Drawing.Point(241, 97)
        Me.cmdGenerateInvoice.Name = "cmdGenerateInvoice"
        Me.cmdGenerateInvoice.Size = New System.Drawing.Size(105, 21)
        Me.cmdGenerateInvoice.TabIndex = 74
        Me.cmdGenerateInvoice.Text = "Generate Invoice"
        '
        'staQuote
        '
        Me.staQuote.Location = New System.Drawing.Point(0, 644)
        Me.staQuote.Name = "staQuote"
        Me.staQuote.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staQuote.ShowPanels = True
        Me.staQuote.Size = New System.Drawing.Size(777, 26)
        Me.staQuote.TabIndex = 75
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "Quotation Module"
        Me.pnlInformation.Width = 761
        '
        'ppdQuote
        '
        Me.ppdQuote.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdQuote.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdQuote.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdQuote.Enabled = True
        Me.ppdQuote.Icon = CType(resources.GetObject("ppdQuote.Icon"), System.Drawing.Icon)
        Me.ppdQuote.Location = New System.Drawing.Point(506, 17)
        Me.ppdQuote.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdQuote.Name = "ppdQuote"
        Me.ppdQuote.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdQuote.Visible = False
        '
        'frmQuote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(777, 670)
        Me.Controls.Add(Me.staQuote)
        Me.Controls.Add(Me.cmdGenerateInvoice)
        Me.Controls.Add(Me.cmdViewReport)
        Me.Controls.Add(Me.cboReportTemplate)
        Me.Controls.Add(Me.lblReportTemplate)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.rbCurrent)
        Me.Controls.Add(Me.txtInvoiceID)
        Me.Controls.Add(Me.txtQuoteVersion)
        Me.Controls.Add(Me.txtDateCreated)
        Me.Controls.Add(Me.txtQuoteID)
        Me.Controls.Add(Me.txtTimeModified)
        Me.Controls.Add(Me.txtModifiedBy)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.cmdVersion)
        Me.Controls.Add(Me.dtpQuoteDate)
        Me.Controls.Add(Me.lblQuoteDate)
        Me.Controls.Add(Me.grpQuoteDetails)
        Me.Controls.Add(Me.grpRecipient)
        Me.Controls.Add(Me.rbObsolete)
        Me.Controls.Add(Me.lblQuoteStatus)
        Me.Controls.Add(Me.lblInvoiceID)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblDateCreated)
        Me.Controls.Add(Me.lblQuoteID)
        Me.Controls.Add(Me.lblRecordNumber)
        Me.Controls.Add(Me.tlbQuote)
        Me.Controls.Add(Me.lbTimeLastModified)
        Me.Controls.Add(Me.lblModifiedBy)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuQuote
        Me.MinimumSize = New System.Drawing.Size(785, 704)
        Me.Name = "frmQuote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quotation Module"
        Me.grpRecipient.ResumeLayout(False)
        Me.grpQuoteDetails.ResumeLayout(False)
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
