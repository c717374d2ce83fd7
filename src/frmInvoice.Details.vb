Option Strict Off
Option Explicit On

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form
    'Commom variables to be shared by the whole Client object

    'Form specific variables

    ''' <summary>
    ''' The list view columns are line no, product ID, product code, quantity, description, price ex
    ''' GST, GST, price inc GST and line total. ReArrangeInvoiceDetails relies on column 0 holding
    ''' the line number.
    ''' </summary>
    Private Sub PopulateInvoiceDetailsListView(ByVal strInvoiceID As String, ByVal strInvoiceVersion As String)
        On Error GoTo ErrorHandler
        'PURPOSE: To populate the InvoiceDetails listview with the invoice details

        Dim dsInvoiceDetails As DataSet
        Dim drInvoiceDetails As DataRow
        Dim lngItemCounter As Integer
        Dim lngRecordCount As Integer

        Dim TotalGST As Single
        Dim PriceIncGST As Single
        Dim GrandTotal As Single

        Dim lvlItem As ListViewItem

        'Clear the listview
        lstInvoiceDetails.Items.Clear()

        dsInvoiceDetails = LoadMySQLTableIntoDataSet( _
                        SBS_INVOICE_ITEM_TABLE_NAME, DatabaseConnection, _
                        "INVOICE_ID = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strInvoiceID) & "'" & _
                        "  AND INVOICE_VERSION = " & Val(strInvoiceVersion), _
                        "INVOICE_LINE_NO", lngRecordCount, LastSQLQuery)

        ' The last query run is recorded as the last command.
        LastSQLCommand = LastSQLQuery

        ' An empty result leaves the list empty, and the totals below are set to zero.
        If lngRecordCount <= 0 Then
            'No Invoice Details data found
        Else
            For lngItemCounter = 0 To dsInvoiceDetails.Tables(0).Rows.Count - 1 Step 1
                drInvoiceDetails = dsInvoiceDetails.Tables(0).Rows(lngItemCounter)
                lvlItem = New ListViewItem(DBNullToString(drInvoiceDetails.Item("INVOICE_LINE_NO"), False))
                lvlItem.SubItems.Add(DBNullToString(drInvoiceDetails.Item("PRODUCT_ID"), False))
                lvlItem.SubItems.Add(DBNullToString(drInvoiceDetails.Item("PRODUCT_CODE"), False))
                lvlItem.SubItems.Add(DBNullToString(drInvoiceDetails.Item("QUANTITY"), False))
                lvlItem.SubItems.Add(DBNullToString(drInvoiceDetails.Item("INVOICE_ITEM_DESC"), False))
                lvlItem.SubItems.Add(Format(CSng(Val(DBNullToString(drInvoiceDetails.Item("PRICE_EX_GST"), False))), SBS_DEF_MONEY_FORMAT))
                lvlItem.SubItems.Add(Format(CSng(Val(DBNullToString(drInvoiceDetails.Item("GST"), False))), SBS_DEF_MONEY_FORMAT))
                ' GST is stored per unit, so it is multiplied by quantity, as the grand total below.
                ' Val turns an empty or non-numeric value into 0.
                TotalGST = TotalGST + CSng(Val(DBNullToString(drInvoiceDetails.Item("QUANTITY"), False))) * CSng(Val(DBNullToString(drInvoiceDetails.Item("GST"), False)))
                lvlItem.SubItems.Add(Format(CSng(Val(DBNullToString(drInvoiceDetails.Item("PRICE_INC_GST"), False))), SBS_DEF_MONEY_FORMAT))
                ' The line total is quantity times the price including GST. For example, 3 at
                ' 11.00 gives 33.00.
                PriceIncGST = CSng(Val(DBNullToString(drInvoiceDetails.Item("QUANTITY"), False))) * CSng(Val(DBNullToString(drInvoiceDetails.Item("PRICE_INC_GST"), False)))
                lvlItem.SubItems.Add(Format(PriceIncGST, SBS_DEF_MONEY_FORMAT))
                GrandTotal = GrandTotal + PriceIncGST
                lstInvoiceDetails.Items.AddRange(New ListViewItem() {lvlItem})
                'End of Processing
            Next lngItemCounter
        End If
        'Update the GST and Invoice Value text boxes
        txtTotalGST.Text = Format(TotalGST, SBS_DEF_MONEY_FORMAT)
        txtInvoiceValue.Text = Format(GrandTotal, SBS_DEF_MONEY_FORMAT)
        'END OF POPULATION
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "PopulateInvoiceDetailsListView", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DeleteInvoice()
        On Error GoTo ErrorHandler
        'PURPOSE: To mark an invoice as deleted
        '         and update the database accordingly.

        'Check if the record is deleteable
        If txtInvoiceID.Text = "" Or txtInvoiceID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete an empty or unsaved record", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        'Prompt the user if we really want to delete the record
        Dim MsgResult As Integer

        MsgResult = MsgBox("Are you sure that you wish to delete this record? Deleted records and its details cannot be restored.", _
                    MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Delete Record")

        If MsgResult = MsgBoxResult.No Then
            Exit Sub
        End If

        If DeleteInvoiceData(Me) Then
            MsgBox("Record was deleted", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Record deleted")
        Else
            MsgBox("Record was not deleted due to unknown error", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Record was not deleted")
        End If

        'Reload the whole thing to start over
        Call LoadAllRecords()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "DeleteInvoice", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DeletingInvoiceDetail()
        On Error GoTo ErrorHandler
        'PURPOSE: Mark an invoice detail for deletion
        '         and refresh the invoice detail screen

        If lstInvoiceDetails.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        Dim objMsgResult As MsgBoxResult = MsgBox("Are you sure that you wish to delete these invoice details? Deleted details cannot be restored.", MsgBoxStyle.Information + _
        MsgBoxStyle.YesNo, _
        "Delete invoice detail")
        If objMsgResult = MsgBoxResult.No Then
            Exit Sub
        End If
        pnlInformation.Text = "Deleting " & lstInvoiceDetails.SelectedItems.Count() & " invoice detail(s)"
        Dim lstCurrentInvoiceDetailItem As ListViewItem = lstInvoiceDetails.SelectedItems(0)
        If DeleteInvoiceDetails(Me) Then
            MsgBox("Item successfully deleted", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successful deletion")
        End If
        'Reload the invoice detail list view
        Call PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)

        'Reoder the item line no
        Call ReArrangeInvoiceDetails()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "DeletingInvoiceDetail", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub LoadAllRecords()
        On Error GoTo ErrorHandler
        'PURPOSE: Load all records from the Invoice table
        '         into the current recordset

        Dim lngRecordCount As Integer
        Dim result As Boolean

        'Check for changes before re-loading records
        If Not CheckForChanges() Then Exit Sub

        'Re-load the whole table
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, _
                        "", "", lngRecordCount, LastSQLQuery)

        LastSQLCommand = LastSQLQuery

        ' With no rows, the screen is not repopulated and keeps what it showed before.
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            'Has some records to inspect, set the pointer to the top one
            result = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            result = PopulateScreen(CurrentDataRow)
        End If

        'Load the combo box to the corresponding value
        result = PopulateComboBoxWithLookup(SBS_MODULE_INVOICE, cboInvoicePaid, cnDBConnection)
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "LoadAllRecords", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub ReArrangeInvoiceDetails()
        On Error GoTo ErrorHandler
        ' Reorder the invoice item line no in the listview starting from 1 to listview.count in increasing manner
        ' Update the database as well
        Dim i As Integer
        ' Rows are visited in ascending line order, and a new number is never higher than the old
        ' one. Any row already holding the target number has therefore been renumbered earlier in
        ' this loop, so no two rows share a number at any step. This holds only if the stored line
        ' numbers are unique.
        For i = 0 To lstInvoiceDetails.Items.Count - 1 Step 1

            Dim lstCurrentListItem As ListViewItem
            'Retrieve the listview item
            lstCurrentListItem = lstInvoiceDetails.Items(i)

            'Update the database to rearrange the line item
            If CDbl(lstCurrentListItem.SubItems(0).Text) <> i + 1 Then
                Dim SQLString As String

                SQLString = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & (i + 1) _
                             & " WHERE INVOICE_ID = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtInvoiceID.Text) & "' AND INVOICE_VERSION = " & Val(txtInvoiceVersion.Text) _
                             & " AND INVOICE_LINE_NO = " & lstCurrentListItem.SubItems(0).Text

                Dim result As Boolean = ExecuteMySQLStatement(SQLString, DatabaseConnection, "")
            End If
        Next i

        ' The list is reloaded so the shown line numbers match what was just written.
        Call PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "ReArrangeInvoiceDetails", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DoSearchRecord()
        On Error GoTo ErrorHandler
        'PURPOSE : Search the Invoice table based on criteria input from Easy search 
        '          or Advanced search combo

        'Check for Empty Record Set
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", _
                    MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Dim result As Boolean
        Dim strWhere As String
        Dim NewCurrentDataSet As DataSet
        Dim lngRecordCount As Integer
        Dim lngTempCurRecPos As Integer

        'Store current record position. If found the record is zero, then reset back to this
        ' current record (to avoid crash)
        lngTempCurRecPos = CurrentRowPointer

        If mnuAdvancedSearch.Checked = True Then
            'Check if the new search form is needed
            Dim NewSearchForm As dlgSearchForm = New dlgSearchForm
            'Show the search form
            NewSearchForm.Owner = Me
            NewSearchForm.DatabaseConnection = DatabaseConnection
            NewSearchForm.SearchableFields = INVOICE_FORM_SEARCHABLE_FIELDS
            NewSearchForm.TableName = SBS_INVOICE_TABLE_NAME

            NewSearchForm.ShowDialog()

            'Wait for response and wake up by the form

            If Trim(NewSearchForm.SQLSearchClause) = "" Then
                'Either dlgSearchform is not filled with search condition or
                'it is cancelled. Then we assume the search is cancelled
                Exit Sub
            End If

            strWhere = NewSearchForm.SQLSearchClause
            'Clean up and return if there is no search criteria
            NewSearchForm = Nothing
        Else
            'Search via the easy search search box
            strWhere = BuildEasySearchWhereSQL(Me)
        End If

        'Do the search
        NewCurrentDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, _
                        strWhere, "", lngRecordCount, LastSQLQuery)

        MsgBox("Search query returned " & lngRecordCount & " row(s)", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Search result")
        pnlInformation.Text = "Search query returned " & lngRecordCount & " row(s)"
        ' Only a search with hits replaces CurrentDataSet. With no hits, the old set stays and the
        ' saved position is restored.
        If lngRecordCount > 0 Then
            'Has some records to inspect, set it to the current record set, and set the pointer to the top one
            CurrentDataSet = NewCurrentDataSet
            result = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        Else
            'Avoid crash. Reset back if the result is zero
            result = NavigateToRecordNumber(lngTempCurRecPos, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If
        result = PopulateScreen(CurrentDataRow)

        'Reset the form to BROWSE mode ?
        FormMode = SBS_FORM_MODE_BROWSE

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "DoSearchRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Saving runs in a fixed order: the insert or update runs first, then the overdue reminder and
    ''' the Outlook entry are added under the saved invoice's ID. When the save returns False, the
    ''' routine stops there, and the form keeps its mode and the user's edits.
    ''' </summary>
    Private Sub SaveInvoiceData(ByVal blnInsert As Boolean)
        On Error GoTo ErrorHandler
        'PURPOSE: To Save the Invoice Data into the database
        'PARAMETERS: blnInsert boolean indicating insert, if false then Update
        'NOTES: 1) Saving an invoice depends heavily on the populated invoice details listview
        '       2) Note that if the checkbox to let the system warn the user by adding record to
        '       Microsoft Outlook Calendar then add the corresponding record to the outlook calendar.

        'VARIABLES:

        'result from function calls
        Dim result As Boolean

        'Check lookup value
        CheckLookupValues(cboInvoicePaid, SBS_MODULE_INVOICE, DatabaseConnection)


        'Check if insert new data is required
        If blnInsert Then
            'Has elected to insert
            result = InsertNewInvoiceData(Me)
            If result = True Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            'Has elected to update
            result = UpdateInvoiceData(Me)
            If result = True Then
                MsgBox("The record was successfully updated", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If

        'We check if we need to update the system event, to let the system
        'shows which invoice is overdue.

        If chkRemindUser.Checked = True Then
            'We add a reminder for the user
            result = InsertNewSystemEvents(SBS_EVENT_INVOICE_OVERDUE, _
                                           SBS_MODULE_INVOICE, txtInvoiceID.Text, _
                                           DatabaseConnection, Trim(txtInvoiceVersion.Text), _
                                           "", "[Overdue Invoice - Reminder] " & txtInvoiceID.Text, _
                                           "'" & Format(dtpInvDueDate.Value, SBS_DEF_MYSQL_DATETIME_FORMAT) & "'")
        End If

        'Adding calendar entry on Microsoft Outlook
        If chkUseOutlookCal.Checked = True And _
          chkRemindUser.Checked = True Then
            Dim myOutlookCalendarItem As OutlookCalendarItem = Nothing
            'Has elected to insert
            myOutlookCalendarItem = New OutlookCalendarItem
            With myOutlookCalendarItem
                .Subject = "[Overdue Invoice - Reminder] " & Trim(cboCustCompName.Text)
                .DateStart = dtpInvDueDate.Value
                ' The entry lasts one hour from the due date and reminds 60 minutes before it
                ' starts. For example, a due date of 9:00 gives an entry from 9:00 to 10:00 with a
                ' reminder at 8:00.
                .DateEnd = dtpInvDueDate.Value.AddHours(1)
                .Body = "Overdue Invoice for " & _
                        Trim(cboCustCompName.Text) & _
                        " (Invoice ID: " & txtInvoiceID.Text & ")" & vbNewLine & _
                        "Invoice value : " & Trim(txtInvoiceValue.Text)
                'Set reminder to be one hour before
                .ReminderEnabled = True
                .ReminderMinutesBeforeStart = 60
            End With
            result = CreateOutlookCalendarEntry(myOutlookCalendarItem)
        End If

        'Reset the form to BROWSE mode
        FormMode = SBS_FORM_MODE_BROWSE

        'Reset has been changed flag
        HasBeenChanged = False

        'Refresh specific record to check the change
        Call RefreshSpecificRecord()

        'Change the title back
        Me.Text = SBS_INVOICE_FORM_DEF_TITLE

        'End of Saving action
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "SaveInvoiceData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PrintInvoiceReport(ByVal strInvoiceID As String, ByVal intInvoiceVersion As Integer, ByVal strReportID As String)

        On Error GoTo ErrorHandler
        'PURPOSE : To print an invoice with the given template (reportID)
        '          via Crystal Reports.
        'PARAMETERS: strInvoiceID - ID value of the invoice
        '            intInvoiceVersion - the version of invoice
        '            strReportID - the ID of the report template

        Dim dsCurrentReportDataSet As DataSet
        Dim intNumberOfRows As Integer
        Dim strSQLQuery As String
        Dim frmReportFrontEnd As dlgReportViewer
        Dim result As Boolean
        Dim drCurrentRow As DataRow
        Dim strCustomerName() As String
        Dim strCleanCustomerName As String

        'Retrieve the data from database
        strSQLQuery = "SELECT INVOICE_DETAILS.*, " & _
                      "INVOICE.INVOICE_DATE, INVOICE.CUSTOMER_NAME, INVOICE.ABN_ACN_NUMBER, INVOICE.CUSTOMER_ADDRESS, " & _
                      "INVOICE.CONTACT_DETAILS, INVOICE.REMARKS " & _
                      "FROM INVOICE, INVOICE_DETAILS WHERE INVOICE.INVOICE_ID = INVOICE_DETAILS.INVOICE_ID AND " & _
                      "INVOICE.INVOICE_VERSION = INVOICE_DETAILS.INVOICE_VERSION " & _
                      "AND INVOICE.INVOICE_ID = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strInvoiceID) & "'" & _
                      "AND INVOICE.INVOICE_VERSION = " & intInvoiceVersion

        result = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsCurrentReportDataSet, intNumberOfRows, 0, "")

        ' intNumberOfRows is reused as the loop counter, overwriting the count returned by the
        ' query.
        For intNumberOfRows = 0 To dsCurrentReportDataSet.Tables(0).Rows.Count - 1
            drCurrentRow = dsCurrentReportDataSet.Tables(0).Rows(intNumberOfRows)

            'Process the company/customer name
            strCustomerName = Split(drCurrentRow.Item("CUSTOMER_NAME"), "[")
            strCleanCustomerName = Trim(strCustomerName(0))
            drCurrentRow.Item("CUSTOMER_NAME") = strCleanCustomerName
        Next

        'Create the report view from the dlgReportViewer
        frmReportFrontEnd = New dlgReportViewer

        With frmReportFrontEnd
            .CurrentDataSet = dsCurrentReportDataSet
            ' The template path is looked up from the report ID, with spaces trimmed.
            .ReportFilename = GetReportTemplatePath(Trim(strReportID), DatabaseConnection)
            .Owner = Me
            .ShowDialog()
        End With

        'End of populating Invoice report and cleaning standing reference objects
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "PrintInvoiceReport", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PopulateWithCompCustID(ByVal strCustCompID As String)
        On Error GoTo ErrorHandler
        'Purpose: To populate current record (screen) with the supplied ID, which can be 
        '         Company or Customer ID
        'Parameters: strCustCompID - Company or Customer ID string, probably from cboMainCompCustID
        'NOTES: 1) String is assumed to be the string from the combo box
        '       2) In this module we don't check for Customer ID and ABN/ACN

        Dim result As Boolean
        Dim CompCustRecordSet As DataSet
        Dim CompCustrecord As DataRow
        Dim lngRecordCount As Integer
        Dim strSQLStatement As String
        Dim strDBID As String
        Dim MsgResult As MsgBoxResult
        Dim strCompCustDetails() As String

        'Extract the database ID from the strMainCompCustID
        strCompCustDetails = Split(strCustCompID, "[")
        strDBID = strCompCustDetails(1)
        'Removing the square brackets and the spaces
        strDBID = Replace(strDBID, "[", "")
        strDBID = Replace(strDBID, "]", "")

        'Populate the screen based on it.

        'Fetch the data from Company or Customer Individual table, 
        'depending on the mode

        If strCustomerType = SBS_COMPANY_TYPE_COMPANY Then
            strSQLStatement = "SELECT * FROM CUSTOMER_COMPANY WHERE COMPANY_ID = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strDBID) & "' "
        Else
            'Extract customer name
            Dim strArrayCustName() As String
            Dim strCustomerName As String

            strArrayCustName = Split(strCustCompID, ",")
            strSQLStatement = "SELECT * FROM CUSTOMER_INDIVIDUAL WHERE CUSTOMER_ID = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(strDBID) & "' "
        End If

        result = RetrieveMySQLData(strSQLStatement, _
                                    DatabaseConnection, CompCustRecordSet, lngRecordCount, 0, "")

        ' When nothing is found, the address and ABN fields keep their previous contents.
        If lngRecordCount < 1 Then
            'No record found, exiting Sub
            Exit Sub
        End If

        'One record found, populate the screen with it
        CompCustrecord = CompCustRecordSet.Tables(0).Rows(0)

        'Do a SELECTIVE populating based on desired fields
        'Since there are similarity in between the company
        'and the customer table, we should be OK with similarly named
        'field name
        txtAddress.Text = Trim(DBNullToString(CompCustrecord.Item("ADDRESS_1"), False))

        'Adding address 2 if there is any, otherwise don't
        If Trim(DBNullToString(CompCustrecord.Item("ADDRESS_2"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & vbNewLine & _
              Trim(DBNullToString(CompCustrecord.Item("ADDRESS_2"), False))

        End If

        If Trim(DBNullToString(CompCustrecord.Item("SUBURB"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & "," & vbNewLine & _
              Trim(DBNullToString(CompCustrecord.Item("SUBURB"), False))

        End If
        If Trim(DBNullToString(CompCustrecord.Item("POSTCODE"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & "," & _
              Trim(DBNullToString(CompCustrecord.Item("POSTCODE"), False))
        End If

        'State
        'More formatting is needed between city, state, and postcode
        If Trim(DBNullToString(CompCustrecord.Item("CITY"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & "," & vbNewLine & _
              Trim(DBNullToString(CompCustrecord.Item("CITY"), False))
        End If
        If Trim(DBNullToString(CompCustrecord.Item("STATE"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & "," & _
              Trim(DBNullToString(CompCustrecord.Item("STATE"), False))
        End If
        If Trim(DBNullToString(CompCustrecord.Item("COUNTRY"), False)) <> "" Then
            txtAddress.Text = txtAddress.Text & "," & vbNewLine & _
              Trim(DBNullToString(CompCustrecord.Item("COUNTRY"), False))
        End If

        If strCustomerType = SBS_COMPANY_TYPE_COMPANY Then
            txtABNACNNo.Text = Trim(DBNullToString(CompCustrecord.Item("ABN_ACN_NUMBER"), False))
        End If

        'Displaying of the latest recors is done.
        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice.vb", "PopulateWithCompCustID", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PrepareSearchScreen()
        On Error GoTo ErrorHandler
        'PURPOSE : To prepare the page for searching mode
        Dim result As Boolean

        ' Pending edits are checked before the fields are cleared, because clearing would
        ' otherwise lose them.
        If Not CheckForChanges() Then Exit Sub

        ' The ID, version, date and audit fields are made editable so they can be typed as search
        ' values.
        txtInvoiceID.ReadOnly = False
        txtInvoiceID.Text = ""
        txtInvoiceVersion.ReadOnly = False
        txtInvoiceVersion.Text = ""

        txtABNACNNo.Text = ""

        txtContactDetails.Text = ""

        txtDateCreated.ReadOnly = False
        txtDateCreated.Text = ""

        txtAddress.Text = ""
        txtInvoiceValue.Text = ""
        txtRemarks.Text = ""
        txtModifiedBy.ReadOnly = False
        txtModifiedBy.Text = ""
        txtTimeModified.ReadOnly = False
        txtTimeModified.Text = ""

        cboCustCompName.Text = ""
        cboContacts.Text = ""
        cboReportTemplate.Text = ""
        cboInvoicePaid.Text = ""

        ' The date pickers are disabled while in search mode.
        dtpInvoiceDate.Enabled = False
        dtpInvDueDate.Enabled = False

        'Set form mode to SEARCH
        FormMode = SBS_FORM_MODE_SEARCH

        'Reset has been changed flag
        HasBeenChanged = False

        'Change the title to ease data entry
        Me.Text = SBS_INVOICE_FORM_DEF_TITLE & " - Easy Search Mode"

        'Set the caption of the controls
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"

        'Enable and disable toolbar buttons accordingly
        'Disable unlock record toolbutton and menu option
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False
        cmdVersion.Enabled = False

        'Clear the listview
        lstInvoiceDetails.Items.Clear()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmInvoice", "PrepareSearchScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
