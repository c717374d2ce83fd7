Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop.Outlook
Partial Public Class frmCRMCompany
    Inherits Form

    Private strLastSearchClause As String = ""

    ' ****** Change screen properties and fields according to the form's mode
    Private Sub ChangeFormMode(ByVal strMode As String)
        On Error GoTo ChangeFormMode_Error

        Select Case strMode
            Case SBS_FORM_MODE_NEW
                txtCompanyID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True

                tbbDeleteRecord.Enabled = False
                mnuDeleteRecord.Enabled = False
                tbbRefresh.Enabled = False
                mnuRefreshRecord.Enabled = False
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
                mnuSearch.Enabled = False
                tbbSearch.Enabled = False

                cmdAddCompHist.Enabled = False
                cmdRemoveCompHist.Enabled = False
                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False
                cmdAddOpp.Enabled = False
                cmdRemoveOpp.Enabled = False
                cmdAddDocs.Enabled = False
                cmdRemoveDocs.Enabled = False
                ' Clearing the flag means a later CheckForChanges will not prompt for edits made
                ' before the mode switch.
                HasBeenChanged = False
                ' The contact buttons are not changed in New mode; disabling the group keeps them
                ' out of reach until the record exists.
                grpContacts.Enabled = False

            Case SBS_FORM_MODE_UPDATE
                ' READ ONLY THE FOLLOWING: COMPANY ID, CREATED DATE, LAST UPDATED BY, MODIFICATION TIME
                txtCompanyID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtCompanyID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True

                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddCompHist.Enabled = True
                cmdRemoveCompHist.Enabled = True
                cmdAddXtraInfo.Enabled = True
                cmdRemoveXtraInfo.Enabled = True
                cmdAddOpp.Enabled = True
                cmdRemoveOpp.Enabled = True
                cmdAddDocs.Enabled = True
                cmdRemoveDocs.Enabled = True

                UnlockOrLockRecord(False)
                ' This overrides the " - Update" title that UnlockOrLockRecord has just set, so
                ' the order of these two lines decides the caption. The title uses FormMode, not
                ' strMode.
                Me.Text = SBS_COMPANY_FORM_DEF_TITLE & " - [" & FormMode & "]"
                HasBeenChanged = False
                grpContacts.Enabled = True

                cmdAddContact.Enabled = True
                cmdRemoveContact.Enabled = True

            Case SBS_FORM_MODE_BROWSE
                ' ISSUE: Should read only screens read only in Browse mode?
                txtCompanyID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtCompanyID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True

                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddCompHist.Enabled = False
                cmdRemoveCompHist.Enabled = False
                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False
                cmdAddOpp.Enabled = False
                cmdRemoveOpp.Enabled = False
                cmdAddDocs.Enabled = False
                cmdRemoveDocs.Enabled = False

                mnuUnlockRecord.Enabled = True
                UnlockOrLockRecord(True)
                Me.Text = SBS_COMPANY_FORM_DEF_TITLE
                HasBeenChanged = False
                grpContacts.Enabled = True

                cmdAddContact.Enabled = False
                cmdRemoveContact.Enabled = False

            ' Search mode leaves the ReadOnly state of the text boxes as the previous mode set it.
            Case SBS_FORM_MODE_SEARCH
                tbbDeleteRecord.Enabled = False
                mnuDeleteRecord.Enabled = False
                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True
                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddCompHist.Enabled = False
                cmdRemoveCompHist.Enabled = False
                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False
                cmdAddOpp.Enabled = False
                cmdRemoveOpp.Enabled = False
                cmdAddDocs.Enabled = False
                cmdRemoveDocs.Enabled = False

                mnuUnlockRecord.Enabled = True
                UnlockOrLockRecord(True)
                ' This must follow UnlockOrLockRecord(True), which resets the caption to the
                ' default title; otherwise the search-mode caption would be lost.
                Me.Text = SBS_COMPANY_FORM_DEF_TITLE & " - Easy Search Mode"
                HasBeenChanged = False
                grpContacts.Enabled = False

                cmdAddContact.Enabled = False
                cmdRemoveContact.Enabled = False

            ' An unknown mode changes no controls, but the colour customisation below still runs.
            Case Else

        End Select

        ' This is skipped when an error jumps to the handler, so a failed mode change leaves the
        ' default colours.
        ApplyColorCustomisation(Me)

        Exit Sub

