Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Partial Public Class frmQuote
	Inherits System.Windows.Forms.Form
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Sub PopulateQuoteDetailsListView
    '
    ''' <summary>
    ''' Function populates the quote details listview (lstQuoteDetails) for
    ''' the specified quote
    ''' @param  strQuoteID      Quote ID to identify quote
    ''' @param  strQuoteVersion Quote version of quote
    ''' </summary>
	Private Sub PopulateQuoteDetailsListView(ByVal strQuoteID As String, ByVal strQuoteVersion As String)

		' An error jumps to the handler, leaving the list partly filled and the totals unchanged.
		On Error GoTo ErrorHandler

		Dim intRowCtr As Integer
		Dim sngTotalGST, sngTotalValue As Single

		Dim objQuoteDetailsItem As System.Windows.Forms.ListViewItem
        Dim dsQuoteDetails As DataSet
		Dim dtrQuoteDetails As DataRow

		Dim sngLineTotal As Single

		Dim intRecordCount As Integer

		lstQuoteDetails.Items.Clear()

        ' The quote ID has backslashes and single quotes doubled before it goes into the literal.
        ' The version passes through Val, so non-numeric text becomes 0. Ordering by QUOTE_LINE_NO
        ' gives the list view the ascending order that ReArrangeQuoteDetails depends on.
        dsQuoteDetails = LoadMySQLTableIntoDataSet(SBS_QUOTE_ITEM_TABLE_NAME, DatabaseConnection, _
        "QUOTE_ID = '" & Replace(Replace(strQuoteID, "\", "\\"), "'", "''") & "' " & _
        " AND QUOTE_VERSION = " & Val(strQuoteVersion), "QUOTE_LINE_NO", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        ' With no rows both totals stay 0 and are still written to the text boxes below.
        If intRecordCount > 0 Then


            For intRowCtr = 0 To dsQuoteDetails.Tables(0).Rows.Count - 1 'Loop until all quote items have been found



                dtrQuoteDetails = dsQuoteDetails.Tables(0).Rows(intRowCtr)

                objQuoteDetailsItem = New System.Windows.Forms.ListViewItem(DBNullToString(dtrQuoteDetails("QUOTE_LINE_NO"), False))

                objQuoteDetailsItem.SubItems.Add(DBNullToString(dtrQuoteDetails("PRODUCT_ID"), False))
                objQuoteDetailsItem.SubItems.Add(DBNullToString(dtrQuoteDetails("PRODUCT_CODE"), False))
                objQuoteDetailsItem.SubItems.Add(DBNullToString(dtrQuoteDetails("QUANTITY"), False))
                objQuoteDetailsItem.SubItems.Add(DBNullToString(dtrQuoteDetails("QUOTE_ITEM_DESC"), False))
                objQuoteDetailsItem.SubItems.Add(Format(CSng(Val(DBNullToString(dtrQuoteDetails("PRICE_EX_GST"), False))), SBS_DEF_MONEY_FORMAT))

                'Add up the GST value
                objQuoteDetailsItem.SubItems.Add(Format(CSng(Val(DBNullToString(dtrQuoteDetails("GST"), False))), SBS_DEF_MONEY_FORMAT))
                ' GST is stored per unit, so it is multiplied by QUANTITY, as the line total below.
                sngTotalGST += CSng(Val(DBNullToString(dtrQuoteDetails("QUANTITY"), False))) * CSng(Val(DBNullToString(dtrQuoteDetails("GST"), False)))

                objQuoteDetailsItem.SubItems.Add(Format(CSng(Val(DBNullToString(dtrQuoteDetails("PRICE_INC_GST"), False))), SBS_DEF_MONEY_FORMAT))

                'Calculate the total cost for the item then IncGST column value
                sngLineTotal = CSng(Val(DBNullToString(dtrQuoteDetails("QUANTITY"), False))) * CSng(Val(DBNullToString(dtrQuoteDetails("PRICE_INC_GST"), False)))
                objQuoteDetailsItem.SubItems.Add(Format(sngLineTotal, SBS_DEF_MONEY_FORMAT))

                'Keep a total value of the quote
                sngTotalValue = sngTotalValue + sngLineTotal


                'Adad the item to the list view control
                lstQuoteDetails.Items.AddRange(New System.Windows.Forms.ListViewItem() {objQuoteDetailsItem})

            Next

        End If

		'Format the GST total
        txtTotalGST.Text = Format(sngTotalGST, SBS_DEF_MONEY_FORMAT)

		'Change the label to display the total value of the quote
        txtQuoteValue.Text = Format(sngTotalValue, SBS_DEF_MONEY_FORMAT)

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "PopulateQuoteDetailsListView", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Sub DeleteQuote
    '
    ''' <summary>
    ''' Procedure that deletes a quote
    ''' </summary>
	Private Sub DeleteQuote()

		On Error GoTo ErrorHandler

		' SBS_AUTO_ASSIGNED marks a record that has not been saved yet, so there is nothing in the
		' database to delete.
		If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then

			MsgBox("Cannot delete an empty or unsaved record", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty or unsaved record")
			Exit Sub
		End If

		' Only an explicit No cancels the delete.
		If MsgBox("Are you sure that you wish to delete this record? Deleted records and its details cannot be restored.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then Exit Sub

		If DeleteQuoteData(Me) Then
			MsgBox("Record was deleted", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Record deleted")
		Else
			MsgBox("Record was not deleted due to unknown error", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Record was not deleted")
		End If

		'Refresh the entire data set
        LoadAllRecords() 'Reload all records

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "DeleteQuote", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Sub DeletingQuoteDetail
    '
    ''' <summary>
    ''' Deletes the selected quote detail items
    ''' </summary>

	Private Sub DeletingQuoteDetail()

		Dim objItem As System.Windows.Forms.ListViewItem


		On Error GoTo ErrorHandler

		'Check that we have something to delete
		If lstQuoteDetails.SelectedItems.Count < 1 Then Exit Sub

		If MsgBox("Are you sure that you wish to delete these quote details? Deleted details cannot be restored.", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete quote detail") = MsgBoxResult.No Then Exit Sub

		pnlInformation.Text = "Deleting " & lstQuoteDetails.SelectedItems.Count & " quote detail(s)"

		objItem = lstQuoteDetails.SelectedItems(0)

		If DeleteQuoteDetails(Me) Then
			MsgBox("Item successfully deleted", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successful deletion")
		End If

		'Refresh the quote details listview control
		PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        ReArrangeQuoteDetails()

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "DeletingQuoteDetail", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Sub LoadAllRecords
    '
    ''' <summary>
    ''' Retrieves all records from a selected table
    ''' </summary>
    Private Sub LoadAllRecords()

		Dim intRecordCount As Integer

		On Error GoTo ErrorHandler

		' Pending edits are dealt with before the loaded data replaces the screen.
		If Not CheckForChanges() Then Exit Sub

		'Try loading all the data into a DataSet
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, DatabaseConnection, "", "", intRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

		'Initialise the current row pointer to the first row and
		'Populate the screen if found at least 1 record
		If CurrentDataSet.Tables(0).Rows.Count > 0 Then
			If NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer) Then
			End If

            PopulateScreen(CurrentDataRow)
        End If

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "LoadAllRecords", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  Sub ReArrangeQuoteDetails
    ' 
    ''' <summary>
    ''' Rearrange quote detail items in sequencial order
    ''' </summary>

	Private Sub ReArrangeQuoteDetails()

		Dim strSQL As String
		Dim objListViewItem As System.Windows.Forms.ListViewItem
		Dim intLinePointer As Integer

		Dim blnOK As Boolean

		On Error GoTo ErrorHandler


		For intLinePointer = 0 To lstQuoteDetails.Items.Count - 1

			objListViewItem = lstQuoteDetails.Items.Item(intLinePointer)

			'Check if the item index is equal to the current order
			If CDbl(objListViewItem.SubItems(0).Text) <> intLinePointer + 1 Then

                strSQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & intLinePointer + 1 & " WHERE QUOTE_ID = '" & Replace(Replace(txtQuoteID.Text, "\", "\\"), "'", "''") & "' AND QUOTE_VERSION = " & Val(txtQuoteVersion.Text) & " AND QUOTE_LINE_NO = " & objListViewItem.SubItems(0).Text

                blnOK = ExecuteMySQLStatement(strSQL, DatabaseConnection, "")
			End If
		Next

		PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "ReArrangeQuoteDetails", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
	Private Sub DoSearchRecord()

		Dim dsSearchResult As DataSet
        Dim intRowPointer, intRecordCount As Integer
		Dim blnReturnCode As Boolean
		Dim strSearchClause As String


		Dim dlgSearchWindow As dlgSearchForm

		On Error GoTo ErrorHandler

		'Check if we have any data set/record to search
		If CurrentDataSet.Tables(0).Rows.Count < 1 Then
			MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty recordset")
			Exit Sub
		End If

		'Keep a copy of the current data row/pointer before performing search
		'In case we cannot locate the record after search
		intRowPointer = CurrentRowPointer

		'Build the where clause based on the value written
		If mnuAdvancedSearch.Checked = True Then

			'Advanced search - Allow the user to enter the where clause using a dialog form
			dlgSearchWindow = New dlgSearchForm()
			dlgSearchWindow.Owner = Me
			dlgSearchWindow.DatabaseConnection = DatabaseConnection
			dlgSearchWindow.SearchableFields = QUOTE_FORM_SEARCHABLE_FIELDS
			dlgSearchWindow.TableName = SBS_QUOTE_TABLE_NAME
			dlgSearchWindow.ShowDialog()

			' A blank clause from the dialog ends the search with the current records and position
			' untouched.
			If Trim(dlgSearchWindow.SQLSearchClause) = "" Then Exit Sub

			strSearchClause = dlgSearchWindow.SQLSearchClause

			dlgSearchWindow = Nothing
		Else

			'Easy search
			strSearchClause = BuildEasySearchWhereSQL(Me)
		End If


		dsSearchResult = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, DatabaseConnection, strSearchClause, "", intRecordCount, LastSQLQuery)

		MsgBox("Search query returned " & intRecordCount & " row(s)", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Search result")
		pnlInformation.Text = "Search query returned " & intRecordCount & " row(s)"

		If intRecordCount > 0 Then

			CurrentDataSet = dsSearchResult
            If NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer) Then
            End If
        Else 'Something wentwrong with the search
            If NavigateToRecordNumber(intRowPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer) Then
            End If

        End If

		PopulateScreen(CurrentDataRow)

        ' The form returns to browse mode whether or not the search found rows.
        FormMode = SBS_FORM_MODE_BROWSE

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "DoSearchRecord", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
	Private Sub GenerateInvoice()

		Dim blnReturnCode As Boolean
		Dim strCreatedInvoiceID As String

		On Error GoTo ErrorHandler

		'As the quote details is reactivated to normal state, then it needs to be rearranged.
		ReArrangeQuoteDetails()

		' CInt raises an error on a non-numeric version, so no invoice is attempted and the
		' handler runs.
		blnReturnCode = GenerateInvoiceFromQuote(txtQuoteID.Text, CInt(txtQuoteVersion.Text), DatabaseConnection, strCreatedInvoiceID)

        'CreatedInvoiceID variable was passed by referenced, and expected to be filled out by the called function
        If blnReturnCode Then
            MsgBox("Invoice " & strCreatedInvoiceID & " has been successfully generated ", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Successfully create invoice")
        Else
            MsgBox("Invoice was not generated due to unknown error", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Failed to create invoice")
        End If

		' The record is refreshed whether or not the invoice was created.
		RefreshSpecificRecord()
        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "GenerateInvoice", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    Private Sub PrintQuoteReport(ByVal strQuoteID As String, ByVal intQuoteVersion As Integer, ByVal strReportID As String)

        Dim blnReturnCode As Boolean
        Dim dtsQuoteRecord As DataSet
        Dim dtrCurrentRow As DataRow
        Dim intNumberOfRecord, intRowCounter, intNumberOfPeople As Integer

        Dim dlgReportViewer As dlgReportViewer
        Dim strSQLCommand, strCustomerName As String
        Dim strCustNameOnly() As String

        On Error GoTo ErrorHandler

        strSQLCommand = "SELECT QUOTE_DETAILS.*, QUOTE.QUOTE_DATE, QUOTE.CUSTOMER_NAME, QUOTE.ABN_ACN_NUMBER, QUOTE.CUSTOMER_ADDRESS, QUOTE.CONTACT_DETAILS, QUOTE.REMARKS FROM QUOTE, QUOTE_DETAILS WHERE QUOTE.QUOTE_ID = QUOTE_DETAILS.QUOTE_ID AND QUOTE.QUOTE_VERSION = QUOTE_DETAILS.QUOTE_VERSION " & _
                        "AND QUOTE.QUOTE_ID = '" & Replace(Replace(strQuoteID, "\", "\\"), "'", "''") & "'" & _
                        "AND QUOTE.QUOTE_VERSION = " & intQuoteVersion

        blnReturnCode = RetrieveMySQLData(strSQLCommand, DatabaseConnection, dtsQuoteRecord, intNumberOfRecord, 0, "")


        For intRowCounter = 0 To dtsQuoteRecord.Tables(0).Rows.Count - 1

            dtrCurrentRow = dtsQuoteRecord.Tables(0).Rows(intRowCounter)

            'First get the customer name and its ID
            strCustomerName = dtrCurrentRow.Item("CUSTOMER_NAME")

            ' Only the text before the first "[" is kept, trimmed, e.g. "Example Co [C42]" prints
            ' as "Example Co". A name with no "[" is kept whole. This changes only the in-memory
            ' row handed to the report.
            strCustNameOnly = Split(strCustomerName, "[")

            strCustomerName = Trim(strCustNameOnly(0))

            dtrCurrentRow.Item("CUSTOMER_NAME") = strCustomerName

        Next

        dlgReportViewer = New dlgReportViewer
        dlgReportViewer.CurrentDataSet = dtsQuoteRecord
        dlgReportViewer.ReportFilename = GetReportTemplatePath(Trim(strReportID), DatabaseConnection)
        dlgReportViewer.Owner = Me
        dlgReportViewer.ShowDialog()

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "PrintQuoteReport", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    Private Sub PopulateWithCompCustID(ByVal strCustCompID As String)

        'Purpose: Get the Customer/Company name with its ID and retrieve its address

        Dim dsCustomerDetails As DataSet
        Dim dtrCustomerDetails As DataRow
        Dim intNumberOfRecord As Integer
        Dim blnReturnCode As Boolean
        Dim strSQLCommand, strCustOrCompID As String

        Dim strCustComNameOnly(), strFullCustomerName() As String


        On Error GoTo ErrorHandler

        ' The text is expected as "name [ID]". Element 1 of the split is the ID with its closing
        ' bracket, e.g. "Example Co [C42]" gives "C42]" and then "C42" once the brackets are
        ' removed. Text with no "[" has no element 1, so the error handler runs and the address is
        ' left as it was.
        strCustComNameOnly = Split(strCustCompID, "[")

        strCustOrCompID = strCustComNameOnly(1)

        strCustOrCompID = Replace(strCustOrCompID, "[", "")
        strCustOrCompID = Replace(strCustOrCompID, "]", "")

        'First check whether we are to load customer personal details or company details

        If strCustomerType = SBS_COMPANY_TYPE_COMPANY Then
            strSQLCommand = "SELECT * FROM CUSTOMER_COMPANY WHERE COMPANY_ID = '" & Replace(Replace(strCustOrCompID, "\", "\\"), "'", "''") & "' "
        Else
            strFullCustomerName = Split(strCustCompID, ",")
            strSQLCommand = "SELECT * FROM CUSTOMER_INDIVIDUAL WHERE CUSTOMER_ID = '" & Replace(Replace(strCustOrCompID, "\", "\\"), "'", "''") & "' "

        End If

        blnReturnCode = RetrieveMySQLData(strSQLCommand, DatabaseConnection, dsCustomerDetails, intNumberOfRecord, 0, "")


        'Only populates if we have found this person in the database
        If intNumberOfRecord < 1 Then Exit Sub

        dtrCustomerDetails = dsCustomerDetails.Tables(0).Rows(0)

        ' ADDRESS_1 is always written, even when blank. Each later part that is not blank adds a
        ' comma, and suburb, city and country also start a new line. Blank parts add nothing.
        txtAddress.Text = Trim(DBNullToString(dtrCustomerDetails.Item("ADDRESS_1"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("ADDRESS_2"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & vbCrLf & Trim(DBNullToString(dtrCustomerDetails.Item("ADDRESS_2"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("SUBURB"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & "," & vbCrLf & Trim(DBNullToString(dtrCustomerDetails.Item("SUBURB"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("POSTCODE"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & "," & Trim(DBNullToString(dtrCustomerDetails.Item("POSTCODE"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("CITY"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & "," & vbCrLf & Trim(DBNullToString(dtrCustomerDetails.Item("CITY"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("STATE"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & "," & Trim(DBNullToString(dtrCustomerDetails.Item("STATE"), False))

        If Trim(DBNullToString(dtrCustomerDetails.Item("COUNTRY"), False)) <> "" Then _
            txtAddress.Text = txtAddress.Text & "," & vbCrLf & Trim(DBNullToString(dtrCustomerDetails.Item("COUNTRY"), False))

        ' Only company records supply the ABN/ACN number.
        If strCustomerType = SBS_COMPANY_TYPE_COMPANY Then _
            txtABNACNNo.Text = Trim(DBNullToString(dtrCustomerDetails.Item("ABN_ACN_NUMBER"), False))

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "PopulateWithCompCustID", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
    Private Sub PrepareSearchScreen()
        'Setup the screen for search mode
        On Error GoTo ErrorHandler
        ' Pending edits are handled before the fields are cleared and lost.
        If Not CheckForChanges() Then Exit Sub

        txtQuoteID.Text = ""
        ' Key fields are made editable so the user can type values for the easy search.
        txtQuoteID.ReadOnly = False

        txtQuoteVersion.Text = ""
        txtQuoteVersion.ReadOnly = False

        txtABNACNNo.Text = ""
        txtContactDetails.Text = ""


        txtDateCreated.Text = ""
        txtDateCreated.ReadOnly = False

        txtAddress.Text = ""

        txtInvoiceID.Text = ""
        txtInvoiceID.ReadOnly = False

        txtQuoteValue.Text = ""

        txtRemarks.Text = ""

        txtModifiedBy.ReadOnly = False
        txtModifiedBy.Text = ""

        txtTimeModified.ReadOnly = False
        txtTimeModified.Text = ""

		cboCustCompName.Text = ""
        cboContacts.Text = ""
		cboReportTemplate.Text = ""

        FormMode = SBS_FORM_MODE_SEARCH
        ' Reset after the fields are cleared so that entering search mode does not leave the form
        ' marked dirty.
        HasBeenChanged = False

        Me.Text = SBS_QUOTE_FORM_DEF_TITLE & " - Easy Search Mode"
		lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"

		tbbUnlockRecord.Enabled = False

		mnuUnlockRecord.Enabled = False

		cmdVersion.Enabled = False
		cmdGenerateInvoice.Enabled = False

		dtpQuoteDate.Enabled = False

		lstQuoteDetails.Items.Clear()

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote", "PrepareSearchScreen", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Sub SwitchCustomerType
    '
    ''' <summary>
    ''' Change customer type between customer and company
    ''' </summary>

    Private Sub SwitchCustomerType(ByVal strCurrentCustomerType)
        On Error GoTo ErrorHandler

        ' The parameter is passed ByVal and is not changed here, so at most one of the two
        ' branches runs. Any other value changes nothing.
        If strCurrentCustomerType = SBS_COMPANY_TYPE_CUSTOMER Then 'if the customer type is currently customer
            Me.cmdChangeCustType.Text = "Company Name" 'Change the toggle button text to company name, and change code value
            strCustomerType = SBS_COMPANY_TYPE_COMPANY
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_COMPANY
            ' The name list is reloaded only when this constant is 1. Otherwise the combo box
            ' keeps the previous type's names.
            If SBS_CRM_COMPANY_I = 1 Then PopulateComboBoxWithCompanyNames(Me.cboCustCompName, DatabaseConnection) 'Populate the combobox with company names

            'Set the dirty has been changed flag here
            'this is where ChangeCustomerType button gets changed
            If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then _
                HasBeenChanged = True

        End If
        If strCurrentCustomerType = SBS_COMPANY_TYPE_COMPANY Then 'else if the customer type is currently company
            Me.cmdChangeCustType.Text = "Customer Name" 'change the toggle button text to customer name, and change code value
            strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_CUSTOMER

            'Clear the contacts combobox. This is because on the company form, the contacts are displayed directly to the screen.
            'On the customer form, the contacts are linked to the contacts combobox.
            cboContacts.Items.Clear()

            Me.txtContactDetails.Text = ""

            If SBS_CRM_CUSTOMER_I = 1 Then PopulateComboBoxWithCustNames(Me.cboCustCompName, DatabaseConnection) 'Populate the combobox with customer names

            'Set the dirty has been changed flag here
            'this is where ChangeCustomerType button gets changed
            If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then _
                HasBeenChanged = True


        End If

        Exit Sub
ErrorHandler:  'Error has occured during the execution of this function
        SBSErrorHandling("frmQuote.vb", "SwitchCustomerType", Err.Number, Err.Source, _
           Err.Description, "", "")
    End Sub
End Class
