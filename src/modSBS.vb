Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Module modSBS

    ' Form modes and the record label
    Public Const SBS_FORM_MODE_NEW As String = "NEW"
    ''' <summary>
    ''' The modes are compared as ordinary strings, so any code testing a form's mode must use these
    ''' constants rather than retyped text, since a difference in case or spelling would not match.
    ''' </summary>
    Public Const SBS_FORM_MODE_UPDATE As String = "UPDATE"
    Public Const SBS_FORM_MODE_BROWSE As String = "BROWSE"
    Public Const SBS_FORM_MODE_SEARCH As String = "SEARCH"
    ''' <summary>
    ''' The stub ends with the colon and a space but has no closing bracket, so whatever builds the
    ''' record label appends the number and any closing text itself.
    ''' </summary>
    Public Const SBS_FORM_RECORD_LABEL_STUB As String = "[Record No : "
    ''' <summary>
    ''' This is placeholder text for an ID the database has not issued yet. InsertNewCompanyData
    ''' writes the real ID into txtCompanyID only after its INSERT succeeds, so any placeholder
    ''' shown there stays until then.
    ''' </summary>
    Public Const SBS_AUTO_ASSIGNED As String = "<Auto Assigned>"

    ' Toolbar button texts (as set in the designers) and lock button image indexes
    Public Const SBS_NEW_BUTTON_TEXT As String = "NEW"
    ''' <summary>
    ''' These must stay identical to the button Text values in the form designers. Renaming a button
    ''' in a designer without changing its constant breaks any match made on that text.
    ''' </summary>
    Public Const SBS_SAVE_BUTTON_TEXT As String = "SAVE"
    Public Const SBS_DELETE_BUTTON_TEXT As String = "DELETE"
    Public Const SBS_UNLOCK_BUTTON_TEXT As String = "UNLOCK"
    Public Const SBS_REFRESH_BUTTON_TEXT As String = "REFRESH"
    Public Const SBS_SEARCH_BUTTON_TEXT As String = "SEARCH"
    Public Const SBS_CALC_BUTTON_TEXT As String = "CALC"
    ''' <summary>
    ''' The navigation values are text identifiers, not row numbers. Row positioning in this module
    ''' goes through NavigateToRecordNumber, which takes a numeric index instead.
    ''' </summary>
    Public Const SBS_RECORD_NAV_FIRST As String = "NAV_FIRST"
    Public Const SBS_RECORD_NAV_PREVIOUS As String = "NAV_PREVIOUS"
    Public Const SBS_RECORD_NAV_NEXT As String = "NAV_NEXT"
    Public Const SBS_RECORD_NAV_LAST As String = "NAV_LAST"
    ''' <summary>
    ''' Both values are positions in an image list, so reordering or inserting images in that list
    ''' changes which picture each index selects.
    ''' </summary>
    Public Const SBS_IMG_INDEX_LOCKED As Integer = 3
    Public Const SBS_IMG_INDEX_UNLOCK As Integer = 2

    ' Main window list item tags and module switches (1 = available)
    Public Const SBS_CRM_COMPANY_ICON_TAG As String = "CRM_Company"
    Public Const SBS_CRM_INDIVIDUAL_ICON_TAG As String = "CRM_Individual"
    Public Const SBS_PRODUCT_ICON_TAG As String = "Products"
    Public Const SBS_POINTOFSALE_ICON_TAG As String = "POS"
    Public Const SBS_QUOTE_ICON_TAG As String = "Quote"
    Public Const SBS_INVOICE_ICON_TAG As String = "Invoice"
    Public Const SBS_PERSONNEL_ICON_TAG As String = "Personnel"
    ''' <summary>
    ''' The switches are compile-time constants set to 1, so making a module unavailable means
    ''' changing the value here and rebuilding.
    ''' </summary>
    Public Const SBS_CRM_COMPANY_I As Integer = 1
    Public Const SBS_CRM_CUSTOMER_I As Integer = 1
    Public Const SBS_PRODUCT_I As Integer = 1
    Public Const SBS_QUOTE_I As Integer = 1
    Public Const SBS_INVOICE_I As Integer = 1
    Public Const SBS_PERSONNEL_I As Integer = 1

    ' Module IDs (LOOKUP_VALUES.MODULE_NAME, REPORT.LINK_MODULE_NAME, SYSTEM_EVENTS.MODULE_ID)
    Public Const SBS_MODULE_CRM_COMPANY As String = "CRM_COMPANY"
    Public Const SBS_MODULE_CRM_COMPANY_CONTACT As String = "CRM_CONTACT"
    Public Const SBS_MODULE_CRM_COMPANY_OPP_INFO As String = "CRM_OPPORTUNITY"
    Public Const SBS_MODULE_CRM_CUSTOMER As String = "CRM_CUSTOMER"
    Public Const SBS_MODULE_INVOICE As String = "INVOICE"
    Public Const SBS_MODULE_PERSONNEL As String = "PERSONNEL"

    ' Table names
    Public Const SBS_CRM_COMPANY_TABLE_NAME As String = "CUSTOMER_COMPANY"
    Public Const SBS_CRM_COMPANY_CONTACT_TABLE_NAME As String = "COMPANY_CONTACTS"
    Public Const SBS_CRM_COMPANY_OPP_TABLE_NAME As String = "COMPANY_OPPORTUNITY"
    Public Const SBS_CRM_INDIVIDUAL_TABLE_NAME As String = "CUSTOMER_INDIVIDUAL"
    ''' <summary>
    ''' HISTORY, DOCUMENTS and EXTRA_INFO rows are tied to their owner through the KEY_FIELDNAME_1
    ''' and KEY_FIELDVALUE_1 pair rather than a dedicated foreign key column, as DeleteCompanyData
    ''' and InsertDocuments show.
    ''' </summary>
    Public Const SBS_CRM_HISTORY_TABLE_NAME As String = "HISTORY"
    Public Const SBS_CRM_DOCUMENTS_TABLE_NAME As String = "DOCUMENTS"
    Public Const SBS_CRM_XTRA_INFO_TABLE_NAME As String = "EXTRA_INFO"
    Public Const SBS_PRODUCT_TABLE_NAME As String = "PRODUCT"
    Public Const SBS_QUOTE_TABLE_NAME As String = "QUOTE"
    Public Const SBS_QUOTE_ITEM_TABLE_NAME As String = "QUOTE_DETAILS"
    Public Const SBS_INVOICE_TABLE_NAME As String = "INVOICE"
    Public Const SBS_INVOICE_ITEM_TABLE_NAME As String = "INVOICE_DETAILS"
    Public Const SBS_PERSONNEL_TABLE_NAME As String = "PERSONNEL"
    Public Const SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME As String = "PERSONNEL_NEXTOF_KIN"
    Public Const SBS_PERSONNEL_QUALF_TABLE_NAME As String = "PERSONNEL_QUALIFICATION"
    Public Const SBS_PERSONNEL_ABSENCES_TABLE_NAME As String = "PERSONNEL_ABSENCES"
    Public Const SBS_SYSTEM_EVENTS_TABLE_NAME As String = "SYSTEM_EVENTS"
    Public Const SBS_LOOKUP_TABLE_NAME As String = "LOOKUP_VALUES"
    Public Const SBS_COUNTRIES_TABLE_NAME As String = "COUNTRIES"

    ' Stored codes: customer types, lookup values compared in upper case, system event IDs
    Public Const SBS_COMPANY_TYPE_COMPANY As String = "COMPANY"
    Public Const SBS_COMPANY_TYPE_CUSTOMER As String = "CUSTOMER"
    Public Const SBS_COMPANY_TYPE_SUPPLIER As String = "SUPPLIER"
    ''' <summary>
    ''' This is the stored paid-flag value for an unpaid invoice. Compare it against upper-cased
    ''' column text so that a stored "no" or "No" still matches.
    ''' </summary>
    Public Const SBS_INVOICE_NOT_PAID As String = "NO"
    Public Const SBS_PRODUCT_TYPE_SERVICES As String = "SERVICES"
    Public Const SBS_EVENT_INVOICE_OVERDUE As String = "INVOICE_OVERDUE"

    ' Display formats
    Public Const SBS_DEF_MYSQL_DATETIME_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>
    ''' Day comes before month here, so the same text read with a month-first culture would give a
    ''' different date or fail to parse.
    ''' </summary>
    Public Const SBS_DEF_SHORT_DATE_FORMAT As String = "dd/MM/yyyy"
    ''' <summary>
    ''' hh is the 12-hour clock; without the tt designator, a morning and an afternoon time with the
    ''' same hour would format identically.
    ''' </summary>
    Public Const SBS_DEF_LONG_TIME_AMPM_FORMAT As String = "hh:mm:ss tt"
    ''' <summary>
    ''' This gives a fixed two decimals with a leading zero: 12.5 formats as "12.50", 3 as "3.00",
    ''' 0.456 as "0.46" and 0.004 as "0.00".
    ''' </summary>
    Public Const SBS_DEF_MONEY_FORMAT As String = "0.00"
    Public Const SBS_DEF_NUMERIC_FORMAT As String = "0.00"

    ' Connection and settings defaults
    Public Const SBS_MYSQL_DEF_SERVER As String = "localhost"
    Public Const SBS_MYSQL_DEF_PORT As String = "3306"
    Public Const SBS_MYSQL_DEF_TIMEOUT As String = "15"
    Public Const SBS_SYSTEM_USERNAME As String = "sbs"
    Public Const SBS_DEFAULT_DB_PASSWORD As String = "sbs"
    Public Const SBS_DEFAULT_DB_NAME As String = "sbs"
    Public Const SBS_DEF_SYSTEM_EVENT_TIMER As String = "5"
    ''' <summary>
    ''' The rate is held as text and converted into the Single sngGSTRate. At this rate an amount of
    ''' 200.00 carries 20.00 GST, for a total of 220.00.
    ''' </summary>
    Public Const SBS_GST_RATE As String = "0.1"
    Public Const SBS_THIRDPARTYAPP_CALC As String = "CALCULATOR"
    ''' <summary>
    ''' The extension has no leading dot, so the dot must be added separately when a file name is
    ''' built from it.
    ''' </summary>
    Public Const SBS_CSV_FILE_EXT As String = "csv"

    ' Individual customer tab page names
    Public Const SBS_TAB_NAME_CUST_HISTORY As String = "tabCustHistory"
    Public Const SBS_TAB_NAME_CUST_DOCUMENTS As String = "tabCustDocuments"
    Public Const SBS_TAB_NAME_CUST_EXTRA_INFO As String = "tabCustExtraInfo"

    ' Personnel: hours in a working day
    Public Const SBS_HOURS_WORKED_IN_A_DAY As Integer = 8

    ''' <summary>GST as a fraction (0.1 = 10%), set by frmMain from the settings file.</summary>
    Public sngGSTRate As Single

    ''' <summary>
    ''' This format is date only, year first. The contact and customer functions below use it to
    ''' write DOB as a quoted MySQL DATE literal, after CDate has turned the date picker text into a
    ''' Date.
    ''' </summary>
    Public Const SBS_DEF_MYSQL_DATE_FORMAT As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Inserts the company on frmTarget as a new CUSTOMER_COMPANY row with an ID from
    ''' COMPANY_ID_COUNTER, then shows that ID in txtCompanyID and hands it back in strNewID.
    ''' </summary>
    Public Function InsertNewCompanyData(ByRef frmTarget As frmCRMCompany, _
                                         Optional ByRef strNewID As String = "") As Boolean

        ' Any run-time error in the body, from the counter call through ExecuteNonQuery, jumps to
        ' DBErrorHandler, which reports it and returns False.
        On Error GoTo DBErrorHandler

        Dim NewIDNumber As String
        Dim strSQL As String
        Dim cmdInsert As MySqlCommand

        ' The counter name selects which ID sequence supplies the number. The check below treats
        ' the exact text ERR as failure.
        NewIDNumber = GetNewUniqeNumber("COMPANY_ID_COUNTER", frmTarget.DatabaseConnection, 0)

        ' Stopping here keeps a failed counter lookup from reaching FormatIDNumber or the INSERT,
        ' and leaves strNewID and txtCompanyID untouched.
        If NewIDNumber = "ERR" Then
            InsertNewCompanyData = False
            Exit Function
        End If

        ' FormatIDNumber turns the raw counter value into the stored ID form. It receives the same
        ' counter name, and its result is what goes into COMPANY_ID, the text box and strNewID.
        NewIDNumber = FormatIDNumber(NewIDNumber, "COMPANY_ID_COUNTER", frmTarget.DatabaseConnection)

        ' Values are bound through named parameters rather than written into the SQL text, so
        ' quotes typed into a field go in unchanged. CREATION_DATE and MODIFIED_TIME both use
        ' MySQL's NOW(), which is evaluated once per statement, so a new row gets the same value
        ' in both columns.
        strSQL = "INSERT INTO CUSTOMER_COMPANY (COMPANY_ID, COMPANY_NAME, ADDRESS_1, ADDRESS_2, SUBURB, STATE, POSTCODE, COUNTRY," _
               & " PHONE_NO1, PHONE_NO2, FAX_NO, E_MAIL, WEBPAGE_ADD, JOIN_LOC, REMARKS, GROUPING, CITY, COMPANY_TYPE," _
               & " ABN_ACN_NUMBER, PAYMENT_TERMS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY)" _
               & " VALUES (@COMPANY_ID, @COMPANY_NAME, @ADDRESS_1, @ADDRESS_2, @SUBURB, @STATE, @POSTCODE, @COUNTRY," _
               & " @PHONE_NO1, @PHONE_NO2, @FAX_NO, @E_MAIL, @WEBPAGE_ADD, @JOIN_LOC, @REMARKS, @GROUPING, @CITY, @COMPANY_TYPE," _
               & " @ABN_ACN_NUMBER, @PAYMENT_TERMS, NOW(), NOW(), @MODIFIED_BY)"

        ' The command runs on the form's own connection, which must already be open, because no
        ' Open call is made here.
        cmdInsert = New MySqlCommand(strSQL, frmTarget.DatabaseConnection)
        With cmdInsert.Parameters
            .AddWithValue("@COMPANY_ID", NewIDNumber)
            .AddWithValue("@COMPANY_NAME", frmTarget.txtCompanyName.Text)
            .AddWithValue("@ADDRESS_1", frmTarget.txtAddress1.Text)
            .AddWithValue("@ADDRESS_2", frmTarget.txtAddress2.Text)
            .AddWithValue("@SUBURB", frmTarget.cboSuburb.Text)
            .AddWithValue("@STATE", frmTarget.cboState.Text)
            .AddWithValue("@POSTCODE", frmTarget.txtPostCode.Text)
            .AddWithValue("@COUNTRY", frmTarget.cboCountry.Text)
            .AddWithValue("@PHONE_NO1", frmTarget.txtPhNumber1.Text)
            .AddWithValue("@PHONE_NO2", frmTarget.txtPhNumber2.Text)
            .AddWithValue("@FAX_NO", frmTarget.txtFaxNumber.Text)
            .AddWithValue("@E_MAIL", frmTarget.txtEMail.Text)
            .AddWithValue("@WEBPAGE_ADD", frmTarget.txtWebPage.Text)
            .AddWithValue("@JOIN_LOC", frmTarget.cboRegOffice.Text)
            .AddWithValue("@REMARKS", frmTarget.txtRemarks.Text)
            .AddWithValue("@GROUPING", frmTarget.cboGroupTag.Text)
            .AddWithValue("@CITY", frmTarget.cboCity.Text)
            .AddWithValue("@COMPANY_TYPE", frmTarget.cboCompanyType.Text)
            .AddWithValue("@ABN_ACN_NUMBER", frmTarget.txtABNACNNo.Text)
            ' Val reads the leading number of the combo text, and CInt rounds it to an Integer.
            ' "30 days" gives 30, "" or "Net" gives 0, and "7.5" gives 8, because CInt rounds
            ' halves to the nearest even number (6.5 gives 6).
            .AddWithValue("@PAYMENT_TERMS", CInt(Val(frmTarget.cboPayTerms.Text)))
            .AddWithValue("@MODIFIED_BY", frmTarget.CurrentUserID)
        End With

        ' Because this statement uses parameters, LastSQLCommand holds only the placeholder text,
        ' not the inserted values. The other functions in this module store SQL with the values
        ' written in.
        frmTarget.LastSQLCommand = strSQL

        ' If the INSERT throws, control reaches DBErrorHandler before the next two lines run. The
        ' text box and strNewID therefore change only for a row that was actually written.
        cmdInsert.ExecuteNonQuery()

        frmTarget.txtCompanyID.Text = NewIDNumber
        strNewID = NewIDNumber

        InsertNewCompanyData = True

        Exit Function

DBErrorHandler:
        ' The SQL passed for reporting is the parameterised text, so the message shows
        ' placeholders rather than the values that failed.
        SBSErrorHandling("modSBS.vb", "InsertNewCompanyData", Err.Number, Err.Source, Err.Description, strSQL, "")
        InsertNewCompanyData = False

    End Function

    ''' <summary>
    ''' Builds one UPDATE for the row whose COMPANY_ID equals txtCompanyID, copying every editable
    ''' field from the form and stamping MODIFIED_TIME with the server's NOW(). COMPANY_ID and
    ''' CREATION_DATE are not touched. Text values go through CleanUpSQLForMySQL with False and are
    ''' wrapped in single quotes.
    ''' </summary>
    Public Function UpdateCompanyData(ByVal frmTarget As frmCRMCompany) As Boolean

        On Error GoTo DBErrorHandler


        Dim booRetVal As Boolean

        Dim strSQL As String


        ' PAYMENT_TERMS is the one value cleaned with True and placed without quotes, so that call
        ' must yield a numeric literal. The insert sends the same field as CInt(Val(...)) instead.
        strSQL = "UPDATE CUSTOMER_COMPANY SET" _
                                        & " COMPANY_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyName.Text, False) _
                                        & "', ADDRESS_1 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) _
                                        & "', ADDRESS_2 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) _
                                        & "', SUBURB = '" & CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) _
                                        & "', STATE = '" & CleanUpSQLForMySQL(frmTarget.cboState.Text, False) _
                                        & "', POSTCODE = '" & CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) _
                                        & "', COUNTRY = '" & CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) _
                                        & "', PHONE_NO1 = '" & CleanUpSQLForMySQL(frmTarget.txtPhNumber1.Text, False) _
                                        & "', PHONE_NO2 = '" & CleanUpSQLForMySQL(frmTarget.txtPhNumber2.Text, False) _
                                        & "', FAX_NO = '" & CleanUpSQLForMySQL(frmTarget.txtFaxNumber.Text, False) _
                                        & "', E_MAIL = '" & CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) _
                                        & "', WEBPAGE_ADD = '" & CleanUpSQLForMySQL(frmTarget.txtWebPage.Text, False) _
                                        & "', JOIN_LOC = '" & CleanUpSQLForMySQL(frmTarget.cboRegOffice.Text, False) _
                                        & "', REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) _
                                        & "', GROUPING = '" & CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) _
                                        & "', MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) _
                                        & "', CITY = '" & CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) _
                                        & "', COMPANY_TYPE = '" & CleanUpSQLForMySQL(frmTarget.cboCompanyType.Text, False) _
                                        & "', ABN_ACN_NUMBER = '" & CleanUpSQLForMySQL(frmTarget.txtABNACNNo.Text, False) _
                                        & "', PAYMENT_TERMS = " & CleanUpSQLForMySQL(frmTarget.cboPayTerms.Text, True) & " "


        ' The key is read from txtCompanyID, so the form must hold a saved record's ID. An ID with
        ' no matching row makes the UPDATE change nothing.
        strSQL = strSQL & " WHERE" _
                                        & " COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"

        ' The function's result is simply the Boolean from ExecuteMySQLStatement. DBErrorHandler
        ' handles only errors raised while this function builds or runs the statement.
        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        ' LastSQLCommand is set after execution and holds the full statement with the values
        ' written inline.
        frmTarget.LastSQLCommand = strSQL

        UpdateCompanyData = booRetVal

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateCompanyData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateCompanyData = False

    End Function

    ''' <summary>
    ''' Removes a company and the rows tied to it in four dependent tables, one statement at a time
    ''' on the form's connection. Contacts are matched by COMPANY_ID. History, documents and extra
    ''' information are matched by KEY_FIELDNAME_1 = 'COMPANY_ID' with the company ID as
    ''' KEY_FIELDVALUE_1, the key pair that InsertDocuments writes from its dialog's KeyFieldName1
    ''' and KeyFieldValue1.
    ''' </summary>
    Public Function DeleteCompanyData(ByRef frmTarget As frmCRMCompany) As Boolean

        On Error GoTo DBErrorHandler

        Dim strSQL As String
        Dim booRetVal As Boolean

        '       DELETE DEPENDENT RECORDS FIRST
        'DELETE RECORDS FROM COMPANY_CONTACTS
        strSQL = "DELETE FROM COMPANY_CONTACTS" _
               & " WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"

        ' The parent row is deleted last, after its dependent rows. If any step fails, the
        ' function returns False at once and the parent row remains.
        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        ' LastSQLCommand is updated after each statement, so after an early Return it names the
        ' statement that failed.
        frmTarget.LastSQLCommand = strSQL

        ' No transaction is opened here. Rows removed by earlier statements stay removed when a
        ' later one fails and the function returns False.
        If Not booRetVal Then Return False

        'DELETE RECORDS FROM HISTORY
        strSQL = "DELETE FROM HISTORY" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        If Not booRetVal Then Return False

        'DELETE RECORDS FROM DOCUMENTS
        strSQL = "DELETE FROM DOCUMENTS" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        If Not booRetVal Then Return False

        'DELETE RECORDS FROM EXTRA_INFO
        strSQL = "DELETE FROM EXTRA_INFO" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        If Not booRetVal Then Return False

        '       FINALLY DELETE THE PARENT RECORD FROM CUSTOMER_COMPANY
        strSQL = "DELETE FROM CUSTOMER_COMPANY" _
               & " WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"


        ' This line is reached only when all four dependent deletes reported success, and the
        ' result of this final delete becomes the function's result.
        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        DeleteCompanyData = booRetVal

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteCompanyData", Err.Number, Err.Source, Err.Description, strSQL, "")
        DeleteCompanyData = False

    End Function

    ''' <summary>
    ''' Positions dsDataRow and intRowPointer on a row of the first table in dsDataSet, clamping an
    ''' out-of-range request to the nearest end. intRecordNoDest is a zero-based row index: with 5
    ''' rows, 3 gives row 3, 7 gives row 4 and -2 gives row 0. dsDataRow is assigned before
    ''' intRowPointer, and both are written only when the row lookup succeeds.
    ''' </summary>
    Public Function NavigateToRecordNumber(ByVal intRecordNoDest As Integer, _
                                           ByVal dsDataSet As DataSet, _
                                           ByRef dsDataRow As DataRow, _
                                           ByRef intRowPointer As Integer) _
     As Boolean

        ' With an empty table, each clamping branch indexes an absent row (Rows(0) or Rows(-1)).
        ' The resulting error lands in DBErrorHandler, which returns False and leaves both outputs
        ' unchanged. A Nothing DataSet ends the same way.
        On Error GoTo DBErrorHandler

        '       IF THE SUPPLIED RECORD NUMBER IS WITHIN THE RECORDSET, SET THE CURRENT RECORD NUMBER TO THIS;
        '       OTHERWISE, MOVE TO THE FIRST OR THE LAST RECORD.


        If intRecordNoDest < 1 Then

            '           THE REQUESTED RECORD NUMBER IS LESS THAN 1, TAKE THE USER TO THE FIRST RECORD

            dsDataRow = dsDataSet.Tables(0).Rows(0)
            intRowPointer = 0

            NavigateToRecordNumber = True

        ElseIf intRecordNoDest > dsDataSet.Tables(0).Rows.Count - 1 Then

            ' The last valid index is Rows.Count - 1, and any request past it lands there.
            dsDataRow = dsDataSet.Tables(0).Rows(dsDataSet.Tables(0).Rows.Count - 1)
            intRowPointer = dsDataSet.Tables(0).Rows.Count - 1

            NavigateToRecordNumber = True

        Else

            dsDataRow = dsDataSet.Tables(0).Rows(intRecordNoDest)
            intRowPointer = intRecordNoDest

            NavigateToRecordNumber = True

        End If

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "NavigateToRecordNumber", Err.Number, Err.Source, Err.Description, "", "")
        NavigateToRecordNumber = False

    End Function

    ''' <summary>
    ''' Inserts a contact for the company in frmTarget.CompanyID with an ID from
    ''' COMPANY_CONTACT_ID_COUNTER. It follows the same counter, format and execute steps as
    ''' InsertNewCompanyData, but writes the values into the SQL text. The new ID is handed back
    ''' through strNewContactID only if ExecuteMySQLStatement reports success.
    ''' </summary>
    Public Function InsertNewContactData(ByRef frmTarget As dlgContactsForm, _
                                         Optional ByRef strNewContactID As String = "") _
                                         As Boolean

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim NewIDNumber As String
        Dim strSQL As String

        NewIDNumber = GetNewUniqeNumber("COMPANY_CONTACT_ID_COUNTER", frmTarget.DatabaseConnection, 0)

        If NewIDNumber = "ERR" Then
            InsertNewContactData = False
            Exit Function
        End If

        NewIDNumber = FormatIDNumber(NewIDNumber, "COMPANY_CONTACT_ID_COUNTER", frmTarget.DatabaseConnection)

        ' The formatted ID is inserted without CleanUpSQLForMySQL, while every form value is
        ' cleaned with False and quoted. NAMECARD_PATH is not in the column list; in this module
        ' only UpdateContactData writes it. CDate parses the date picker text with the current
        ' culture, and text it cannot parse raises an error that skips the insert and returns
        ' False.
        strSQL = "INSERT INTO COMPANY_CONTACTS (" _
                                                & "CONTACT_ID, " _
                                                & "COMPANY_ID, " _
                                                & "TITLE, " _
                                                & "FIRST_NAME, " _
                                                & "MIDDLE_NAME, " _
                                                & "LAST_NAME, " _
                                                & "POSITION, " _
                                                & "ADDRESS_1, " _
                                                & "ADDRESS_2, " _
                                                & "CITY, " _
                                                & "SUBURB, " _
                                                & "STATE, " _
                                                & "POSTCODE, " _
                                                & "COUNTRY, " _
                                                & "HOME_NO, " _
                                                & "MOBILE_NO, " _
                                                & "WORK_NO, " _
                                                & "FAX_NO, " _
                                                & "E_MAIL, " _
                                                & "CREATION_DATE, " _
                                                & "DOB, " _
                                                & "GROUPING, " _
                                                & "REMARKS, " _
                                                & "MODIFIED_TIME, " _
                                                & "MODIFIED_BY" _
                                                & ") " _
                                                & " VALUES ('" _
                                                & NewIDNumber & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.CompanyID, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboPosition.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboState.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtWorkNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) _
                                                & "', NOW(), '" & Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) _
                                                & "', NOW(), '" _
                                                & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "')"


        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        InsertNewContactData = booRetVal
        ' When the insert fails, strNewContactID is left as the caller passed it.
        If booRetVal Then strNewContactID = NewIDNumber

        frmTarget.LastSQLCommand = strSQL

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNewContactData", Err.Number, Err.Source, Err.Description, strSQL, "")
        InsertNewContactData = False

    End Function

    ''' <summary>
    ''' Updates the contact whose CONTACT_ID is in txtContactID, but only under the company in
    ''' frmTarget.CompanyID, so a contact ID paired with a different company changes nothing. Unlike
    ''' the insert, it also writes NAMECARD_PATH from the Tag of pctNameCard.
    ''' </summary>
    Public Function UpdateContactData(ByRef frmTarget As dlgContactsForm) As Boolean

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim strSQL As String


        ' DOB is rebuilt from the date picker text on every save, so text CDate cannot parse sends
        ' the update to DBErrorHandler before any SQL runs.
        strSQL = "UPDATE COMPANY_CONTACTS SET" _
                                        & " TITLE = '" & CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) _
                                        & "', FIRST_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) _
                                        & "', MIDDLE_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) _
                                        & "', LAST_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) _
                                        & "', POSITION = '" & CleanUpSQLForMySQL(frmTarget.cboPosition.Text, False) _
                                        & "', ADDRESS_1 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) _
                                        & "', ADDRESS_2 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) _
                                        & "', CITY = '" & CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) _
                                        & "', SUBURB = '" & CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) _
                                        & "', STATE = '" & CleanUpSQLForMySQL(frmTarget.cboState.Text, False) _
                                        & "', POSTCODE = '" & CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) _
                                        & "', COUNTRY = '" & CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) _
                                        & "', HOME_NO = '" & CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) _
                                        & "', MOBILE_NO = '" & CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) _
                                        & "', WORK_NO = '" & CleanUpSQLForMySQL(frmTarget.txtWorkNo.Text, False) _
                                        & "', FAX_NO = '" & CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) _
                                        & "', E_MAIL = '" & CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) _
                                        & "', DOB = '" & Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) _
                                        & "', GROUPING = '" & CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) _
                                        & "', REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) _
                                        & "', MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) _
                                        & "', NAMECARD_PATH = '" & CleanUpSQLForMySQL(CStr(frmTarget.pctNameCard.Tag), False) & "' "

        strSQL = strSQL & " WHERE" _
                                        & " COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.CompanyID, False) & "'" & " " _
                                        & " AND CONTACT_ID = '" & CleanUpSQLForMySQL(frmTarget.txtContactID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        UpdateContactData = booRetVal

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateContactData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateContactData = False

    End Function

    ''' <summary>
    ''' Creates an individual customer with an ID from CUSTOMER_ID_COUNTER, using the same steps as
    ''' InsertNewContactData. It adds JOIN_LOC from cboRegOffice and CUSTOMER_TYPE from
    ''' cboCustomerType, and has no company link. The new ID reaches strNewCustomerID only after a
    ''' successful insert.
    ''' </summary>
    Public Function InsertNewCustomerData(ByRef frmTarget As frmCRMIndividual, _
                                          Optional ByRef strNewCustomerID As String = "") _
                                          As Boolean

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim NewIDNumber As String
        Dim strSQL As String

        NewIDNumber = GetNewUniqeNumber("CUSTOMER_ID_COUNTER", frmTarget.DatabaseConnection, 0)

        If NewIDNumber = "ERR" Then
            InsertNewCustomerData = False
            Exit Function
        End If

        NewIDNumber = FormatIDNumber(NewIDNumber, "CUSTOMER_ID_COUNTER", frmTarget.DatabaseConnection)

        ' The column list and value list must stay in the same order; for example, DOB sits
        ' between JOIN_LOC and GROUPING in both. Adding a column means inserting it at the
        ' matching position in each list.
        strSQL = "INSERT INTO CUSTOMER_INDIVIDUAL (" _
                                                & "CUSTOMER_ID, " _
                                                & "TITLE, " _
                                                & "FIRST_NAME, " _
                                                & "MIDDLE_NAME, " _
                                                & "LAST_NAME, " _
                                                & "ADDRESS_1, " _
                                                & "ADDRESS_2, " _
                                                & "CITY, " _
                                                & "SUBURB, " _
                                                & "STATE, " _
                                                & "POSTCODE, " _
                                                & "COUNTRY, " _
                                                & "HOME_NO, " _
                                                & "MOBILE_NO, " _
                                                & "WORK_NO, " _
                                                & "FAX_NO, " _
                                                & "E_MAIL, " _
                                                & "CREATION_DATE, " _
                                                & "JOIN_LOC, " _
                                                & "DOB, " _
                                                & "GROUPING, " _
                                                & "CUSTOMER_TYPE, " _
                                                & "REMARKS, " _
                                                & "MODIFIED_TIME, " _
                                                & "MODIFIED_BY" _
                                                & ") " _
                                                & " VALUES ('" _
                                                & NewIDNumber & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboState.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtWorkNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) _
                                                & "', NOW(), '" _
                                                & CleanUpSQLForMySQL(frmTarget.cboRegOffice.Text, False) & "','" _
                                                & Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.cboCustomerType.Text, False) & "','" _
                                                & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) _
                                                & "', NOW(), '" _
                                                & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) _
                                                & "') "


        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        InsertNewCustomerData = booRetVal
        If booRetVal Then strNewCustomerID = NewIDNumber

        frmTarget.LastSQLCommand = strSQL

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNewCustomerData", Err.Number, Err.Source, Err.Description, strSQL, "")
        InsertNewCustomerData = False

    End Function

    ''' <summary>
    ''' Rewrites every editable field of the CUSTOMER_INDIVIDUAL row whose CUSTOMER_ID is in
    ''' txtCustomerID and stamps MODIFIED_TIME; CUSTOMER_ID and CREATION_DATE are not changed.
    ''' frmTarget is passed ByVal, which copies only the reference, so the form's LastSQLCommand is
    ''' still updated.
    ''' </summary>
    Public Function UpdateCustomerData(ByVal frmTarget As frmCRMIndividual) As Boolean

        On Error GoTo DBErrorHandler


        Dim booRetVal As Boolean

        Dim strSQL As String


        strSQL = "UPDATE CUSTOMER_INDIVIDUAL SET" _
                                        & " TITLE = '" & CleanUpSQLForMySQL(frmTarget.cboTitle.Text, False) _
                                        & "', FIRST_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtFirstName.Text, False) _
                                        & "', MIDDLE_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtMiddleName.Text, False) _
                                        & "', LAST_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtLastName.Text, False) _
                                        & "', ADDRESS_1 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress1.Text, False) _
                                        & "', ADDRESS_2 = '" & CleanUpSQLForMySQL(frmTarget.txtAddress2.Text, False) _
                                        & "', CITY = '" & CleanUpSQLForMySQL(frmTarget.cboCity.Text, False) _
                                        & "', SUBURB = '" & CleanUpSQLForMySQL(frmTarget.cboSuburb.Text, False) _
                                        & "', STATE = '" & CleanUpSQLForMySQL(frmTarget.cboState.Text, False) _
                                        & "', POSTCODE = '" & CleanUpSQLForMySQL(frmTarget.txtPostCode.Text, False) _
                                        & "', COUNTRY = '" & CleanUpSQLForMySQL(frmTarget.cboCountry.Text, False) _
                                        & "', HOME_NO = '" & CleanUpSQLForMySQL(frmTarget.txtHomeNo.Text, False) _
                                        & "', MOBILE_NO = '" & CleanUpSQLForMySQL(frmTarget.txtMobileNo.Text, False) _
                                        & "', WORK_NO = '" & CleanUpSQLForMySQL(frmTarget.txtWorkNo.Text, False) _
                                        & "', FAX_NO = '" & CleanUpSQLForMySQL(frmTarget.txtFaxNo.Text, False) _
                                        & "', E_MAIL = '" & CleanUpSQLForMySQL(frmTarget.txtEMail.Text, False) _
                                        & "', JOIN_LOC = '" & CleanUpSQLForMySQL(frmTarget.cboRegOffice.Text, False) _
                                        & "', DOB = '" & Format(CDate(frmTarget.dtpDateOfBirth.Text), SBS_DEF_MYSQL_DATE_FORMAT) _
                                        & "', GROUPING = '" & CleanUpSQLForMySQL(frmTarget.cboGroupTag.Text, False) _
                                        & "', CUSTOMER_TYPE = '" & CleanUpSQLForMySQL(frmTarget.cboCustomerType.Text, False) _
                                        & "', REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) _
                                        & "', MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "' "

        strSQL = strSQL & " WHERE" _
                                        & " CUSTOMER_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCustomerID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        UpdateCustomerData = booRetVal

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateCustomerData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateCustomerData = False

    End Function

    ''' <summary>
    ''' Returns one value from PROGRAM_SETTINGS by name, with three kinds of result: the stored
    ''' text, an empty string when no row matches, or "ERR:" followed by the error description when
    ''' an error is raised. A missing setting and one stored as empty text or NULL (which ToString
    ''' turns into "") look the same to the caller.
    ''' </summary>
    Public Function GetSingleProgramSetting(ByVal strSettingName As String, _
                                            ByVal cnDBConnection As MySqlConnection) _
                                            As String

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim strSQL As String
        Dim dsDataSet As DataSet
        Dim dsDataRow As DataRow
        Dim RowCount As Integer


        strSQL = "SELECT SETTINGS_VALUE" _
               & " FROM PROGRAM_SETTINGS" _
               & " WHERE SETTINGS_NAME = '" & CleanUpSQLForMySQL(strSettingName, False) & "' "


        ' The Boolean result is not consulted; the decision below rests only on RowCount as filled
        ' by RetrieveMySQLData.
        booRetVal = RetrieveMySQLData(strSQL, cnDBConnection, dsDataSet, RowCount, 0, "")

        If RowCount < 1 Then
            GetSingleProgramSetting = ""
            Exit Function
        End If

        ' If several rows share the name, the first row returned is used.
        dsDataRow = dsDataSet.Tables(0).Rows(0)

        GetSingleProgramSetting = dsDataRow("SETTINGS_VALUE").ToString()

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "GetSingleProgramSetting", Err.Number, Err.Source, Err.Description, "", "")
        dsDataSet = Nothing
        dsDataRow = Nothing
        GetSingleProgramSetting = "ERR:" & Err.Description

    End Function

    ''' <summary>
    ''' Records a document link: the storage path given by the caller; the dialog's type, name and
    ''' remarks; and the owner table with two key name and value pairs taken from the dialog's
    ''' properties. DeleteCompanyData matches on these key pairs when it removes a company's
    ''' documents. CREATED_BY and MODIFIED_BY both take CurrentUserID, and both timestamps use
    ''' NOW().
    ''' </summary>
    Public Function InsertDocuments(ByRef dlgTarget As dlgDocuments, ByVal strStoragePath As String) As Boolean

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim NewIDNumber As String
        Dim strSQL As String

        NewIDNumber = GetNewUniqeNumber("DOCUMENT_ID_COUNTER", dlgTarget.DatabaseConnection, 0)

        If NewIDNumber = "ERR" Then
            InsertDocuments = False
            Exit Function
        End If

        NewIDNumber = FormatIDNumber(NewIDNumber, "DOCUMENT_ID_COUNTER", dlgTarget.DatabaseConnection)

        strSQL = "INSERT INTO DOCUMENTS (" _
                                        & "DOCUMENT_ID, " _
                                        & "DOCUMENT_TYPE, " _
                                        & "DOCUMENT_NAME, " _
                                        & "DOCUMENT_PATH, " _
                                        & "REMARKS, " _
                                        & "CREATED_BY, " _
                                        & "CREATION_DATE, " _
                                        & "TABLE_OWNER, " _
                                        & "KEY_FIELDNAME_1, " _
                                        & "KEY_FIELDVALUE_1, " _
                                        & "KEY_FIELDNAME_2, " _
                                        & "KEY_FIELDVALUE_2, " _
                                        & "MODIFIED_TIME, " _
                                        & "MODIFIED_BY )" _
                                        & " VALUES ('" _
                                        & NewIDNumber & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.cboDocType.Text, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.txtDocName.Text, False) & "','" _
                                        & CleanUpSQLForMySQL(strStoragePath, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) _
                                        & "',  NOW(), '" _
                                        & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "','" _
                                        & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', NOW(), '" _
                                        & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) _
                                        & "')"

        booRetVal = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")

        dlgTarget.LastSQLCommand = strSQL

        InsertDocuments = booRetVal

        dlgTarget.LastSQLCommand = strSQL


        Exit Function

