Partial Class frmPointOfSale
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents staPOS As System.Windows.Forms.StatusBar
    Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tlbQuote As System.Windows.Forms.ToolBar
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
    Friend WithEvents tbbSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbCalcShortcut As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlPOS As System.Windows.Forms.ImageList
    Friend WithEvents mnuPOS As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportForReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator121 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator21 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator22 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator23 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator24 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCreateAVersion As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator25 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavFirst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavLast As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator31 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator32 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEasySearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdvancedSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents prnPOS As System.Windows.Forms.PrintDialog
    Friend WithEvents tltPOS As System.Windows.Forms.ToolTip
    Friend WithEvents psdPOS As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ppdPOS As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents grpKeypad As System.Windows.Forms.GroupBox
    Friend WithEvents cmdENTER As System.Windows.Forms.Button
    Friend WithEvents cmdDELETE As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad0 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad1 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad2 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad3 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad6 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad5 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad4 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad9 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad8 As System.Windows.Forms.Button
    Friend WithEvents cmdKeypad7 As System.Windows.Forms.Button
    Friend WithEvents cmdPeriod As System.Windows.Forms.Button
    Friend WithEvents cmdKeypadOutput As System.Windows.Forms.TextBox
    Friend WithEvents chkKeypadLock As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCash As System.Windows.Forms.Button
    Friend WithEvents CmdCredit As System.Windows.Forms.Button
    Friend WithEvents cmdEFTPOS As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents cmdTotalSale As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalSale As System.Windows.Forms.Label
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents rbBarcodeInput As System.Windows.Forms.RadioButton
    Friend WithEvents rbKeyboardInput As System.Windows.Forms.RadioButton
