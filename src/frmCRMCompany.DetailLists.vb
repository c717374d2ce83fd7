Imports MySql.Data.MySqlClient
Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form

#Region "Form specific functions"

    ''' <summary>
    ''' Fills the country, state, city and suburb combos with every distinct name in COUNTRIES, with
    ''' no filtering between levels. The selection handlers for the country, state and city combos
    ''' later narrow these lists. The four blocks are alike, and each reuses dsTemp and lngTemp from
    ''' the block before it.
    ''' </summary>
    Private Sub InitCountryStateLookup()
        'Initializes the lookup values in all the country/state/suburb combo boxes


        On Error GoTo ErrorHandler

        Dim dsTemp As DataSet
        Dim lngTemp As Integer
        Dim intCtr As Integer

        Dim blnFound As Boolean
        Dim drCurr As DataRow
        Dim strSQLQuery As String

        'retrieve the data
        strSQLQuery = "SELECT DISTINCT COUNTRY_NAME FROM COUNTRIES "
        ' The combo is cleared and refilled only when the count is above zero. With no rows it
        ' keeps whatever items it already had.
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsTemp, lngTemp, 0, "")
        If lngTemp > 0 Then
            'load this to the combo box
            cboCountry.Items.Clear()
            For intCtr = 0 To dsTemp.Tables(0).Rows.Count - 1
                drCurr = dsTemp.Tables(0).Rows(intCtr)

                ' Names that are blank after trimming are skipped, so the list never holds an
                ' empty entry.
                If Trim(drCurr.Item("COUNTRY_NAME")) <> "" Then cboCountry.Items.Add(Trim(DBNullToString(drCurr.Item("COUNTRY_NAME"), False)))


            Next
        End If


        ' States come from the same COUNTRIES table as countries. Each row there holds one
        ' country, state, city and suburb combination.
        strSQLQuery = "SELECT DISTINCT STATE_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsTemp, lngTemp, 0, "")
        If lngTemp > 0 Then
            'load this to the combo box
            cboState.Items.Clear()
            For intCtr = 0 To dsTemp.Tables(0).Rows.Count - 1
                drCurr = dsTemp.Tables(0).Rows(intCtr)

                If Trim(drCurr.Item("STATE_NAME")) <> "" Then cboState.Items.Add(Trim(DBNullToString(drCurr.Item("STATE_NAME"), False)))


            Next
        End If

        ' Cities are listed across all countries and states here, because nothing is selected yet
        ' to narrow them.
        strSQLQuery = "SELECT DISTINCT CITY_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsTemp, lngTemp, 0, "")
        If lngTemp > 0 Then
            'load this to the combo box
            cboCity.Items.Clear()
            For intCtr = 0 To dsTemp.Tables(0).Rows.Count - 1
                drCurr = dsTemp.Tables(0).Rows(intCtr)

                If Trim(drCurr.Item("CITY_NAME")) <> "" Then cboCity.Items.Add(Trim(DBNullToString(drCurr.Item("CITY_NAME"), False)))


            Next
        End If

        ' Suburbs are the last level, and the pattern is the same.
        strSQLQuery = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsTemp, lngTemp, 0, "")
        If lngTemp > 0 Then
            'load this to the combo box
            cboSuburb.Items.Clear()
            For intCtr = 0 To dsTemp.Tables(0).Rows.Count - 1
                drCurr = dsTemp.Tables(0).Rows(intCtr)

                If Trim(drCurr.Item("SUBURB_NAME")) <> "" Then cboSuburb.Items.Add(Trim(DBNullToString(drCurr.Item("SUBURB_NAME"), False)))


            Next
        End If
        Exit Sub

