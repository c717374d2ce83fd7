' Saves quotes, quote lines and invoice lines to MySQL by building SQL text from the controls on a
' quote form or item dialog and passing it to the shared execute and retrieve helpers. A quote
' header is keyed by ID and version, and each detail line by ID, version and a line number
' starting at 1. A new quote takes its ID from a counter, and a new line takes one more than the
' highest line number. A new version copies the shown version's header and lines under the next
' version number, after every existing row of that quote is marked obsolete. Each function returns
' True when it reaches its end and False after any runtime error, which goes to SBSErrorHandling;
' statements already run before the error stay applied.
Option Strict Off
Option Explicit On

imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Win32
Imports System.Management
Partial Module modSBS
	
	'modSBS module contains much of the project specific business
	'logic and guidlines. The main program modules are called from here
	
	Public Const SBS_MODULE_QUOTE As String = "QUOTE"
	''' <summary>
	''' These two status texts are the only values this code writes to QUOTE_STATUS. CURRENT goes on
	''' new quotes and new versions, and OBSOLETE goes on every older version of the same quote ID.
	''' </summary>
	Public Const SBS_QUOTE_STATUS_CURRENT As String = "CURRENT"
	Public Const SBS_QUOTE_STATUS_OBSOLETE As String = "OBSOLETE"
	''' <summary>
	''' This is the parking value used while two detail lines swap numbers. It works because lines
	''' created here are numbered from 1, so no real line holds 0.
	''' </summary>
	Public Const SBS_TEMP_SWAP_ROW_NUMBER As Integer = 0
	
	' Quote and Invoice *****************************************************
	
	Public Function InsertNewQuoteData(ByRef frmTarget As frmQuote) As Boolean
		
		' Builds and runs a single INSERT for a brand-new quote header. The header always starts
		' at version 1 with status CURRENT and an empty INVOICE_ID.
		Dim strSQL As String
		Dim strNewRequestID As String
        Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		'TASK: Get the next available quote ID number in the sequence
		strNewRequestID = GetNewUniqeNumber("QUOTE_ID_COUNTER", frmTarget.DatabaseConnection, 0)
			
		If strNewRequestID = "ERR" Then
			InsertNewQuoteData = False
			Exit Function
		Else
			strNewRequestID = FormatIDNumber(strNewRequestID, "QUOTE_ID_COUNTER", frmTarget.DatabaseConnection)
		End If
		'UPGRADE_WARNING: Couldn't resolve default property of object SBS_DEF_MYSQL_DATE_FORMAT. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		strSQL = "" & "INSERT INTO QUOTE (" & "QUOTE_ID, " & "QUOTE_VERSION, " & "QUOTE_STATUS, " & "INVOICE_ID, " & "QUOTE_DATE, " & "CUSTOMER_NAME, " & "ABN_ACN_NUMBER, " & "CUSTOMER_ADDRESS, " & "CONTACT_DETAILS, " & "REPORT_TEMPLATE, " & "CUST_TYPE, " & "REMARKS, " & "CREATION_DATE, " & "MODIFIED_TIME, " & "MODIFIED_BY" & ", CONTACT_NAME" & ") " & "VALUES ('" & strNewRequestID & "', 1, '" & SBS_QUOTE_STATUS_CURRENT & "','','" & Format(CDate(frmTarget.dtpQuoteDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" & CleanUpSQLForMySQL(frmTarget.cboCustCompName.Text, False) & "','" & CleanUpSQLForMySQL(frmTarget.txtABNACNNo.Text, False) & "','" & CleanUpSQLForMySQL(frmTarget.txtAddress.Text, False) & "','" & CleanUpSQLForMySQL(frmTarget.txtContactDetails.Text, False) & "','" & CleanUpSQLForMySQL(frmTarget.cboReportTemplate.Text, False) & "','" & CleanUpSQLForMySQL(CStr(frmTarget.cmdChangeCustType.Tag), False) & "','" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "', NOW(), NOW(),'" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "','" & CleanUpSQLForMySQL(frmTarget.cboContacts.Text, False) & "')" & ""
		
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		InsertNewQuoteData = True
 
		' The statement text is stored on the form only on the success path. After an error,
		' LastSQLCommand keeps whatever it held before.
		frmTarget.LastSQLCommand = strSQL
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "InsertNewQuoteData", Err.Number, Err.Source, Err.Description, strSQL, "")
		InsertNewQuoteData = False
		
	End Function
	
	Public Function UpdateQuoteData(ByRef frmTarget As frmQuote) As Boolean
		
		Dim strSQL As String
		' The status comes from the two radio buttons. If neither is checked, the variable stays
		' Nothing and concatenates as an empty string, so QUOTE_STATUS is written as ''.
		Dim blnStatusValue As String
		Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		If frmTarget.rbCurrent.Checked = True Then
			blnStatusValue = SBS_QUOTE_STATUS_CURRENT
		End If
		
		If frmTarget.rbObsolete.Checked = True Then
			blnStatusValue = SBS_QUOTE_STATUS_OBSOLETE
		End If
		
		strSQL = "" & "UPDATE QUOTE SET " & "QUOTE_DATE = '" & Format(CDate(frmTarget.dtpQuoteDate.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "', " & "CUSTOMER_NAME = '" & CleanUpSQLForMySQL(frmTarget.cboCustCompName.Text, False) & "', " & "ABN_ACN_NUMBER = '" & CleanUpSQLForMySQL(frmTarget.txtABNACNNo.Text, False) & "', " & "CUSTOMER_ADDRESS = '" & CleanUpSQLForMySQL(frmTarget.txtAddress.Text, False) & "', " & "CONTACT_DETAILS = '" & CleanUpSQLForMySQL(frmTarget.txtContactDetails.Text, False) & "', " & "REPORT_TEMPLATE = '" & CleanUpSQLForMySQL(frmTarget.cboReportTemplate.Text, False) & "', " & "CUST_TYPE = '" & CleanUpSQLForMySQL(CStr(frmTarget.cmdChangeCustType.Tag), False) & "', " & "REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "', " & "QUOTE_STATUS = '" & blnStatusValue & "', " & "MODIFIED_TIME = NOW(), " & "MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "', " & "CONTACT_NAME = '" & CleanUpSQLForMySQL(frmTarget.cboContacts.Text, False) & "' " & ""
		
		' Only the row for the version shown on the form is updated, so other versions of the same
		' quote keep their own header values. CInt on the version text raises an error for
		' non-numeric input, and nothing is executed in that case.
		strSQL = strSQL & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text))
		
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		UpdateQuoteData = True
		
		frmTarget.LastSQLCommand = strSQL
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "UpdateQuoteData", Err.Number, Err.Source, Err.Description, strSQL, "")
		UpdateQuoteData = False
		
	End Function
	
	Public Function DeleteQuoteData(ByRef frmTarget As frmQuote) As Boolean
		
		Dim strSQL As String
		Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		' The header is deleted before its lines, as two separate statements. If the second fails,
		' the header is already gone and the error handler returns False.
		strSQL = "DELETE FROM QUOTE " & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text))
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		strSQL = "DELETE FROM QUOTE_DETAILS " & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text))
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		DeleteQuoteData = True
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "DeleteQuoteData", Err.Number, Err.Source, Err.Description, "", "")
		DeleteQuoteData = False
		
	End Function
	
	''' <summary>
	''' strCallerModuleID chooses the tables. "QUOTE" targets QUOTE_DETAILS by QuoteID, and any
	''' other value targets INVOICE_DETAILS by InvoiceID. The same dialog fields fill both.
	''' </summary>
	Public Function InsertQuoteInvoiceDetail(ByVal dlgTarget As dlgQuoteInvoiceItem, ByVal strCallerModuleID As String) As Boolean
		
		Dim datMaxDataSet As DataSet
		Dim rowMaxData As DataRow
		Dim intRecCount As Integer
		Dim strFound As String
		Dim intNewLineNo As Integer
		Dim strSQL As String
		Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		If strCallerModuleID = SBS_MODULE_QUOTE Then
			strSQL = "" & "SELECT MAX(QUOTE_LINE_NO) AS LINE_NO " & "FROM QUOTE_DETAILS " & " WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(CStr(dlgTarget.QuoteID)) & "' AND QUOTE_VERSION = " & CStr(CInt(dlgTarget.Version))
		Else
			strSQL = "" & "SELECT MAX(INVOICE_LINE_NO) AS LINE_NO " & "FROM INVOICE_DETAILS " & " WHERE INVOICE_ID = '" & MySqlHelper.EscapeString(CStr(dlgTarget.InvoiceID)) & "' AND INVOICE_VERSION = " & CStr(CInt(dlgTarget.Version))
		End If
		
		blnExecute = RetrieveMySQLData(strSQL, dlgTarget.DatabaseConnection, datMaxDataSet, intRecCount, 0, "")
		
		If intRecCount > 0 Then
			rowMaxData = datMaxDataSet.Tables(0).Rows(0)
			strFound = DBNullToString(rowMaxData("LINE_NO"), False)
			If Trim(strFound) = "" Then
				intNewLineNo = 1
			Else
				intNewLineNo = CInt(strFound) + 1
			End If
		Else
			intNewLineNo = 1
		End If
		
		If strCallerModuleID = SBS_MODULE_QUOTE Then
			' Text fields are quoted and cleaned. The four numeric fields are inserted unquoted,
			' as prepared by PrepSngNumStrForDB.
			strSQL = "" & "INSERT INTO QUOTE_DETAILS (" & "QUOTE_ID, " & "QUOTE_VERSION, " & "QUOTE_LINE_NO, " & "PRODUCT_ID, " & "PRODUCT_CODE, " & "QUOTE_ITEM_DESC, " & "QUANTITY, " & "PRICE_EX_GST, " & "GST, " & "PRICE_INC_GST" & ") " & " VALUES ('" & MySqlHelper.EscapeString(CStr(dlgTarget.QuoteID)) & "'," & CStr(CInt(dlgTarget.Version)) & "," & CStr(intNewLineNo) & ",'" & CleanUpSQLForMySQL(dlgTarget.cboProductID.Text, False) & "','" & CleanUpSQLForMySQL(dlgTarget.cboProductCode.Text, False) & "','" & CleanUpSQLForMySQL(dlgTarget.txtItemDesc.Text, False) & "'," & PrepSngNumStrForDB(dlgTarget.txtQuantity.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtPriceExGST.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtGST.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtPriceIncGST.Text, True) & ")" & ""
		Else
			strSQL = "" & "INSERT INTO INVOICE_DETAILS (" & "INVOICE_ID, " & "INVOICE_VERSION, " & "INVOICE_LINE_NO, " & "PRODUCT_ID, " & "PRODUCT_CODE, " & "INVOICE_ITEM_DESC, " & "QUANTITY, " & "PRICE_EX_GST, " & "GST, " & "PRICE_INC_GST" & ") " & " VALUES ('" & MySqlHelper.EscapeString(CStr(dlgTarget.InvoiceID)) & "'," & CStr(CInt(dlgTarget.Version)) & "," & CStr(intNewLineNo) & ",'" & CleanUpSQLForMySQL(dlgTarget.cboProductID.Text, False) & "','" & CleanUpSQLForMySQL(dlgTarget.cboProductCode.Text, False) & "','" & CleanUpSQLForMySQL(dlgTarget.txtItemDesc.Text, False) & "'," & PrepSngNumStrForDB(dlgTarget.txtQuantity.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtPriceExGST.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtGST.Text, True) & "," & PrepSngNumStrForDB(dlgTarget.txtPriceIncGST.Text, True) & ")" & ""
		End If
		
		blnExecute = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
		
		InsertQuoteInvoiceDetail = True
		
		dlgTarget.LastSQLCommand = strSQL
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "InsertQuoteInvoiceDetail", Err.Number, Err.Source, Err.Description, strSQL, "")
		InsertQuoteInvoiceDetail = False
		
	End Function
	
	''' <summary>
	''' Updates product, description, quantity and price fields of the single line chosen by
	''' ItemLineNo. The line number itself is never changed here; reordering is done by
	''' MoveQuoteInvoiceDetailOneUp.
	''' </summary>
	Public Function UpdateQuoteInvoiceDetail(ByVal dlgTarget As dlgQuoteInvoiceItem, ByVal strCallerModuleID As String) As Boolean
		
		Dim strSQL As String
        Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		If strCallerModuleID = SBS_MODULE_QUOTE Then
			strSQL = "" & "UPDATE QUOTE_DETAILS SET " & "PRODUCT_ID = '" & CleanUpSQLForMySQL(dlgTarget.cboProductID.Text, False) & "', " & "PRODUCT_CODE = '" & CleanUpSQLForMySQL(dlgTarget.cboProductCode.Text, False) & "', " & "QUOTE_ITEM_DESC = '" & CleanUpSQLForMySQL(dlgTarget.txtItemDesc.Text, False) & "', " & "QUANTITY = " & PrepSngNumStrForDB(dlgTarget.txtQuantity.Text, True) & ", " & "PRICE_EX_GST = " & PrepSngNumStrForDB(dlgTarget.txtPriceExGST.Text, True) & ", " & "GST = " & PrepSngNumStrForDB(dlgTarget.txtGST.Text, True) & ", " & "PRICE_INC_GST = " & PrepSngNumStrForDB(dlgTarget.txtPriceIncGST.Text, True) & "" & ""
			strSQL = "" & strSQL & " WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(CStr(dlgTarget.QuoteID)) & "' AND QUOTE_VERSION = " & CStr(CInt(dlgTarget.Version)) & " AND QUOTE_LINE_NO = " & CStr(CInt(dlgTarget.ItemLineNo))
		Else
			strSQL = "" & "UPDATE INVOICE_DETAILS SET " & "PRODUCT_ID = '" & CleanUpSQLForMySQL(dlgTarget.cboProductID.Text, False) & "', " & "PRODUCT_CODE = '" & CleanUpSQLForMySQL(dlgTarget.cboProductCode.Text, False) & "', " & "INVOICE_ITEM_DESC = '" & CleanUpSQLForMySQL(dlgTarget.txtItemDesc.Text, False) & "', " & "QUANTITY = " & PrepSngNumStrForDB(dlgTarget.txtQuantity.Text, True) & ", " & "PRICE_EX_GST = " & PrepSngNumStrForDB(dlgTarget.txtPriceExGST.Text, True) & ", " & "GST = " & PrepSngNumStrForDB(dlgTarget.txtGST.Text, True) & ", " & "PRICE_INC_GST = " & PrepSngNumStrForDB(dlgTarget.txtPriceIncGST.Text, True) & "" & ""
			strSQL = "" & strSQL & " WHERE INVOICE_ID = '" & MySqlHelper.EscapeString(CStr(dlgTarget.InvoiceID)) & "' AND INVOICE_VERSION = " & CStr(CInt(dlgTarget.Version)) & " AND INVOICE_LINE_NO = " & CStr(CInt(dlgTarget.ItemLineNo))
		End If
		
		blnExecute = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
		
		dlgTarget.LastSQLCommand = strSQL
		
		UpdateQuoteInvoiceDetail = True
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "UpdateQuoteInvoiceDetail", Err.Number, Err.Source, Err.Description, "", "")
		UpdateQuoteInvoiceDetail = False
		
	End Function
	
	''' <summary>
	''' Deletes one QUOTE_DETAILS row per selected list item, each as its own statement. Remaining
	''' lines keep their numbers, so deletion can leave gaps such as 1, 2, 4.
	''' </summary>
	Public Function DeleteQuoteDetails(ByRef frmTarget As frmQuote) As Boolean
		
		Dim strSQL As String
		Dim blnExecute As Boolean
		Dim intCount As Integer
		Dim liTarget As System.Windows.Forms.ListViewItem
		
		On Error GoTo ErrHandler
		
		For intCount = 0 To frmTarget.lstQuoteDetails.SelectedItems.Count - 1
			liTarget = frmTarget.lstQuoteDetails.SelectedItems.Item(intCount)
			' SubItems(0) is the list item's own text, which must hold the line number.
			' Non-numeric text makes CInt raise an error, and rows deleted in earlier passes stay
			' deleted.
			strSQL = "DELETE FROM QUOTE_DETAILS " & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text)) & " AND QUOTE_LINE_NO = " & CStr(CInt(liTarget.SubItems(0).Text))
			blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		Next 
		
		DeleteQuoteDetails = True
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "DeleteQuoteDetails", Err.Number, Err.Source, Err.Description, "", "")
		DeleteQuoteDetails = False
		
	End Function
	
	''' <summary>
	''' Creates the next version of the quote from the version currently shown on the form, not
	''' necessarily the highest one.
	''' </summary>
	Public Function CreateNewQuoteVersion(ByVal frmTarget As frmQuote) As Boolean
		
		Dim datGenericDataSet As DataSet
		Dim rowData As DataRow
		Dim intRecCount As Integer
		Dim strSQL As String
		Dim blnExecute As Boolean
		Dim strVersion As String
		Dim intVersion As Integer
		
		On Error GoTo ErrHandler
		
		' The next version number comes from the highest version stored for this ID. For example,
		' with versions 1 to 3 stored and version 2 on screen, the copy of version 2 becomes
		' version 4.
		strSQL = "SELECT MAX(QUOTE_VERSION) AS VERSION FROM QUOTE " & " WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "'"
		blnExecute = RetrieveMySQLData(strSQL, frmTarget.DatabaseConnection, datGenericDataSet, intRecCount, 0, "")
		If intRecCount > 0 Then
			rowData = datGenericDataSet.Tables(0).Rows(0)
			strVersion = DBNullToString(rowData("VERSION"), False)
			intVersion = CInt(strVersion) + 1
		Else
			CreateNewQuoteVersion = False
			Exit Function
		End If
		
		' This must run before the copy is inserted. Because it marks every row of the quote ID as
		' obsolete, running it afterwards would also mark the new version obsolete.
		strSQL = "UPDATE QUOTE SET QUOTE_STATUS = '" & SBS_QUOTE_STATUS_OBSOLETE & "' WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' "
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		' The header is copied with the new version number and status CURRENT. The creation and
		' modified times are reset to NOW(), while MODIFIED_BY is carried over from the source
		' row.
		strSQL = "INSERT INTO QUOTE (QUOTE_ID, QUOTE_VERSION, QUOTE_STATUS, INVOICE_ID, QUOTE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, REPORT_TEMPLATE, CUST_TYPE, REMARKS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY, CONTACT_NAME) " & "SELECT QUOTE_ID, " & CStr(intVersion) & ", '" & SBS_QUOTE_STATUS_CURRENT & "', INVOICE_ID, QUOTE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, REPORT_TEMPLATE, CUST_TYPE, REMARKS, NOW(), NOW(), MODIFIED_BY, CONTACT_NAME " & "FROM QUOTE " & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text))
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		' Lines are copied with their original line numbers, so the new version's line order
		' matches the source version exactly.
		strSQL = "INSERT INTO QUOTE_DETAILS (QUOTE_ID, QUOTE_VERSION, QUOTE_LINE_NO, PRODUCT_ID, PRODUCT_CODE, QUOTE_ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST) " & "SELECT QUOTE_ID, " & CStr(intVersion) & ", QUOTE_LINE_NO, PRODUCT_ID, PRODUCT_CODE, QUOTE_ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST " & "FROM QUOTE_DETAILS " & "WHERE QUOTE_ID = '" & MySqlHelper.EscapeString(frmTarget.txtQuoteID.Text) & "' AND QUOTE_VERSION = " & CStr(CInt(frmTarget.txtQuoteVersion.Text))
		blnExecute = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
		
		CreateNewQuoteVersion = True
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "CreateNewQuoteVersion", Err.Number, Err.Source, Err.Description, "", "")
		CreateNewQuoteVersion = False
		
	End Function
	
	Public Function MoveQuoteInvoiceDetailOneUp(ByVal intLineNo As Integer, ByVal strQuoteInvoiceID As String, ByVal intQuoteInvoiceVersion As Integer, ByVal strModuleID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
		
		Dim intUpperLine As Integer
		Dim strSQL As String
		Dim blnExecute As Boolean
		
		On Error GoTo ErrHandler
		
		If intLineNo = 1 Then
			MoveQuoteInvoiceDetailOneUp = False
			Exit Function
		End If
		
		intUpperLine = intLineNo - 1
		
		If strModuleID = SBS_MODULE_QUOTE Then
			strSQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & " WHERE QUOTE_LINE_NO = " & CStr(intUpperLine) & " AND QUOTE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
			
			strSQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & CStr(intUpperLine) & " WHERE QUOTE_LINE_NO = " & CStr(intLineNo) & " AND QUOTE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
			
			strSQL = "UPDATE QUOTE_DETAILS SET QUOTE_LINE_NO = " & CStr(intLineNo) & " WHERE QUOTE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & " AND QUOTE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND QUOTE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
		Else
			' This branch runs the same three-step swap on INVOICE_DETAILS for any module ID other
			' than "QUOTE".
			strSQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & " WHERE INVOICE_LINE_NO = " & CStr(intUpperLine) & " AND INVOICE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
			
			strSQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & CStr(intUpperLine) & " WHERE INVOICE_LINE_NO = " & CStr(intLineNo) & " AND INVOICE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
			
			strSQL = "UPDATE INVOICE_DETAILS SET INVOICE_LINE_NO = " & CStr(intLineNo) & " WHERE INVOICE_LINE_NO = " & SBS_TEMP_SWAP_ROW_NUMBER & " AND INVOICE_ID = '" & MySqlHelper.EscapeString(strQuoteInvoiceID) & "' AND INVOICE_VERSION = " & intQuoteInvoiceVersion
			blnExecute = ExecuteMySQLStatement(strSQL, cnDBConnection, "")
		End If
 
		MoveQuoteInvoiceDetailOneUp = True
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("modSBS.vb", "MoveQuoteInvoiceDetailOneUp", Err.Number, Err.Source, Err.Description, "", "")
		MoveQuoteInvoiceDetailOneUp = False
		
	End Function
	
End Module