#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPointOfSale))
        Me.staPOS = New System.Windows.Forms.StatusBar
        Me.pnlInformation = New System.Windows.Forms.StatusBarPanel
        Me.tlbQuote = New System.Windows.Forms.ToolBar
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
        Me.imlPOS = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuPOS = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuNewRecord = New System.Windows.Forms.MenuItem
        Me.mnuSaveRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator11 = New System.Windows.Forms.MenuItem
        Me.mnuUnlockRecord = New System.Windows.Forms.MenuItem
        Me.mnuSeparator12 = New System.Windows.Forms.MenuItem
        Me.mnuImportExport = New System.Windows.Forms.MenuItem
        Me.mnuImportData = New System.Windows.Forms.MenuItem
        Me.mnuExportData = New System.Windows.Forms.MenuItem
        Me.mnuExportForReport = New System.Windows.Forms.MenuItem
        Me.mnuSeparator13 = New System.Windows.Forms.MenuItem
        Me.mnuPrintSetup = New System.Windows.Forms.MenuItem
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
        Me.mnuCreateAVersion = New System.Windows.Forms.MenuItem
        Me.mnuSeparator25 = New System.Windows.Forms.MenuItem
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
        Me.prnPOS = New System.Windows.Forms.PrintDialog
        Me.tltPOS = New System.Windows.Forms.ToolTip(Me.components)
        Me.psdPOS = New System.Windows.Forms.PageSetupDialog
        Me.ppdPOS = New System.Windows.Forms.PrintPreviewDialog
        Me.grpKeypad = New System.Windows.Forms.GroupBox
        Me.chkKeypadLock = New System.Windows.Forms.CheckBox
        Me.cmdKeypadOutput = New System.Windows.Forms.TextBox
        Me.cmdPeriod = New System.Windows.Forms.Button
        Me.cmdKeypad9 = New System.Windows.Forms.Button
        Me.cmdKeypad8 = New System.Windows.Forms.Button
        Me.cmdKeypad7 = New System.Windows.Forms.Button
        Me.cmdKeypad6 = New System.Windows.Forms.Button
        Me.cmdKeypad5 = New System.Windows.Forms.Button
        Me.cmdKeypad4 = New System.Windows.Forms.Button
        Me.cmdKeypad3 = New System.Windows.Forms.Button
        Me.cmdKeypad2 = New System.Windows.Forms.Button
        Me.cmdKeypad1 = New System.Windows.Forms.Button
        Me.cmdDELETE = New System.Windows.Forms.Button
        Me.cmdKeypad0 = New System.Windows.Forms.Button
        Me.cmdENTER = New System.Windows.Forms.Button
        Me.cmdCash = New System.Windows.Forms.Button
        Me.CmdCredit = New System.Windows.Forms.Button
        Me.cmdEFTPOS = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.cmdTotalSale = New System.Windows.Forms.TextBox
        Me.lblTotalSale = New System.Windows.Forms.Label
        Me.lblBarcode = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.rbBarcodeInput = New System.Windows.Forms.RadioButton
        Me.rbKeyboardInput = New System.Windows.Forms.RadioButton
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpKeypad.SuspendLayout()
        Me.SuspendLayout()
        '
        'staPOS
        '
        Me.staPOS.Location = New System.Drawing.Point(0, 542)
        Me.staPOS.Name = "staPOS"
        Me.staPOS.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pnlInformation})
        Me.staPOS.ShowPanels = True
        Me.staPOS.Size = New System.Drawing.Size(794, 26)
        Me.staPOS.TabIndex = 76
        '
        'pnlInformation
        '
        Me.pnlInformation.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.pnlInformation.Text = "Point Of Sale (POS) Module"
        Me.pnlInformation.Width = 778
        '
        'tlbQuote
        '
        Me.tlbQuote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlbQuote.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbNewRecord, Me.tbbSaveRecord, Me.tbbDeleteRecord, Me.tbbSeparator1, Me.tbbUnlockRecord, Me.tbbSeparator2, Me.tbbNavFirst, Me.tbbNavPrevious, Me.tbbNavNext, Me.tbbNavLast, Me.tbbRefresh, Me.tbbSeparator3, Me.tbbSearch, Me.tbbSeparator4, Me.tbbCalcShortcut})
        Me.tlbQuote.ButtonSize = New System.Drawing.Size(16, 16)
        Me.tlbQuote.DropDownArrows = True
        Me.tlbQuote.ImageList = Me.imlPOS
        Me.tlbQuote.Location = New System.Drawing.Point(0, 0)
        Me.tlbQuote.Name = "tlbQuote"
        Me.tlbQuote.ShowToolTips = True
        Me.tlbQuote.Size = New System.Drawing.Size(794, 30)
        Me.tlbQuote.TabIndex = 78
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
        'imlPOS
        '
        Me.imlPOS.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlPOS.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlPOS.ImageStream = CType(resources.GetObject("imlPOS.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlPOS.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuPOS
        '
        Me.mnuPOS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuBrowse, Me.mnuSearch, Me.mnuHelp})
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
        'tltPOS
        '
        Me.tltPOS.AutoPopDelay = 6000
        Me.tltPOS.InitialDelay = 500
        Me.tltPOS.ReshowDelay = 100
        '
        'ppdPOS
        '
        Me.ppdPOS.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdPOS.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdPOS.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdPOS.Enabled = True
        Me.ppdPOS.Icon = CType(resources.GetObject("ppdPOS.Icon"), System.Drawing.Icon)
        Me.ppdPOS.Location = New System.Drawing.Point(44, 58)
        Me.ppdPOS.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdPOS.Name = "ppdQuote"
        Me.ppdPOS.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdPOS.Visible = False
        '
        'grpKeypad
        '
        Me.grpKeypad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKeypad.Controls.Add(Me.chkKeypadLock)
        Me.grpKeypad.Controls.Add(Me.cmdKeypadOutput)
        Me.grpKeypad.Controls.Add(Me.cmdPeriod)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad9)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad8)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad7)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad6)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad5)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad4)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad3)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad2)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad1)
        Me.grpKeypad.Controls.Add(Me.cmdDELETE)
        Me.grpKeypad.Controls.Add(Me.cmdKeypad0)
        Me.grpKeypad.Controls.Add(Me.cmdENTER)
        Me.grpKeypad.Location = New System.Drawing.Point(475, 112)
        Me.grpKeypad.Name = "grpKeypad"
        Me.grpKeypad.Size = New System.Drawing.Size(312, 398)
        Me.grpKeypad.TabIndex = 80
        Me.grpKeypad.TabStop = False
        Me.grpKeypad.Text = "Keypad"
        '
        'chkKeypadLock
        '
        Me.chkKeypadLock.Location = New System.Drawing.Point(15, 26)
        Me.chkKeypadLock.Name = "chkKeypadLock"
        Me.chkKeypadLock.Size = New System.Drawing.Size(104, 21)
        Me.chkKeypadLock.TabIndex = 94
        Me.chkKeypadLock.Text = "Lock Keypad"
        '
        'cmdKeypadOutput
        '
        Me.cmdKeypadOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypadOutput.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypadOutput.Location = New System.Drawing.Point(15, 50)
        Me.cmdKeypadOutput.Name = "cmdKeypadOutput"
        Me.cmdKeypadOutput.Size = New System.Drawing.Size(287, 48)
        Me.cmdKeypadOutput.TabIndex = 93
        Me.cmdKeypadOutput.Text = ""
        '
        'cmdPeriod
        '
        Me.cmdPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPeriod.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPeriod.Location = New System.Drawing.Point(163, 324)
        Me.cmdPeriod.Name = "cmdPeriod"
        Me.cmdPeriod.Size = New System.Drawing.Size(65, 65)
        Me.cmdPeriod.TabIndex = 92
        Me.cmdPeriod.Text = "."
        '
        'cmdKeypad9
        '
        Me.cmdKeypad9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad9.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad9.Location = New System.Drawing.Point(163, 106)
        Me.cmdKeypad9.Name = "cmdKeypad9"
        Me.cmdKeypad9.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad9.TabIndex = 91
        Me.cmdKeypad9.Text = "9"
        '
        'cmdKeypad8
        '
        Me.cmdKeypad8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad8.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad8.Location = New System.Drawing.Point(89, 106)
        Me.cmdKeypad8.Name = "cmdKeypad8"
        Me.cmdKeypad8.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad8.TabIndex = 90
        Me.cmdKeypad8.Text = "8"
        '
        'cmdKeypad7
        '
        Me.cmdKeypad7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad7.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad7.Location = New System.Drawing.Point(15, 106)
        Me.cmdKeypad7.Name = "cmdKeypad7"
        Me.cmdKeypad7.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad7.TabIndex = 89
        Me.cmdKeypad7.Text = "7"
        '
        'cmdKeypad6
        '
        Me.cmdKeypad6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad6.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad6.Location = New System.Drawing.Point(163, 178)
        Me.cmdKeypad6.Name = "cmdKeypad6"
        Me.cmdKeypad6.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad6.TabIndex = 88
        Me.cmdKeypad6.Text = "6"
        '
        'cmdKeypad5
        '
        Me.cmdKeypad5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad5.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad5.Location = New System.Drawing.Point(89, 178)
        Me.cmdKeypad5.Name = "cmdKeypad5"
        Me.cmdKeypad5.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad5.TabIndex = 87
        Me.cmdKeypad5.Text = "5"
        '
        'cmdKeypad4
        '
        Me.cmdKeypad4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad4.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad4.Location = New System.Drawing.Point(15, 178)
        Me.cmdKeypad4.Name = "cmdKeypad4"
        Me.cmdKeypad4.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad4.TabIndex = 86
        Me.cmdKeypad4.Text = "4"
        '
        'cmdKeypad3
        '
        Me.cmdKeypad3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad3.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad3.Location = New System.Drawing.Point(163, 250)
        Me.cmdKeypad3.Name = "cmdKeypad3"
        Me.cmdKeypad3.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad3.TabIndex = 85
        Me.cmdKeypad3.Text = "3"
        '
        'cmdKeypad2
        '
        Me.cmdKeypad2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad2.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad2.Location = New System.Drawing.Point(89, 250)
        Me.cmdKeypad2.Name = "cmdKeypad2"
        Me.cmdKeypad2.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad2.TabIndex = 84
        Me.cmdKeypad2.Text = "2"
        '
        'cmdKeypad1
        '
        Me.cmdKeypad1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad1.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad1.Location = New System.Drawing.Point(15, 250)
        Me.cmdKeypad1.Name = "cmdKeypad1"
        Me.cmdKeypad1.Size = New System.Drawing.Size(65, 65)
        Me.cmdKeypad1.TabIndex = 83
        Me.cmdKeypad1.Text = "1"
        '
        'cmdDELETE
        '
        Me.cmdDELETE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDELETE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDELETE.Location = New System.Drawing.Point(237, 252)
        Me.cmdDELETE.Name = "cmdDELETE"
        Me.cmdDELETE.Size = New System.Drawing.Size(65, 137)
        Me.cmdDELETE.TabIndex = 82
        Me.cmdDELETE.Text = "DEL"
        '
        'cmdKeypad0
        '
        Me.cmdKeypad0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdKeypad0.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeypad0.Location = New System.Drawing.Point(15, 324)
        Me.cmdKeypad0.Name = "cmdKeypad0"
        Me.cmdKeypad0.Size = New System.Drawing.Size(139, 65)
        Me.cmdKeypad0.TabIndex = 81
        Me.cmdKeypad0.Text = "0"
        '
        'cmdENTER
        '
        Me.cmdENTER.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdENTER.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdENTER.Location = New System.Drawing.Point(237, 106)
        Me.cmdENTER.Name = "cmdENTER"
        Me.cmdENTER.Size = New System.Drawing.Size(65, 138)
        Me.cmdENTER.TabIndex = 80
        Me.cmdENTER.Text = "ENTER"
        '
        'cmdCash
        '
        Me.cmdCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCash.Location = New System.Drawing.Point(478, 39)
        Me.cmdCash.Name = "cmdCash"
        Me.cmdCash.Size = New System.Drawing.Size(94, 65)
        Me.cmdCash.TabIndex = 90
        Me.cmdCash.Text = "CASH"
        '
        'CmdCredit
        '
        Me.CmdCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCredit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCredit.Location = New System.Drawing.Point(584, 39)
        Me.CmdCredit.Name = "CmdCredit"
        Me.CmdCredit.Size = New System.Drawing.Size(94, 65)
        Me.CmdCredit.TabIndex = 91
        Me.CmdCredit.Text = "CREDIT"
        '
        'cmdEFTPOS
        '
        Me.cmdEFTPOS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEFTPOS.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEFTPOS.Location = New System.Drawing.Point(690, 39)
        Me.cmdEFTPOS.Name = "cmdEFTPOS"
        Me.cmdEFTPOS.Size = New System.Drawing.Size(94, 65)
        Me.cmdEFTPOS.TabIndex = 92
        Me.cmdEFTPOS.Text = "EFTPOS"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(5, 119)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(464, 339)
        Me.ListView1.TabIndex = 93
        '
        'cmdTotalSale
        '
        Me.cmdTotalSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTotalSale.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTotalSale.Location = New System.Drawing.Point(244, 462)
        Me.cmdTotalSale.Name = "cmdTotalSale"
        Me.cmdTotalSale.Size = New System.Drawing.Size(224, 41)
        Me.cmdTotalSale.TabIndex = 94
        Me.cmdTotalSale.Text = ""
        '
        'lblTotalSale
        '
        Me.lblTotalSale.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSale.Location = New System.Drawing.Point(131, 474)
        Me.lblTotalSale.Name = "lblTotalSale"
        Me.lblTotalSale.Size = New System.Drawing.Size(110, 23)
        Me.lblTotalSale.TabIndex = 95
        Me.lblTotalSale.Text = "Total Sale"
        '
        'lblBarcode
        '
        Me.lblBarcode.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarcode.Location = New System.Drawing.Point(8, 83)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(155, 23)
        Me.lblBarcode.TabIndex = 96
        Me.lblBarcode.Text = "Product ID"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(167, 82)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(302, 32)
        Me.TextBox1.TabIndex = 97
        Me.TextBox1.Text = ""
        '
        'rbBarcodeInput
        '
        Me.rbBarcodeInput.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBarcodeInput.Location = New System.Drawing.Point(9, 44)
        Me.rbBarcodeInput.Name = "rbBarcodeInput"
        Me.rbBarcodeInput.Size = New System.Drawing.Size(174, 24)
        Me.rbBarcodeInput.TabIndex = 98
        Me.rbBarcodeInput.Text = "Barcode scanner"
        '
        'rbKeyboardInput
        '
        Me.rbKeyboardInput.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbKeyboardInput.Location = New System.Drawing.Point(201, 44)
        Me.rbKeyboardInput.Name = "rbKeyboardInput"
        Me.rbKeyboardInput.Size = New System.Drawing.Size(174, 24)
        Me.rbKeyboardInput.TabIndex = 99
        Me.rbKeyboardInput.Text = "Keyboard input"
        '
        'frmPointOfSale
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(794, 568)
        Me.Controls.Add(Me.rbKeyboardInput)
        Me.Controls.Add(Me.rbBarcodeInput)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.lblTotalSale)
        Me.Controls.Add(Me.cmdTotalSale)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.cmdEFTPOS)
        Me.Controls.Add(Me.CmdCredit)
        Me.Controls.Add(Me.cmdCash)
        Me.Controls.Add(Me.grpKeypad)
        Me.Controls.Add(Me.tlbQuote)
        Me.Controls.Add(Me.staPOS)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Menu = Me.mnuPOS
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmPointOfSale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Point Of Sale Module"
        CType(Me.pnlInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpKeypad.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
