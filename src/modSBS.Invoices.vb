Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Partial Module modSBS

    ''' <summary>
    ''' Status values written to INVOICE_STATUS. New invoices from GenerateInvoiceFromQuote and
    ''' InsertNewInvoiceData start as CURRENT, and MakeQuoteInvoiceCurrent and UpdateInvoiceData
    ''' move versions between the two values.
    ''' </summary>
    Public Const SBS_INVOICE_STATUS_CURRENT As String = "CURRENT"
    Public Const SBS_INVOICE_STATUS_OBSOLETE As String = "OBSOLETE"

    ''' <summary>
    ''' Ceiling on detail line numbers, checked by MoveQuoteInvoiceDetailOneDown. Once the highest
    ''' line number of a quote or invoice version reaches 999, no line of it is moved.
    ''' </summary>
    Public Const SBS_MAX_DETAIL_ROW_LIMIT As Integer = 999

    ''' <summary>
    ''' Swaps line intLineNo with line intLineNo + 1 of one quote or invoice version. strModuleID
    ''' equal to SBS_MODULE_QUOTE selects the QUOTE_DETAILS columns, and any other value selects
    ''' INVOICE_DETAILS. Returns True after all three updates succeed, and False when a statement
    ''' fails, an error is raised, or the ceiling check exits.
    ''' </summary>
    Public Function MoveQuoteInvoiceDetailOneDown(ByVal intLineNo As Integer, ByVal strQuoteInvoiceID As String, ByVal intQuoteInvoiceVersion As Integer, ByVal strModuleID As String, ByVal cnDBConnection As MySqlConnection) As Boolean

        On Error GoTo ErrorHandler

        Dim lngNewLineNo As Integer
        Dim SQL As String, strMaxLineNo As String, blnOK As Boolean

        ' Escaped once here, then reused in the MAX query and in every swap statement below.
        strQuoteInvoiceID = CleanUpSQLForMySQL(strQuoteInvoiceID)

        If strModuleID = SBS_MODULE_QUOTE Then
            strMaxLineNo = GetSingleDBFieldValue("SELECT MAX(QUOTE_LINE_NO) AS LINE_NO FROM QUOTE_DETAILS " & _
                                                   " WHERE QUOTE_ID = '" & strQuoteInvoiceID & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion, "LINE_NO", cnDBConnection)
        Else
            strMaxLineNo = GetSingleDBFieldValue("SELECT MAX(INVOICE_LINE_NO) AS LINE_NO FROM INVOICE_DETAILS " & _
                                                   " WHERE INVOICE_ID = '" & strQuoteInvoiceID & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion, "LINE_NO", cnDBConnection)
        End If

        ' Exit Function leaves the function's default return value False, so callers see a refused
        ' move the same way as a failed one.
        If CInt(strMaxLineNo) >= SBS_MAX_DETAIL_ROW_LIMIT Then
            Exit Function
        End If

        If strModuleID = SBS_MODULE_QUOTE Then

            lngNewLineNo = intLineNo + 1
            SQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & _
                  " WHERE QUOTE_LINE_NO = " & lngNewLineNo & " AND QUOTE_ID = '" & strQuoteInvoiceID & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            ' A failure at the second or third step returns False, and the updates already run
            ' stay applied.
            If Not blnOK Then Return False

            SQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & lngNewLineNo & " WHERE QUOTE_LINE_NO = " & intLineNo & _
                  " AND QUOTE_ID = '" & strQuoteInvoiceID & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            If Not blnOK Then Return False

            SQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & intLineNo & " WHERE QUOTE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & _
                  " AND QUOTE_ID = '" & strQuoteInvoiceID & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            If Not blnOK Then Return False

        Else

            ' Same three-step swap as the quote branch, using the INVOICE_DETAILS columns.
            lngNewLineNo = intLineNo + 1
            SQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & _
                  " WHERE INVOICE_LINE_NO = " & lngNewLineNo & " AND INVOICE_ID = '" & strQuoteInvoiceID & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            If Not blnOK Then Return False

            SQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & lngNewLineNo & " WHERE INVOICE_LINE_NO = " & intLineNo & _
                  " AND INVOICE_ID = '" & strQuoteInvoiceID & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            If Not blnOK Then Return False

            SQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & intLineNo & " WHERE INVOICE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & _
                  " AND INVOICE_ID = '" & strQuoteInvoiceID & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
            If Not blnOK Then Return False

        End If

        ' Returning here keeps a successful call from running into the ErrorHandler label below.
        Return True

ErrorHandler:
        ' Logs the runtime error under this function's name and reports failure instead of raising
        ' the error to the caller.
        Call SBSErrorHandling("modSBS.vb", "MoveQuoteInvoiceDetailOneDown", Err.Number, Err.Source, Err.Description)
        MoveQuoteInvoiceDetailOneDown = False

    End Function

    ''' <summary>
    ''' Turns one quote version into a new invoice. It takes the next number from
    ''' INVOICE_ID_COUNTER, copies the quote header into INVOICE as version 1 with CURRENT status,
    ''' stores the new invoice ID on the quote row, and then copies the quote's detail lines.
    ''' strNewInvoiceID returns the new ID to the caller.
    ''' </summary>
    Public Function GenerateInvoiceFromQuote(ByVal strQuoteID As String, ByVal intQuoteVersion As Integer, _
                                           ByVal cnDBConnection As MySqlConnection, Optional ByRef strNewInvoiceID As String = "") As Boolean

        On Error GoTo ErrorHandler

        Dim strNewProjectID As String
        Dim SQL As String, blnOK As Boolean

        strQuoteID = CleanUpSQLForMySQL(strQuoteID)

        strNewProjectID = GetNewUniqeNumber("INVOICE_ID_COUNTER", cnDBConnection)

        ' GetNewUniqeNumber signals failure with the text "ERR". Exiting here returns False before
        ' anything is inserted.
        If strNewProjectID = "ERR" Then
            Exit Function
        Else
            strNewProjectID = FormatIDNumber(strNewProjectID, "INVOICE_ID_COUNTER", cnDBConnection)
        End If

        ' INSERT ... SELECT copies the customer columns straight from the chosen quote version.
        ' REMARKS and MODIFIED_BY are set to empty text, and the three dates are set to NOW().
        SQL = "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_STATUS, INVOICE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, " & _
                     "CUST_TYPE, REMARKS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY)  " & _
                      "SELECT '" & strNewProjectID & "', 1, '" & SBS_INVOICE_STATUS_CURRENT & "', NOW(), CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, " & _
                      "CUST_TYPE, '', NOW(), NOW(), '' " & _
                      "FROM QUOTE WHERE QUOTE_ID = '" & strQuoteID & "' AND QUOTE_VERSION = " & intQuoteVersion
        blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
        If Not blnOK Then Return False
        ' The ID is handed back as soon as the header row exists, so the caller gets it even if a
        ' later step returns False.
        strNewInvoiceID = strNewProjectID

        SQL = "UPDATE QUOTE SET INVOICE_ID = '" & strNewProjectID & "' " & _
              "WHERE QUOTE_ID = '" & strQuoteID & "' AND QUOTE_VERSION = " & intQuoteVersion
        ' The outcome of this link update is not tested, so the detail copy runs either way.
        blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)

        '/*** Add Quote Details
        SQL = "INSERT INTO INVOICE_DETAILS (INVOICE_ID, INVOICE_VERSION, INVOICE_LINE_NO, PRODUCT_ID, PRODUCT_CODE, INVOICE_ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST) " & _
              " SELECT '" & strNewProjectID & "', 1, QUOTE_LINE_NO, PRODUCT_ID, PRODUCT_CODE, QUOTE_ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST " & _
              "FROM QUOTE_DETAILS " & _
              "WHERE QUOTE_ID = '" & strQuoteID & "' AND QUOTE_VERSION = " & intQuoteVersion
        ' QUOTE_LINE_NO carries over as INVOICE_LINE_NO, so the invoice lines keep the quote's
        ' order and numbering. QUOTE_ITEM_DESC fills INVOICE_ITEM_DESC.
        blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)
        If Not blnOK Then Return False

        Return True

ErrorHandler:
        Call SBSErrorHandling("modSBS.vb", "GenerateInvoiceFromQuote", Err.Number, Err.Source, Err.Description)
        GenerateInvoiceFromQuote = False

    End Function

    ''' <summary>
    ''' The order of the two updates matters. Marking every version of the ID obsolete first, then
    ''' marking the one chosen version current, leaves exactly that version current. For example,
    ''' with versions 1, 2 and 3, calling with version 2 ends with 1 and 3 OBSOLETE and 2 CURRENT.
    ''' Statement results are not tested, so only a raised error makes this return False.
    ''' </summary>
    Public Function MakeQuoteInvoiceCurrent(ByVal strQuoteInvoiceID As String, ByVal intQuoteInvoiceVersion As Integer, ByVal strModuleID As String, _
                                            ByVal cnDBConnection As MySqlConnection) As Boolean

        'been called to re-activate an old version - make all other version obsolete - make this one current

        On Error GoTo ErrorHandler

        Dim SQL As String, blnOK As Boolean

        strQuoteInvoiceID = CleanUpSQLForMySQL(strQuoteInvoiceID)

        If strModuleID = SBS_MODULE_QUOTE Then

            SQL = "UPDATE QUOTE SET QUOTE_STATUS = '" & SBS_QUOTE_STATUS_OBSOLETE & "' " & _
                  "WHERE QUOTE_ID = '" & strQuoteInvoiceID & "' "
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)

            SQL = "UPDATE QUOTE SET QUOTE_STATUS = '" & SBS_QUOTE_STATUS_CURRENT & "' " & _
                  "WHERE QUOTE_ID = '" & strQuoteInvoiceID & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)

        Else

            SQL = "UPDATE INVOICE SET INVOICE_STATUS = '" & SBS_INVOICE_STATUS_OBSOLETE & "' " & _
                 "WHERE INVOICE_ID = '" & strQuoteInvoiceID & "' "
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)

            SQL = "UPDATE INVOICE SET INVOICE_STATUS = '" & SBS_INVOICE_STATUS_CURRENT & "' " & _
                  "WHERE INVOICE_ID = '" & strQuoteInvoiceID & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
            blnOK = ExecuteMySQLStatement(SQL, cnDBConnection)

        End If

        Return True

ErrorHandler:
        Call SBSErrorHandling("modSBS.vb", "MakeQuoteInvoiceCurrent", Err.Number, Err.Source, Err.Description)
        MakeQuoteInvoiceCurrent = False

    End Function

    ''' <summary>
    ''' Saves the invoice form as a new invoice, version 1 with CURRENT status, under a freshly
    ''' numbered ID. Both date pickers are read as text, parsed with CDate and formatted with
    ''' SBS_DEF_MYSQL_DATE_FORMAT. Text fields are escaped, CUST_TYPE comes from the Tag of
    ''' cmdChangeCustType, and MODIFIED_BY is the form's current user.
    ''' </summary>
    Public Function InsertNewInvoiceData(ByRef frmTarget As frmInvoice) As Boolean

        On Error GoTo ErrorHandler

        Dim strNewProjectID As String, blnOK As Boolean, SQL As String

        'Get Unique Project ID number
        strNewProjectID = GetNewUniqeNumber("INVOICE_ID_COUNTER", frmTarget.DatabaseConnection)

        ' On the "ERR" result the function returns False, and the form's invoice ID box is left
        ' unchanged.
        If strNewProjectID = "ERR" Then
            Exit Function
        Else
            strNewProjectID = FormatIDNumber(strNewProjectID, "INVOICE_ID_COUNTER", frmTarget.DatabaseConnection)
        End If

        ' If either picker's text does not parse as a date, CDate raises an error before SQL is
        ' assigned, and control goes to ErrorHandler.
        SQL = "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_STATUS, INVOICE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, " & _
               "REPORT_TEMPLATE, CUST_TYPE, REMARKS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY, INVOICE_PAID, INVOICE_DUE_DATE, CONTACT_NAME) VALUES ('" & _
               strNewProjectID & "', 1, '" & SBS_INVOICE_STATUS_CURRENT & "','" & Format(CDate(frmTarget.dtpInvoiceDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & _
               "','" & CleanUpSQLForMySQL(frmTarget.cboCustCompName.Text) & _
               "','" & CleanUpSQLForMySQL(frmTarget.txtABNACNNo.Text) & _
               "','" & CleanUpSQLForMySQL(frmTarget.txtAddress.Text) & _
               "','" & CleanUpSQLForMySQL(frmTarget.txtContactDetails.Text) & _
               "','" & CleanUpSQLForMySQL(frmTarget.cboReportTemplate.Text) & _
               "','" & CleanUpSQLForMySQL(frmTarget.cmdChangeCustType.Tag) & _
               "','" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text) & _
               "', NOW(), NOW(),'" & CleanUpSQLForMySQL(frmTarget.CurrentUserID) & _
               "','" & CleanUpSQLForMySQL(frmTarget.cboInvoicePaid.Text) & _
               "','" & Format(CDate(frmTarget.dtpInvDueDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & _
               "','" & CleanUpSQLForMySQL(frmTarget.cboContacts.Text) & "') "
        blnOK = ExecuteMySQLStatement(SQL, frmTarget.DatabaseConnection)
        ' The form shows the assigned ID from here on, so what follows the save uses it.
        If blnOK Then frmTarget.txtInvoiceID.Text = strNewProjectID

        InsertNewInvoiceData = blnOK
        ' The statement is stored on the form whether or not it succeeded.
        frmTarget.LastSQLCommand = SQL

        Exit Function

ErrorHandler:
        ' Passing SQL puts the failing statement into the error log as well.
        Call SBSErrorHandling("modSBS.vb", "InsertNewInvoiceData", Err.Number, Err.Source, Err.Description, SQL)
        InsertNewInvoiceData = False

    End Function

    Public Function UpdateInvoiceData(ByRef frmTarget As frmInvoice) As Boolean

        ' /** This function updates the invoice record from the Invoice Dialog Fields
        ' ***
        ' *** Returns: True   - Update Successful
        ' ***          False  - Update Failed, reason passed to Error Handler
        ' ***

        Dim blnOK As Boolean, SQL As String, strInvoiceStatus As String

        On Error GoTo ErrorHandler

        'Get current selected status
        If frmTarget.rbCurrent.Checked = True Then strInvoiceStatus = SBS_INVOICE_STATUS_CURRENT
        ' Obsolete is tested second, so it would win if both buttons were checked. If neither is
        ' checked, strInvoiceStatus stays Nothing and goes into the statement as empty text.
        If frmTarget.rbObsolete.Checked = True Then strInvoiceStatus = SBS_INVOICE_STATUS_OBSOLETE

        ' Every editable column is rewritten from the form. INVOICE_ID, INVOICE_VERSION and
        ' CREATION_DATE are not touched.
        SQL = "UPDATE INVOICE SET INVOICE_DATE = '" & Format(CDate(frmTarget.dtpInvoiceDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & _
               "', CUSTOMER_NAME = '" & CleanUpSQLForMySQL(frmTarget.cboCustCompName.Text) & _
               "', ABN_ACN_NUMBER = '" & CleanUpSQLForMySQL(frmTarget.txtABNACNNo.Text) & _
               "', CUSTOMER_ADDRESS = '" & CleanUpSQLForMySQL(frmTarget.txtAddress.Text) & _
               "', CONTACT_DETAILS = '" & CleanUpSQLForMySQL(frmTarget.txtContactDetails.Text) & _
               "', REPORT_TEMPLATE = '" & CleanUpSQLForMySQL(frmTarget.cboReportTemplate.Text) & _
               "', CUST_TYPE = '" & CleanUpSQLForMySQL(frmTarget.cmdChangeCustType.Tag) & _
               "', REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text) & _
               "', INVOICE_STATUS = '" & strInvoiceStatus & _
               "', MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID) & _
               "', INVOICE_PAID = '" & CleanUpSQLForMySQL(frmTarget.cboInvoicePaid.Text) & _
               "', INVOICE_DUE_DATE = '" & Format(CDate(frmTarget.dtpInvDueDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & _
               "', CONTACT_NAME = '" & CleanUpSQLForMySQL(frmTarget.cboContacts.Text) & "' "
        ' The target row comes from the form's ID and version boxes. A non-numeric version makes
        ' CInt raise an error, which is handled below.
        SQL = SQL & "WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text) & "' AND INVOICE_VERSION = " & CInt(frmTarget.txtInvoiceVersion.Text)
        blnOK = ExecuteMySQLStatement(SQL, frmTarget.DatabaseConnection)

        UpdateInvoiceData = blnOK
        ' Stored for the form on success and on failure alike.
        frmTarget.LastSQLCommand = SQL

        Exit Function

ErrorHandler:
        Call SBSErrorHandling("modSBS.vb", "UpdateInvoiceData", Err.Number, Err.Source, Err.Description, SQL)
        UpdateInvoiceData = False
    End Function

    ''' <summary>
    ''' Deletes the header row first and returns False at once if that fails, so the detail lines
    ''' stay in place. The detail delete's result is not tested, so the function returns True once
    ''' the header is gone.
    ''' </summary>
    Public Function DeleteInvoiceData(ByRef frmTarget As frmInvoice) As Boolean

        On Error GoTo ErrorHandler

        Dim blnOK As Boolean, SQL As String

        SQL = "DELETE FROM INVOICE WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text) & "' AND INVOICE_VERSION = " & CInt(frmTarget.txtInvoiceVersion.Text)
        blnOK = ExecuteMySQLStatement(SQL, frmTarget.DatabaseConnection)
        If Not blnOK Then Return False

        'Also delete all Invoice details
        SQL = "DELETE FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text) & "' AND INVOICE_VERSION = " & CInt(frmTarget.txtInvoiceVersion.Text)
        blnOK = ExecuteMySQLStatement(SQL, frmTarget.DatabaseConnection)

        Return True

