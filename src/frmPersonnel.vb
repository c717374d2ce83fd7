' Declares the controls and the form-level state of a Windows Forms personnel record form, whose
' other parts live in the rest of this partial class. The toolbar buttons, menu items, text boxes,
' combo boxes, date pickers, tab pages and print dialogs are declared WithEvents, so handlers
' marked Handles can bind to them. The state fields share one MySQL connection, one DataSet, a
' current DataRow, a row pointer, the form mode and a changed flag. The MySqlClient import
' supplies the connection type, and the two CrystalDecisions imports bring the Crystal Reports
' engine types into scope.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' ToolBarButton raises no click event of its own; a press surfaces through the owning
    ''' ToolBar's ButtonClick event, whose e.Button is one of these instances, so identity
    ''' comparison against these fields is how a button is recognised.
    ''' </summary>
    Friend WithEvents tbbSeparator1 As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new MenuItem to one detaches its Handles
    ''' methods from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents mnuDeleteRecord As System.Windows.Forms.MenuItem
    Friend WithEvents tbbUnlockRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbDeleteRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSaveRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNewRecord As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavFirst As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavPrevious As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavNext As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbNavLast As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuNavFirst As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNavLast As System.Windows.Forms.MenuItem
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
    ''' A StatusBarPanel is drawn only while the owning StatusBar has ShowPanels set to True;
    ''' otherwise the bar shows its own Text instead.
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
    Friend WithEvents mnuSeparator32 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator21 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator23 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator24 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator22 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSettings As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator121 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator13 As System.Windows.Forms.MenuItem
    Friend WithEvents lbTimeLastModified As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator14 As System.Windows.Forms.MenuItem
    Friend WithEvents lblFaxNumber As System.Windows.Forms.Label
    Friend WithEvents txtTimeModified As System.Windows.Forms.TextBox
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' Toolbar buttons pick their icons by ImageIndex into whatever ImageList the ToolBar holds, so
    ''' reordering images in this list changes which icon each button shows.
    ''' </summary>
    Friend WithEvents imlPersonnel As System.Windows.Forms.ImageList
    Friend WithEvents txtModifiedBy As System.Windows.Forms.TextBox
    Friend WithEvents mnuImportData As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears on the form only once it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents mnuPersonnel As System.Windows.Forms.MainMenu
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents mnuExportData As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A single ToolTip component serves many controls; each control's tip text is registered with
    ''' SetToolTip on this one instance.
    ''' </summary>
    Friend WithEvents tltPersonnel As System.Windows.Forms.ToolTip
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    ''' <summary>
    ''' PageSetupDialog.ShowDialog throws ArgumentException unless its Document, PrinterSettings or
    ''' PageSettings property has been set first.
    ''' </summary>
    Friend WithEvents psdPersonnel As System.Windows.Forms.PageSetupDialog
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents prnPersonnel As System.Windows.Forms.PrintDialog
    Friend WithEvents tlbPersonnel As System.Windows.Forms.ToolBar
    Friend WithEvents txtFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents staPersonnel As System.Windows.Forms.StatusBar
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabControl lays out only the TabPage objects added to its TabPages collection, and their
    ''' order there is the tab order on screen.
    ''' </summary>
    Friend WithEvents tabPersonnelDetails As System.Windows.Forms.TabControl
    Friend WithEvents lblHomeNo As System.Windows.Forms.Label
    Friend WithEvents tabNextOfKin As System.Windows.Forms.TabPage
    Friend WithEvents txtHomeNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' DateTimePicker.Value is never Nothing, so a blank date cannot be held in the control itself;
    ''' with ShowCheckBox on, Checked = False is the only way it marks a value as not set.
    ''' </summary>
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPersonnelID As System.Windows.Forms.Label
    Friend WithEvents lblAssignedUsername As System.Windows.Forms.Label
    Friend WithEvents lblEMail As System.Windows.Forms.Label
    Friend WithEvents txtPersonnelID As System.Windows.Forms.TextBox
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    ''' <summary>
    ''' With the DropDown style a ComboBox accepts typed text that is not in its list; SelectedIndex
    ''' is then -1 and Text, not SelectedItem, holds the entry.
    ''' </summary>
    Friend WithEvents cboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents txtEMail As System.Windows.Forms.TextBox
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents tabRemarks As System.Windows.Forms.TabPage
    Friend WithEvents dtpDateOfBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents tabExtraInfo As System.Windows.Forms.TabPage
    Friend WithEvents cboCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents lblPostCode As System.Windows.Forms.Label
    ''' <summary>
    ''' A ColumnHeader's position in its ListView's Columns collection decides which SubItems index
    ''' it heads, so the field-name column must precede the value column for items built in that
    ''' order.
    ''' </summary>
    Friend WithEvents clmPXFieldName As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtPostCode As System.Windows.Forms.TextBox
    Friend WithEvents clmPxFieldValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents cboSuburb As System.Windows.Forms.ComboBox
    Friend WithEvents lblSuburb As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtDateCreated As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents cboGroupTag As System.Windows.Forms.ComboBox
    Friend WithEvents lblGroupTag As System.Windows.Forms.Label
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents tabDocuments As System.Windows.Forms.TabPage
    Friend WithEvents lblMiddleName As System.Windows.Forms.Label
    Friend WithEvents txtMiddleName As System.Windows.Forms.TextBox
    Friend WithEvents lblDateCreated As System.Windows.Forms.Label
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveXtraInfo As System.Windows.Forms.Button
    Friend WithEvents cmdAddXtraInfo As System.Windows.Forms.Button
    Friend WithEvents tbbSeparator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewRecord As System.Windows.Forms.MenuItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region
#Region "Module Level Variablw & Object Defination"
    ''' <summary>
    ''' One MySqlConnection is shared by the whole form, and MySQL's connector allows only one open
    ''' data reader per connection at a time, so a reader must be closed before another command runs
    ''' on it.
    ''' </summary>
    Private cnDBConnection As MySqlConnection   'Database connection object
    ''' <summary>
    ''' Until assigned it is Nothing, which VB's = operator treats as equal to an empty string, so a
    ''' test against "" is True before any mode is set.
    ''' </summary>
    Private strFormMode As String               'Form mode: Browse, Edit, or Add
    ''' <summary>
    ''' A Boolean field starts as False, so a freshly opened form reads as unchanged.
    ''' </summary>
    Private blnHasBeenChanged As Boolean        'Flag indicates a record change
    Private dsCurrentDataSet As DataSet         'current dataset for the form
    ''' <summary>
    ''' A DataRow keeps its link to its owning DataTable, so this field still refers to that table
    ''' after the DataSet field is replaced, until it is reassigned.
    ''' </summary>
    Private dsCurrentDataRow As DataRow         'dataset record used to update form objects
    ''' <summary>
    ''' Starts at 0, the same number as the first row's index in a DataRowCollection, so this field
    ''' alone does not tell whether a row has been loaded; with 5 rows the valid range is 0 to 4.
    ''' </summary>
    Private intRowPointer As Integer            'Current row pointer in the dataset
    Private strLastSQLCommand As String         'Las SQL command issued
    Private strLastSQLQuery As String           'Last SQL query issued
    ''' <summary>
    ''' Both ID strings start as Nothing, and VB's Len and = treat Nothing like an empty string, so
    ''' an unset ID passes an empty-string test.
    ''' </summary>
    Private strCurrentUserID As String          'Storage for Login ID
    Private strPersonnelID As String            'Stores the Personnel ID in case of a usecase of it been set
#Region "LIST-VW SORTER DEFINATIONS"
    ''' <summary>
    ''' Dim in a class body declares a Private field; these three sorters start as Nothing until an
    ''' instance is assigned.
    ''' </summary>
    Dim objLvwQualificationSorter As clsListViewColumnSorter
    Dim objLvwDocumentSorter As clsListViewColumnSorter
    Dim objLvwHistorySorter As clsListViewColumnSorter
    ''' <summary>
    ''' A Bitmap wraps an unmanaged GDI+ image, so an instance held here keeps that resource until
    ''' it is disposed, even after the field is given a new Bitmap.
    ''' </summary>
    Dim bmFormPersonnel As Bitmap
#End Region
#Region "Form Definitions"
#End Region
#End Region

End Class
