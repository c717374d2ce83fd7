#Region " Imports "
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
#End Region

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region " Class Level / Form Level Variable Declarations "

    'Form level variable to contain current connection to database that is passed from the MDI parent form
    Private cnDBConnection As MySqlConnection

    'Form level variable for current product form mode i.e. Product_mode
    Private strFormMode As String

    'Form level variable to track changes to form i.e. txtfields.textchanged event
    Private blnHasBeenChanged As Boolean

    'Form level variable for current dataset
    Private dsCurrentDataSet As DataSet

    'Form level variable for current data row
    Private dsCurrentDataRow As DataRow

    'Form level variable for current row pointer
    Private intRowPointer As Integer

    'Form level variable for last sql command object created.
    Private strLastSQLCommand As String

    'Form level variable containing last sql statement executed.
    Private strLastSQLQuery As String

    'Form level variable containing current user id for this session
    Private strCurrentUserID As String

    'Form level variable containing current product id for a specific product record
    Private strProductID As String

    'Form level variable for the purposes of printing the product form
    Private bmProduct As Bitmap

    'Form level constants here
    Private SBS_PRODUCT_FORM_DEF_TITLE = "Product Module"

    'Form level variables for search routines
    'Declare search constants here
    Private PRODUCT_FORM_SEARCHABLE_FIELDS = "PRODUCT_ID,PRODUCT_CODE,PRODUCT_NAME,PRODUCT_DESC,PRODUCT_TYPE," & _
    "PRODUCT_GROUP,QUANTITY,QUANTITY_UNIT,REORDER_QTY,SUPPLIER_COMP,COST_PRICE,RRP,SELLING_PRICE,HOURLY_RATE,REMARKS,BARCODE,AMT_SOLD_TODATE"

#End Region

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds the form. Controls declared below stay Nothing until InitializeComponent has run, so
    ''' code that reads them must go after that call.
    ''' </summary>
    Public Sub New()
        ' Base form construction has to come before InitializeComponent, which adds controls to
        ' the base form's collections.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when Dispose is called explicitly (disposing is
        ' True), not when the finalizer runs. At that point they may already have been collected.
        If disposing Then
            ' The container can be Nothing when the designer placed no components that need one,
            ' so it is checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form disposes its child controls and window handle. Calling it last lets the
        ' components above be released while the form is still intact.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents txtReorderQty As System.Windows.Forms.TextBox
    Friend WithEvents cmdViewProdLit As System.Windows.Forms.Button
    Friend WithEvents cmdBrowseProdLit As System.Windows.Forms.Button
    Friend WithEvents lblProdLit As System.Windows.Forms.Label
    Friend WithEvents txtProdLitPath As System.Windows.Forms.TextBox
    Friend WithEvents cboSuppCompName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSupplierComp As System.Windows.Forms.Label
    Friend WithEvents lblReorderLvl As System.Windows.Forms.Label
    Friend WithEvents lblQtyUnit As System.Windows.Forms.Label
    Friend WithEvents cboQtyUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblProdDesc As System.Windows.Forms.Label
    Friend WithEvents txtProdDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblProdGroup As System.Windows.Forms.Label
    Friend WithEvents cboProductGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cboProductType As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblProdType As System.Windows.Forms.Label
    Friend WithEvents txtProductName As System.Windows.Forms.TextBox
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents txtProductID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' ToolBar button clicks arrive through one ButtonClick event on the bar, not on each button.
    ''' Handlers tell the buttons apart by the clicked button.
    ''' </summary>
    Friend WithEvents tlbProduct As System.Windows.Forms.ToolBar
    Friend WithEvents staProduct As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' MainMenu only takes effect once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents mnuProduct As System.Windows.Forms.MainMenu
    Friend WithEvents imlProduct As System.Windows.Forms.ImageList
    Friend WithEvents tltProduct As System.Windows.Forms.ToolTip
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents txtMargin As System.Windows.Forms.TextBox
    Friend WithEvents lblWithGST05 As System.Windows.Forms.Label
    Friend WithEvents lblExGST05 As System.Windows.Forms.Label
    Friend WithEvents lblMargin As System.Windows.Forms.Label
    Friend WithEvents txtAmtSoldToDate As System.Windows.Forms.TextBox
    Friend WithEvents lblAmountToDate As System.Windows.Forms.Label
    Friend WithEvents lblImage1 As System.Windows.Forms.Label
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents lblProductID As System.Windows.Forms.Label
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents lblProductCode As System.Windows.Forms.Label
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents lblQuantity As System.Windows.Forms.Label
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    Friend WithEvents lblDateCreated As System.Windows.Forms.Label
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents txtDateCreated As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Separator buttons in the toolbar only space out the groups and do not raise useful clicks.
    ''' </summary>
    Friend WithEvents tbbNewRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSaveRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbDeleteRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbUnlockRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents tbbSeparator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavFirst As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavPrevious As System.Windows.Forms.ToolBarButton
    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents tbbNavNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents tbbNavLast As System.Windows.Forms.ToolBarButton
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents mnuNavFirst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavLast As System.Windows.Forms.MenuItem
    Friend WithEvents lblRecordNumber As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A StatusBar shows its panels only while ShowPanels is True. Otherwise only its Text property
    ''' is displayed.
    ''' </summary>
    Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbbCalcShortcut As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuEasySearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdvancedSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator31 As System.Windows.Forms.MenuItem

#End Region

End Class
