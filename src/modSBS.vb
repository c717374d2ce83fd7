Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Module modSBS

    Public SBS_DEF_MYSQL_DATE_FORMAT As Object

    Public Function UpdateCompanyData(ByVal frmTarget As frmCRMCompany) As Boolean

        On Error GoTo DBErrorHandler


        Dim booRetVal As Boolean

        Dim strSQL As String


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


        strSQL = strSQL & " WHERE" _
                                        & " COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        UpdateCompanyData = True

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateCompanyData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateCompanyData = False

    End Function

    Public Function DeleteCompanyData(ByRef frmTarget As frmCRMCompany) As Boolean

        On Error GoTo DBErrorHandler

        Dim strSQL As String
        Dim booRetVal As Boolean

        '       DELETE DEPENDENT RECORDS FIRST
        'DELETE RECORDS FROM COMPANY_CONTACTS
        strSQL = "DELETE FROM COMPANY_CONTACTS" _
               & " WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        'DELETE RECORDS FROM HISTORY
        strSQL = "DELETE FROM HISTORY" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        'DELETE RECORDS FROM DOCUMENTS
        strSQL = "DELETE FROM DOCUMENTS" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        'DELETE RECORDS FROM EXTRA_INFO
        strSQL = "DELETE FROM EXTRA_INFO" _
                                & " WHERE" _
                                & " KEY_FIELDNAME_1 = 'COMPANY_ID'" _
                                & " AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' "

        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        '       FINALLY DELETE THE PARENT RECORD FROM CUSTOMER_COMPANY
        strSQL = "DELETE FROM CUSTOMER_COMPANY" _
               & " WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "'"


        booRetVal = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        frmTarget.LastSQLCommand = strSQL

        DeleteCompanyData = True

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteCompanyData", Err.Number, Err.Source, Err.Description, strSQL, "")
        DeleteCompanyData = False

    End Function

    Public Function NavigateToRecordNumber(ByVal intRecordNoDest As Integer, _
                                           ByVal dsDataSet As DataSet, _
                                           ByRef dsDataRow As DataRow, _
                                           ByRef intRowPointer As Integer) _
     As Boolean

        On Error GoTo DBErrorHandler

        '       IF THE SUPPLIED RECORD NUMBER IS WITHIN THE RECORDSET, SET THE CURRENT RECORD NUMBER TO THIS;
        '       OTHERWISE, MOVE TO THE FIRST OR THE LAST RECORD.


        If intRecordNoDest < 1 Then

            '           THE REQUESTED RECORD NUMBER IS LESS THAN 1, TAKE THE USER TO THE FIRST RECORD

            dsDataRow = dsDataSet.Tables(0).Rows(0)
            intRowPointer = 0

            NavigateToRecordNumber = True

        ElseIf intRecordNoDest > dsDataSet.Tables(0).Rows.Count - 1 Then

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

        InsertNewContactData = True

        frmTarget.LastSQLCommand = strSQL

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNewContactData", Err.Number, Err.Source, Err.Description, strSQL, "")
        InsertNewContactData = False

    End Function

    Public Function UpdateContactData(ByRef frmTarget As dlgContactsForm) As Boolean

        On Error GoTo DBErrorHandler

        Dim booRetVal As Boolean
        Dim strSQL As String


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

        UpdateContactData = True

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateContactData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateContactData = False

    End Function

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

        InsertNewCustomerData = True

        frmTarget.LastSQLCommand = strSQL

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNewCustomerData", Err.Number, Err.Source, Err.Description, strSQL, "")
        InsertNewCustomerData = False

    End Function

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

        UpdateCustomerData = True

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateCustomerData", Err.Number, Err.Source, Err.Description, strSQL, "")
        UpdateCustomerData = False

    End Function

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


        booRetVal = RetrieveMySQLData(strSQL, cnDBConnection, dsDataSet, RowCount, 0, "")

        If RowCount < 1 Then
            GetSingleProgramSetting = ""
            Exit Function
        End If

        dsDataRow = dsDataSet.Tables(0).Rows(0)

        GetSingleProgramSetting = dsDataRow("SETTINGS_VALUE")

        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "GetSingleProgramSetting", Err.Number, Err.Source, Err.Description, "", "")
        dsDataSet = Nothing
        dsDataRow = Nothing
        GetSingleProgramSetting = "ERR:" & Err.Description

    End Function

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

        InsertDocuments = True

        dlgTarget.LastSQLCommand = strSQL


        Exit Function

DBErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertDocuments", Err.Number, Err.Source, Err.Description, "", "")

    End Function

End Module
