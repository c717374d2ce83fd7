' Handles record navigation, reloading, deletion and search for the individual customer form, plus
' the history, document and extra-information lists tied to the displayed customer. The routines
' share CurrentDataSet, CurrentDataRow, CurrentRowPointer, FormMode and HasBeenChanged: data is
' loaded with LoadMySQLTableIntoDataSet, a row is chosen with NavigateRecord or
' NavigateToRecordNumber, and PopulateScreen draws CurrentDataRow. Browsing, loading all records
' and refreshing first call CheckForChanges, which may save pending edits or stop the action. The
' three side lists filter their tables by TABLE_OWNER and the customer ID shown in txtCustomerID,
' and their delete routines issue one DELETE per selected row keyed by the item's Tag. Every
' routine uses On Error GoTo into SBSErrorHandling, so an error skips all remaining steps of that
' routine.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Windows.Forms

Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strDirection is handed to NavigateRecord together with the shared dataset, row and pointer,
    ''' and PopulateScreen then draws whatever CurrentDataRow holds after that call.
    ''' </summary>
    Private Sub BrowsingRecords(ByVal strDirection As String)
        On Error GoTo PROC_ERR

        Dim blnFoundRecord As Boolean

        ' If the user cancels the save prompt, FormMode and the displayed record are left
        ' untouched.
        If Not CheckForChanges() Then Exit Sub
        ' The mode becomes browse before the emptiness check, so it changes even when there is no
        ' row to move to.
        FormMode = SBS_FORM_MODE_BROWSE


        ' On an empty table no navigation happens and the controls keep their current contents.
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            blnFoundRecord = NavigateRecord(strDirection, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            ' The NavigateRecord result is overwritten here, so the screen is redrawn whether or
            ' not the move reported success.
            blnFoundRecord = PopulateScreen(CurrentDataRow)
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "BrowsingRecords", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Changes only the toolbar button, menu check and caption, not FormMode. True gives the locked
    ''' look and the plain title; False gives the unlocked look with " - Update" appended. The
    ''' button stays enabled in both states, and its Pushed state always matches the menu item's
    ''' Checked state.
    ''' </summary>
    Private Sub UnlockOrLockRecord(ByVal blnLockState As Boolean)
        On Error GoTo PROC_ERR

        If blnLockState Then
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE
        Else
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
            mnuUnlockRecord.Checked = True
            tbbUnlockRecord.Pushed = True
            Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE & " - Update"
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "UnlockOrLockRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DeleteRecord()
        On Error GoTo PROC_ERR

        Dim blnMoveNext As Boolean

        ' A new record that was never saved shows an empty ID or the SBS_AUTO_ASSIGNED placeholder
        ' and has no database row to remove.
        If txtCustomerID.Text = "" Or txtCustomerID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete an empty or unsaved record", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        If MsgBox("Are you sure that you wish to delete this record? Deleted records and its documents cannot be restored.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        'DELETING CUSTOMER INFORMATION
        blnMoveNext = DeleteCustomerData(Me)

        'DELETING EXTRA INFORMATION, HISTORY AND DOCUMENTS
        pnlInformation.Text = "Deleting other information pertaining to this record.."

        ' The documents are deleted only when DeleteCustomerData succeeded, so the message below
        ' reports success only when both calls succeeded.
        If blnMoveNext Then blnMoveNext = DeleteDocumentFolder(SBS_CRM_INDIVIDUAL_TABLE_NAME, "CUSTOMER_ID", txtCustomerID.Text, "", "")

        If blnMoveNext = True Then
            pnlInformation.Text = "Record was deleted"

            MsgBox("Record was deleted", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Record deleted")
        Else
            MsgBox("Record was not deleted due to unknown error", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Record was not deleted")
        End If

        ' The list is reloaded from the first record whether the delete succeeded or not.
        ' LoadAllRecords begins with CheckForChanges, so pending edits on the deleted record still
        ' raise the save prompt.
        Call LoadAllRecords()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "DeleteRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Loads the whole customer table (empty where and order arguments) and shows its first row,
    ''' then refreshes the country/state lookup and the four lookup combo boxes.
    ''' </summary>
    Private Sub LoadAllRecords()
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim blnNavigated As Boolean

        If Not CheckForChanges() Then Exit Sub

        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_INDIVIDUAL_TABLE_NAME, DatabaseConnection, "", "", intTotalRows, LastSQLQuery)
        ' LastSQLCommand mirrors the query text left in LastSQLQuery by the load.
        LastSQLCommand = LastSQLQuery

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            blnNavigated = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            blnNavigated = PopulateScreen(CurrentDataRow)
        End If

        ' The lookups and combo boxes are refreshed even when the table is empty.
        Call InitCountryStateLookup()

        'FILLING IN COMBO BOX
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboCustomerType, cnDBConnection)
        ' All four combo boxes are filled with the same module key and differ only in the control
        ' passed.
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboGroupTag, cnDBConnection)
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboRegOffice, cnDBConnection)
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboTitle, cnDBConnection)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "LoadAllRecords", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Reloads the full table and tries to return to the customer whose ID is in txtCustomerID, so
    ''' the screen shows fresh data for that customer after a reload.
    ''' </summary>
    Private Sub RefreshSpecificRecord()
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim intCurRowPointer As Integer
        Dim blnNavigated As Boolean

        If Not CheckForChanges() Then Exit Sub

        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_INDIVIDUAL_TABLE_NAME, DatabaseConnection, "", "", intTotalRows, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            intCurRowPointer = CurrentRowPointer
            ' The current pointer is passed to FindRowNumber, and its result replaces the pointer
            ' before navigation.
            intCurRowPointer = FindRowNumber(CurrentDataSet, "CUSTOMER_ID", txtCustomerID.Text, intCurRowPointer)
            blnNavigated = NavigateToRecordNumber(intCurRowPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            blnNavigated = PopulateScreen(CurrentDataRow)
        End If

        Call InitCountryStateLookup()

        'FILLING IN COMBO BOX
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboCustomerType, cnDBConnection)
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboGroupTag, cnDBConnection)
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboRegOffice, cnDBConnection)
        blnNavigated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboTitle, cnDBConnection)

        ' Unlike LoadAllRecords, a refresh also resets the mode and clears the change flag, so the
        ' next navigation does not prompt to save.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Returns True when nothing changed or when the user answers Yes or No. A Yes save goes
    ''' through SaveCustomerData, passing True only while the form is in new-record mode.
    ''' </summary>
    Private Function CheckForChanges() As Boolean
        On Error GoTo PROC_ERR
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        If HasBeenChanged Then
            ' Only Yes saves. No lets the caller continue, and HasBeenChanged is not cleared here.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", MsgBoxStyle.YesNoCancel, "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then
                If FormMode = SBS_FORM_MODE_NEW Then
                    Call SaveCustomerData(True)
                Else
                    Call SaveCustomerData(False)
                End If
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    ''' <summary>
    ''' Lists the history rows for the customer. The filter uses txtCustomerID.Text, not
    ''' strCustomerID.
    ''' </summary>
    Private Sub PopulateHistoryListBox(ByVal strCustomerID As String)
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim X As Integer
        Dim drwTemp As DataRow
        Dim dstTemp As DataSet

        lstHistory.Items.Clear()


        ' Rows match on TABLE_OWNER equal to the individual table name, with KEY_FIELDNAME_1 equal
        ' to CUSTOMER_ID and KEY_FIELDVALUE_1 equal to the escaped ID, so a quote in the ID cannot
        ' end the SQL literal.
        dstTemp = LoadMySQLTableIntoDataSet(SBS_CRM_HISTORY_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_CRM_INDIVIDUAL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & MySqlHelper.EscapeString(txtCustomerID.Text) & "' ", "", intTotalRows, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        ' intTotalRows decides whether the loop runs at all, and the loop bound comes from the
        ' table's own row count.
        If intTotalRows > 0 Then
            For X = 0 To dstTemp.Tables(0).Rows.Count - 1
                drwTemp = dstTemp.Tables(0).Rows(X)

                Dim lstTempItem As New ListViewItem(DBNullToString(drwTemp.Item("HISTORY_TEXT"), False))
                ' The Tag keeps HISTORY_ID for DeleteHistory. The columns are text, modified time,
                ' modified by, creation date and created by.
                lstTempItem.Tag = DBNullToString(drwTemp.Item("HISTORY_ID"), False)
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("MODIFIED_TIME"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("MODIFIED_BY"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("CREATION_DATE"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("CREATED_BY"), False))

                'ADD ITEM
                lstHistory.Items.AddRange(New ListViewItem() {lstTempItem})
            Next
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "PopulateHistoryListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' When nothing is selected, no prompt appears and the status panel simply shows "Done". One
    ''' confirmation covers every selected entry.
    ''' </summary>
    Private Sub DeleteHistory()
        On Error GoTo PROC_ERR

        Dim q As Integer
        Dim blnMoveNext As Boolean
        Dim strSQL As String

        If lstHistory.SelectedItems.Count > 0 Then
            If (MsgBox("Are you sure that you wish to delete these history? Deleted history cannot be restored.", _
                                MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete history") = MsgBoxResult.No) Then
                Exit Sub
            End If

            pnlInformation.Text = "Deleting history for " & txtFirstName.Text & " " & txtLastName.Text
            ' DoEvents lets the status text repaint before the deletes run.
            System.Windows.Forms.Application.DoEvents()

            For q = 0 To lstHistory.SelectedItems.Count - 1

                ' Tag & "" turns a Nothing tag into an empty string before escaping. Each DELETE
                ' runs on its own, and the later reload shows whatever rows remain.
                strSQL = "DELETE FROM HISTORY " & _
                         "WHERE HISTORY_ID = '" & MySqlHelper.EscapeString(lstHistory.SelectedItems.Item(q).Tag & "") & "' "

                blnMoveNext = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
                LastSQLCommand = strSQL
            Next

            ' Rebuilding the list drops the deleted entries and clears the selection.
            PopulateHistoryListBox(txtCustomerID.Text)
        End If

        pnlInformation.Text = "Done"

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "DeleteHistory", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Same customer filter as the history list, applied to the documents table.
    ''' </summary>
    Private Sub PopulateDocumentListBox(ByVal strCustomerID As String)
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim X As Integer
        Dim drwTemp As DataRow
        Dim dstTemp As DataSet

        lstDocuments.Items.Clear()

        dstTemp = LoadMySQLTableIntoDataSet(SBS_CRM_DOCUMENTS_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_CRM_INDIVIDUAL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & MySqlHelper.EscapeString(txtCustomerID.Text) & "' ", "", intTotalRows, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If intTotalRows > 0 Then
            For X = 0 To dstTemp.Tables(0).Rows.Count - 1
                drwTemp = dstTemp.Tables(0).Rows(X)

                ' Column order matters: the item text is DOCUMENT_TYPE, so SubItems(0) is the
                ' type, SubItems(1) the name and SubItems(2) the path that DeleteDocuments uses to
                ' remove the file.
                Dim lstTempItem As New ListViewItem(DBNullToString(drwTemp.Item("DOCUMENT_TYPE"), False))
                lstTempItem.Tag = DBNullToString(drwTemp.Item("DOCUMENT_ID"), False)
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("DOCUMENT_NAME"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("DOCUMENT_PATH"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("REMARKS"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("CREATED_BY"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("CREATION_DATE"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("MODIFIED_BY"), False))
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("MODIFIED_TIME"), False))

                'ADD ITEM
                lstDocuments.Items.AddRange(New ListViewItem() {lstTempItem})

            Next
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "PopulateDocumentListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Confirmation is asked before the selection is checked. For each selected document the table
    ''' row is deleted first, and the file at its stored path is deleted only if that DELETE reports
    ''' success.
    ''' </summary>
    Private Sub DeleteDocuments()
        On Error GoTo PROC_ERR

        Dim q As Integer
        Dim blnMoveNext As Boolean
        Dim strSQL As String
        Dim lstTempItem As ListViewItem

        If MsgBox("Are you sure that you wish to delete these documents? Deleted documents cannot be restored.", _
                   MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete documents") = MsgBoxResult.No Then
            Exit Sub
        End If

        If lstDocuments.SelectedItems.Count < 1 Then
            MsgBox("Please select the document to be deleted from the list.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        For q = 0 To lstDocuments.SelectedItems.Count - 1

            strSQL = "DELETE FROM DOCUMENTS " & _
                     "WHERE DOCUMENT_ID = '" & MySqlHelper.EscapeString(lstDocuments.SelectedItems.Item(q).Tag & "") & "' "

            blnMoveNext = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
            LastSQLCommand = strSQL

            lstTempItem = lstDocuments.SelectedItems.Item(q)
            ' An exception from File.Delete, such as a missing folder, jumps to PROC_ERR. The
            ' remaining selected items are then skipped and the list is not reloaded.
            If blnMoveNext Then System.IO.File.Delete(lstTempItem.SubItems(2).Text)
        Next

        PopulateDocumentListBox(txtCustomerID.Text)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "DeleteDocuments", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lists extra fields as name and text pairs, with EXTRA_INFO_ID in the Tag for DeleteXtraInfo,
    ''' using the same customer filter as the other lists.
    ''' </summary>
    Private Sub PopulateXtraListBox(ByVal strCustomerID As String)
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim X As Integer
        Dim drwTemp As DataRow
        Dim dstTemp As DataSet

        lstExtraInfo.Items.Clear()


        dstTemp = LoadMySQLTableIntoDataSet(SBS_CRM_XTRA_INFO_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_CRM_INDIVIDUAL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & MySqlHelper.EscapeString(txtCustomerID.Text) & "' ", "", intTotalRows, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If intTotalRows > 0 Then
            For X = 0 To dstTemp.Tables(0).Rows.Count - 1
                drwTemp = dstTemp.Tables(0).Rows(X)

                Dim lstTempItem As New ListViewItem(DBNullToString(drwTemp.Item("FIELD_NAME"), False))
                lstTempItem.Tag = DBNullToString(drwTemp.Item("EXTRA_INFO_ID"), False)
                lstTempItem.SubItems.Add(DBNullToString(drwTemp.Item("FIELD_TEXT"), False))

                'ADD ITEM
                lstExtraInfo.Items.AddRange(New ListViewItem() {lstTempItem})
            Next
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "PopulateXtraListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DeleteXtraInfo()
        On Error GoTo PROC_ERR

        Dim q As Integer
        Dim blnMoveNext As Boolean
        Dim strSQL As String

        ' Here the selection is checked before the confirmation, the reverse of the order in
        ' DeleteDocuments.
        If lstExtraInfo.SelectedItems.Count < 1 Then
            MsgBox("Please select the information to be deleted from the list.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records cannot be restored.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' One DELETE per selected item, keyed by its Tag. The list is rebuilt only after all of
        ' them have run.
        For q = 0 To lstExtraInfo.SelectedItems.Count - 1

            strSQL = "DELETE FROM EXTRA_INFO " & _
                     "WHERE EXTRA_INFO_ID = '" & MySqlHelper.EscapeString(lstExtraInfo.SelectedItems.Item(q).Tag & "") & "' "

            blnMoveNext = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
            LastSQLCommand = strSQL
        Next


        PopulateXtraListBox(txtCustomerID.Text)

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "DeleteXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Searches with either the advanced dialog or the quick search built from the form's fields.
    ''' The result replaces CurrentDataSet only when at least one row matches. Example: on row 7 of
    ''' 20, a search with 3 hits shows hit 0 of 3, while a search with 0 hits stays on row 7 of the
    ''' original 20.
    ''' </summary>
    Private Sub DoSearchRecord()
        Dim intTotalRows As Integer
        On Error GoTo PROC_ERR

        Dim blnNavigated As Boolean
        Dim dstTemp As DataSet
        Dim frmDlgSearch As dlgSearchForm
        Dim strWhere As String
        Dim intCurRowNo As Integer

        ' A previous search may already have narrowed CurrentDataSet, which is why the message
        ' points to reloading all records.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        ' Saved so a search with no hits can return to the record the user was on.
        intCurRowNo = CurrentRowPointer

        If mnuAdvancedSearch.Checked = True Then

            frmDlgSearch = New dlgSearchForm

            frmDlgSearch.Owner = Me
            frmDlgSearch.DatabaseConnection = DatabaseConnection
            frmDlgSearch.SearchableFields = INDIV_FORM_SEARCHABLE_FIELDS
            frmDlgSearch.TableName = SBS_CRM_INDIVIDUAL_TABLE_NAME

            frmDlgSearch.ShowDialog()

            ' An empty or blank clause, as left when the dialog is closed without searching, ends
            ' the search after disposing the dialog.
            If Trim(frmDlgSearch.SQLSearchClause) = "" Then
                frmDlgSearch.Dispose()
                Exit Sub
            End If
            strWhere = frmDlgSearch.SQLSearchClause

            frmDlgSearch.Dispose()
            frmDlgSearch = Nothing
        Else
            ' Quick search takes its where clause from values typed into this form.
            strWhere = BuildEasySearchWhereSQL(Me)
        End If

        ' The search loads into a temporary dataset, so the current one survives a search with no
        ' hits.
        dstTemp = LoadMySQLTableIntoDataSet(SBS_CRM_INDIVIDUAL_TABLE_NAME, DatabaseConnection, strWhere, "", intTotalRows, LastSQLQuery)

        MsgBox("Search query returned " & intTotalRows & " row(s)", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Search result")
        pnlInformation.Text = "Search query returned " & intTotalRows & " row(s)"

        If intTotalRows > 0 Then
            CurrentDataSet = dstTemp

            blnNavigated = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        Else
            blnNavigated = NavigateToRecordNumber(intCurRowNo, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If

        ' The screen is redrawn in both branches and the form returns to browse mode.
        blnNavigated = PopulateScreen(CurrentDataRow)

        FormMode = SBS_FORM_MODE_BROWSE

PROC_EXIT:
        Exit Sub

PROC_ERR:
        SBSErrorHandling("frmCRMIndividual.vb", "DoSearchRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
