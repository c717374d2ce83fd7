''' <summary>
''' Shows the rows of either the standard lookup table or the countries lookup table in a list view,
''' lets the user sort by any column, and deletes the selected rows. The caller sets
''' DatabaseConnection before showing the form, because every load and delete uses it. On Load,
''' InitialiseForm attaches the shared column sorter and fills the list with standard lookup rows.
''' Choosing a section in the combo reloads the list from that table. A toolbar click builds one
''' DELETE per selected row from the visible cell values, then reloads the same section.
''' </summary>
Public Class dlgLookupTable
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Private attributes
    Private cnDBConnection As MySql.Data.MySqlClient.MySqlConnection
    Private strLastSQLCommand, strLastSQLQuery As String
    Private strCurrentUserID, strCallerModuleID As String
    Private strSQLSearchClause As String
    Private dsCurrentDataSet As DataSet
    ''' <summary>
    ''' Created in InitialiseForm, so column clicks depend on Load having run first. It holds the
    ''' current sort column and direction between clicks.
    ''' </summary>
    Private objListViewSorter As Small_Business_System.clsListViewColumnSorter

    'Form public properties   
    Public Property DatabaseConnection() As MySql.Data.MySqlClient.MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As MySql.Data.MySqlClient.MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property CallerModuleID() As String
        Get
            CallerModuleID = strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    Private Sub dlgLookupTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ERROR_HANDLER
        InitialiseForm()
        Exit Sub
