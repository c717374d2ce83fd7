Partial Class frmQuote
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents imlQuote As System.Windows.Forms.ImageList
    Friend WithEvents tltQuote As System.Windows.Forms.ToolTip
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
    Friend WithEvents mnuAdvancedSearch As System.Windows.Forms.MenuItem
    Friend WithEvents prnQuote As System.Windows.Forms.PrintDialog
    Friend WithEvents tlbQuote As System.Windows.Forms.ToolBar
    Friend WithEvents mnuFindRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuote As System.Windows.Forms.MainMenu
    Friend WithEvents lblQuoteID As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator23 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator24 As System.Windows.Forms.MenuItem
    Friend WithEvents ppdQuote As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuSeparator22 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportForReport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents txtQuoteID As System.Windows.Forms.TextBox
    Friend WithEvents lblQuoteStatus As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator31 As System.Windows.Forms.MenuItem
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents grpQuoteDetails As System.Windows.Forms.GroupBox
    Friend WithEvents mnuSeparator32 As System.Windows.Forms.MenuItem
    Friend WithEvents lblQuoteDate As System.Windows.Forms.Label
    Friend WithEvents mnuPrintAsText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator21 As System.Windows.Forms.MenuItem
    Friend WithEvents txtQuoteVersion As System.Windows.Forms.TextBox
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents lstQuoteDetails As System.Windows.Forms.ListView
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents rbCurrent As System.Windows.Forms.RadioButton
    Friend WithEvents grpRecipient As System.Windows.Forms.GroupBox
    Friend WithEvents cmdChangeCustType As System.Windows.Forms.Button
    Friend WithEvents txtContactDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblContactDetails As System.Windows.Forms.Label
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavFirst As System.Windows.Forms.MenuItem
    Friend WithEvents lblABNACNNo As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents mnuNavPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents cboCustCompName As System.Windows.Forms.ComboBox
    Friend WithEvents rbObsolete As System.Windows.Forms.RadioButton
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents lblInvoiceID As System.Windows.Forms.Label
    Friend WithEvents clmPriceExGST As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmGST As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPrintAsForm As System.Windows.Forms.MenuItem
    Friend WithEvents clmPriceIncGST As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavNext As System.Windows.Forms.MenuItem
    Friend WithEvents clmProductCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmQuantity As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmItemDesc As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdVersion As System.Windows.Forms.Button
    Friend WithEvents clmTotal As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmProductID As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents cmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents cmdRecalculate As System.Windows.Forms.Button
    Friend WithEvents lblTotalGST As System.Windows.Forms.Label
    Friend WithEvents txtTotalGST As System.Windows.Forms.TextBox
    Friend WithEvents mnuPageSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavLast As System.Windows.Forms.MenuItem
    Friend WithEvents clmLineNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdViewReport As System.Windows.Forms.Button
    Friend WithEvents cboReportTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportTemplate As System.Windows.Forms.Label
    Friend WithEvents mnuCreateAVersion As System.Windows.Forms.MenuItem
    Friend WithEvents cmdRemoveDetails As System.Windows.Forms.Button
    Friend WithEvents txtInvoiceID As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddDetails As System.Windows.Forms.Button
    Friend WithEvents mnuSeparator121 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEasySearch As System.Windows.Forms.MenuItem
    Friend WithEvents cboContacts As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecordNumber As System.Windows.Forms.Label
    Friend WithEvents lblContacts As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator25 As System.Windows.Forms.MenuItem
    Friend WithEvents lblDateCreated As System.Windows.Forms.Label
    Friend WithEvents mnuPrintSetup As System.Windows.Forms.MenuItem
    Friend WithEvents tbbSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents dtpQuoteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents lblQuoteValue As System.Windows.Forms.Label
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportData As System.Windows.Forms.MenuItem
    Friend WithEvents txtQuoteValue As System.Windows.Forms.TextBox
    Friend WithEvents txtDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator13 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdGenerateInvoice As System.Windows.Forms.Button
    Friend WithEvents tbbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator14 As System.Windows.Forms.MenuItem
    Friend WithEvents psdQuote As System.Windows.Forms.PageSetupDialog
    Friend WithEvents tbbSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents tbbCalcShortcut As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents staQuote As System.Windows.Forms.StatusBar
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents txtABNACNNo As System.Windows.Forms.TextBox

    Private cnDBConnection As MySql.Data.MySqlClient.MySqlConnection
    Private strFormMode As String
    Private blnHasBeenChanged As Boolean
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private intRowPointer As Integer
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strCompanyType As String
    Private strWhereClause As String
    Private strCustomerType As String
    Private bmQuote As Bitmap
    Private SBS_QUOTE_FORM_DEF_TITLE As Object = "Quote Module"
    Private QUOTE_FORM_SEARCHABLE_FIELDS As Object = "QUOTE_ID,QUOTE_VERSION,QUOTE_STATUS,INVOICE_ID,QUOTE_DATE,CUSTOMER_NAME,ABN_ACN_NUMBER,CUSTOMER_ADDRESS,CONTACT_DETAILS,REPORT_TEMPLATE,CUST_TYPE,REMARKS,CREATION_DATE,MODIFIED_TIME,MODIFIED_BY,CONTACT_NAME"
End Class
