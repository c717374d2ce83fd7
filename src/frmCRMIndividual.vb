' Declares the fields and lifetime code of a Windows Forms window for one individual CRM customer
' record, backed by MySQL through MySql.Data.MySqlClient. The form holds designer controls for
' contact details, plus menus, toolbar buttons, list views, print dialogs and a status bar.
' Alongside them it keeps per-form state: a connection, a mode string, a changed flag, a DataSet
' with a current row and row pointer, the last SQL text, a user id, two list view sorters and a
' bitmap. It also holds a title and a comma-separated list of 23 searchable column names. The
' constructor builds the controls, and Dispose releases the component container before the base
' form.
Imports MySql.Data.MySqlClient
Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control below is declared Friend WithEvents, so other code in the same assembly can
    ''' reach it and handlers can attach to its events with Handles clauses; reassigning a field
    ''' detaches handlers from the old control.
    ''' </summary>
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Classic MenuItem objects hang under the MainMenu declared further down, not under a
    ''' MenuStrip, so they are wired by parent-child menu item collections rather than ToolStrip
    ''' items.
    ''' </summary>
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator121 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents lblDateCreated As System.Windows.Forms.Label
    ''' <summary>
    ''' These ColumnHeader fields only define columns; rows are added as ListViewItems whose
    ''' SubItems must follow the same column order.
    ''' </summary>
    Friend WithEvents clmCDocModifiedDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator22 As System.Windows.Forms.MenuItem
    Friend WithEvents clmCDocModifiedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator24 As System.Windows.Forms.MenuItem
    Friend WithEvents txtDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents clmCDocCreationDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator23 As System.Windows.Forms.MenuItem
    Friend WithEvents clmCDocCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents tabRemarks As System.Windows.Forms.TabPage
    Friend WithEvents txtTotalSale As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblRegOffice As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents lblFaxNumber As System.Windows.Forms.Label
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkNo As System.Windows.Forms.Label
    Friend WithEvents txtWorkNo As System.Windows.Forms.TextBox
    Friend WithEvents lblHomeNo As System.Windows.Forms.Label
    Friend WithEvents txtHomeNo As System.Windows.Forms.TextBox
    Friend WithEvents cboRegOffice As System.Windows.Forms.ComboBox
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    ''' <summary>
    ''' ToolBarButton clicks are raised through the parent ToolBar's ButtonClick event, so a handler
    ''' there must tell buttons apart by the clicked button rather than by one event per button.
    ''' </summary>
    Friend WithEvents tbbNewRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents tbbSaveRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents tbbDeleteRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbUnlockRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents tbbSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents dtpDateOfBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbbSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents lblTotalSale As System.Windows.Forms.Label
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents tbbNavFirst As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents tbbNavPrevious As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblPostCode As System.Windows.Forms.Label
    Friend WithEvents tbbNavNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents tbbNavLast As System.Windows.Forms.ToolBarButton
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents mnuNavFirst As System.Windows.Forms.MenuItem
    Friend WithEvents cboSuburb As System.Windows.Forms.ComboBox
    Friend WithEvents mnuNavPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents lblSuburb As System.Windows.Forms.Label
    Friend WithEvents mnuNavNext As System.Windows.Forms.MenuItem
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents mnuNavLast As System.Windows.Forms.MenuItem
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblRecordNumber As System.Windows.Forms.Label
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents cboGroupTag As System.Windows.Forms.ComboBox
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents lblGroupTag As System.Windows.Forms.Label
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The print preview, print and page setup dialogs are separate components; settings chosen in
    ''' one reach the others only if they share the same document or page settings objects.
    ''' </summary>
    Friend WithEvents ppdCRMIndiv As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents prnCRMIndiv As System.Windows.Forms.PrintDialog
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Holds name/value pairs under the EI field name and field value columns, as opposed to the
    ''' history and documents lists below.
    ''' </summary>
    Friend WithEvents lstExtraInfo As System.Windows.Forms.ListView
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents psdCRMIndiv As System.Windows.Forms.PageSetupDialog
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A StatusBarPanel is shown only when the StatusBar's ShowPanels is true; otherwise the bar
    ''' displays its own Text.
    ''' </summary>
    Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tbbCalcShortcut As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuEasySearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdvancedSearch As System.Windows.Forms.MenuItem
    Friend WithEvents cmdAddDetails As System.Windows.Forms.Button
    Friend WithEvents mnuFindRecord As System.Windows.Forms.MenuItem
    Friend WithEvents clmContactDocType As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdRemoveDetails As System.Windows.Forms.Button
    Friend WithEvents clmEIFieldValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmEIFieldName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmHistCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmHistCreationDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmHistModifyDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmHistModifyBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmHistText As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstHistory As System.Windows.Forms.ListView
    Friend WithEvents lstDocuments As System.Windows.Forms.ListView
    Friend WithEvents tabCustExtraInfo As System.Windows.Forms.TabPage
    Friend WithEvents tabCustDocuments As System.Windows.Forms.TabPage
    Friend WithEvents mnuSeparator31 As System.Windows.Forms.MenuItem
    Friend WithEvents tabCustHistory As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The tab pages declared above appear only once added to this TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents tabCustDetails As System.Windows.Forms.TabControl
    Friend WithEvents grpDetails As System.Windows.Forms.GroupBox
    Friend WithEvents clmContactDocName As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator32 As System.Windows.Forms.MenuItem
    Friend WithEvents cboCustomerType As System.Windows.Forms.ComboBox
    Friend WithEvents clmContactDocPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator21 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents txtCustomerID As System.Windows.Forms.TextBox
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents cmdModifyDocument As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component serves every control, with the text set per control through
    ''' SetToolTip.
    ''' </summary>
    Friend WithEvents tltCRMCustomer As System.Windows.Forms.ToolTip
    Friend WithEvents staCustSupplier As System.Windows.Forms.StatusBar
    Friend WithEvents lblCustomerType As System.Windows.Forms.Label
    Friend WithEvents clmContacDocRemarks As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' The MainMenu must be assigned to the form's Menu property to appear; it is the root for the
    ''' File, Edit and other MenuItem fields.
    ''' </summary>
    Friend WithEvents mnuCustomer As System.Windows.Forms.MainMenu
    Friend WithEvents tlbCustomer As System.Windows.Forms.ToolBar
    Friend WithEvents lblCustomerID As System.Windows.Forms.Label
    ''' <summary>
    ''' Toolbar buttons pick their icons from this ImageList by index, so reordering its images
    ''' changes which icon each button shows.
    ''' </summary>
    Friend WithEvents imlCustomer As System.Windows.Forms.ImageList
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportData As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Designer-created components such as the ImageList and ToolTip are registered in this
    ''' container; it stays Nothing if none are created, which is why Dispose checks it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#Region "Module Level Declarations"
    ''' <summary>
    ''' Dispose below releases only the component container, so this connection's opening and
    ''' closing are not tied to the form's disposal.
    ''' </summary>
    Private cnDBConnection As MySqlConnection
    ''' <summary>
    ''' Nothing until assigned; compare with care, since a Nothing string equals an empty string
    ''' under VB's = operator.
    ''' </summary>
    Private strFormMode As String
    ''' <summary>
    ''' Defaults to False when the form is constructed.
    ''' </summary>
    Private blnHasBeenChanged As Boolean

    ''' <summary>
    ''' The DataSet, current DataRow and row pointer start as Nothing, Nothing and 0, so code that
    ''' reads the row must first check that a DataSet has been loaded.
    ''' </summary>
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    ''' <summary>
    ''' Starts at 0, which is also a valid first-row index, so on its own it cannot tell "no rows
    ''' loaded" apart from "on the first row".
    ''' </summary>
    Private intRowPointer As Integer
    ''' <summary>
    ''' Both SQL strings are Nothing until first assigned.
    ''' </summary>
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String

    ''' <summary>
    ''' Nothing until assigned.
    ''' </summary>
    Private strCurrentUserID As String

    ''' <summary>
    ''' The documents and history lists each get their own sorter instance, so the two fields must
    ''' not be made to point to the same object.
    ''' </summary>
    Private objLvwDocumentSorter As clsListViewColumnSorter
    Private objLvwHistorySorter As clsListViewColumnSorter
    ''' <summary>
    ''' The bitmap is not released by Dispose below.
    ''' </summary>
    Private bmFormIndividual As Bitmap

#End Region

#Region "Constants"

    'Form with Message Title
    Dim SBS_CUSTOMER_FORM_DEF_TITLE = "CRM Module - Individual"

    'Fields Which can be searched Easily
    Dim INDIV_FORM_SEARCHABLE_FIELDS = "CUSTOMER_ID," & _
                                       "TITLE," & _
                                       "FIRST_NAME," & _
                                       "MIDDLE_NAME," & _
                                       "LAST_NAME," & _
                                       "ADDRESS_1," & _
                                       "ADDRESS_2," & _
                                       "CITY," & _
                                       "SUBURB," & _
                                       "STATE," & _
                                       "POSTCODE," & _
                                       "COUNTRY," & _
                                       "HOME_NO," & _
                                       "MOBILE_NO," & _
                                       "WORK_NO," & _
                                       "FAX_NO," & _
                                       "E_MAIL," & _
                                       "JOIN_LOC," & _
                                       "SALES_VALUE," & _
                                       "REMARKS," & _
                                       "DOB," & _
                                       "GROUPING," & _
                                       "CUSTOMER_TYPE"

#End Region

    ''' <summary>
    ''' VB runs instance field initializers, including the title and the searchable-field list,
    ''' before the constructor body. Those fields are declared with Dim and no As clause, so they
    ''' are Object-typed per-instance fields rather than Const values. The controls exist only after
    ''' InitializeComponent returns, so no control may be touched before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when called through Dispose() and False from the finalizer. Managed
        ' components are released only in the first case, because during finalization they may
        ' already have been collected.
        If disposing Then
            ' Guards against a form whose designer code created no container, where calling
            ' components.Dispose would throw a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths and comes last, so the base Form can destroy its window handle and
        ' child controls after the container's components are gone.
        MyBase.Dispose(disposing)
    End Sub

End Class
