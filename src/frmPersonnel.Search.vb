Imports MySql.Data.MySqlClient

Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

#Region "Class Specific Declarations"
#End Region
#Region "Form Specific Procedures"
    ''' <summary>
    ''' Gets a WHERE clause from either the advanced search dialog or the easy search fields, then
    ''' loads the matching personnel rows. It either swaps the result in as CurrentDataSet or goes
    ''' back to the row that was showing before, and ends in browse mode either way.
    ''' </summary>
    Private Sub DoSearchRecord()
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim rsSearchRecords As DataSet
        Dim dlgSearchForm As dlgSearchForm
        Dim intRecordsAffected As Integer
        Dim strSearchSQL As String
        Dim intPreviousRecordPointer As Integer

        ' CurrentDataSet may still hold an earlier search result, so an empty result blocks
        ' further searching until all records are reloaded.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If
        ' Saved before searching so that a zero-row result can return to the same position in the
        ' unchanged dataset.
        intPreviousRecordPointer = CurrentRowPointer
        If mnuAdvancedSearch.Checked = True Then
            dlgSearchForm = New dlgSearchForm
            dlgSearchForm.Owner = Me
            dlgSearchForm.DatabaseConnection = DatabaseConnection
            dlgSearchForm.SearchableFields = PERSONNEL_FORM_SEARCHABLE_FIELDS
            dlgSearchForm.TableName = SBS_PERSONNEL_TABLE_NAME
            dlgSearchForm.ShowDialog()
            ' The dialog's return value is not read. Only the clause it leaves behind tells a
            ' cancel from a search, and the dialog is disposed on both paths.
            If Trim(dlgSearchForm.SQLSearchClause) = "" Then   'User pressed CANCEL (closed dialog); leave the search and return to browse
                dlgSearchForm.Dispose()
                Exit Sub
            Else
                strSearchSQL = dlgSearchForm.SQLSearchClause
            End If
            dlgSearchForm.Dispose()
            dlgSearchForm = Nothing
        Else
            ' The form itself is passed in, so the clause is built from whatever
            ' PrepareSearchScreen left in the controls and the user typed afterwards.
            strSearchSQL = BuildEasySearchWhereSQL(Me)      'Perform Simple Search
        End If
        ' The loader fills intRecordsAffected with the row count, which drives both messages and
        ' the branch below. LastSQLQuery receives the query that was run.
        rsSearchRecords = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, DatabaseConnection, strSearchSQL, "", intRecordsAffected, LastSQLQuery)
        MsgBox("Search query returned " & intRecordsAffected & " row(s)", MsgBoxStyle.Information, "Search result")
        pnlInformation.Text = "Search query returned " & intRecordsAffected & " row(s)"
        ' If the search returns 3 rows, the result replaces CurrentDataSet and row 0 is shown. If
        ' it returns 0 rows, the old set stays and a saved pointer of, say, 5 brings back row 5.
        If intRecordsAffected > 0 Then
            CurrentDataSet = rsSearchRecords
            blnResult = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        Else
            'Do not change current dataset; simply return to the previous record set
            blnResult = NavigateToRecordNumber(intPreviousRecordPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If
        ' Runs on both paths, so the screen always shows whichever row is now current.
        blnResult = PopulateScreen(CurrentDataRow)
        FormMode = SBS_FORM_MODE_BROWSE
        Exit Sub
' Any failure, for example in the dialog or the loader, skips the remaining steps, so FormMode is
' not reset to browse.
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DoSearchRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Fills the country, state, city and suburb combos from four separate DISTINCT queries on
    ''' COUNTRIES. The lists are not filtered by one another, so every stored state is offered
    ''' whatever country is chosen.
    ''' </summary>
    Private Sub InitCountryStateLookup()
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim rsLookup As DataSet
        Dim intRowCount As Integer
        Dim objDataRow As DataRow
        Dim intRowPointer As Integer
        Dim strSQL As String

        'Load Countries
        strSQL = "SELECT DISTINCT COUNTRY_NAME FROM COUNTRIES "
        ' rsLookup and intRowCount are reused by all four queries. Each call refills them before
        ' they are read.
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, rsLookup, intRowCount, 0, "")
        ' A combo is cleared only when its query returned rows. With no rows, it keeps whatever
        ' items it already had.
        If intRowCount > 0 Then
            cboCountry.Items.Clear()
            For intRowPointer = 0 To rsLookup.Tables(0).Rows.Count - 1
                objDataRow = rsLookup.Tables(0).Rows(intRowPointer)
                ' Names that trim to blank are skipped, so an empty entry never appears in the
                ' list.
                If Trim(objDataRow("COUNTRY_NAME")) <> "" Then
                    cboCountry.Items.Add(Trim(DBNullToString(objDataRow("COUNTRY_NAME"), False)))
                End If
            Next intRowPointer
        End If

        'Load States
        strSQL = "SELECT DISTINCT STATE_NAME FROM COUNTRIES "
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, rsLookup, intRowCount, 0, "")
        If intRowCount > 0 Then
            cboState.Items.Clear()
            For intRowPointer = 0 To rsLookup.Tables(0).Rows.Count - 1
                objDataRow = rsLookup.Tables(0).Rows(intRowPointer)
                If Trim(objDataRow("STATE_NAME")) <> "" Then
                    cboState.Items.Add(Trim(DBNullToString(objDataRow("STATE_NAME"), False)))
                End If
            Next intRowPointer
        End If

        'Load Cities
        strSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES "
        ' Same pattern as the two lists above. DISTINCT works per column, so a city stored under
        ' several states appears once.
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, rsLookup, intRowCount, 0, "")
        If intRowCount > 0 Then
            cboCity.Items.Clear()
            For intRowPointer = 0 To rsLookup.Tables(0).Rows.Count - 1
                objDataRow = rsLookup.Tables(0).Rows(intRowPointer)
                If Trim(objDataRow("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim(DBNullToString(objDataRow("CITY_NAME"), False)))
                End If
            Next intRowPointer
        End If

        'Load Suburbs
        strSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES "
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, rsLookup, intRowCount, 0, "")
        If intRowCount > 0 Then
            cboSuburb.Items.Clear()
            For intRowPointer = 0 To rsLookup.Tables(0).Rows.Count - 1
                objDataRow = rsLookup.Tables(0).Rows(intRowPointer)
                If Trim(objDataRow("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim(DBNullToString(objDataRow("SUBURB_NAME"), False)))
                End If
            Next intRowPointer
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "InitCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Runs only when LookupOption is enabled in the settings file. It checks whether the typed
    ''' country, state, city and suburb combination exists in COUNTRIES and, after the user
    ''' confirms, inserts it.
    ''' </summary>
    Private Sub CheckCountryStateLookup()
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim rsLookup As DataSet
        Dim intRowCount As Integer
        Dim strSQL As String

        If Trim(cboCountry.Text) = "" And Trim(cboState.Text) = "" And Trim(cboCity.Text) = "" And Trim(cboSuburb.Text) = "" Then        'Don't perform this test if these are empty...the regular validation will pick this up
            Exit Sub
        End If
        ' Reads the setting from the XML file beside the executable, defaulting to "False", so a
        ' missing entry leaves auto add off. Text that CBool cannot convert raises an error and
        ' goes to the handler.
        blnResult = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))
        If Not blnResult Then           'Auto add is disabled
            Exit Sub
        End If
        'First Check that this combination does not exist
        strSQL = "SELECT * FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "' "
        If Trim(cboState.Text) <> "" Then
            strSQL = strSQL & "AND STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "' "
        End If
        If Trim(cboCity.Text) <> "" Then
            strSQL = strSQL & "AND CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "' "
        End If
        If Trim(cboSuburb.Text) <> "" Then
            strSQL = strSQL & "AND SUBURB_NAME = '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "' "
        End If
        blnResult = RetrieveMySQLData(strSQL, DatabaseConnection, rsLookup, intRowCount, 0, "")
        ' Because blank parts are not compared, a stored row with more parts filled still counts
        ' as a match. Typing only a country matches any row for that country, and nothing is
        ' inserted.
        If intRowCount > 0 Then         'Entry already exists; exit sub as there is nothing more to do
            Exit Sub
        Else                            'Entry does NOT exist; confirm and add it in !
            If MsgBox("Do you want the entry [" & cboCountry.Text & "," & cboState.Text & "," & cboCity.Text & "," & cboSuburb.Text & "] added to the Lookup table?", MsgBoxStyle.YesNo, "Add Lookup value") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The column list and the value list are built from the same blank tests in the same
            ' order, which keeps them aligned. With only a country and a city, the statement
            ' becomes INSERT INTO COUNTRIES (COUNTRY_NAME, CITY_NAME) VALUES ('x', 'y').
            strSQL = "INSERT INTO COUNTRIES (COUNTRY_NAME"
            If Trim(cboState.Text) <> "" Then
                strSQL = strSQL & ", STATE_NAME"
            End If
            If Trim(cboCity.Text) <> "" Then
                strSQL = strSQL & ", CITY_NAME"
            End If
            If Trim(cboSuburb.Text) <> "" Then
                strSQL = strSQL & ", SUBURB_NAME"
            End If
            strSQL = strSQL & ") VALUES ('"
            strSQL = strSQL & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
            If Trim(cboState.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
            End If
            If Trim(cboCity.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"
            End If
            If Trim(cboSuburb.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "'"
            End If
            strSQL = strSQL & ")"
            ' The result is only reported to the user. Saving the personnel record goes ahead
            ' either way.
            blnResult = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
            If blnResult Then
                MsgBox("Lookup table updated", MsgBoxStyle.Information, "Lookup value inserted")
            Else
                MsgBox("Lookup table failed", MsgBoxStyle.Exclamation, "Lookup value insertion failed")
            End If
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "CheckCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    ''' <summary>
    ''' Blanks the form so the user can type easy search criteria. If CheckForChanges returns False,
    ''' the form is left exactly as it was.
    ''' </summary>
    Private Sub PrepareSearchScreen()
        On Error GoTo ErrorHandler

        If Not CheckForChanges() Then Exit Sub
        ' The ID and creation date are normally read-only. They are opened up here so they can
        ' hold search values.
        txtPersonnelID.ReadOnly = False
        txtDateCreated.ReadOnly = False
        txtPersonnelID.Text = ""
        txtDateCreated.Text = ""
        cboGroupTag.Text = ""
        cboTitle.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtLastName.Text = ""
        txtJobTitle.Text = ""
        cboDepartment.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtHomeNo.Text = ""
        txtFaxNo.Text = ""
        txtMobileNo.Text = ""
        cboSuburb.Text = ""
        cboState.Text = ""
        txtPostCode.Text = ""
        cboCountry.Text = ""
        txtEMail.Text = ""
        txtRemarks.Text = ""
        cboCity.Text = ""
        txtModifiedBy.ReadOnly = False
        txtModifiedBy.Text = ""
        txtTimeModified.ReadOnly = False
        txtTimeModified.Text = ""
        txtNoOfAbsHours.Text = ""
        cboAbsenceType.Text = ""
        ' The child lists belong to the record being left, so they are emptied and cannot be
        ' mistaken for search results.
        lvwNextOfKin.Items.Clear()
        lvwDocuments.Items.Clear()
        lvwHistory.Items.Clear()
        lvwXtraInfo.Items.Clear()
        lvwAbsences.Items.Clear()
        ' Clearing HasBeenChanged after the blanking stops the emptied fields from counting as
        ' unsaved edits.
        FormMode = SBS_FORM_MODE_SEARCH
        HasBeenChanged = False
        Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE & " - Easy Search Mode"
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"
        tbbUnlockRecord.Enabled = False                     'Disable this button...can't delete empty record
        mnuUnlockRecord.Enabled = False                     'Disable this menu item...can't delete empty record
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel", "PrepareSearchScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region
#Region "Class Specific Functions"
    ''' <summary>
    ''' Deletes the shown personnel record and, only when that succeeds, its document folder. The
    ''' full record list is reloaded afterwards.
    ''' </summary>
    Private Sub DeleteRecord()
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean        'Dummy result holder...only used for function calls

        ' A blank ID or the auto-assigned placeholder means there is no saved row to delete.
        If txtPersonnelID.Text = "" Or txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then   'Check for empty record
            MsgBox("Cannot delete an empty or unsaved record", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If
        If MsgBox("Are you sure that you wish to delete this record? Deleted records and its documents cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If
        blnResult = DeletePersonnelData(Me)
        ' The folder is looked up by PERSONNEL_ID using the ID still shown in the text box, which
        ' has not been cleared yet at this point.
        If blnResult = True Then DeleteDocumentFolder(SBS_PERSONNEL_TABLE_NAME, "PERSONNEL_ID", txtPersonnelID.Text, "", "") 'Delete the document folder and its contents
        If blnResult = True Then
            MsgBox("Record was deleted", MsgBoxStyle.Information, "Record deleted")
        Else
            MsgBox("Record was not deleted due to unknown error", MsgBoxStyle.Information, "Record was not deleted")
        End If
        ' Runs whatever the outcome. The form then shows the full table again, replacing any
        ' search result that was displayed.
        LoadAllRecords()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' blnInsert chooses between inserting a new record and updating the current one. Both paths
    ''' first run the lookup checks, which may prompt the user.
    ''' </summary>
    Private Sub SavePersonnelData(ByVal blnInsert As Boolean)
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        blnResult = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))
        ' The lookup prompts and inserts happen before the record is saved, so they take effect
        ' even if the save then fails.
        CheckCountryStateLookup()               'Check that the the entries are in the Lookup table, if not, prompts to add (if setting is enabled)
        CheckLookupValues(cboGroupTag, SBS_MODULE_PERSONNEL, DatabaseConnection)
        CheckLookupValues(cboTitle, SBS_MODULE_PERSONNEL, DatabaseConnection)
        CheckLookupValues(cboDepartment, SBS_MODULE_PERSONNEL, DatabaseConnection)
        ' On a failed insert or update the sub exits early. FormMode and HasBeenChanged stay as
        ' they were, so the user can correct the data and save again.
        If blnInsert = True Then
            If InsertNewPersonnelData(Me) Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            If UpdatePersonnelData(Me) Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False
        ' Reloads the saved row so the screen shows the values as stored, including any that were
        ' assigned when the row was saved.
        RefreshSpecificRecord()
        Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "SavePersonnelData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lists the history rows whose owner is the personnel table and whose key is PERSONNEL_ID. The
    ''' key value comes from txtPersonnelID.Text.
    ''' </summary>
    Private Sub PopulateHistoryListview(ByVal strPersonnelID As String)
        On Error GoTo ErrorHandler

        Dim rsHistory As DataSet
        Dim intRows As Integer
        Dim intRowPointer As Integer
        Dim objDataRow As DataRow
        Dim lviHistory As ListViewItem

        lvwHistory.Items.Clear()
        rsHistory = LoadMySQLTableIntoDataSet(SBS_CRM_HISTORY_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_PERSONNEL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(txtPersonnelID.Text, False) & "' ", "", intRows, LastSQLQuery)
        ' The same query text is also kept as the last command issued.
        LastSQLCommand = LastSQLQuery
        If intRows > 0 Then
            For intRowPointer = 0 To rsHistory.Tables(0).Rows.Count - 1
                objDataRow = rsHistory.Tables(0).Rows(intRowPointer)
                ' The first column shows HISTORY_TEXT, followed by the modified time, modified by,
                ' creation date and created by columns. Tag keeps HISTORY_ID for later lookups of
                ' the row.
                lviHistory = New ListViewItem(DBNullToString(objDataRow("HISTORY_TEXT"), False))
                lviHistory.Tag = DBNullToString(objDataRow("HISTORY_ID"), False)
                lviHistory.SubItems.Add(DBNullToString(objDataRow("MODIFIED_TIME"), False))
                lviHistory.SubItems.Add(DBNullToString(objDataRow("MODIFIED_BY"), False))
                lviHistory.SubItems.Add(DBNullToString(objDataRow("CREATION_DATE"), False))
                lviHistory.SubItems.Add(DBNullToString(objDataRow("CREATED_BY"), False))
                ' A one-element array is passed, so each data row adds exactly one list item.
                lvwHistory.Items.AddRange(New ListViewItem() {lviHistory})
            Next intRowPointer
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateHistoryListview", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lists the extra information rows for the personnel record, keyed the same way as the history
    ''' list, with FIELD_NAME as the caption and FIELD_TEXT beside it.
    ''' </summary>
    Private Sub PopulateXtraInfoListview(ByVal strPersonnelID As String)
        On Error GoTo ErrorHandler

        Dim rsXtraInfo As DataSet
        Dim intRows As Integer
        Dim intRowPointer As Integer
        Dim objDataRow As DataRow
        Dim lviXtraInfo As ListViewItem

        lvwXtraInfo.Items.Clear()
        rsXtraInfo = LoadMySQLTableIntoDataSet(SBS_CRM_XTRA_INFO_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_PERSONNEL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(txtPersonnelID.Text, False) & "' ", "", intRows, LastSQLQuery)
        LastSQLCommand = LastSQLQuery
        If intRows > 0 Then
            For intRowPointer = 0 To rsXtraInfo.Tables(0).Rows.Count - 1
                objDataRow = rsXtraInfo.Tables(0).Rows(intRowPointer)
                lviXtraInfo = New ListViewItem(DBNullToString(objDataRow("FIELD_NAME"), False))
                ' Tag holds EXTRA_INFO_ID, the key that identifies this row in the extra
                ' information table.
                lviXtraInfo.Tag = DBNullToString(objDataRow("EXTRA_INFO_ID"), False)
                lviXtraInfo.SubItems.Add(DBNullToString(objDataRow("FIELD_TEXT"), False))
                lvwXtraInfo.Items.AddRange(New ListViewItem() {lviXtraInfo})
            Next intRowPointer
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateXtraInfoListview", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region
End Class