ERROR_HANDLER:
        ' Every handler in this form follows this pattern: a runtime error is passed to
        ' SBSErrorHandling with a file and procedure label, and the form stays open.
        SBSErrorHandling("dlgLookupTable.vb", "dlgLookupTable_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ERROR_HANDLER
        Me.Close()
        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgLookupTable.vb", "cmdClose_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboLookupSection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLookupSection.SelectedIndexChanged
        On Error GoTo ERROR_HANDLER
        If cboLookupSection.SelectedIndex > -1 Then
            ' Dispatch is by the combo's display text, and any unrecognised text falls back to the
            ' standard lookup table.
            Select Case cboLookupSection.Text
                Case "Standard Lookup"
                    GetStandardLookupValues()
                Case "Countries"
                    GetCountriesLookupValues()
                Case Else
                    GetStandardLookupValues()
            End Select
        End If

        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgLookupTable.vb", "cmdClose_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The clicked button is not inspected, so any toolbar button runs this delete flow.
    ''' </summary>
    Private Sub tlbLookupTable_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbLookupTable.ButtonClick
        On Error GoTo ERROR_HANDLER
        Dim blnResult As Boolean
        Dim intCounter As Integer
        Dim strSQLQuery, strTableName As String
        ' The selection is checked first, so an empty selection never reaches the confirmation
        ' prompt or the database.
        If lstLookupTable.SelectedItems.Count < 1 Then
            MsgBox("Choose at least 1 record to delete.", MsgBoxStyle.Information, "Choose a record")
            Exit Sub
        End If

        If cboLookupSection.SelectedIndex > -1 Then
            Select Case cboLookupSection.Text
                Case "Standard Lookup"
                    ' The table is chosen from the combo text here, and the same text picks the
                    ' reload further down.
                    strTableName = SBS_LOOKUP_TABLE_NAME
                Case "Countries"
                    strTableName = SBS_COUNTRIES_TABLE_NAME
                Case Else
                    MsgBox("Invalid lookup section, please a correct lookup section", MsgBoxStyle.Information, "Invalid lookup section")
                    Exit Sub
            End Select
        End If

        ' Answering No leaves the database and the list untouched.
        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records and its details cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Each selected item gets its own statement. blnResult is overwritten on each pass and not
        ' checked, so one failed delete does not stop the loop. Because the WHERE matches every
        ' column, identical rows are all removed by the first matching statement, and later ones
        ' affect nothing.
        For intCounter = 0 To lstLookupTable.SelectedItems.Count - 1
            strSQLQuery = "DELETE FROM " & strTableName & " WHERE " & ComposeDeleteSQLWhere(lstLookupTable.SelectedItems.Item(intCounter))
            blnResult = ExecuteMySQLStatement(strSQLQuery, Me.DatabaseConnection, "")
        Next

        ' The list is reloaded from the database, so deleted rows disappear and the row count
        ' label is refreshed.
        If cboLookupSection.SelectedIndex > -1 Then
            Select Case cboLookupSection.Text
                Case "Standard Lookup"
                    GetStandardLookupValues()
                Case "Countries"
                    GetCountriesLookupValues()
                Case Else
                    GetStandardLookupValues()
            End Select
        End If

        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgLookupTable.vb", "tlbLookupTable_ButtonClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstLookupTable_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstLookupTable.ColumnClick
        On Error GoTo ERROR_HANDLER
        Dim intCounter As Integer
        ' Sort icons are cleared from every header first, so only the clicked column shows one
        ' afterwards.
        For intCounter = 0 To lstLookupTable.Columns.Count - 1
            objListViewSorter.RemoveIconFromColumnHeader(intCounter)
        Next

        ' Clicking the current sort column flips its direction. Clicking a new column always
        ' starts ascending. For example, a second click on column 2 while it is ascending gives
        ' descending with icon argument 18, and then a click on column 3 gives ascending with 19.
        If e.Column = objListViewSorter.SortColumn Then
            'Reverse the current sort direction 
            If objListViewSorter.Order = SortOrder.Ascending Then
                objListViewSorter.Order = SortOrder.Descending
                objListViewSorter.PutIconToColumnHeader(e.Column, 18, 0)
            Else
                objListViewSorter.Order = SortOrder.Ascending
                objListViewSorter.PutIconToColumnHeader(e.Column, 19, 0)
            End If
        Else
            'Sort the list
            objListViewSorter.SortColumn = e.Column
            objListViewSorter.Order = SortOrder.Ascending
            objListViewSorter.PutIconToColumnHeader(e.Column, 19, 0)
        End If
        ' Sort uses the sorter assigned as ListViewItemSorter in InitialiseForm, with the column
        ' and order just set.
        lstLookupTable.Sort()

        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgLookupTable.vb", "lstLookupTable_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ERROR_HANDLER

        ApplyColorCustomisation(Me)
        'Set the sort objects
        objListViewSorter = New Small_Business_System.clsListViewColumnSorter
        ' All columns are compared as strings, whatever the table's data.
        objListViewSorter.SortingType = clsListViewColumnSorter.SortType.SortString
        ' The sorter is assigned to the list view before it is told its target and image list.
        ' AttachImlToColumnHeader comes last, after both are set.
        lstLookupTable.ListViewItemSorter = objListViewSorter
        objListViewSorter.TargetListView = lstLookupTable
        objListViewSorter.IconImageList = Me.imlLookupTable
        objListViewSorter.AttachImlToColumnHeader()

        ' The form always opens on the standard lookup section.
        GetStandardLookupValues()

        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgSearchForm.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub GetStandardLookupValues()
        On Error GoTo ERROR_HANDLER
        Dim blnResult As Boolean
        Dim dsTempDataSet As DataSet
        Dim intRecordCount As Integer
        Dim strWSQLWhere As String = ""
        ' The whole table is loaded with empty filter arguments. intRecordCount, read below, comes
        ' back from this call.
        dsTempDataSet = LoadMySQLTableIntoDataSet(SBS_LOOKUP_TABLE_NAME, Me.DatabaseConnection, "", "", intRecordCount, strWSQLWhere)
        ' The combo text is set here so that it names the section shown, including on the first
        ' load from InitialiseForm.
        cboLookupSection.Text = "Standard Lookup"
        ' The list is rebuilt only when rows come back. With zero rows, its earlier items are
        ' cleared.
        If intRecordCount > 0 Then
            blnResult = Small_Business_System.CreateListViewFromDS(dsTempDataSet, lstLookupTable, HorizontalAlignment.Left, 140)
        Else
            lstLookupTable.Items.Clear()
        End If
        ' The label shows the count returned by the load, even when it is zero.
        lblInfo.Text = "Standard lookup table contain " & intRecordCount & " row(s)"
        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgSearchForm.vb", "GetStandardLookupValues", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub GetCountriesLookupValues()
        On Error GoTo ERROR_HANDLER
        Dim blnResult As Boolean
        Dim dsTempDataSet As DataSet
        Dim intRecordCount As Integer
        Dim strWSQLWhere As String = ""
        dsTempDataSet = LoadMySQLTableIntoDataSet(SBS_COUNTRIES_TABLE_NAME, Me.DatabaseConnection, "", "", intRecordCount, strWSQLWhere)
        cboLookupSection.Text = "Countries"
        ' This follows the same zero-row rule as the standard lookup: earlier items are cleared
        ' instead of rebuilt.
        If intRecordCount > 0 Then
            blnResult = Small_Business_System.CreateListViewFromDS(dsTempDataSet, lstLookupTable, HorizontalAlignment.Left, 140)
        Else
            lstLookupTable.Items.Clear()
        End If
        lblInfo.Text = "Countries lookup table contain " & intRecordCount & " row(s)"
        Exit Sub
ERROR_HANDLER:
        SBSErrorHandling("dlgSearchForm.vb", "GetCountriesLookupValues", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Function ComposeDeleteSQLWhere(ByVal lstTempItem As ListViewItem) As String
        On Error GoTo ERROR_HANDLER
        Dim strSQL As String
        Dim intCounter As Integer
        ' Header text is used as the column name. Column 0's value comes from the item's Text, and
        ' later columns from SubItems(i). Every value is escaped and quoted, so each comparison is
        ' against a string. For example, headers Code and Name with a row AU and Australia give
        ' "Code = 'AU'  AND Name = 'Australia' ".
        strSQL = lstLookupTable.Columns.Item(0).Text & " = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(lstTempItem.Text) & "' "
        For intCounter = 1 To lstLookupTable.Columns.Count - 1
            strSQL = strSQL & " AND " & lstLookupTable.Columns.Item(intCounter).Text & " = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(lstTempItem.SubItems(intCounter).Text) & "' "
        Next

        ComposeDeleteSQLWhere = strSQL
        Exit Function
ERROR_HANDLER:
        SBSErrorHandling("dlgSearchForm.vb", "ComposeDeleteSQL", Err.Number, Err.Source, Err.Description, "", "")
        strSQL = ""
    End Function
End Class
