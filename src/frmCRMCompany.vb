' Declares the fields of a Windows Forms window built around a company record. It holds tabbed
' list views, old-style MenuItem menus, toolbar buttons, a status bar panel, tool tips, and print,
' page setup and print preview dialogs. The Dispose override frees the designer's component
' container before the base form cleans up its own handle and child controls. After the controls
' come private form-level fields: a MySQL connection, a DataSet with a current DataRow and an
' integer position, strings for mode, user, type, WHERE text and the last SQL, a changed flag, two
' list view sorters and a Bitmap.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Small_Business_System.clsMain
Imports Small_Business_System.clsMsgBox
Imports Small_Business_System.clsLogging
Imports Small_Business_System.clsSBSXMLFunc
Imports Small_Business_System.clsCRMFunc
Imports Small_Business_System.clsReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
Imports Small_Business_System.frmOutlookEMailQueue
Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose is called from code and False when the finalizer runs;
        ' managed objects such as the component container may only be touched in the True case,
        ' because during finalization they may already be collected.
        If disposing Then
            ' components stays Nothing when the designer has added nothing that needs disposal,
            ' such as a ToolTip, so this check prevents a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This call runs in both branches, so the Form releases its window handle and disposes its
        ' child controls even when this override disposed nothing itself.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods attach to this control's events through Handles clauses, and
    ''' assigning a different TextBox to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents txtCompanyID As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ListView items take their column order from the ColumnHeader fields added to the view, so
    ''' the clm fields below only show text once they are in a view's Columns collection.
    ''' </summary>
    Friend WithEvents lstContacts As System.Windows.Forms.ListView
    Friend WithEvents cmdAddContact As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveContact As System.Windows.Forms.Button
    Friend WithEvents clmLastName As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpContacts As System.Windows.Forms.GroupBox
    Friend WithEvents mnuExportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator13 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintPreviewDialog shows whatever its Document property's PrintPage handler draws, so it
    ''' produces a blank preview until a PrintDocument is assigned.
    ''' </summary>
    Friend WithEvents ppdCRMCompany As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents mnuPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents clmPosition As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmAddress1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCity As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmWorkNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator121 As System.Windows.Forms.MenuItem
    Friend WithEvents clmMobileNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmFaxNo As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmEmail As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmGrouping As System.Windows.Forms.ColumnHeader
    Friend WithEvents tabOpportunites As System.Windows.Forms.TabPage
    Friend WithEvents tabRemarks As System.Windows.Forms.TabPage
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents tabExtraInfo As System.Windows.Forms.TabPage
    Friend WithEvents txtTotalSale As System.Windows.Forms.TextBox
    Friend WithEvents mnuPageSettings As System.Windows.Forms.MenuItem
    Friend WithEvents lblTotalSale As System.Windows.Forms.Label
    Friend WithEvents clmPXFieldName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmPxFieldValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwOpportunities As System.Windows.Forms.ListView
    Friend WithEvents clmOppTopic As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSummary As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCreationDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmFollowUpDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmImportance As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPrintAsForm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAsText As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPageSetup As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PageSetupDialog needs its Document, PageSettings or PrinterSettings property set before
    ''' ShowDialog, or it throws an ArgumentException.
    ''' </summary>
    Friend WithEvents psdCRMCompany As System.Windows.Forms.PageSetupDialog
    Friend WithEvents cmdRemoveCompHist As System.Windows.Forms.Button
    Friend WithEvents cmdAddCompHist As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveOpp As System.Windows.Forms.Button
    Friend WithEvents cmdAddOpp As System.Windows.Forms.Button
    Friend WithEvents lvwCRMCompHistory As System.Windows.Forms.ListView
    ''' <summary>
    ''' PrintDialog likewise edits the PrinterSettings of whatever document or settings object is
    ''' assigned to it.
    ''' </summary>
    Friend WithEvents prnCRMCompany As System.Windows.Forms.PrintDialog
    Friend WithEvents lvwCompXtraInfo As System.Windows.Forms.ListView
    Friend WithEvents tabCRMCompany As System.Windows.Forms.TabControl
    Friend WithEvents tabDocuments As System.Windows.Forms.TabPage
    Friend WithEvents tabContacts As System.Windows.Forms.TabPage
    Friend WithEvents cmdModifyDocument As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveDocs As System.Windows.Forms.Button
    Friend WithEvents cmdAddDocs As System.Windows.Forms.Button
    Friend WithEvents lvwDocuments As System.Windows.Forms.ListView
    Friend WithEvents clmContacDocRemarks As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents mnuSeparator22 As System.Windows.Forms.MenuItem
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents mnuSeparator24 As System.Windows.Forms.MenuItem
    Friend WithEvents clmContactDocType As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactDocName As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactDocPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmHistoryText As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuSeparator23 As System.Windows.Forms.MenuItem
    Friend WithEvents clmContactHistModifyDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactModifiedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactHistCreationDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCDocCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCDocCreationDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCDocModifiedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmCDocModifiedDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmContactHistCreatedBy As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdRemoveXtraInfo As System.Windows.Forms.Button
    Friend WithEvents cmdAddXtraInfo As System.Windows.Forms.Button
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGoTo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator21 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator32 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSeparator31 As System.Windows.Forms.MenuItem
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents mnuBrowse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTableView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnlockRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents lblPayTerms As System.Windows.Forms.Label
    Friend WithEvents mnuLoadAllRecord As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefreshRecord As System.Windows.Forms.MenuItem
    Friend WithEvents cboCompanyType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompanyType As System.Windows.Forms.Label
    Friend WithEvents cboPayTerms As System.Windows.Forms.ComboBox
    Friend WithEvents lblABNACNNo As System.Windows.Forms.Label
    Friend WithEvents txtABNACNNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' One ToolTip component serves every control on the form; each control's text is set through
    ''' SetToolTip on this single instance.
    ''' </summary>
    Friend WithEvents tltCRMCompany As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' StatusBarPanel and ToolBarButton belong to the older StatusBar and ToolBar controls, so
    ''' clicks are raised on the parent ToolBar's ButtonClick event rather than on each button.
    ''' </summary>
    Friend WithEvents pnlInformation As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tbbCalcShortcut As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbSeparator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuEasySearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAdvancedSearch As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFindRecord As System.Windows.Forms.MenuItem
    Friend WithEvents clmFirstName As System.Windows.Forms.ColumnHeader
#End Region

    'General variable declarations
    Dim cnDBConnection As MySqlConnection
    ''' <summary>
    ''' Class-level Dim fields are Private, so only this form's own code can read or change this
    ''' state.
    ''' </summary>
    Dim strFormMode As String
    ''' <summary>
    ''' A Boolean field starts as False, so the form begins in the unchanged state until code sets
    ''' this flag.
    ''' </summary>
    Dim blnHasBeenChanged As Boolean
    ''' <summary>
    ''' Both data fields start as Nothing, so any access to their members before assignment throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim dsCurrentDataSet As DataSet
    ''' <summary>
    ''' A DataRow stays tied to the DataTable that created it, so after the DataSet is replaced this
    ''' field can still point into the old table.
    ''' </summary>
    Dim dsCurrentDataRow As DataRow
    ''' <summary>
    ''' Starts at 0; used as an index into a DataTable's Rows it must lie between 0 and Rows.Count
    ''' minus 1, so even 0 is out of range when the table is empty.
    ''' </summary>
    Dim intRowPointer As Integer
    ''' <summary>
    ''' String fields start as Nothing, not as a zero-length string, so calling members such as
    ''' Length on them before assignment throws.
    ''' </summary>
    Dim strLastSQLCommand As String
    Dim strLastSQLQuery As String
    Dim strCurrentUserID As String
    Dim strCompanyType As String
    Dim strWhereClause As String
    ''' <summary>
    ''' Starts as Nothing like the other string fields and has no link to the text shown in
    ''' txtCompanyID unless code copies one into the other.
    ''' </summary>
    Dim strCompanyID As String

    'Special variable for list view sorting
    Dim objLvwContactsSorter As clsListViewColumnSorter
    ''' <summary>
    ''' Declared as a separate sorter field, so each list that uses one of these keeps its own sort
    ''' state, and the field stays Nothing until an instance is created and assigned.
    ''' </summary>
    Dim objLvwHistorySorter As clsListViewColumnSorter

    'Special variable for print function
    Dim bmFormCompany As Bitmap

    'Variables for form indentifying constants

End Class
