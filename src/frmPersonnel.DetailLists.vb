' Fills and prunes the detail lists of the personnel form (documents, next of kin, qualifications
' and absences), deletes extra-info and history rows, and shows absence totals. Each Populate
' routine clears its ListView and loads the rows that match txtPersonnelID.Text. It stores each
' row's key in the item's Tag and copies the executed query into LastSQLCommand. Each Delete
' routine asks for confirmation, builds one DELETE per selected item from that Tag, then calls the
' matching Populate routine so the list reflects the database. Every routine uses On Error GoTo,
' so any runtime error jumps to SBSErrorHandling and skips the remaining steps, including the
' refresh.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data

Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

#Region "Forms Variables"

#End Region

#Region "Forms Procedures"

    ''' <summary>
    ''' Shows the person's documents. The column order is a contract with DeleteDocuments: item text
    ''' is DOCUMENT_TYPE (sub-item 0), DOCUMENT_NAME is sub-item 1 and DOCUMENT_PATH is sub-item 2,
    ''' which DeleteDocuments reads as the file to remove. The Tag holds DOCUMENT_ID, the key used
    ''' in the DELETE.
    ''' </summary>
    Private Sub PopulateDocumentListview(ByVal strPersonnelID As String)
        Dim RecordCount As Integer
        On Error GoTo ErrorHandler

        lvwDocuments.Items.Clear()

        ' Documents belong to several owners, so the filter names the owning table, the key field
        ' PERSONNEL_ID and the key value from the text box. The value is escaped before being
        ' placed between quotes, so a quote in the ID can't end the literal early.
        Dim rstUserDocuments As DataSet = LoadMySQLTableIntoDataSet(SBS_CRM_DOCUMENTS_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_PERSONNEL_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'PERSONNEL_ID' AND KEY_FIELDVALUE_1 = '" & MySqlHelper.EscapeString(txtPersonnelID.Text) & "' ", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        ' The rows are only read when the load reports at least one record. Otherwise the list
        ' stays empty after the Clear above.
        If RecordCount > 0 Then
            For intCounter As Integer = 0 To rstUserDocuments.Tables(0).Rows.Count - 1
                With rstUserDocuments.Tables(0).Rows(intCounter)
                    Dim itmX As New ListViewItem(DBNullToString(.Item("DOCUMENT_TYPE"), False))
                    itmX.Tag = DBNullToString(.Item("DOCUMENT_ID"), False)
                    itmX.SubItems.Add(DBNullToString(.Item("DOCUMENT_NAME"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("DOCUMENT_PATH"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("REMARKS"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("CREATED_BY"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("CREATION_DATE"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("MODIFIED_BY"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("MODIFIED_TIME"), False))
                    ' AddRange with a one-element array adds just this item, the same as
                    ' Items.Add.
                    lvwDocuments.Items.AddRange(New ListViewItem() {itmX})
                End With
            Next
        End If

        ' Without this exit, normal completion would fall through into the error handler.
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateDocumentListview", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Removes the selected documents in two steps per item: first the database row by DOCUMENT_ID,
    ''' then the file at the path shown in sub-item 2. The list is reloaded once at the end.
    ''' </summary>
    Private Sub DeleteDocuments()
        On Error GoTo ErrorHandler
        '*****************************************************************************************
        'This procedure deletes documents from the 'documents' table and the document files
        'from the disk.

        'We should delete the selected document/s from the database

        'Modified on 28th March 2006 - Included file deletion in the else block

        Dim strSQLStmt As String
        Dim blnFlag As Boolean
        Dim itmDocuments As ListViewItem

        ' A No answer returns before any row or file is touched.
        If MsgBox("Are you sure that you wish to delete these documents? Deleted documents cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete documents") = MsgBoxResult.No Then Exit Sub
        If lvwDocuments.SelectedItems.Count < 1 Then
            MsgBox("Please select the document to be deleted from the list.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Please select an item")
            Exit Sub
        Else
            For intCounter As Integer = 0 To lvwDocuments.SelectedItems.Count - 1
                ' An item whose Tag is Nothing yields an empty string through If(...,""), giving
                ' DOCUMENT_ID = '' instead of a conversion error.
                strSQLStmt = "DELETE FROM DOCUMENTS WHERE DOCUMENT_ID = '" & MySqlHelper.EscapeString(If(CStr(lvwDocuments.SelectedItems(intCounter).Tag), "")) & "' "
                blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
                LastSQLCommand = strSQLStmt
                ' The ListView is not changed until the refresh after the loop, so
                ' SelectedItems(intCounter) still points at the item whose ID was just deleted.
                itmDocuments = lvwDocuments.SelectedItems(intCounter)
                ' File.Delete raises no error for a missing file, but a missing folder or a denied
                ' path raises one. That jumps to the handler and leaves the later selected items
                ' and the refresh undone.
                File.Delete(itmDocuments.SubItems.Item(2).Text)
            Next
            ' The list is rebuilt from the database, so rows deleted above disappear from the
            ' list.
            PopulateDocumentListview(txtPersonnelID.Text)
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteDocuments", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes the selected extra-info rows one statement at a time and tracks whether every
    ''' statement succeeded.
    ''' </summary>
    Private Sub DeleteXtraInfo()
        On Error GoTo ErrorHandler
        'This procedure deletes personnel extra info from the database

        Dim strSQLStmt As String, strItemIDs As String
        Dim blnFlag As Boolean
        Dim blnAllDeleted As Boolean = True

        ' An empty selection returns quietly, without a prompt.
        If lvwXtraInfo.SelectedItems.Count < 1 Then Exit Sub

        If MsgBox("Are you sure that you wish to delete these extra information? Deleted information cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete extra information") = MsgBoxResult.No Then Exit Sub

        ' The count goes straight into the status text. For example, three selected rows give
        ' "Deleting 3 extra information".
        pnlInformation.Text = "Deleting " & lvwXtraInfo.SelectedItems.Count & " extra information"

        For intCounter As Integer = 0 To lvwXtraInfo.SelectedItems.Count - 1
            ' Tag is an Object and is converted implicitly to String here. A Nothing Tag stays
            ' Nothing and becomes an empty string in the next line.
            strItemIDs = lvwXtraInfo.SelectedItems.Item(intCounter).Tag
            strSQLStmt = "DELETE FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & MySqlHelper.EscapeString(If(strItemIDs, "")) & "' "
            blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
            ' A failed statement does not stop the loop; it only clears the flag. With three rows
            ' and the second failing, the other two are still deleted and the status shows the
            ' failure message.
            If Not blnFlag Then blnAllDeleted = False
        Next

        pnlInformation.Text = If(blnAllDeleted, "Deletion complete", "Deletion failed for one or more entries")

        ' The reload removes deleted rows from the list and keeps any rows whose delete failed.
        PopulateXtraInfoListview(txtPersonnelID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Same pattern as DeleteXtraInfo, keyed on HISTORY_ID from each selected item's Tag.
    ''' </summary>
    Private Sub DeleteHistory()
        On Error GoTo ErrorHandler
        'This procedure deletes personnel history
        Dim strSQLStmt As String, strItemIDs As String
        Dim blnFlag As Boolean

        If lvwHistory.SelectedItems.Count < 1 Then Exit Sub

        If MsgBox("Are you sure that you wish to delete these histories? Deleted histories cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete history") = MsgBoxResult.No Then Exit Sub

        pnlInformation.Text = "Deleting " & lvwHistory.SelectedItems.Count & " histories"

        For intCounter As Integer = 0 To lvwHistory.SelectedItems.Count - 1
            strItemIDs = lvwHistory.SelectedItems.Item(intCounter).Tag
            strSQLStmt = "DELETE FROM HISTORY WHERE HISTORY_ID = '" & MySqlHelper.EscapeString(If(strItemIDs, "")) & "' "
            ' The result of each statement is stored but not tested, so the status line below
            ' reports completion whatever the statements return.
            blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
        Next

        pnlInformation.Text = "Deletion complete"

        PopulateHistoryListview(txtPersonnelID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteHistory", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Shows the person's next-of-kin entries. The Tag keeps NEXTOFKIN_ID, which DeleteNextOfKin
    ''' reads as the key of the row to delete.
    ''' </summary>
    Private Sub PopulateNextOfKinListview(ByVal strPersonnelID As String)
        Dim RecordCount As Integer
        On Error GoTo ErrorHandler
        'Will be used to fill the next of kin listview

        lvwNextOfKin.Items.Clear()

        ' Rows are matched only on PERSONNEL_ID, escaped before being quoted.
        Dim rstNextOfKin As DataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, DatabaseConnection, " PERSONNEL_ID = '" & MySqlHelper.EscapeString(txtPersonnelID.Text) & "' ", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If RecordCount > 0 Then
            For intCounter As Integer = 0 To rstNextOfKin.Tables(0).Rows.Count - 1
                With rstNextOfKin.Tables(0).Rows(intCounter)
                    'Filling code goes here
                    Dim itmX As New ListViewItem(DBNullToString(.Item("FIRST_NAME"), False))
                    itmX.Tag = DBNullToString(.Item("NEXTOFKIN_ID"), False)
                    itmX.SubItems.Add(DBNullToString(.Item("LAST_NAME"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("RELATIONSHIP"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("HOME_ADDRESS_1"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("CITY"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("WORK_NO"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("MOBILE_NO"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("HOME_NO"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("FAX_NO"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("E_MAIL"), False))
                    lvwNextOfKin.Items.AddRange(New ListViewItem() {itmX})
                End With
            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateNextOfKinListview", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes the selected next-of-kin rows by the NEXTOFKIN_ID held in each Tag, then reloads the
    ''' list.
    ''' </summary>
    Private Sub DeleteNextOfKin()
        On Error GoTo ErrorHandler
        'This procedure deletes personnel next of kin from the database

        Dim strSQLStmt As String, strItemIDs As String
        Dim blnFlag As Boolean

        If lvwNextOfKin.SelectedItems.Count < 1 Then Exit Sub

        If MsgBox("Are you sure that you wish to delete these next-of-kin entries? Deleted entries cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete next-of-kin entries") = MsgBoxResult.No Then Exit Sub

        pnlInformation.Text = "Deleting " & lvwNextOfKin.SelectedItems.Count & " next-of-kin entries"

        For intCounter As Integer = 0 To lvwNextOfKin.SelectedItems.Count - 1
            strItemIDs = lvwNextOfKin.SelectedItems.Item(intCounter).Tag
            strSQLStmt = "DELETE FROM PERSONNEL_NEXTOF_KIN WHERE NEXTOFKIN_ID = '" & MySqlHelper.EscapeString(If(strItemIDs, "")) & "' "
            blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
        Next

        pnlInformation.Text = "Deletion complete"

        PopulateNextOfKinListview(txtPersonnelID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteNextOfKin", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Shows the person's qualifications, with the key PQ_ID in the Tag. A final computed column
    ''' marks each entry EXPIRED or VALID.
    ''' </summary>
    Private Sub PopulateP_QualfListview(ByVal strPersonnelID As String)
        Dim RecordCount As Integer
        On Error GoTo ErrorHandler
        'Will be used to fill the qualification listview

        lvwQualification.Items.Clear()

        Dim rstPersonnel_Qualf As DataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_QUALF_TABLE_NAME, DatabaseConnection, " PERSONNEL_ID = '" & MySqlHelper.EscapeString(txtPersonnelID.Text) & "'", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If RecordCount > 0 Then
            For intCounter As Integer = 0 To rstPersonnel_Qualf.Tables(0).Rows.Count - 1
                With rstPersonnel_Qualf.Tables(0).Rows(intCounter)
                    'Filling code goes here
                    Dim itmX As New ListViewItem(DBNullToString(.Item("QUALF_TYPE"), False))
                    itmX.Tag = DBNullToString(.Item("PQ_ID"), False)
                    itmX.SubItems.Add(DBNullToString(.Item("QUALF_DESC"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("DATE_TAKEN"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("DATE_GRANTED"), False))
                    itmX.SubItems.Add(DBNullToString(.Item("RENEWABLE"), False))
                    ' The status test below converts RENEWABLE with CBool and RENEW_DATE with
                    ' CDate. A renewable entry whose renew date is a day before now shows EXPIRED.
                    ' A non-renewable entry shows VALID, and because of AndAlso its RENEW_DATE is
                    ' never converted. A renewable entry with a date CDate can't read raises an
                    ' error that ends filling at that row.
                    itmX.SubItems.Add(DBNullToString(.Item("RENEW_DATE"), False))

                    'Check whether list has expired or it is still valid
                    If CBool(DBNullToString(.Item("RENEWABLE"), False)) AndAlso Now > CDate(DBNullToString(.Item("RENEW_DATE"), False)) Then
                        ' The status is added as the last sub-item, after RENEW_DATE.
                        itmX.SubItems.Add("EXPIRED")
                    Else
                        itmX.SubItems.Add("VALID")
                    End If
                    lvwQualification.Items.AddRange(New ListViewItem() {itmX})
                End With
            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateP_QualfListview", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes the selected qualification rows by the PQ_ID held in each Tag, then reloads the
    ''' list.
    ''' </summary>
    Private Sub DeleteP_Qualf()
        On Error GoTo ErrorHandler
        'This procedure deletes personnel qualifications from the database

        Dim strSQLStmt As String, strItemIDs As String
        Dim blnFlag As Boolean

        If lvwQualification.SelectedItems.Count < 1 Then Exit Sub

        If MsgBox("Are you sure that you wish to delete these qualification entries? Deleted entries cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete qualification entries") = MsgBoxResult.No Then Exit Sub

        pnlInformation.Text = "Deleting " & lvwQualification.SelectedItems.Count & " qualification entries"

        For intCounter As Integer = 0 To lvwQualification.SelectedItems.Count - 1
            strItemIDs = lvwQualification.SelectedItems(intCounter).Tag
            strSQLStmt = "DELETE FROM PERSONNEL_QUALIFICATION WHERE PQ_ID = '" & MySqlHelper.EscapeString(If(strItemIDs, "")) & "' "
            blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
        Next

        pnlInformation.Text = "Deletion complete"

        PopulateP_QualfListview(txtPersonnelID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteNextOfKin", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Shows the absence hours for the selected person and absence type, counted from the chosen
    ''' start date with its time part dropped, plus the same amount in days.
    ''' </summary>
    Private Sub UpdateAbsences()
        On Error GoTo ErrorHandler
        'This procedure shows the absence hours (and days) of the selected person for the selected absence type
        Dim dblHours As Double, dblDays As Double

        dblHours = CalculateAbsences(txtPersonnelID.Text, cboAbsenceType.Text, dtpStartDate.Value.Date, DatabaseConnection)
        ' Days are hours divided by the hours-per-day constant. With an 8-hour day, 20 hours give
        ' 2.5 days, which are formatted with SBS_DEF_NUMERIC_FORMAT in the text box.
        dblDays = dblHours / SBS_HOURS_WORKED_IN_A_DAY

        ' The hours are shown as returned, while the days go through the numeric format. A result
        ' of 20 hours therefore shows as "20 (" followed by the formatted 2.5 and " days)".
        txtNoOfAbsHours.Text = CStr(dblHours) & " (" & Format(dblDays, SBS_DEF_NUMERIC_FORMAT) & " days)"

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "UpdateAnnualLeave", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lists the person's absences with PERSONNEL_ABS_ID in each Tag. DeleteAbsences reads that Tag
    ''' as the key of the row to delete.
    ''' </summary>
    Private Sub PopulateAbsenceListView(ByVal strPersonnelID As String)
        Dim RecordCount As Integer
        On Error GoTo ErrorHandler

        lvwAbsences.Items.Clear()

        ' Besides the person, rows must carry the record flag SBS_ABS_RECORD_TAG_RECORD. Rows with
        ' any other RECORD_FLAG never appear here.
        Dim rstAbsences As DataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_ABSENCES_TABLE_NAME, DatabaseConnection, " PERSONNEL_ID = '" & MySqlHelper.EscapeString(txtPersonnelID.Text) & "' AND RECORD_FLAG = '" & SBS_ABS_RECORD_TAG_RECORD & "' ", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If RecordCount > 0 Then

            For intCounter As Integer = 0 To rstAbsences.Tables(0).Rows.Count - 1
                With rstAbsences.Tables(0).Rows(intCounter)
                    Dim itmX As New ListViewItem(DBNullToString(.Item("ABSENCE_TYPE"), False))
                    itmX.Tag = DBNullToString(.Item("PERSONNEL_ABS_ID"), False)
                    itmX.SubItems.Add(DBNullToString(.Item("DATE_ABS_TAKEN"), False))
                    ' ABSENCE_HOURS is converted with CDbl before formatting, so a value that is
                    ' not numeric raises an error and ends filling at that row.
                    itmX.SubItems.Add(Format(CDbl(DBNullToString(.Item("ABSENCE_HOURS"), False)), SBS_DEF_NUMERIC_FORMAT))
                    itmX.SubItems.Add(DBNullToString(.Item("REASON"), False))
                    lvwAbsences.Items.AddRange(New ListViewItem() {itmX})
                End With
            Next

        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateAbsenceListView", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes the selected absence rows by the PERSONNEL_ABS_ID held in each Tag, then reloads the
    ''' list.
    ''' </summary>
    Private Sub DeleteAbsences()
        On Error GoTo ErrorHandler
        'This procedure deletes personnel absences from the database

        Dim strSQLStmt As String, strItemIDs As String
        Dim blnFlag As Boolean

        If lvwAbsences.SelectedItems.Count < 1 Then Exit Sub

        If MsgBox("Are you sure that you wish to delete these absence entries? Deleted entries cannot be restored.", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete absence entries") = MsgBoxResult.No Then Exit Sub

        pnlInformation.Text = "Deleting " & lvwAbsences.SelectedItems.Count & " absence entries"

        For intCounter As Integer = 0 To lvwAbsences.SelectedItems.Count - 1
            strItemIDs = lvwAbsences.SelectedItems(intCounter).Tag
            strSQLStmt = "DELETE FROM PERSONNEL_ABSENCES WHERE PERSONNEL_ABS_ID = '" & MySqlHelper.EscapeString(If(strItemIDs, "")) & "' "
            blnFlag = ExecuteMySQLStatement(strSQLStmt, DatabaseConnection, "")
        Next

        pnlInformation.Text = "Deletion complete"

        PopulateAbsenceListView(txtPersonnelID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "DeleteAbsences", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Fills the absence-type combo from PROGRAM_SETTINGS names ending in _ABSRATE, showing each
    ''' name without that suffix.
    ''' </summary>
    Private Sub PopulateAbsenceComboBox()
        Dim rstSettings As DataSet
        Dim RecordCount As Integer
        On Error GoTo ErrorHandler
        'This procedure will be called when the absence form loads. It will take all the absence types
        'from the settings table and put them in the combo box.

        cboAbsenceType.Items.Clear()
        'Assuming that absence types are stored in the program settings table with 
        'keys that end with "_ABSRATE" to differentiate them from the other absence types
        Dim blnResult As Boolean

        ' In a SQL LIKE pattern the underscore matches any single character. The pattern therefore
        ' also accepts names such as "SICKXABSRATE", in which the Replace below finds no
        ' "_ABSRATE" to remove.
        blnResult = RetrieveMySQLData("SELECT * FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE '%_ABSRATE' ", DatabaseConnection, rstSettings, RecordCount, 0, "")

        ' With no matching settings the combo is left empty after the Clear above.
        If RecordCount >= 1 Then
            'If at least one absence type was found then we should list them. The format that we will use
            'will be that the key name will have a suffix "_ABSRATE" so we will split the key and get the
            'middle part.
            Dim strKey As String
            For intCounter As Integer = 0 To rstSettings.Tables(0).Rows.Count - 1
                With rstSettings.Tables(0).Rows(intCounter)
                    ' SETTINGS_NAME is converted implicitly from the row's Object value to String.
                    strKey = .Item("SETTINGS_NAME")
                    ' Replace removes every occurrence of "_ABSRATE", so "SICK_ABSRATE" is listed
                    ' as "SICK".
                    cboAbsenceType.Items.Add(Replace(strKey, "_ABSRATE", ""))
                End With
            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "PopulateAbsenceComboBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

End Class
