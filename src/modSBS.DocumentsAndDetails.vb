' Saves document, history, extra-info and product records to MySQL from the fields of dialogs and
' forms, deletes CRM and product records, and keeps the on-disk document folders in step. The
' database methods share one shape. An On Error handler reports through SBSErrorHandling. Text
' runs through CleanUpSQLForMySQL and numbers through PrepSngNumStrForDB, then everything is
' joined into one statement that ExecuteMySQLStatement runs on the caller's DatabaseConnection.
' Insert methods first take a new ID from a named counter with GetNewUniqeNumber and
' FormatIDNumber. HISTORY, DOCUMENTS and EXTRA_INFO rows attach to an owner through TABLE_OWNER
' and up to two KEY_FIELDNAME/KEY_FIELDVALUE pairs, which the delete methods use to clear those
' rows before the parent row.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine

Imports System.IO

Imports System.IO.IsolatedStorage
Partial Module modSBS

    ''' <summary>
    ''' Settings file name; DeleteDocumentFolder looks for it in Application.StartupPath and reads
    ''' the document root path from it.
    ''' </summary>
    Public Const SBS_INI_XML_FILENAME As String = "SBSSettings.xml"
    ''' <summary>
    ''' The folder constants begin with a backslash so they can be appended straight to a root path
    ''' that has no trailing separator; RecreateRootDocStructure strips one for that reason.
    ''' </summary>
    Public Const SBS_FOLDER_DOCUMENTS As String = "\Documents"
    Public Const SBS_FOLDER_NAME_CARD_IMG As String = "\NameCards"

    ''' <summary>
    ''' Matched against SYSTEM_EVENTS.EVENT_ID; UpdateProductData clears rows with this ID for a
    ''' product once its stock rises above the reorder quantity.
    ''' </summary>
    Public Const SBS_EVENT_PRODUCT_LOW_STOCK As String = "PRODUCT_LOW_STOCK"

    ''' <summary>
    ''' Rewrites every editable column of the DOCUMENTS row named by txtDocID from the dialog,
    ''' including the owner table and both key pairs, so the row can be attached to another owner.
    ''' Returns True once the statement has been sent; only an error raised while building or
    ''' sending it reaches the handler and gives False.
    ''' </summary>
    Function UpdateDocuments(ByRef dlgTarget As dlgDocuments) As Boolean
        On Error GoTo UpdateDocuments_Error

        Dim strSQL As String
        Dim bSuccess As Boolean

        strSQL = "UPDATE DOCUMENTS SET " & "DOCUMENT_TYPE = '" & CleanUpSQLForMySQL(dlgTarget.cboDocType.Text, False) & "', " _
            & "DOCUMENT_NAME = '" & CleanUpSQLForMySQL(dlgTarget.txtDocName.Text, False) & "', " _
            & "REMARKS = '" & CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "', " _
            & "TABLE_OWNER = '" & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "', " _
            & "KEY_FIELDNAME_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "', " _
            & "KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "', " _
            & "KEY_FIELDNAME_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "', " _
            & "KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', " _
            & "MODIFIED_TIME = NOW(), " & "MODIFIED_BY  = '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "' "

        ' Every value is quoted, so DOCUMENT_ID is matched as a string; an ID that matches no row
        ' leaves the table unchanged.
        strSQL = strSQL & " WHERE DOCUMENT_ID = '" & CleanUpSQLForMySQL(dlgTarget.txtDocID.Text, False) & "' "

        bSuccess = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = strSQL


        Return True

