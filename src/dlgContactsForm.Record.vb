Imports MySql.Data.MySqlClient

Imports System.ComponentModel
Imports Microsoft.VisualBasic

Partial Public Class dlgContactsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the state and city lists for the chosen country. Suburbs are left alone and reload
    ''' when a state or city is picked. Both queries reuse dsCountriesInfo and lngAffectedRows, so
    ''' each result replaces the one before.
    ''' </summary>
    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged

        'PURPOSE: To populate the sub classifications (STATE_NAME) based on the main classification (COUNTRY_NAME)

        Dim sSQL As String
        Dim lngAffectedRows As Integer
        Dim dsCountriesInfo As DataSet
        Dim drCustomer As DataRow
        Dim lngCounter As Integer

        On Error GoTo PROC_ERR

        ' The trimmed text goes through CleanUpSQLForMySQL before being quoted into the statement.
        ' Every lookup query in this form follows the same pattern.
        sSQL = "SELECT DISTINCT STATE_NAME " & _
                "FROM COUNTRIES " & _
                "WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCountry.Text)) & "'"

        RetrieveMySQLData(sSQL, DatabaseConnection, dsCountriesInfo, lngAffectedRows)

        ' The state list is cleared and refilled only when the query returns rows. A country with
        ' no states leaves the previous country's states in the list.
        If lngAffectedRows > 0 Then

            cboState.Items.Clear()

            For lngCounter = 0 To dsCountriesInfo.Tables(0).Rows.Count - 1

                drCustomer = dsCountriesInfo.Tables(0).Rows(lngCounter)

                ' Blank names are skipped so that the list has no empty entry.
                If Trim$(drCustomer.Item("STATE_NAME")) <> "" Then
                    cboState.Items.Add(Trim$(DBNullToString(drCustomer.Item("STATE_NAME"))))
                End If

            Next

        End If

        'To get the city
        sSQL = "SELECT DISTINCT CITY_NAME " & _
                "FROM COUNTRIES " & _
                "WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCountry.Text)) & "'"

        RetrieveMySQLData(sSQL, DatabaseConnection, dsCountriesInfo, lngAffectedRows)

        If lngAffectedRows > 0 Then

            cboCity.Items.Clear()

            For lngCounter = 0 To dsCountriesInfo.Tables(0).Rows.Count - 1

                drCustomer = dsCountriesInfo.Tables(0).Rows(lngCounter)

                If Trim$(drCustomer.Item("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim$(DBNullToString(drCustomer.Item("CITY_NAME"))))
                End If

            Next

        End If

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "cboCountry_SelectedIndexChanged", Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged

        'PURPOSE: To populate the sub classifications (CITY_NAME + SUBURB_NAME) based on the main classification (STATE_NAME)

        Dim sSQL As String
        Dim lngAffectedRows As Integer
        Dim dsCountriesInfo As DataSet
        Dim drCustomer As DataRow
        Dim lngCounter As Integer

        On Error GoTo PROC_ERR

        sSQL = "SELECT DISTINCT CITY_NAME " & _
                "FROM COUNTRIES " & _
                "WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim$(cboState.Text)) & "'"

        RetrieveMySQLData(sSQL, DatabaseConnection, dsCountriesInfo, lngAffectedRows)

        If lngAffectedRows > 0 Then

            cboCity.Items.Clear()

            For lngCounter = 0 To dsCountriesInfo.Tables(0).Rows.Count - 1

                drCustomer = dsCountriesInfo.Tables(0).Rows(lngCounter)

                If Trim$(drCustomer.Item("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim$(DBNullToString(drCustomer.Item("CITY_NAME"))))
                End If

            Next

        End If

        sSQL = "SELECT DISTINCT SUBURB_NAME " & _
                "FROM COUNTRIES " & _
                "WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim$(cboState.Text)) & "'"

        RetrieveMySQLData(sSQL, DatabaseConnection, dsCountriesInfo, lngAffectedRows)

        ' Suburbs here are filtered by state only, so the list covers every city in the state
        ' until a city is chosen and cboCity_SelectedIndexChanged narrows it.
        If lngAffectedRows > 0 Then

            cboSuburb.Items.Clear()

            For lngCounter = 0 To dsCountriesInfo.Tables(0).Rows.Count - 1

                drCustomer = dsCountriesInfo.Tables(0).Rows(lngCounter)

                If Trim$(drCustomer.Item("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim$(DBNullToString(drCustomer.Item("SUBURB_NAME"))))
                End If

            Next

        End If

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub cboCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged

        'PURPOSE: To populate the sub classifications (SUBURB_NAME) based on the main classification (CITY_NAME)

        Dim sSQL As String
        Dim lngAffectedRows As Integer
        Dim dsCountriesInfo As DataSet
        Dim drCustomer As DataRow
        Dim lngCounter As Integer

        On Error GoTo PROC_ERR

        sSQL = "SELECT DISTINCT SUBURB_NAME " & _
                "FROM COUNTRIES " & _
                "WHERE CITY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCity.Text)) & "'"

        RetrieveMySQLData(sSQL, DatabaseConnection, dsCountriesInfo, lngAffectedRows)

        If lngAffectedRows > 0 Then

            cboSuburb.Items.Clear()

            For lngCounter = 0 To dsCountriesInfo.Tables(0).Rows.Count - 1

                drCustomer = dsCountriesInfo.Tables(0).Rows(lngCounter)

                If Trim$(drCustomer.Item("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim$(DBNullToString(drCustomer.Item("SUBURB_NAME"))))
                End If

            Next

        End If

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Tag holds the path set in PopulateScreen. Process.Start opens it with the program associated
    ''' with the file type. An empty path or a missing file raises an error that PROC_ERR reports.
    ''' </summary>
    Private Sub pctNameCard_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pctNameCard.DoubleClick

        'PURPOSE: Double clicking on the picture will load the image in the default image viewer

        On Error GoTo PROC_ERR

        System.Diagnostics.Process.Start(pctNameCard.Tag)

        Exit Sub
PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "picProdImage_DoubleClick", Err.Number, Err.Source, Err.Description)

    End Sub


    Private Sub lstContactDocument_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstContactDocument.ColumnClick

        Dim intCnt As Integer

        On Error GoTo PROC_ERR

        ' Clearing every header first leaves an icon only on the column set below.
        For intCnt = 0 To lstContactDocument.Columns.Count - 1
            ' remove the icon before re-assigning index
            objLvDocSorter.RemoveIconFromColumnHeader(intCnt)
        Next

        ' to recall here, the sorting is done when clicked on the column header

        ' Determine the sorting type for the column.
        Select Case e.Column
            ' Columns 5 and 7 are sorted as dates. If columns are added or moved, these indices
            ' must follow them.
            Case 5
                ' sort on a date value
                objLvDocSorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case 7
                ' sort on a date value
                objLvDocSorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case Else
                ' sort as a string
                objLvDocSorter.SortingType = clsListViewColumnSorter.SortType.SortString
        End Select

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = objLvDocSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If objLvDocSorter.Order = SortOrder.Ascending Then
                objLvDocSorter.Order = SortOrder.Descending
                ' Icon 15 in imlContacts marks descending and icon 16 ascending. All three lists
                ' use the same indices.
                objLvDocSorter.PutIconToColumnHeader(e.Column, 15)
            Else
                objLvDocSorter.Order = SortOrder.Ascending
                objLvDocSorter.PutIconToColumnHeader(e.Column, 16)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            objLvDocSorter.SortColumn = e.Column
            ' A different column always starts ascending; a repeat click on the same column flips
            ' the order.
            objLvDocSorter.Order = SortOrder.Ascending
            ' set the new header, do not remove the old one as this sub does it
            objLvDocSorter.PutIconToColumnHeader(e.Column, 16)
        End If

        ' Perform the sort with these new sort options.
        Me.lstContactDocument.Sort()

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "lstContactDocument_ColumnClick", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' SortingType is never set in this handler, so every column of lstExtraInfo sorts with the
    ''' sorter's initial type.
    ''' </summary>
    Private Sub lstExtraInfo_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstExtraInfo.ColumnClick

        Dim intCnt As Integer

        On Error GoTo PROC_ERR

        For intCnt = 0 To lstExtraInfo.Columns.Count - 1
            ' remove the icon before re-assigning index
            objLvXtraInfoSorter.RemoveIconFromColumnHeader(intCnt)
        Next

        ' to recall here, the sorting is done when clicked on the column header

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = objLvXtraInfoSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If objLvXtraInfoSorter.Order = SortOrder.Ascending Then
                objLvXtraInfoSorter.Order = SortOrder.Descending
                objLvXtraInfoSorter.PutIconToColumnHeader(e.Column, 15)
            Else
                objLvXtraInfoSorter.Order = SortOrder.Ascending
                objLvXtraInfoSorter.PutIconToColumnHeader(e.Column, 16)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            objLvXtraInfoSorter.SortColumn = e.Column
            objLvXtraInfoSorter.Order = SortOrder.Ascending
            ' set the new header, do not remove the old one as this sub does it
            objLvXtraInfoSorter.PutIconToColumnHeader(e.Column, 16)
        End If

        ' Perform the sort with these new sort options.
        Me.lstExtraInfo.Sort()

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "lstExtraInfo_ColumnClick", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Only checking the box copies the company's address; unchecking it leaves the copied values
    ''' in place. E-mail, home and mobile numbers are not copied, and the work number comes from the
    ''' company's PHONE_NO1.
    ''' </summary>
    Private Sub chkSameAddressAsCompany_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSameAddressAsCompany.CheckedChanged

        Dim sSQL As String
        Dim dsCompanyInfo As DataSet
        Dim lngAffectedRows As Integer
        Dim drCompany As DataRow

        'PURPOSE: When this check box is checked the below fields are populated with the address information of the company

        On Error GoTo PROC_ERR

        If chkSameAddressAsCompany.Checked = True Then

            ' CompanyID is compared as quoted text after CleanUpSQLForMySQL.
            sSQL = "SELECT * FROM CUSTOMER_COMPANY WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(CompanyID) & "' "

            'Load the company's information from the database
            RetrieveMySQLData(sSQL, DatabaseConnection, dsCompanyInfo, lngAffectedRows)

            ' With no company row for CompanyID, every field is left unchanged and no message is
            ' shown.
            If lngAffectedRows < 1 Then
                Exit Sub
            End If

            ' If several rows match, only the first is used.
            drCompany = dsCompanyInfo.Tables(0).Rows(0)

            txtAddress1.Text = DBNullToString(drCompany.Item("ADDRESS_1"))
            txtAddress2.Text = DBNullToString(drCompany.Item("ADDRESS_2"))

            cboCity.Text = DBNullToString(drCompany.Item("CITY"))
            txtPostCode.Text = DBNullToString(drCompany.Item("POSTCODE"))
            txtFaxNo.Text = DBNullToString(drCompany.Item("FAX_NO"))

            cboSuburb.Text = DBNullToString(drCompany.Item("SUBURB"))
            cboState.Text = DBNullToString(drCompany.Item("STATE"))
            cboCountry.Text = DBNullToString(drCompany.Item("COUNTRY"))

            txtWorkNo.Text = DBNullToString(drCompany.Item("PHONE_NO1"))

        End If

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "chkSameAddressAsCompany_CheckedChanged", Err.Number, Err.Source, Err.Description)

    End Sub

    Private Sub lstContactHistory_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstContactHistory.ColumnClick

        Dim intCnt As Integer

        On Error GoTo PROC_ERR

        For intCnt = 0 To lstContactHistory.Columns.Count - 1
            ' remove the icon before re-assigning index
            objLvwHistorySorter.RemoveIconFromColumnHeader(intCnt)
        Next

        ' to recall here, the sorting is done when clicked on the column header

        ' Determine the sorting type for the column.
        Select Case e.Column
            ' Columns 1 and 3 are sorted as dates. If columns are added or moved, these indices
            ' must follow them.
            Case 1
                ' sort on a date value
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case 3
                ' sort on a date value
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case Else
                ' sort as a string
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortString
        End Select

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = objLvwHistorySorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If objLvwHistorySorter.Order = SortOrder.Ascending Then
                objLvwHistorySorter.Order = SortOrder.Descending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 15)
            Else
                objLvwHistorySorter.Order = SortOrder.Ascending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 16)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            objLvwHistorySorter.SortColumn = e.Column
            objLvwHistorySorter.Order = SortOrder.Ascending
            ' set the new header, do not remove the old one as this sub does it
            objLvwHistorySorter.PutIconToColumnHeader(e.Column, 16)
        End If

        ' Perform the sort with these new sort options.
        Me.lstContactHistory.Sort()

        Exit Sub