ErrorHandler:
        Call SBSErrorHandling("modSBS.vb", "DeleteInvoiceData", Err.Number, Err.Source, Err.Description)
        DeleteInvoiceData = False

    End Function

    ''' <summary>
    ''' Deletes the selected detail lines of the invoice version shown on the form, one DELETE per
    ''' item. The first subitem of each item must hold the line number as text that CInt can read.
    ''' Remaining lines keep their numbers, so gaps can appear, while MoveQuoteInvoiceDetailOneDown
    ''' looks only at intLineNo + 1.
    ''' </summary>
    Public Function DeleteInvoiceDetails(ByRef frmTarget As frmInvoice) As Boolean

        On Error GoTo StuffsUp

        Dim lngCounter As Integer, blnOK As Boolean, SQL As String, lstItem As ListViewItem

        ' With nothing selected the loop body never runs and the function returns True.
        For lngCounter = 0 To frmTarget.lstInvoiceDetails.SelectedItems.Count - 1

            lstItem = frmTarget.lstInvoiceDetails.SelectedItems(lngCounter)
            SQL = "DELETE FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text) & "' AND INVOICE_VERSION = " & _
                  CInt(frmTarget.txtInvoiceVersion.Text) & " AND INVOICE_LINE_NO = " & CInt(lstItem.SubItems(0).Text)
            ' Each statement's result is not tested, so the loop continues after a failed delete.
            blnOK = ExecuteMySQLStatement(SQL, frmTarget.DatabaseConnection)

        Next

        Return True

StuffsUp:
        ' A raised error, such as a non-numeric line number, stops the loop. Lines deleted before
        ' it stay deleted, and the function returns False.
        Call SBSErrorHandling("modSBS.vb", "DeleteInvoiceDetails", Err.Number, Err.Source, Err.Description)
        DeleteInvoiceDetails = False

    End Function

End Module