' Reached only through On Error; the Return above keeps the normal path from falling into it.
UpdateDocuments_Error:

        Call SBSErrorHandling("modSBS.vb", "UpdateDocuments", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function


    ''' <summary>
    ''' Ensures the Documents and NameCards folders exist under the given root. Example: "C:\SBS\"
    ''' is trimmed to "C:\SBS", giving C:\SBS\Documents and C:\SBS\NameCards; folders that already
    ''' exist are left as they are, contents included.
    ''' </summary>
    Function RecreateRootDocStructure(ByVal strRootFolder As String) As Boolean
        On Error GoTo RecreateRootDocStructure_Error

        Dim RootDocStructFolder As DirectoryInfo
        Dim strRootFolderVar As String
        strRootFolderVar = strRootFolder
        ' Dropping one trailing backslash stops the backslash-prefixed folder constants from
        ' producing a doubled separator such as C:\SBS\\Documents.
        If Right(strRootFolder, 1) = "\" Then
            strRootFolderVar = Mid(strRootFolder, 1, Len(strRootFolder) - 1)
        End If

        If Not Directory.Exists(strRootFolderVar & SBS_FOLDER_DOCUMENTS) Then
            ' CreateDirectory also creates any missing parent folders, so a root that does not
            ' exist yet is built as well.
            RootDocStructFolder = Directory.CreateDirectory(strRootFolderVar & SBS_FOLDER_DOCUMENTS)
        End If

        If Not Directory.Exists(strRootFolderVar & SBS_FOLDER_NAME_CARD_IMG) Then
            RootDocStructFolder = Directory.CreateDirectory(strRootFolderVar & SBS_FOLDER_NAME_CARD_IMG)
        End If

        Return True

RecreateRootDocStructure_Error:

        Call SBSErrorHandling("modSBS.vb", "RecreateRootDocStructure", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Removes each contact selected in lstContacts from the company shown in txtCompanyID; each
    ''' item's Tag holds its contact ID. With nothing selected the loop runs zero times and the
    ''' function still returns True. An error stops the loop partway, leaving contacts handled
    ''' before it deleted, and the function keeps its default False.
    ''' </summary>
    Function DeleteCompanyContacts(ByRef frmTarget As frmCRMCompany) As Boolean
        On Error GoTo DeleteCompanyContacts_Error

        Dim i As Integer
        Dim strSQL As String
        Dim bSuccess As Boolean
        Dim strContactID As String


        For i = 0 To frmTarget.lstContacts.SelectedItems.Count - 1
            strContactID = frmTarget.lstContacts.SelectedItems(i).Tag

            ' Dependent rows must match both key pairs: key 1 is COMPANY_ID for this company and
            ' key 2 is CONTACT_ID for this contact. Rows kept for the same contact under another
            ' company are therefore not touched.
            strSQL = "DELETE FROM HISTORY WHERE KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' " _
                & "AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(strContactID, False) & "' "
            bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
            frmTarget.LastSQLCommand = strSQL

            strSQL = "DELETE FROM DOCUMENTS WHERE KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' " _
                & "AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(strContactID, False) & "' "
            bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
            frmTarget.LastSQLCommand = strSQL

            strSQL = "DELETE FROM EXTRA_INFO WHERE KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' " _
                & "AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(strContactID, False) & "' "
            bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
            frmTarget.LastSQLCommand = strSQL

            ' The link row goes last, after the HISTORY, DOCUMENTS and EXTRA_INFO rows keyed on
            ' this company and contact.
            strSQL = "DELETE FROM COMPANY_CONTACTS WHERE COMPANY_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCompanyID.Text, False) & "' " _
                & "AND CONTACT_ID = '" & CleanUpSQLForMySQL(strContactID, False) & "' "
            bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
            ' Overwritten on each pass, so after the loop it holds the link delete for the last
            ' selected contact.
            frmTarget.LastSQLCommand = strSQL

        Next i

        DeleteCompanyContacts = True
        Exit Function

DeleteCompanyContacts_Error:

        Call SBSErrorHandling("modSBS.vb", "DeleteCompanyContacts", Err.Number, Err.Source, Err.Description, "", "")

    End Function


    ''' <summary>
    ''' Deletes the on-disk folder holding an owner's documents, together with everything inside it.
    ''' The path is the configured root, then \Documents, then the owner table, then one NAME-VALUE
    ''' folder per key given. Example: root C:\SBS, owner PRODUCT, key 1 PRODUCT_ID with value P001
    ''' and no key 2 gives C:\SBS\Documents\PRODUCT\PRODUCT_ID-P001.
    ''' </summary>
    Function DeleteDocumentFolder(ByVal strOwnerTableName As String, Optional ByVal strKeyFieldName1 As String = "", Optional ByVal strKeyFieldValue1 As String = "", Optional ByVal strKeyFieldName2 As String = "", Optional ByVal strKeyFieldValue2 As String = "") As Boolean
        On Error GoTo DeleteDocumentFolder_Error

        Dim RootDocStructFolder As String
        Dim strKeyFolder1 As String
        Dim strKeyFolder2 As String
        Dim sSection As String
        Dim sEntry As String
        Dim sINIFileName As String
        Dim sValue As String
        Dim sDefault As String

        sSection = "Settings"
        sEntry = "Document Root Path"
        sINIFileName = Application.StartupPath & "\" & SBS_INI_XML_FILENAME
        sDefault = ""
        ' Get root documents folder if any
        sValue = ReadSettingsInXML(sSection, sEntry, sINIFileName, sDefault, False)
        sValue = sValue & SBS_FOLDER_DOCUMENTS

        RootDocStructFolder = sValue & "\" & strOwnerTableName
        ' A key folder is added only when its name is not blank; the value is not checked, so an
        ' empty value gives a folder name ending in a dash. Key 2 nests under key 1 when both are
        ' given, and sits directly under the table folder when key 1 is blank.
        If Not Trim(strKeyFieldName1) = "" Then
            strKeyFolder1 = RootDocStructFolder & "\" & strKeyFieldName1 & "-" & strKeyFieldValue1
            RootDocStructFolder = strKeyFolder1
        End If
        If Not Trim(strKeyFieldName2) = "" Then
            strKeyFolder2 = RootDocStructFolder & "\" & strKeyFieldName2 & "-" & strKeyFieldValue2
            RootDocStructFolder = strKeyFolder2
        End If

        ' A missing folder is not an error: nothing is deleted and True is still returned. Passing
        ' True makes the delete recursive, so a call with only the owner table removes the table
        ' folder and every record subfolder in it.
        If Directory.Exists(RootDocStructFolder) Then
            Directory.Delete(RootDocStructFolder, True)
        End If

        Return True

DeleteDocumentFolder_Error:

        Call SBSErrorHandling("modSBS.vb", "DeleteDocumentFolder", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function
    ''' <summary>
    ''' Adds a HISTORY note for the owner and keys set on the dialog. The current user is stored as
    ''' both creator and modifier, and NOW() fills both CREATION_DATE and MODIFIED_TIME.
    ''' </summary>
    Function InsertHistory(ByRef dlgTarget As dlgHistory) As Boolean

        On Error GoTo InsertHistory_Error

        Dim strSQL As String
        Dim bSuccess As Boolean
        Dim strRetVal As String
        Dim bRetVal As Boolean


        ' GetNewUniqeNumber signals failure with the string "ERR". In that case nothing is
        ' inserted and False is returned without going through the error handler. Otherwise the
        ' counter value goes through FormatIDNumber with the same counter name to give the stored
        ' ID.
        strRetVal = GetNewUniqeNumber("HISTORY_ID_COUNTER", dlgTarget.DatabaseConnection, 0)
        If strRetVal = "ERR" Then
            Return False
        End If
        strRetVal = FormatIDNumber(strRetVal, "HISTORY_ID_COUNTER", dlgTarget.DatabaseConnection)


        ' The VALUES list follows the column list position by position; keep the two in step when
        ' adding a column.
        strSQL = "INSERT INTO HISTORY " _
            & "(HISTORY_ID, HISTORY_TEXT, CREATED_BY, CREATION_DATE, " _
            & "TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1, KEY_FIELDNAME_2, KEY_FIELDVALUE_2, " _
            & "MODIFIED_TIME, MODIFIED_BY ) " _
            & "VALUES ('" _
            & strRetVal & "','" _
            & CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "', NOW(), '" _
            & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', NOW(), '" _
            & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "')"
        bSuccess = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")

        bRetVal = True
        dlgTarget.LastSQLCommand = strSQL


' The normal path falls through to this label and returns the True set above; the handler below is
' reached only through On Error.
Exit_Err:
        Return bRetVal
InsertHistory_Error:

        Call SBSErrorHandling("modSBS.vb", "InsertHistory", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Rewrites the text, owner table and both key pairs of the HISTORY row named by txtHistoryID.
    ''' CREATED_BY and CREATION_DATE keep their inserted values; only MODIFIED_TIME and MODIFIED_BY
    ''' are restamped.
    ''' </summary>
    Function UpdateHistory(ByRef dlgTarget As dlgHistory) As Boolean

        On Error GoTo UpdateHistory_Error

        Dim strSQL As String
        Dim bSuccess As Boolean

        strSQL = "UPDATE HISTORY SET HISTORY_TEXT = '" & CleanUpSQLForMySQL(dlgTarget.txtRemarks.Text, False) & "', " _
            & "TABLE_OWNER = '" & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "', KEY_FIELDNAME_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "', " _
            & "KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "', KEY_FIELDNAME_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "', " _
            & "KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', " _
            & "MODIFIED_TIME = NOW(), " & "MODIFIED_BY  = '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "' "
        strSQL = strSQL & " WHERE HISTORY_ID = '" & CleanUpSQLForMySQL(dlgTarget.txtHistoryID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = strSQL

        Return True

UpdateHistory_Error:

        Call SBSErrorHandling("modSBS.vb", "UpdateHistory", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function


    ''' <summary>
    ''' Adds one EXTRA_INFO name/text pair for the dialog's owner and keys. Its ID comes from
    ''' EXTRA_INFO_ID_COUNTER in the same way as in InsertHistory, and an "ERR" counter result
    ''' returns False before any insert.
    ''' </summary>
    Function InsertXtraInfo(ByRef dlgTarget As dlgExtraInfo) As Boolean
        On Error GoTo InsertXtraInfo_Error

        Dim strSQL As String
        Dim bSuccess As Boolean
        Dim strRetVal As String
        Dim bRetVal As Boolean


        strRetVal = GetNewUniqeNumber("EXTRA_INFO_ID_COUNTER", dlgTarget.DatabaseConnection, 0)
        If strRetVal = "ERR" Then
            Return False
        End If
        strRetVal = FormatIDNumber(strRetVal, "EXTRA_INFO_ID_COUNTER", dlgTarget.DatabaseConnection)


        strSQL = "INSERT INTO EXTRA_INFO " _
            & "(EXTRA_INFO_ID, FIELD_NAME, FIELD_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1,KEY_FIELDNAME_2, KEY_FIELDVALUE_2, MODIFIED_TIME, MODIFIED_BY) " _
            & "VALUES ('" _
            & strRetVal & "','" _
            & CleanUpSQLForMySQL(dlgTarget.cboFieldName.Text, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.txtFieldValue.Text, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "','" _
            & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', NOW(), '" _
            & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "')"
        bSuccess = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")
        dlgTarget.LastSQLCommand = strSQL

        bRetVal = True
        dlgTarget.LastSQLCommand = strSQL


Exit_Err:
        Return bRetVal
InsertXtraInfo_Error:

        Call SBSErrorHandling("modSBS.vb", "InsertXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
        Return False


    End Function

    ''' <summary>
    ''' Rewrites the field name, text, owner and key columns of the EXTRA_INFO row whose ID is in
    ''' txtXtraInfoID, and stamps the modification time and user.
    ''' </summary>
    Function UpdateXtraInfo(ByRef dlgTarget As dlgExtraInfo) As Boolean

        On Error GoTo UpdateXtraInfo_Error

        Dim strSQL As String
        Dim bSuccess As Boolean


        strSQL = "UPDATE EXTRA_INFO SET FIELD_NAME = '" & CleanUpSQLForMySQL(dlgTarget.cboFieldName.Text, False) & "', " _
                & "FIELD_TEXT = '" & CleanUpSQLForMySQL(dlgTarget.txtFieldValue.Text, False) & "', " _
                & "TABLE_OWNER = '" & CleanUpSQLForMySQL(dlgTarget.OwnerTableName, False) & "', " _
                & "KEY_FIELDNAME_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName1, False) & "', " _
                & "KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue1, False) & "', " _
                & "KEY_FIELDNAME_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldName2, False) & "', " _
                & "KEY_FIELDVALUE_2 = '" & CleanUpSQLForMySQL(dlgTarget.KeyFieldValue2, False) & "', " _
                & "MODIFIED_TIME = NOW(), " & "MODIFIED_BY = '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "' "

        strSQL = strSQL & " WHERE EXTRA_INFO_ID = '" & CleanUpSQLForMySQL(dlgTarget.txtXtraInfoID.Text, False) & "' "

        bSuccess = ExecuteMySQLStatement(strSQL, dlgTarget.DatabaseConnection, "")

        dlgTarget.LastSQLCommand = strSQL
        Return True
UpdateXtraInfo_Error:
        Call SBSErrorHandling("modSBS.vb", "UpdateXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Deletes one EXTRA_INFO row by ID on the given connection. Unlike the form-bound methods, it
    ''' returns ExecuteMySQLStatement's own result and sets no LastSQLCommand.
    ''' </summary>
    Function DeleteXtraInfo(ByVal strExtraInfoID As String, ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection) As Boolean

        On Error GoTo DeleteXtraInfo_Error

        Dim strSQL As String

        strSQL = "DELETE FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & CleanUpSQLForMySQL(strExtraInfoID, False) & "' "
        Return ExecuteMySQLStatement(strSQL, cnDBConnection, "")

DeleteXtraInfo_Error:

        Call SBSErrorHandling("modSBS.vb", "InsertXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Removes an individual customer: first the HISTORY, DOCUMENTS and EXTRA_INFO rows whose key 1
    ''' is CUSTOMER_ID for that customer, then the CUSTOMER_INDIVIDUAL row. Only key 1 is matched,
    ''' so dependent rows with any second key are removed too.
    ''' </summary>
    Function DeleteCustomerData(ByRef frmTarget As frmCRMIndividual) As Boolean
        On Error GoTo DeleteCustomerData_Error

        Dim strSQL As String
        Dim bSuccess As Boolean

        strSQL = "DELETE FROM HISTORY WHERE KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCustomerID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        strSQL = "DELETE FROM DOCUMENTS WHERE KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCustomerID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        strSQL = "DELETE FROM EXTRA_INFO WHERE KEY_FIELDNAME_1 = 'CUSTOMER_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtCustomerID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        strSQL = "DELETE FROM CUSTOMER_INDIVIDUAL WHERE CUSTOMER_ID = '" & CleanUpSQLForMySQL(frmTarget.txtCustomerID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        ' Reflects only the final CUSTOMER_INDIVIDUAL delete; the results of the three earlier
        ' statements were overwritten in bSuccess.
        DeleteCustomerData = bSuccess
        Exit Function

DeleteCustomerData_Error:

        ' Nothing is assigned here, so after an error the function keeps its default False.
        Call SBSErrorHandling("modSBS.vb", "DeleteCustomerData", Err.Number, Err.Source, Err.Description, "", "")

    End Function

    ''' <summary>
    ''' Inserts a PRODUCT row from the product form with a new ID from PRODUCT_ID_COUNTER, and
    ''' stamps CREATION_DATE and MODIFIED_TIME with NOW().
    ''' </summary>
    Function InsertNewProductData(ByRef frmTarget As frmProduct) As Boolean
        On Error GoTo InsertNewProductData_Error
        Dim strSQL As String
        Dim bSuccess As Boolean
        Dim strRetVal As String
        Dim bRetVal As Boolean


        strRetVal = GetNewUniqeNumber("PRODUCT_ID_COUNTER", frmTarget.DatabaseConnection, 0)
        If strRetVal = "ERR" Then
            Return False
        End If
        strRetVal = FormatIDNumber(strRetVal, "PRODUCT_ID_COUNTER", frmTarget.DatabaseConnection)

        ' Numeric fields go through PrepSngNumStrForDB and are written without quotes; text fields
        ' are quoted. The image path is taken from the picture box's Tag. PRODUCT_CODE and BARCODE
        ' come last in both the column list and the VALUES list, and the two lists must stay
        ' aligned.
        strSQL = "INSERT INTO PRODUCT " & _
                "(PRODUCT_ID, PRODUCT_NAME, PRODUCT_DESC, PRODUCT_TYPE, PRODUCT_GROUP, QUANTITY, " & _
                "QUANTITY_UNIT, REORDER_QTY, SUPPLIER_COMP, COST_PRICE, RRP, SELLING_PRICE, " & _
                "HOURLY_RATE, IMAGE_PATH, PROD_LIT_PATH, REMARKS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY, PRODUCT_CODE, BARCODE) " & _
                "VALUES ('" & _
                strRetVal & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtProductName.Text, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtProdDesc.Text, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.cboProductType.Text, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.cboProductGroup.Text, False) & "', " & _
                PrepSngNumStrForDB(frmTarget.txtQuantity.Text, True) & ", '" & _
                CleanUpSQLForMySQL(frmTarget.cboQtyUnit.Text, False) & "', " & _
                PrepSngNumStrForDB(frmTarget.txtReorderQty.Text, True) & " ,'" & _
                CleanUpSQLForMySQL(frmTarget.cboSuppCompName.Text, False) & "', " & _
                PrepSngNumStrForDB(frmTarget.txtCostPrice.Text, True) & ", " & _
                PrepSngNumStrForDB(frmTarget.txtRRP.Text, True) & ", " & _
                PrepSngNumStrForDB(frmTarget.txtSellingPrice.Text, True) & ", " & _
                PrepSngNumStrForDB(frmTarget.txtHourlyRate.Text, True) & ",'" & _
                CleanUpSQLForMySQL(frmTarget.picProdImage.Tag, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtProdLitPath.Text, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "', NOW(), NOW(),'" & _
                CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtProductCode.Text, False) & "','" & _
                CleanUpSQLForMySQL(frmTarget.txtBarcode.Text, False) & "')"
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        bRetVal = True
        frmTarget.LastSQLCommand = strSQL

Exit_Err:
        Return bRetVal
InsertNewProductData_Error:
        ' strSQL is passed so the failed statement is reported; it is still unset if the error
        ' came before the statement was built.
        Call SBSErrorHandling("modSBS.vb", "InsertNewProductData", Err.Number, Err.Source, Err.Description, strSQL, "")
        Return False
    End Function

    ''' <summary>
    ''' Saves the product form over the PRODUCT row named by txtProductID. It then clears any
    ''' pending low-stock event for that product once stock is above the reorder level.
    ''' </summary>
    Function UpdateProductData(ByRef frmTarget As frmProduct) As Boolean
        On Error GoTo UpdateProductData_Error
        Dim strSQL As String
        Dim bSuccess As Boolean

        ' Every column except PRODUCT_ID and CREATION_DATE is rewritten from the form, so a blank
        ' text box stores an empty string over the old value.
        strSQL = "UPDATE PRODUCT SET PRODUCT_NAME = '" & CleanUpSQLForMySQL(frmTarget.txtProductName.Text, False) & "', " & _
                "PRODUCT_DESC = '" & CleanUpSQLForMySQL(frmTarget.txtProdDesc.Text, False) & "', " & _
                "PRODUCT_TYPE = '" & CleanUpSQLForMySQL(frmTarget.cboProductType.Text, False) & "', " & _
                "PRODUCT_GROUP = '" & CleanUpSQLForMySQL(frmTarget.cboProductGroup.Text, False) & "', " & _
                "PRODUCT_CODE = '" & CleanUpSQLForMySQL(frmTarget.txtProductCode.Text, False) & "', " & _
                "QUANTITY = " & PrepSngNumStrForDB(frmTarget.txtQuantity.Text, True) & ", " & _
                "QUANTITY_UNIT = '" & CleanUpSQLForMySQL(frmTarget.cboQtyUnit.Text, False) & "', " & _
                "REORDER_QTY = " & PrepSngNumStrForDB(frmTarget.txtReorderQty.Text, True) & ", " & _
                "SUPPLIER_COMP = '" & CleanUpSQLForMySQL(frmTarget.cboSuppCompName.Text, False) & "', " & _
                "COST_PRICE = " & PrepSngNumStrForDB(frmTarget.txtCostPrice.Text, True) & ", " & _
                "RRP = " & PrepSngNumStrForDB(frmTarget.txtRRP.Text, True) & ", " & _
                "SELLING_PRICE = " & PrepSngNumStrForDB(frmTarget.txtSellingPrice.Text, True) & ", " & _
                "HOURLY_RATE = " & PrepSngNumStrForDB(frmTarget.txtHourlyRate.Text, True) & ", " & _
                "IMAGE_PATH = '" & CleanUpSQLForMySQL(frmTarget.picProdImage.Tag, False) & "', " & _
                "PROD_LIT_PATH = '" & CleanUpSQLForMySQL(frmTarget.txtProdLitPath.Text, False) & "', " & _
                "REMARKS = '" & CleanUpSQLForMySQL(frmTarget.txtRemarks.Text, False) & "', " & _
                "MODIFIED_TIME = NOW(), " & "MODIFIED_BY = '" & CleanUpSQLForMySQL(frmTarget.CurrentUserID, False) & "', " & _
                "BARCODE = '" & CleanUpSQLForMySQL(frmTarget.txtBarcode.Text, False) & "' "

        strSQL = strSQL & "WHERE PRODUCT_ID = '" & CleanUpSQLForMySQL(frmTarget.txtProductID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")

        ' Val reads the leading number in each text box and gives 0 when the text does not start
        ' with one. Example: quantity 12 with reorder 10 deletes the event; 10 with 10 keeps it,
        ' because the test is strictly greater.
        If Val(frmTarget.txtQuantity.Text) > Val(frmTarget.txtReorderQty.Text) Then
            ' Product above the re-stock level
            ' Delete pending alert
            strSQL = "DELETE FROM SYSTEM_EVENTS WHERE EVENT_ID = '" & SBS_EVENT_PRODUCT_LOW_STOCK & "' " & _
                    " AND KEY_RECORD_1 = '" & CleanUpSQLForMySQL(frmTarget.txtProductID.Text, False) & "' "
            bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        End If

        UpdateProductData = True
        ' Holds the event delete when it ran, and the product update otherwise.
        frmTarget.LastSQLCommand = strSQL
Exit_UpdateProductData:
        Exit Function
UpdateProductData_Error:

        Call SBSErrorHandling("modSBS.vb", "UpdateProductData", Err.Number, Err.Source, Err.Description, strSQL, "")
        Return False

    End Function

    ''' <summary>
    ''' Deletes the product's EXTRA_INFO rows keyed on PRODUCT_ID first, then the PRODUCT row.
    ''' Returns True once both statements have been sent, and False only when an error reaches the
    ''' handler.
    ''' </summary>
    Function DeleteProductData(ByRef frmTarget As frmProduct) As Boolean
        On Error GoTo DeleteProductData_Error
        Dim strSQL As String
        Dim bSuccess As Boolean

        strSQL = "DELETE FROM EXTRA_INFO WHERE KEY_FIELDNAME_1 = 'PRODUCT_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(frmTarget.txtProductID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        strSQL = "DELETE FROM PRODUCT WHERE PRODUCT_ID = '" & CleanUpSQLForMySQL(frmTarget.txtProductID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strSQL, frmTarget.DatabaseConnection, "")
        frmTarget.LastSQLCommand = strSQL

        DeleteProductData = True
Exit_DeleteProductData:
        Exit Function
DeleteProductData_Error:

        Call SBSErrorHandling("modSBS.vb", "DeleteProductData", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

End Module