PROC_ERR:

        SBSErrorHandling("frmPersonnel.vb", "lvwHistory_ColumnClick", Err.Number, Err.Source, Err.Description)

    End Sub

#Region "Screen Management Code"

    ''' <summary>
    ''' The three sorters are attached before PopulateScreen fills the lists. The record is loaded
    ''' only in browse or update mode; other modes open with empty fields. The caption is built
    ''' after loading so that it carries the contact's name.
    ''' </summary>
    Private Sub InitialiseForm()

        'PURPOSE: Initialise form, set the caption, configure variables

        Dim blnLookupComplete As Boolean
        Dim drECResults As DataRow
        Dim dsECResults As DataSet
        Dim lngRowEffected As Integer

        On Error GoTo PROC_ERR

        'This routine sets the colours on the screen to the users selection
        ApplyColorCustomisation(Me)

        ' set the column sorter for document list
        objLvDocSorter = New clsListViewColumnSorter
        ' assign the sorter to the ListView control.
        Me.lstContactDocument.ListViewItemSorter = objLvDocSorter
        objLvDocSorter.TargetListView = Me.lstContactDocument
        ' imlContacts supplies icons 15 and 16, which the ColumnClick handlers place on the column
        ' headers.
        objLvDocSorter.IconImageList = Me.imlContacts
        objLvDocSorter.AttachImlToColumnHeader()

        ' set the column sorter for extra info list
        objLvXtraInfoSorter = New clsListViewColumnSorter
        ' assign the sorter to the ListView control.

        Me.lstExtraInfo.ListViewItemSorter = objLvXtraInfoSorter
        objLvXtraInfoSorter.TargetListView = Me.lstExtraInfo
        objLvXtraInfoSorter.IconImageList = Me.imlContacts
        objLvXtraInfoSorter.AttachImlToColumnHeader()

        ' set the column sorter for history list
        objLvwHistorySorter = New clsListViewColumnSorter
        ' assign the sorter to the ListView control.
        Me.lstContactHistory.ListViewItemSorter = objLvwHistorySorter
        objLvwHistorySorter.TargetListView = Me.lstContactHistory
        objLvwHistorySorter.IconImageList = Me.imlContacts
        objLvwHistorySorter.AttachImlToColumnHeader()

        'Attempt to retrieve the record if in browse or update mode
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then

            'Find the contact information
            dsECResults = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_CONTACT_TABLE_NAME, DatabaseConnection, "COMPANY_ID = '" & CleanUpSQLForMySQL(CompanyID) & _
                                      "' AND CONTACT_ID = '" & CleanUpSQLForMySQL(CurrentContactID) & "'", "", lngRowEffected)
            'Check if the record exists
            If lngRowEffected > 0 Then
                ' Only the first matching row is shown. With no match the form opens empty in the
                ' same mode.
                drECResults = dsECResults.Tables(0).Rows(0)
                'Load data into screen
                PopulateScreen(drECResults)
            End If

        End If

        'Change the states of the command buttons
        If FormMode <> SBS_FORM_MODE_UPDATE Then
            ' The document, history, extra-info and image buttons work only in update mode; browse
            ' and new mode leave them disabled.
            cmdAddContactDoc.Enabled = False
            cmdRemoveContactDoc.Enabled = False
            cmdModifyContactDoc.Enabled = False
            cmdAddContactHist.Enabled = False
            cmdRemoveContactHist.Enabled = False
            cmdAddXtraInfo.Enabled = False
            cmdRemoveXtraInfo.Enabled = False
            cmdChangeImg.Enabled = False
        End If

        'To initialise the country state dropdown list
        InitCountryStateLookup()

        'Position LookupType=CRM_POSITION
        blnLookupComplete = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY_CONTACT, cboPosition, cnDBConnection)

        '--Grouping and Position LookupType=CRM_GROUPING
        blnLookupComplete = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY_CONTACT, cboGroupTag, cnDBConnection)

        'Title LookupType=CRM_CONTACT_TITLE
        blnLookupComplete = PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY_CONTACT, cboTitle, cnDBConnection)

        'Add the contact name and the form mode
        Text = Me.Text & Me.txtFirstName.Text & " " & Me.txtLastName.Text & " - " & "[" & FormMode & "] "

        ' Reset only after the record, the lookups and the caption are loaded. Filling the
        ' controls therefore does not count as a change, and only later edits make CheckForChanges
        ' prompt.
        HasBeenChanged = False

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Checks the lookup combos, then inserts when blnInsert is True and updates otherwise. A
    ''' successful save is reported by a message box and clears HasBeenChanged.
    ''' </summary>
    Private Sub SaveContactData(ByVal blnInsert As Boolean)

        Dim strCustomerID As String
        Dim blnCorrectData As Boolean
        Dim blnXMLLookupOption As Boolean

        On Error GoTo PROC_ERR

        'Check if the user wants to auto assign ID numbers
        blnXMLLookupOption = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False"))

        'check the drop downs to see if the value is not already on the lookup table
        CheckCountryStateLookup()
        CheckLookupValues(cboPosition, SBS_MODULE_CRM_COMPANY_CONTACT, DatabaseConnection)
        CheckLookupValues(cboGroupTag, SBS_MODULE_CRM_COMPANY_CONTACT, DatabaseConnection)
        CheckLookupValues(cboTitle, SBS_MODULE_CRM_COMPANY_CONTACT, DatabaseConnection)

        'If the mode is new then insert a new record
        If blnInsert = True Then

            blnCorrectData = InsertNewContactData(Me, strCustomerID)
            If blnCorrectData = True Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Successful insertion")
                HasBeenChanged = False
            End If

        Else

            'Update the form
            blnCorrectData = UpdateContactData(Me)
            If blnCorrectData = True Then
                MsgBox("The record was successfully updated", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Successful update")
                HasBeenChanged = False
            End If

        End If

        ' The dialog closes only when the insert or update returned True. On failure
        ' HasBeenChanged stays True and no success message is shown.
        If blnCorrectData = True Then
            Me.Close()
        End If

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "SaveContactData", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Copies one contact row into the controls, then fills the document, history and extra-info
    ''' lists keyed on the CONTACT_ID just written to txtContactID.
    ''' </summary>
    Private Sub PopulateScreen(ByVal drData As DataRow)

        'PURPOSE: To populate the screen with the relevant data

        On Error GoTo PROC_ERR

        'Contact primary key
        Me.txtContactID.Text = DBNullToString(drData("CONTACT_ID"))

        'Creation date
        Me.txtCreationDate.Text = Format(DBNullToDate(drData("CREATION_DATE"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        Me.cboTitle.Text = DBNullToString(drData("TITLE"))
        Me.cboPosition.Text = DBNullToString(drData("POSITION"))
        Me.cboGroupTag.Text = DBNullToString(drData("GROUPING"))

        Me.txtFirstName.Text = DBNullToString(drData("FIRST_NAME"))
        Me.txtMiddleName.Text = DBNullToString(drData("MIDDLE_NAME"))
        Me.txtLastName.Text = DBNullToString(drData("LAST_NAME"))

        Me.txtAddress1.Text = DBNullToString(drData("ADDRESS_1"))
        Me.txtAddress2.Text = DBNullToString(drData("ADDRESS_2"))


        Me.dtpDateOfBirth.Value = DBNullToDate(drData("DOB"), Me.dtpDateOfBirth.MinDate)

        Me.cboCity.Text = DBNullToString(drData("CITY"))
        Me.cboSuburb.Text = DBNullToString(drData("SUBURB"))
        Me.cboState.Text = DBNullToString(drData("STATE"))
        Me.txtPostCode.Text = DBNullToString(drData("POSTCODE"))
        Me.txtFaxNo.Text = DBNullToString(drData("FAX_NO"))
        Me.cboCountry.Text = DBNullToString(drData("COUNTRY"))
        Me.txtEMail.Text = DBNullToString(drData("E_MAIL"))

        Me.txtWorkNo.Text = DBNullToString(drData("WORK_NO"))
        Me.txtHomeNo.Text = DBNullToString(drData("HOME_NO"))
        Me.txtMobileNo.Text = DBNullToString(drData("MOBILE_NO"))

        Me.txtRemarks.Text = DBNullToString(drData("REMARKS"))

        Me.txtModifiedBy.Text = DBNullToString(drData("MODIFIED_BY"))
        ' A null MODIFIED_TIME falls back to #12:00:00 AM#, which is midnight on 1 January 0001.
        ' The box shows that date in the given formats rather than staying empty.
        Me.txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        ' Tag keeps the file path for pctNameCard_DoubleClick. An empty path skips loading, so the
        ' picture box keeps whatever image it already had.
        Me.pctNameCard.Tag = DBNullToString(drData("NAMECARD_PATH"))

        If Me.pctNameCard.Tag <> "" Then
            ' Image.FromFile keeps the file open while the image is alive, so the name card file
            ' stays locked while it is shown. If the file is missing or unreadable, the error
            ' jumps to PROC_ERR, and the document, history and extra-info lists are not filled.
            Me.pctNameCard.Image = System.Drawing.Image.FromFile(System.IO.Path.GetFullPath(DBNullToString(drData("NAMECARD_PATH"))))
            'Refresh the picture so that the image isn't hanging on the form
            Me.pctNameCard.Refresh()
            ' DoEvents lets pending paint and input messages run before the three lists are
            ' filled, so other handlers can fire in the middle of this load.
            Application.DoEvents()
        End If


        'To display documents listbox
        PopulateDocumentListBox(Me.txtContactID.Text)

        'To display the history listbox
        PopulateHistoryListBox(Me.txtContactID.Text)

        'To display the extra info listbox
        PopulateXtraListBox(Me.txtContactID.Text)

        Exit Sub

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description)

    End Sub

    Private Function CheckForChanges() As Boolean

        'PURPOSE: To check the form for changes before closing

        On Error GoTo PROC_ERR
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        If HasBeenChanged = True Then
            ' Only Yes saves, and No goes on without saving. A successful save from here also closes
            ' the dialog through SaveContactData.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", vbYesNoCancel, "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then
                ' New mode inserts; browse and update mode both update.
                If FormMode = SBS_FORM_MODE_NEW Then
                    SaveContactData(True) 'Specifies that a new record should be inserted
                Else
                    SaveContactData(False)
                End If
            End If
        End If

        Exit Function

PROC_ERR:

        SBSErrorHandling("dlgContactsForm.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description)

    End Function

#End Region

End Class