ChangeFormMode_Error:

        SBSErrorHandling("frmCRMCompany.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** When clicked on first, previous, next or last button, go to the appropiate record
    Private Sub BrowsingRecords(ByVal strDirection As String)
        On Error GoTo BrowsingRecords_Error

        ' First, we really need to check to see whether the current record has been modified. Prompt and save if needed
        If Not CheckForChanges() Then Exit Sub

        FormMode = SBS_FORM_MODE_BROWSE

        ' On an empty table nothing is navigated, and the screen keeps whatever it showed before.
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then

            Dim blnDataLoaded As Boolean

            blnDataLoaded = NavigateRecord(strDirection, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            blnDataLoaded = PopulateScreen(CurrentDataRow)

        End If

        Exit Sub

BrowsingRecords_Error:

        SBSErrorHandling("frmCRMCompany.vb", "BrowsingRecords", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Activate the Unlock Record button, change screen appearance to field-updating
    Private Sub UnlockOrLockRecord(ByVal blnLockState As Boolean)
        On Error GoTo UnlockOrLockRecord_Error

        ' True means locked: locked icon, menu item unchecked, button released. The button stays
        ' enabled in both states so the user can toggle it.
        If blnLockState = True Then
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            ' Callers that set Me.Text after this call override this caption.
            Me.Text = SBS_COMPANY_FORM_DEF_TITLE
        Else
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
            mnuUnlockRecord.Checked = True
            tbbUnlockRecord.Pushed = True
            Me.Text = SBS_COMPANY_FORM_DEF_TITLE & " - Update"
        End If

        Exit Sub

UnlockOrLockRecord_Error:

        SBSErrorHandling("frmCRMCompany.vb", "UnlockOrLockRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Delete a record from the currently screen being looked at
    Private Sub DeleteRecord()
        ' ISSUE: Delete all company information, and get rid of all details. Also, the record must be freed to the public
        On Error GoTo DeleteRecord_Error

        ' SBS_AUTO_ASSIGNED marks a record that has never been saved, so there is no stored row to
        ' delete.
        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete an empty or unsaved record", vbOKOnly + vbInformation, "Empty or unsaved record")
            Exit Sub
        End If

        If MsgBox("Are you sure that you wish to delete this record? Deleted records and its documents cannot be restored.", vbYesNo + vbInformation, "Delete Record") = vbNo Then
            Exit Sub
        End If

        Dim blnDeleteResult As Boolean
        blnDeleteResult = DeleteCompanyData(Me)

        ' Once the rows are gone, delete the company's own document folder, then its contacts'
        ' document folders
        If blnDeleteResult Then blnDeleteResult = DeleteDocumentFolder(SBS_CRM_COMPANY_TABLE_NAME, "COMPANY_ID", txtCompanyID.Text)
        If blnDeleteResult Then blnDeleteResult = DeleteDocumentFolder(SBS_CRM_COMPANY_CONTACT_TABLE_NAME, "COMPANY_ID", txtCompanyID.Text)

        ' The row delete and both folder deletes decide which message is shown.
        If blnDeleteResult = True Then
            MsgBox("Record was deleted", vbOKOnly + vbInformation, "Record deleted")
        Else
            MsgBox("Record was not deleted due to unknown error", vbOKOnly + vbInformation, "Record was not deleted")
        End If

        ' The full table is reloaded so the deleted company disappears and the first record is
        ' shown. If no rows remain, the screen is not repopulated.
        LoadAllRecords()

        Exit Sub

DeleteRecord_Error:

        SBSErrorHandling("frmCRMCompany.vb", "DeleteRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Load all record from table Company Information
    Private Sub LoadAllRecords()
        On Error GoTo LoadAllRecords_Error

        If Not CheckForChanges() Then Exit Sub
        strLastSearchClause = ""
        Dim intRecordCount As Integer
        ' Empty filter and sort strings load the whole company table. LastSQLCommand keeps this
        ' query for later use.
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, "", "", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            Dim blnDataLoaded As Boolean
            blnDataLoaded = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnDataLoaded = PopulateScreen(CurrentDataRow)
        End If
        ' The lookups and combo boxes are refreshed even when the table is empty, so a new record
        ' can still be entered.
        InitCountryStateLookup()

        ' Populate the CRM Company combo boxes: type, group tag, region office and payment terms
        Dim blnComboBoxPopulated As Boolean
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboCompanyType, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboGroupTag, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboRegOffice, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboPayTerms, cnDBConnection)

        Exit Sub

LoadAllRecords_Error:

        SBSErrorHandling("frmCRMCompany.vb", "LoadAllRecords", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Refresh the currently specific record
    Private Sub RefreshSpecificRecord()
        On Error GoTo RefreshSpecificRecord_Error

        If Not CheckForChanges() Then Exit Sub

        Dim intRecordCount As Integer
        Dim intCurrentRecordNumber As Integer

        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, strLastSearchClause, "", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            Dim blnDataLoaded As Boolean
            ' Refresh reruns the last query and reopens the row of the company on screen. Only
            ' when that company is no longer there does the same row position open.
            intCurrentRecordNumber = CurrentRowPointer
            intCurrentRecordNumber = FindRowNumber(CurrentDataSet, "COMPANY_ID", txtCompanyID.Text, intCurrentRecordNumber)
            blnDataLoaded = NavigateToRecordNumber(intCurrentRecordNumber, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnDataLoaded = PopulateScreen(CurrentDataRow)
        End If

        InitCountryStateLookup()

        ' Populate the CRM Company combo boxes: type, group tag, region office and payment terms
        Dim blnComboBoxPopulated As Boolean
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboCompanyType, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboGroupTag, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboRegOffice, cnDBConnection)
        blnComboBoxPopulated = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboPayTerms, cnDBConnection)

        ' The form returns to Browse with the dirty flag cleared, so the freshly loaded values are
        ' not treated as edits.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

        Exit Sub

RefreshSpecificRecord_Error:

        SBSErrorHandling("frmCRMCompany.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ' **** Prompt user if the current screen contents have been modified when user navigate to other record. Answering yes will trigger an update
    Private Function CheckForChanges() As Boolean
        On Error GoTo CheckForChanges_Error
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        If HasBeenChanged = True Then
            ' No returns without saving, and the caller then carries on loading or navigating.
            ' True is passed only in New mode.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", vbYesNoCancel, "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then
                If FormMode = SBS_FORM_MODE_NEW Then
                    SaveCompanyData(True)
                Else
                    SaveCompanyData(False)
                End If
            End If
        End If

        Exit Function

CheckForChanges_Error:

        SBSErrorHandling("frmCRMCompany.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description)
    End Function

    ' **** Populate the associated company contacts in the listview box
    Private Sub PopulateContactListView(ByVal strCompanyID As String)
        Dim drCurrentRow As DataRow
        Dim dsCurrentDataSet As DataSet
        Dim lviConItem As ListViewItem
        On Error GoTo PopulateContactListView_Error

        lstContacts.Items.Clear()

        Dim intRecordCount As Integer
        ' The ID is escaped before being placed inside the quoted filter. Contacts come back
        ' sorted by first name.
        dsCurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_CONTACT_TABLE_NAME, DatabaseConnection, "COMPANY_ID = '" & MySqlHelper.EscapeString(txtCompanyID.Text) & "'", "FIRST_NAME", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If intRecordCount > 0 Then

            For intLoopIndex As Integer = 0 To dsCurrentDataSet.Tables(0).Rows.Count - 1
                drCurrentRow = dsCurrentDataSet.Tables(0).Rows(intLoopIndex)
                ' The sub-items are added in column order: first name, last name, position,
                ' address, city, work, mobile, fax, e-mail, grouping. Reordering them shifts the
                ' values under the wrong headers.
                lviConItem = New ListViewItem(DBNullToString(drCurrentRow("FIRST_NAME")))
                ' DeletingContact reads this Tag back as the contact ID to delete.
                lviConItem.Tag = DBNullToString(drCurrentRow("CONTACT_ID"))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("LAST_NAME")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("POSITION")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("ADDRESS_1")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("CITY")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("WORK_NO")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("MOBILE_NO")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("FAX_NO")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("E_MAIL")))
                lviConItem.SubItems.Add(DBNullToString(drCurrentRow("GROUPING")))
                lstContacts.Items.AddRange(New ListViewItem() {lviConItem})
            Next intLoopIndex

        End If

        Exit Sub

PopulateContactListView_Error:

        SBSErrorHandling("frmCRMCompany.vb", "PopulateContactListView", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Delete the selected contact in the listview
    Private Sub DeletingContact()
        On Error GoTo DeletingContact_Error

        If lstContacts.SelectedItems.Count > 0 Then
            If MsgBox("Are you sure that you wish to delete these contacts? Deleted contacts and its documents cannot be restored.", vbYesNo + vbInformation, "Delete contact") = vbNo Then
                Exit Sub
            End If

            pnlInformation.Text = "Deleting " & lstContacts.SelectedItems.Count & " contact(s)"

            Dim blnDeleteResult As Boolean

            ' Delete the chosen contact's record
            blnDeleteResult = DeleteCompanyContacts(Me)

            pnlInformation.Text = "Deleting the contact(s)' documents..."

            Dim intLoopIndex As Integer
            Dim strContactID As String
            ' Delete their associated documents in the company contacts' name card and PHOTO folder
            ' Notes: You cannot delete the contacts documents in the Protected Documents eventhough you delete the company documents
            ' because when they reach a certain time, the hidden folder will become public and you'll lost all their contacts documents with one
            ' single click. Therefore, delete ONE contact at a time
            For intLoopIndex = 0 To lstContacts.SelectedItems.Count - 1
                ' Tag holds the CONTACT_ID that PopulateContactListView stored, or an empty string
                ' if the column was null.
                strContactID = lstContacts.SelectedItems(intLoopIndex).Tag
                blnDeleteResult = DeleteDocumentFolder(SBS_CRM_COMPANY_CONTACT_TABLE_NAME, "COMPANY_ID", txtCompanyID.Text, "CONTACT_ID", strContactID)
                blnDeleteResult = DeleteNameCardImage(txtCompanyID.Text, strContactID)
            Next intLoopIndex

            pnlInformation.Text = "Deletion complete"

            ' reload the listview profile tab list
            PopulateContactListView(txtCompanyID.Text)
        End If

        Exit Sub

DeletingContact_Error:

        SBSErrorHandling("frmCRMCompany.vb", "DeletingContact", Err.Number, Err.Source, Err.Description)

    End Sub

    ' ****** Retrieve record with particularly search criteria decided by the user (either easy or advanced search)
    Private Sub DoSearchRecord()
        On Error GoTo DoSearchRecord_Error

        ' The check is made on the current dataset, so after a search with results the user can
        ' only search within that result until all records are reloaded.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", vbOKOnly + vbInformation, "Empty recordset")
            Exit Sub
        End If

        Dim blnDataLoaded As Boolean
        Dim dsReturnDataSet As DataSet
        Dim intCurrentRecordNumber As Integer
        Dim intSearchRecordCount As Integer
        Dim strSearchSQLClause As String

        ' The pointer must be copied now, because NavigateToRecordNumber is handed
        ' CurrentRowPointer to update.
        intCurrentRecordNumber = CurrentRowPointer ' Save the current record number in case we need to restore it due to zero records found

        If mnuAdvancedSearch.Checked = True Then
            Dim dlgSBSSearchForm As New dlgSearchForm
            dlgSBSSearchForm.Owner = Me
            dlgSBSSearchForm.DatabaseConnection = DatabaseConnection
            dlgSBSSearchForm.SearchableFields = COMPANY_FORM_SEARCHABLE_FIELDS
            dlgSBSSearchForm.TableName = SBS_CRM_COMPANY_TABLE_NAME

            dlgSBSSearchForm.ShowDialog()
            ' A blank clause means the dialog was closed without building a search, so the current
            ' data stays on screen.
            If Trim(dlgSBSSearchForm.SQLSearchClause) = "" Then
                dlgSBSSearchForm.Dispose()
                Exit Sub
            Else
                strSearchSQLClause = dlgSBSSearchForm.SQLSearchClause
            End If
            dlgSBSSearchForm.Dispose()
            dlgSBSSearchForm = Nothing
        Else
            strSearchSQLClause = BuildEasySearchWhereSQL(Me)
        End If

        ' Load the search result into a separate dataset
        dsReturnDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, strSearchSQLClause, "", intSearchRecordCount, LastSQLQuery)
        MsgBox("Search query returned " & intSearchRecordCount & " row(s)", vbOKOnly + vbInformation, "Search result")

        pnlInformation.Text = "Search query returned " & intSearchRecordCount & " row(s)"

        If intSearchRecordCount > 0 Then
            CurrentDataSet = dsReturnDataSet
            strLastSearchClause = strSearchSQLClause
            ' A search with hits always starts at row 0 of the new result set.
            blnDataLoaded = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        Else
            ' Cannot find any record with the given details. Restore old count and display it.
            blnDataLoaded = NavigateToRecordNumber(intCurrentRecordNumber, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If

        blnDataLoaded = PopulateScreen(CurrentDataRow)

        ' This is set even when the search found nothing, since the restored record is shown
        ' read-only.
        FormMode = SBS_FORM_MODE_BROWSE

        Exit Sub

DoSearchRecord_Error:

        SBSErrorHandling("frmCRMCompany.vb", "DoSearchRecord", Err.Number, Err.Source, Err.Description)

    End Sub

End Class