' The error is reported rather than raised, so a failed lookup leaves the combos partly filled
' instead of stopping the form.
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "InitCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Checks whether the typed country, state, city and suburb combination exists in COUNTRIES. If
    ''' it does not, the user is offered an insert. A field left blank is left out of both the match
    ''' and the insert.
    ''' </summary>
    Private Sub CheckCountryStateLookup()
        'checks the country/state/suburb combo to see if the entries are valid
        'else ask the user if they want to add a new entry

        On Error GoTo ErrorHandler

        Dim dsTemp As DataSet
        Dim lngTemp As Integer

        Dim blnFound As Boolean
        Dim strSQLQuery As String


        ' With all four fields blank there is nothing to check or add.
        If Trim(cboCountry.Text) = "" And Trim(cboState.Text) = "" And Trim(cboCity.Text) = "" And Trim(cboSuburb.Text) = "" Then
            Exit Sub 'nothing selected
        End If

        ' The lookup check runs only when the LookupOption setting in the XML settings file beside
        ' the program reads as True.
        If Not CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)) Then
            Exit Sub
        End If

        ' The country clause is always present, so a blank country is matched as COUNTRY_NAME =
        ' ''. The other three clauses are added only when their field has text. For example,
        ' country Australia, blank state and city Sydney give WHERE COUNTRY_NAME = 'Australia' AND
        ' CITY_NAME = 'Sydney'.
        strSQLQuery = "SELECT * FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "' "
        If Trim(cboState.Text) <> "" Then strSQLQuery = strSQLQuery & "AND STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "' "
        If Trim(cboCity.Text) <> "" Then strSQLQuery = strSQLQuery & "AND CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "' "
        If Trim(cboSuburb.Text) <> "" Then strSQLQuery = strSQLQuery & "AND SUBURB_NAME = '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "' "
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsTemp, lngTemp, 0, "")
        ' Any matching row counts as found, even one with extra levels filled, so no prompt
        ' appears.
        If lngTemp > 0 Then Exit Sub

        If MsgBox("Do you want the entry [" & cboCountry.Text & "," & cboState.Text & "," & cboCity.Text & "," & cboSuburb.Text & "] added to the Lookup table?", MsgBoxStyle.YesNo, "Add Lookup value") = MsgBoxResult.No Then Exit Sub

        'insert into table
        strSQLQuery = "INSERT INTO COUNTRIES (COUNTRY_NAME"

        ' The column list and the values list use the same blank tests in the same order, so each
        ' value lines up with its column. The example above becomes INSERT INTO COUNTRIES
        ' (COUNTRY_NAME, CITY_NAME) VALUES ('Australia', 'Sydney').
        If Trim(cboState.Text) <> "" Then strSQLQuery = strSQLQuery & ", STATE_NAME"
        If Trim(cboCity.Text) <> "" Then strSQLQuery = strSQLQuery & ", CITY_NAME"
        If Trim(cboSuburb.Text) <> "" Then strSQLQuery = strSQLQuery & ", SUBURB_NAME"
        strSQLQuery = strSQLQuery & ") VALUES ('"

        strSQLQuery = strSQLQuery & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"

        If Trim(cboState.Text) <> "" Then strSQLQuery = strSQLQuery & ", '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        If Trim(cboCity.Text) <> "" Then strSQLQuery = strSQLQuery & ", '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"
        If Trim(cboSuburb.Text) <> "" Then strSQLQuery = strSQLQuery & ", '" & CleanUpSQLForMySQL(Trim(cboSuburb.Text), False) & "'"
        strSQLQuery = strSQLQuery & ")"

        ' ExecuteMySQLStatement reports success as a Boolean, and the message shown depends on it.
        blnFound = ExecuteMySQLStatement(strSQLQuery, DatabaseConnection, "")
        If blnFound = True Then
            MsgBox("Lookup table updated", MsgBoxStyle.Information, "Lookup value inserted")
        Else
            MsgBox("Lookup table failed", MsgBoxStyle.Exclamation, "Lookup value insertion failed")
        End If


        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "CheckCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")

    End Sub


    ''' <summary>
    ''' Clears the company screen so its fields can be typed in as search criteria, and switches the
    ''' form to search mode.
    ''' </summary>
    Private Sub PrepareSearchScreen()
        'prepare the search screen for data entry

        On Error GoTo ErrorHandler

        ' CheckForChanges runs first, so edits to the record on screen are dealt with before the
        ' fields are wiped. A False result leaves the screen untouched.
        If Not CheckForChanges() Then Exit Sub 'Check for any unsaved record
        'Prepare the screen for searching
        txtCompanyID.ReadOnly = False
        Me.txtCompanyID.Text = ""
        Me.cboRegOffice.Text = ""
        Me.txtDateCreated.ReadOnly = False
        Me.txtDateCreated.Text = ""

        Me.txtCompanyName.Text = ""
        Me.cboGroupTag.Text = ""
        Me.txtAddress1.Text = ""
        Me.txtAddress2.Text = ""
        Me.txtPhNumber1.Text = ""
        Me.txtPhNumber2.Text = ""
        Me.txtFaxNumber.Text = ""
        Me.cboSuburb.Text = ""
        Me.cboState.Text = ""
        Me.txtPostCode.Text = ""
        Me.cboCountry.Text = ""
        Me.txtWebPage.Text = ""
        Me.txtEMail.Text = ""
        Me.txtRemarks.Text = ""
        Me.cboCity.Text = ""
        Me.txtTotalSale.ReadOnly = False
        Me.txtTotalSale.Text = ""
        Me.txtABNACNNo.Text = ""
        Me.cboPayTerms.Text = ""
        Me.txtModifiedBy.ReadOnly = False
        Me.txtModifiedBy.Text = ""
        Me.txtTimeModified.ReadOnly = False
        Me.txtTimeModified.Text = ""
        Me.cboCompanyType.Text = ""
        ' The detail lists are emptied too, so no rows from the previous company remain visible
        ' during the search.
        Me.lstContacts.Items.Clear()
        Me.lvwOpportunities.Items.Clear()

        Me.lvwCRMCompHistory.Items.Clear()
        Me.lvwCompXtraInfo.Items.Clear()

        ' In search mode the next Find click runs DoSearchRecord instead of calling this method
        ' again.
        Me.FormMode = SBS_FORM_MODE_SEARCH

        ' The flag is reset after the fields are cleared, so search mode starts with no pending
        ' changes.
        Me.HasBeenChanged = False
        Me.Text = SBS_COMPANY_FORM_DEF_TITLE & " - Easy Search Mode"

        'reset record number
        Me.lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"
        ' Unlocking has no meaning without a record, so both the toolbar button and the menu item
        ' are disabled.
        Me.tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany", "PrepareSearchScreen", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Loads the history notes for the company on screen into lvwCRMCompHistory. It is called again
    ''' after any change to those notes.
    ''' </summary>
    Private Sub PopulateCompHistoryListBox(ByVal strCompanyID As String)
        'populates the history listbox with relevant history information
        On Error GoTo ErrorHandler

        Dim intCountRecords As Integer
        Dim dsMainTable As DataSet

        Dim drCurr As DataRow

        Dim intCtr As Integer
        Dim lvwCurrentRecord As ListViewItem

        ' The list is cleared first, so a reload after an add, edit or delete does not repeat
        ' rows.
        Me.lvwCRMCompHistory.Items.Clear()

        ' History rows are linked through owner and key columns: the owner is the company table,
        ' key 1 is COMPANY_ID, and its value is txtCompanyID.Text. LastSQLQuery receives the query
        ' text, which is then copied to LastSQLCommand.
        dsMainTable = LoadMySQLTableIntoDataSet _
              (SBS_CRM_HISTORY_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_CRM_COMPANY_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(Me.txtCompanyID.Text, False) & "' ", "", intCountRecords, Me.LastSQLQuery)
        Me.LastSQLCommand = Me.LastSQLQuery


        ' The loop runs only when the loader reports rows. With none, the list stays empty from
        ' the clear above.
        If intCountRecords > 0 Then

            For intCtr = 0 To dsMainTable.Tables(0).Rows.Count - 1
                drCurr = dsMainTable.Tables(0).Rows(intCtr)

                'get the history information
                lvwCurrentRecord = New ListViewItem(DBNullToString(drCurr.Item("HISTORY_TEXT"), False))

                ' The Tag holds HISTORY_ID, which DeleteCompHistory and the double-click handler
                ' use as the record key. The subitems are modified time, modified by, creation
                ' date and created by, in columns 1 to 4.
                lvwCurrentRecord.Tag = DBNullToString(drCurr.Item("HISTORY_ID"), False)
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("MODIFIED_TIME"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("MODIFIED_BY"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("CREATION_DATE"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("CREATED_BY"), False))

                Me.lvwCRMCompHistory.Items.AddRange(New ListViewItem() {lvwCurrentRecord})


            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "PopulateCompHistoryListBox", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Loads the extra information entries for the company on screen into lvwCompXtraInfo. It uses
    ''' the same owner and key linkage as the history list.
    ''' </summary>
    Private Sub PopulateCompXtraListBox(ByVal strCompanyID As String)
        'populates the company extra info listbox with relevant extra information
        On Error GoTo ErrorHandler

        Dim intCountRecords As Integer
        Dim dsMainTable As DataSet

        Dim drCurr As DataRow

        Dim intCtr As Integer
        Dim lvwCurrentRecord As ListViewItem

        ' Cleared first for the same reason as the history list.
        Me.lvwCompXtraInfo.Items.Clear()

        dsMainTable = LoadMySQLTableIntoDataSet _
              (SBS_CRM_XTRA_INFO_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_CRM_COMPANY_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(Me.txtCompanyID.Text, False) & "' ", "", intCountRecords, Me.LastSQLQuery)
        Me.LastSQLCommand = Me.LastSQLQuery


        If intCountRecords > 0 Then

            For intCtr = 0 To dsMainTable.Tables(0).Rows.Count - 1
                drCurr = dsMainTable.Tables(0).Rows(intCtr)

                'get the extra information
                lvwCurrentRecord = New ListViewItem(DBNullToString(drCurr.Item("FIELD_NAME"), False))

                ' The Tag holds EXTRA_INFO_ID for DeleteCompXtraInfo and the double-click handler.
                ' The field text goes in column 1, beside the field name.
                lvwCurrentRecord.Tag = DBNullToString(drCurr.Item("EXTRA_INFO_ID"), False)
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("FIELD_TEXT"), False))

                Me.lvwCompXtraInfo.Items.AddRange(New ListViewItem() {lvwCurrentRecord})


            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "PopulateCompXtraListBox", Err.Number, Err.Source, Err.Description, "", "")

    End Sub


    ''' <summary>
    ''' Loads the company's opportunities into lvwOpportunities.
    ''' </summary>
    Private Sub PopulateCompOppListView(ByVal strCompanyID As String)
        'populates the opportunity listview with relevant Opp information
        On Error GoTo ErrorHandler

        Dim intCountRecords As Integer
        Dim dsMainTable As DataSet

        Dim drCurr As DataRow

        Dim intCtr As Integer
        Dim lvwCurrentRecord As ListViewItem

        Me.lvwOpportunities.Items.Clear()

        ' Unlike history and extra information, opportunities are matched on their own COMPANY_ID
        ' column rather than on owner and key columns.
        dsMainTable = LoadMySQLTableIntoDataSet _
              (SBS_CRM_COMPANY_OPP_TABLE_NAME, DatabaseConnection, " COMPANY_ID = '" & CleanUpSQLForMySQL(Me.txtCompanyID.Text, False) & "' ", "", intCountRecords, Me.LastSQLQuery)
        Me.LastSQLCommand = Me.LastSQLQuery


        If intCountRecords > 0 Then

            For intCtr = 0 To dsMainTable.Tables(0).Rows.Count - 1
                drCurr = dsMainTable.Tables(0).Rows(intCtr)

                'get the opportunity information
                lvwCurrentRecord = New ListViewItem(DBNullToString(drCurr.Item("TOPIC"), False))

                ' The Tag holds OPPORTUNITY_ID. The subitems are summary, contact, follow-up date,
                ' importance, creation date and created by, in columns 1 to 6.
                lvwCurrentRecord.Tag = DBNullToString(drCurr.Item("OPPORTUNITY_ID"), False)
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("SUMMARY"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("CONTACT_NAME"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("FOLLOW_UP_DATE"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("IMPORTANCE"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("CREATION_DATE"), False))
                lvwCurrentRecord.SubItems.Add(DBNullToString(drCurr.Item("CREATED_BY"), False))


                Me.lvwOpportunities.Items.AddRange(New ListViewItem() {lvwCurrentRecord})


            Next
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "PopulateCompOppListView", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Deletes each selected history note by its Tag ID, then reloads the list from the database.
    ''' </summary>
    Private Sub DeleteCompHistory()
        'deletes the selected histories


        On Error GoTo ErrorHandler

        Dim blnExecuted As Boolean
        Dim intCtr As Integer
        Dim strSQL As String

        Dim strHistoryID As String
        ' Starts as True, and any failed statement turns it False, so the final message covers
        ' every selected note.
        Dim blnAllExecuted As Boolean = True

        ' With nothing selected, the method returns before asking for confirmation.
        If Me.lvwCRMCompHistory.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("Are you sure that you wish to delete these histories? Deleted histories cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete history") = MsgBoxResult.No Then Exit Sub

        Me.pnlInformation.Text = "Deleting " & Me.lvwCRMCompHistory.SelectedItems.Count & " histories"

        ' The list is reloaded only after this loop, so the selection indexes stay valid while
        ' rows are deleted.
        For intCtr = 0 To Me.lvwCRMCompHistory.SelectedItems.Count - 1
            strHistoryID = Me.lvwCRMCompHistory.SelectedItems.Item(intCtr).Tag

            strSQL = "DELETE FROM HISTORY WHERE HISTORY_ID = '" & CleanUpSQLForMySQL(strHistoryID, False) & "' "

            blnExecuted = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
            If Not blnExecuted Then blnAllExecuted = False

        Next
        ' For example, three selected notes with one failed delete show the failure message, and
        ' the reload then still lists the note that remains.
        If blnAllExecuted Then
            Me.pnlInformation.Text = "Deletion complete"
        Else
            Me.pnlInformation.Text = "Deletion failed for one or more histories"
        End If
        Call PopulateCompHistoryListBox(txtCompanyID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "DeleteCompHistory", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Deletes each selected opportunity by the OPPORTUNITY_ID held in its Tag.
    ''' </summary>
    Private Sub DeleteCompOpp()
        'deletes the selected opportunities


        On Error GoTo ErrorHandler

        Dim blnExecuted As Boolean
        Dim intCtr As Integer
        Dim strSQL As String

        Dim strOppID As String

        If Me.lvwOpportunities.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("Are you sure that you wish to delete these opportunities? Deleted opportunities cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete opportunity") = MsgBoxResult.No Then Exit Sub

        Me.pnlInformation.Text = "Deleting " & Me.lvwOpportunities.SelectedItems.Count & " opportunities"

        ' As with histories, the selection is read by index and left unchanged until the reload
        ' after the loop.
        For intCtr = 0 To Me.lvwOpportunities.SelectedItems.Count - 1
            strOppID = Me.lvwOpportunities.SelectedItems.Item(intCtr).Tag

            strSQL = "DELETE FROM COMPANY_OPPORTUNITY WHERE OPPORTUNITY_ID = '" & CleanUpSQLForMySQL(strOppID, False) & "' "

            blnExecuted = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")

        Next
        Me.pnlInformation.Text = "Deletion complete"
        ' The reload from the database shows whichever opportunities remain.
        Call PopulateCompOppListView(txtCompanyID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "DeleteCompOpp", Err.Number, Err.Source, Err.Description, "", "")

    End Sub


    ''' <summary>
    ''' Deletes each selected extra information entry by the EXTRA_INFO_ID held in its Tag, then
    ''' reloads the list.
    ''' </summary>
    Private Sub DeleteCompXtraInfo()
        'deletes the selected extra info


        On Error GoTo ErrorHandler

        Dim blnExecuted As Boolean
        Dim intCtr As Integer
        Dim strSQL As String

        Dim strExtraInfoID As String

        If Me.lvwCompXtraInfo.SelectedItems.Count <= 0 Then Exit Sub
        If MsgBox("Are you sure that you wish to delete these extra information? Deleted information cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete extra information") = MsgBoxResult.No Then Exit Sub

        Me.pnlInformation.Text = "Deleting " & Me.lvwCompXtraInfo.SelectedItems.Count & " extra information"

        ' Each ID is passed through CleanUpSQLForMySQL before it is placed inside the quoted
        ' literal.
        For intCtr = 0 To Me.lvwCompXtraInfo.SelectedItems.Count - 1
            strExtraInfoID = Me.lvwCompXtraInfo.SelectedItems.Item(intCtr).Tag

            strSQL = "DELETE FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & CleanUpSQLForMySQL(strExtraInfoID, False) & "' "

            blnExecuted = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")

        Next
        Me.pnlInformation.Text = "Deletion complete"
        Call PopulateCompXtraListBox(txtCompanyID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "DeleteCompXtraInfo", Err.Number, Err.Source, Err.Description, "", "")

    End Sub


#End Region

End Class
