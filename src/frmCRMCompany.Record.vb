' Manages the CRM company record screen: loading companies into a dataset, showing one row and its
' child tabs, starting blank new records and saving them by insert or update. Actions on child
' records (history, opportunities, extra info, documents) first check that the company has a real
' saved ID. Document actions open a modal dlgDocuments keyed to the company and then reload the
' document list. Two column sorters drive sorting for the contacts and history lists;
' InitialiseForm creates them, so the ColumnClick handlers depend on it having run. FormMode,
' HasBeenChanged, CurrentDataSet, CurrentDataRow and CurrentRowPointer are state shared with the
' rest of the form.
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form

    Private Sub cmdRemoveCompHist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveCompHist.Click
        ' Any runtime error jumps to the label below, which reports it through SBSErrorHandling
        ' with this procedure's name; the same pattern is used in every procedure here.
        On Error GoTo ErrorHandler

        ' An empty ID or the auto-assigned placeholder means the company does not yet exist in the
        ' database, so there is no key to match child rows against. Or evaluates both sides, which
        ' is harmless for these two string compares.
        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete history when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' Only reached for a saved company, so the delete routine can rely on txtCompanyID.Text
        ' holding a real key.
        DeleteCompHistory()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdRemoveCompHist_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdRemoveOpp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveOpp.Click
        On Error GoTo ErrorHandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete opportunities when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        DeleteCompOpp()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdRemoveOpp_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdRemoveXtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveXtraInfo.Click
        On Error GoTo ErrorHandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete extra info when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        DeleteCompXtraInfo()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdRemoveXtraInfo_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdAddDocs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDocs.Click
        On Error GoTo ErrorHandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot add documents when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' The dialog is configured entirely through properties before ShowDialog, so every
        ' assignment must come before that call.
        Dim frmDocument As New dlgDocuments

        frmDocument.Owner = Me

        frmDocument.DatabaseConnection = DatabaseConnection

        ' Set current user
        frmDocument.CurrentUserID = CurrentUserID

        ' The owner table name plus key field and value tie the new document to this company's
        ' row.
        frmDocument.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
        frmDocument.KeyFieldName1 = "COMPANY_ID"
        frmDocument.KeyFieldValue1 = txtCompanyID.Text

        ' The placeholder ID and new mode make the dialog create a document rather than load one.
        frmDocument.txtDocID.Text = SBS_AUTO_ASSIGNED
        frmDocument.FormMode = SBS_FORM_MODE_NEW
        frmDocument.CallerModuleID = SBS_MODULE_CRM_COMPANY

        ' ShowDialog blocks until the dialog closes. Disposing it and then reloading the list
        ' means a document added in the dialog shows up at once.
        frmDocument.ShowDialog()
        frmDocument.Dispose()

        PopulateDocumentListBox(txtCompanyID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdAddDocs_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdModifyDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyDocument.Click
        On Error GoTo ErrorHandler

        ' Without a selection, SelectedItems(0) below would raise, so the handler returns early
        ' instead.
        If lvwDocuments.SelectedItems.Count < 1 Then
            MsgBox("Please select the document to be viewed/edited from the list.", MsgBoxStyle.Information, "Please select a file")
            Exit Sub
        End If

        Dim frmDocument As New dlgDocuments

        frmDocument.DatabaseConnection = DatabaseConnection

        ' Set current user
        frmDocument.CurrentUserID = CurrentUserID

        frmDocument.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
        frmDocument.KeyFieldName1 = "COMPANY_ID"
        frmDocument.KeyFieldValue1 = txtCompanyID.Text

        ' The Tag of the selected list item is passed as the document key, so the list must carry
        ' the document ID in each item's Tag.
        frmDocument.ContactDocID = lvwDocuments.SelectedItems(0).Tag
        ' The dialog opens in the same mode as this form.
        frmDocument.FormMode = Me.FormMode

        frmDocument.ShowDialog()
        frmDocument.Dispose()

        PopulateDocumentListBox(txtCompanyID.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdModifyDocument_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub cmdRemoveDocs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDocs.Click
        On Error GoTo ErrorHandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create contacts when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        DeleteDocuments()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdRemoveDocs_Click", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub lvwDocuments_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwDocuments.DoubleClick
        On Error GoTo ErrorHandler
        Dim itmData As ListViewItem

        If lvwDocuments.SelectedItems.Count > 0 Then
            itmData = lvwDocuments.SelectedItems(0)

            ' Sub-item 2 holds the file path. Process.Start opens it with its associated
            ' application, but only after checking that the file exists, so a stale path produces
            ' a message instead of an error.
            If System.IO.File.Exists(itmData.SubItems(2).Text) = True Then
                System.Diagnostics.Process.Start(itmData.SubItems(2).Text)
            Else
                MsgBox("File doesn't exist on the storage", MsgBoxStyle.Exclamation, "File doesn't exist")
            End If
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lvwDocuments_DoubleClick", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub lstContacts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstContacts.ColumnClick
        On Error GoTo ErrorHandler
        Dim i As Integer

        ' Remove the sort icon from the all column headers
        For i = 0 To lstContacts.Columns.Count - 1
            ' Every header icon is cleared first, so after the sort only the clicked column shows
            ' a direction icon.
            objLvwContactsSorter.RemoveIconFromColumnHeader(i)
        Next

        ' Determine whether the column was already being sorted.
        If e.Column = objLvwContactsSorter.SortColumn Then
            ' Reverse the current sort direction.
            If objLvwContactsSorter.Order = SortOrder.Ascending Then
                objLvwContactsSorter.Order = SortOrder.Descending
                objLvwContactsSorter.PutIconToColumnHeader(e.Column, 16)
            Else
                objLvwContactsSorter.Order = SortOrder.Ascending
                objLvwContactsSorter.PutIconToColumnHeader(e.Column, 17)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            objLvwContactsSorter.SortColumn = e.Column
            objLvwContactsSorter.Order = SortOrder.Ascending
            objLvwContactsSorter.PutIconToColumnHeader(e.Column, 17)
        End If

        ' Perform the sort with these new sort options.
        Me.lstContacts.Sort()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lstContacts_ColumnClick", Err.Number, Err.Source, Err.Description)
    End Sub

    Private Sub lvwCRMCompHistory_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwCRMCompHistory.ColumnClick
        On Error GoTo ErrorHandler
        Dim i As Integer

        ' Remove the sort icon from the all column headers
        For i = 0 To lvwCRMCompHistory.Columns.Count - 1
            objLvwHistorySorter.RemoveIconFromColumnHeader(i)
        Next

        ' Columns 1 and 3 are compared as dates and all others as strings. The type is reset on
        ' every click before the direction logic runs. For example, clicking column 3 twice sorts
        ' it by date ascending, then by date descending.
        Select Case e.Column
            Case 1
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case 3
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case Else
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortString
        End Select

        ' Determine whether the column was already being sorted.
        If e.Column = objLvwHistorySorter.SortColumn Then
            ' Reverse the current sort direction.
            If objLvwHistorySorter.Order = SortOrder.Ascending Then
                objLvwHistorySorter.Order = SortOrder.Descending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 16)
            Else
                objLvwHistorySorter.Order = SortOrder.Ascending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            objLvwHistorySorter.SortColumn = e.Column
            objLvwHistorySorter.Order = SortOrder.Ascending
            objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17)
        End If

        ' Perform the sort with these new sort options.
        Me.lvwCRMCompHistory.Sort()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lvwCRMCompHistory_ColumnClick", Err.Number, Err.Source, Err.Description)
    End Sub
    Private Sub SaveCompanyData(ByVal blnInsert As Boolean)
        On Error GoTo ErrorHandler
        Dim strCreationTime As String
        Dim blnCountryStateSelectable As Boolean

        ' The LookupOption setting defaults to False when it is absent from the settings XML
        ' beside the executable.
        blnCountryStateSelectable = CBool(ReadSettingsInXML("Settings", "LookupOption", CStr(Application.StartupPath & "\" & SBS_INI_XML_FILENAME), "False"))

        ' The lookup checks run before the insert or update, so values typed into the combos are
        ' handled before the row is written.
        CheckCountryStateLookup()

        CheckLookupValues(cboCompanyType, SBS_MODULE_CRM_COMPANY, DatabaseConnection)
        CheckLookupValues(cboGroupTag, SBS_MODULE_CRM_COMPANY, DatabaseConnection)
        CheckLookupValues(cboRegOffice, SBS_MODULE_CRM_COMPANY, DatabaseConnection)
        CheckLookupValues(cboPayTerms, SBS_MODULE_CRM_COMPANY, DatabaseConnection)

        If blnInsert = True Then
            ' InsertNewCompanyData and UpdateCompanyData read the field values from the form
            ' passed as Me. A False result exits here and leaves the form in its current mode with
            ' the edits kept.
            If InsertNewCompanyData(Me, strCreationTime) = True Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            If UpdateCompanyData(Me) = True Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' This runs once the insert or update returned True. A failed save, or an error raised
        ' during it, skips these lines, and the edits stay.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False
        ' Reloads the saved row so that values filled in by the save show on screen.
        RefreshSpecificRecord()

        Me.Text = SBS_COMPANY_FORM_DEF_TITLE
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany", "SaveCompanyData", Err.Number, Err.Source, Err.Description)
    End Sub
    Private Sub PrepareNewRecord()
        On Error GoTo ErrorHandler

        ' Check if there is a record that requires saving
        If Not CheckForChanges() Then Exit Sub

        ' This placeholder is the value the Remove and Add-document handlers test for, so those
        ' actions are refused until the new record is saved.
        txtCompanyID.Text = SBS_AUTO_ASSIGNED
        cboRegOffice.Text = ""
        txtDateCreated.Text = SBS_AUTO_ASSIGNED
        txtCompanyName.Text = ""
        cboGroupTag.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtPhNumber1.Text = ""
        txtPhNumber2.Text = ""
        txtFaxNumber.Text = ""
        cboSuburb.Text = ""
        cboState.Text = ""
        txtPostCode.Text = ""
        cboCountry.Text = ""
        txtWebPage.Text = ""
        txtEMail.Text = ""
        txtRemarks.Text = ""
        cboCity.Text = ""
        txtTotalSale.Text = ""
        txtABNACNNo.Text = ""
        cboPayTerms.Text = ""
        txtModifiedBy.Text = ""
        txtTimeModified.Text = ""
        cboCompanyType.Text = ""

        ' Clear all tabs' controls
        lstContacts.Items.Clear()
        lvwOpportunities.Items.Clear()
        lvwCRMCompHistory.Items.Clear()
        lvwCompXtraInfo.Items.Clear()

        FormMode = SBS_FORM_MODE_NEW
        ' Reset after all fields are cleared, so the blank form starts with no pending changes.
        HasBeenChanged = False

        Me.Text = SBS_COMPANY_FORM_DEF_TITLE & " - New Record "
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"

        ' Deactivate unlock button and menu option
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany", "PrepareNewRecord", Err.Number, Err.Source, Err.Description)
    End Sub
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        On Error GoTo ErrorHandler
        ' DBNullToString turns database nulls into text, so a missing column value shows as an
        ' empty field instead of raising an error on assignment.
        txtCompanyID.Text = DBNullToString(drData.Item("COMPANY_ID"))
        cboRegOffice.Text = DBNullToString(drData.Item("JOIN_LOC"))
        txtCompanyName.Text = DBNullToString(drData.Item("COMPANY_NAME"))
        cboGroupTag.Text = DBNullToString(drData.Item("GROUPING"))
        txtAddress1.Text = DBNullToString(drData.Item("ADDRESS_1"))
        txtAddress2.Text = DBNullToString(drData.Item("ADDRESS_2"))
        txtPhNumber1.Text = DBNullToString(drData.Item("PHONE_NO1"))
        txtPhNumber2.Text = DBNullToString(drData.Item("PHONE_NO2"))
        txtFaxNumber.Text = DBNullToString(drData.Item("FAX_NO"))
        cboSuburb.Text = DBNullToString(drData.Item("SUBURB"))
        cboState.Text = DBNullToString(drData.Item("STATE"))
        txtPostCode.Text = DBNullToString(drData.Item("POSTCODE"))
        cboCountry.Text = DBNullToString(drData.Item("COUNTRY"))
        txtWebPage.Text = DBNullToString(drData.Item("WEBPAGE_ADD"))
        txtEMail.Text = DBNullToString(drData.Item("E_MAIL"))
        ' A null SALES_VALUE falls back to 0.0 and is still shown in the money format.
        txtTotalSale.Text = Format(DBNullToSingle(drData.Item("SALES_VALUE"), 0.0F), SBS_DEF_MONEY_FORMAT)
        txtRemarks.Text = DBNullToString(drData.Item("REMARKS"))
        ' A null date falls back to the #12:00:00 AM# literal, which is midnight of the minimum
        ' date. That value is formatted, not left blank.
        txtDateCreated.Text = Format(DBNullToDate(drData.Item("CREATION_DATE"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        txtModifiedBy.Text = DBNullToString(drData.Item("MODIFIED_BY"))
        txtTimeModified.Text = Format(DBNullToDate(drData.Item("MODIFIED_TIME"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        cboCity.Text = DBNullToString(drData.Item("CITY"))
        cboCompanyType.Text = DBNullToString(drData.Item("COMPANY_TYPE"))
        txtABNACNNo.Text = DBNullToString(drData.Item("ABN_ACN_NUMBER"))
        cboPayTerms.Text = DBNullToString(drData.Item("PAYMENT_TERMS"))

        ' CurrentRowPointer is zero-based, and + binds tighter than &, so the addition happens
        ' first. For example, a pointer of 0 with 25 rows gives "1 out of 25]".
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & CurrentRowPointer + 1 & " out of " & CurrentDataSet.Tables(0).Rows.Count & "]"

        ' Populate the contact tabs
        PopulateContactListView(txtCompanyID.Text)
        ' Populate the company history tab
        PopulateCompHistoryListBox(txtCompanyID.Text)
        ' Populate the company extra info tab
        PopulateCompXtraListBox(txtCompanyID.Text)
        ' Populate the company opportunities tab
        PopulateCompOppListView(txtCompanyID.Text)
        ' Populate the company documents tab
        PopulateDocumentListBox(txtCompanyID.Text)

        ' Return True exits before the handler label is reached. Any error falls through to the
        ' handler and returns False.
        Return True
ErrorHandler:
        SBSErrorHandling("frmCRMCompany", "PopulateScreen", Err.Number, Err.Source, Err.Description)
        Return False
    End Function

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler
        Dim intRecordCount As Integer
        Dim blnResult As Boolean

        ' Apply color customisation
        ApplyColorCustomisation(Me)

        ' Check whether easy mode of search is in place (setting in INI file)
        If CBool(ReadSettingsInXML("Settings", "EasySearch", CStr(Application.StartupPath & "\" & SBS_INI_XML_FILENAME), "False")) = True Then
            mnuEasySearch.Checked = True
            mnuAdvancedSearch.Checked = False
        End If

        ' Check whether advanced mode is setup
        If CBool(ReadSettingsInXML("Settings", "AdvancedSearch", CStr(Application.StartupPath & "\" & SBS_INI_XML_FILENAME), "False")) = True Then
            mnuAdvancedSearch.Checked = True
            mnuEasySearch.Checked = False
        End If

        ' Define initial recordset
        If Trim(CompanyID) <> "" Then
            ' intRecordCount and LastSQLQuery are filled by the call, and the query text is kept
            ' in LastSQLCommand.
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, "COMPANY_ID = '" & MySqlHelper.EscapeString(CompanyID) & "' ", "", intRecordCount, LastSQLQuery)
            LastSQLCommand = LastSQLQuery
        Else
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, "", "", intRecordCount, LastSQLQuery)
            LastSQLCommand = LastSQLQuery
        End If

        ' Populate the screen with the contents of the table
        If intRecordCount > 0 Then
            ' Navigating to the first row sets CurrentDataRow and CurrentRowPointer, which
            ' PopulateScreen reads for the fields and the record label.
            blnResult = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            ' Populate the screen fields
            blnResult = PopulateScreen(CurrentDataRow)
        End If

        ' Initialise the Country and State look up array
        InitCountryStateLookup()

        ' Populate combo boxes with lookup values
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboCompanyType, cnDBConnection)
        ' Initialise the group tag combo
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboGroupTag, cnDBConnection)

        ' Initialise the reg. office combo
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboRegOffice, cnDBConnection)

        ' Initialise the payment terms combo
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY, cboPayTerms, cnDBConnection)

        'for print preview dialog which returns me page preview and print options.
        pdFrmCompany = New System.Drawing.Printing.PrintDocument
        'Changed default page setting of print document to Landscape
        pdFrmCompany.DefaultPageSettings.Landscape = True
        'to instantiate listView Column sorter object for Contact tab
        objLvwContactsSorter = New clsListViewColumnSorter
        'to instantiate listView Column sorter object for CRM History tab
        objLvwHistorySorter = New clsListViewColumnSorter

        ' The sorters are built and attached here, after any screen population. The ColumnClick
        ' handlers use them, so a click before this point would end in the error handler.
        lstContacts.ListViewItemSorter = objLvwContactsSorter
        lvwCRMCompHistory.ListViewItemSorter = objLvwHistorySorter

        ' Each sorter gets its target list and image list before AttachImlToColumnHeader is
        ' called, so the later header icon calls have both available.
        objLvwContactsSorter.TargetListView = lstContacts
        objLvwContactsSorter.IconImageList = imlCompany
        objLvwContactsSorter.AttachImlToColumnHeader()
        objLvwHistorySorter.TargetListView = lvwCRMCompHistory
        objLvwHistorySorter.IconImageList = imlCompany
        objLvwHistorySorter.AttachImlToColumnHeader()
        ' Set last, so the form counts as browsing even when no record was loaded.
        FormMode = SBS_FORM_MODE_BROWSE
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description)
    End Sub

End Class