' The handler assigns no result, and InsertDocuments is only set after the statement has run, so
' an error here leaves the Boolean function at its default, False.
DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertDocuments", Err.Number, Err.Source, Err.Description, "", "")

    End Function

    ''' <summary>
    ''' Reports an error caught by an On Error handler: writes module, procedure, number, source,
    ''' description and SQL to stderr and, in an interactive session without SBS_NO_MSGBOX set,
    ''' shows them in a message box. It never raises.
    ''' </summary>
    Public Sub SBSErrorHandling(ByVal strModule As String, ByVal strProc As String, ByVal lngErrNo As Integer, _
                                ByVal strErrSource As String, ByVal strErrDesc As String, _
                                Optional ByVal strSQL As String = "", Optional ByVal strExtra As String = "")
        ' The empty Catch swallows any failure while building the message, writing to stderr or
        ' showing the box. The caller's handler therefore goes on to set its own return value.
        Try
            Dim strMsg As String = "Module: " & strModule & vbCrLf & "Procedure: " & strProc & vbCrLf _
                                 & "Error " & lngErrNo & " (" & strErrSource & "): " & strErrDesc
            ' The SQL and extra lines are added only when non-empty. Handlers that pass "", such
            ' as those in NavigateToRecordNumber and GetSingleProgramSetting, produce just the
            ' module, procedure and error lines.
            If strSQL <> "" Then strMsg = strMsg & vbCrLf & "SQL: " & strSQL
            If strExtra <> "" Then strMsg = strMsg & vbCrLf & strExtra

            ' The message is written to stderr first and unconditionally, so it is recorded even
            ' when the message box is suppressed.
            Console.Error.WriteLine("[SBS error] " & strMsg)
            ' Any non-empty value suppresses the box, including "0" or "false"; only an unset or
            ' empty variable lets it show.
            If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("SBS_NO_MSGBOX")) Then
                ' MsgBox is modal, so the caller's error handler, and with it the function's
                ' return, waits until the user dismisses the box.
                MsgBox(strMsg, MsgBoxStyle.Critical, "Error")
            End If
        Catch
        End Try
    End Sub

End Module
