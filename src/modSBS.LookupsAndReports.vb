' Provides shared database and file helpers for invoices, ID numbers, program settings, lookup
' lists, user-defined reports, image folders and search filters. Most functions build a MySQL
' statement from form or argument values, pass each value through CleanUpSQLForMySQL, and run it
' with RetrieveMySQLData or ExecuteMySQLStatement on the caller's connection. Settings come from
' two places: the PROGRAM_SETTINGS table, through GetSingleProgramSetting and
' SaveSingleProgramSetting, and the XML settings file beside the executable, through
' ReadSettingsInXML. Errors are routed to SBSErrorHandling, and the function then returns a
' failure value: False, the unformatted input, or text starting with "ERR:".
Option Strict Off
Option Explicit On 

Imports MySql.Data.MySqlClient
Imports System.IO

Partial Module modSBS

    '-------------------------------------------------------------------------------------------------------------------
    '#### Generic Function and Sub can be used by all modules in this system
    '-------------------------------------------------------------------------------------------------------------------
    Public Const SBS_ID_DIGITS_LIMIT As String = "6"
    ''' <summary>
    ''' The second part of the designers' "COLUMN,TYPE" Tags, compared in BuildEasySearchWhereSQL.
    ''' </summary>
    Public Const SBS_EASY_SEARCH_STRING_FIELD As String = "STRING"
    ''' <summary>
    ''' Type name matched against the second Tag part in BuildEasySearchWhereSQL; such a field is
    ''' compared by calendar day only.
    ''' </summary>
    Public Const SBS_EASY_SEARCH_DATE_FIELD As String = "DATE"
    ''' <summary>
    ''' Type name for a field whose search text is reduced to a number with Val and compared with
    ''' "=".
    ''' </summary>
    Public Const SBS_EASY_SEARCH_NUMERIC_FIELD As String = "NUMERIC"
    ''' <summary>
    ''' Appended directly to the document root path, so the root is expected to have no trailing
    ''' backslash.
    ''' </summary>
    Public Const SBS_FOLDER_PRODUCT_IMG As String = "\ProductImages"
    
    '-------------------------------------------------------------------------------------------------------------------
    ' Create a new version of invoice by: 1. marking the current version status as OBSOLETE 2. adding a new row in both 
    ' invoice header and detail files
    '
    '-------------------------------------------------------------------------------------------------------------------
    Public Function CreateNewInvoiceVersion(ByVal frmTarget As frmInvoice) As Boolean
        ' Each statement below is sent on its own, so a failure in a later step returns False
        ' while earlier changes stay in the database.
        On Error GoTo ErrorHandler

        Dim rsInvoice As DataRow
        Dim rswData As DataSet
        Dim lngRecordCount As Integer
        Dim strSelectSQL As String
        Dim strUpdateSQL As String
        Dim strVersion As String
        Dim intNewVersion As Integer
        Dim strInsertSQL As String
        Dim bSuccess As Boolean

        '1. Get next new version number
        strSelectSQL = "SELECT MAX(INVOICE_VERSION) AS VERSION FROM INVOICE " & _
                       " WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text, False) & "'"
        ' The new version is MAX + 1 over every version of this invoice ID, not the version shown
        ' on the form; for example, with versions 1 to 3 stored, intNewVersion is 4.
        bSuccess = RetrieveMySQLData(strSelectSQL, frmTarget.DatabaseConnection, rswData, lngRecordCount, 0, "")
        If lngRecordCount > 0 Then
            rsInvoice = rswData.Tables(0).Rows(0)
            strVersion = DBNullToString((rsInvoice.Item("VERSION")), False)
            intNewVersion = CInt(strVersion) + 1
        Else
            ' Leaving here returns the default False without touching any row.
            Exit Function
        End If

        '2. mark the current version status as OBSOLETE
        strUpdateSQL = "UPDATE INVOICE SET INVOICE_STATUS = '" & SBS_INVOICE_STATUS_OBSOLETE & "' " & _
                        "WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text, False) & "' "
        ' This marks every stored version of the invoice ID as obsolete, not only one row. It must
        ' run before the inserts below, or it would also overwrite the CURRENT status the new row
        ' receives.
        bSuccess = ExecuteMySQLStatement(strUpdateSQL, frmTarget.DatabaseConnection, "")
        If Not bSuccess Then Return False

        '3. add a new row in both invoice header and detail files
        strInsertSQL = "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_STATUS, INVOICE_DATE, " & _
                               "CUSTOMER_NAME, ABN_ACN_NUMBER, CUSTOMER_ADDRESS, CONTACT_DETAILS, " & _
                               "REPORT_TEMPLATE, CUST_TYPE, REMARKS, CREATION_DATE, MODIFIED_TIME, MODIFIED_BY) " & _
                       "SELECT INVOICE_ID, " & intNewVersion & ", '" & SBS_INVOICE_STATUS_CURRENT & "', " & _
                               "INVOICE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, " & _
                               "CUSTOMER_ADDRESS, CONTACT_DETAILS, REPORT_TEMPLATE, " & _
                               "CUST_TYPE, REMARKS, NOW(), NOW(), " & _
                               "MODIFIED_BY " & _
                       "FROM INVOICE WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text, False) & "' " & _
                       "AND INVOICE_VERSION = " & Val(frmTarget.txtInvoiceVersion.Text)
        ' Copies the header of the version in txtInvoiceVersion; for example, form version 2 with
        ' maximum 3 produces version 4 as a copy of version 2. Creation and modified times are
        ' reset to NOW(), while MODIFIED_BY is carried over from the source row.
        bSuccess = ExecuteMySQLStatement(strInsertSQL, frmTarget.DatabaseConnection, "")
        If Not bSuccess Then Return False

        ' Detail lines are copied with their original line numbers under the new version, so the
        ' new header and its lines share the same INVOICE_ID and version pair.
        strInsertSQL = "INSERT INTO INVOICE_DETAILS (INVOICE_ID, INVOICE_VERSION, INVOICE_LINE_NO, " & _
                               "PRODUCT_ID, PRODUCT_CODE, INVOICE_ITEM_DESC, " & _
                               "QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST) " & _
                       "SELECT INVOICE_ID, " & intNewVersion & ", INVOICE_LINE_NO, " & _
                               "PRODUCT_ID, PRODUCT_CODE, INVOICE_ITEM_DESC, " & _
                               "QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST " & _
                       "FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & CleanUpSQLForMySQL(frmTarget.txtInvoiceID.Text, False) & "' " & _
                       "AND INVOICE_VERSION = " & Val(frmTarget.txtInvoiceVersion.Text)
        bSuccess = ExecuteMySQLStatement(strInsertSQL, frmTarget.DatabaseConnection, "")
        If Not bSuccess Then Return False

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "CreateNewInvoiceVersion", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function
    
    '-------------------------------------------------------------------------------------------------------------------
    ' This FormatIDNumber function will arrange the number into the format as defined by the program settings, it will
    ' read the following settings from the table:
    '      (XXX)_FORMAT stores the ID format of the module (in the [NUMBER] kind of nomination label)
    '      (XXX)_PREFIX: the prefix string of the ID number
    '      (XXX)_SUFFIX: the suffix string of the ID number
    '-------------------------------------------------------------------------------------------------------------------
    Public Function FormatIDNumber(ByVal strNewNumber As String, ByVal strKeyString As String, _
                                   ByVal cnDBConnection As MySqlConnection) As String
        ' If any step fails, for example CInt on a non-numeric strNewNumber, the handler returns
        ' strNewNumber unchanged.
        On Error GoTo ErrorHandler
        Dim strOutNumber As String
        Dim strFormat As String
        Dim strPrefix As String
        Dim strSuffix As String
        Dim strDDMMYY As String
        Dim strDDMMYYYY As String
        Dim bIdNoPadding As Boolean
        Dim intNoOfDigits As Integer
        Dim strNoDigits As String
        Dim strPadding As String

        ' The three settings are keyed by the caller's prefix; for example, strKeyString "INVOICE"
        ' reads INVOICE_FORMAT, INVOICE_PREFIX and INVOICE_SUFFIX.
        strFormat = Trim$(GetSingleProgramSetting(strKeyString & "_FORMAT", cnDBConnection))
        strPrefix = Trim$(GetSingleProgramSetting(strKeyString & "_PREFIX", cnDBConnection))
        strSuffix = Trim$(GetSingleProgramSetting(strKeyString & "_SUFFIX", cnDBConnection))

        strDDMMYY = Format(Date.Now, "ddMMyy")
        strDDMMYYYY = Format(Date.Now, "ddMMyyyy")

        ' Zero padding is off unless the XML file says otherwise, because the default passed in is
        ' "False".
        bIdNoPadding = CBool(ReadSettingsInXML("UniqueNoSetting", "ZeroPadding", _
                                                Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))

        strNoDigits = ReadSettingsInXML("UniqueNoSetting", "MaxNoOfDigits", _
                                                Application.StartupPath & "\" & SBS_INI_XML_FILENAME, SBS_ID_DIGITS_LIMIT, False)

        ' Val turns non-numeric text into 0, which switches padding off through the check below.
        intNoOfDigits = CInt(Val(strNoDigits))

        ' With no stored format, the result is just the number, after any padding.
        If Trim$(strFormat) = "" Then
            strFormat = "[NUMBER]"
        End If

        ' Tokens are replaced in turn, and any token not listed here is left in the output as
        ' literal text. For example, format "[PREFIX]-[NUMBER]" with prefix "INV" and number "42",
        ' without padding, gives "INV-42".
        strOutNumber = strFormat
        strOutNumber = Replace(strOutNumber, "[PREFIX]", strPrefix)
        strOutNumber = Replace(strOutNumber, "[DDMMYY]", strDDMMYY)
        strOutNumber = Replace(strOutNumber, "[DDMMYYYY]", strDDMMYYYY)
        strOutNumber = Replace(strOutNumber, "[SUFFIX]", strSuffix)

        ' Padding applies only when it is enabled and the digit count is 2 or more. The number
        ' then goes through CInt and a Format$ mask built by CharacterPadding from the digit
        ' count.
        If intNoOfDigits > 1 And bIdNoPadding = True Then
            strPadding = Format$(CInt(strNewNumber), CharacterPadding("0"c, intNoOfDigits))
            strOutNumber = Replace(strOutNumber, "[NUMBER]", strPadding)
        Else
            strOutNumber = Replace(strOutNumber, "[NUMBER]", strNewNumber)
        End If

        Return strOutNumber

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "FormatIDNumber", Err.Number, Err.Source, Err.Description, "", "")
        Return strNewNumber
    End Function
    
    '---------------------------------------------------------------------------------------------------
    ' This function will create a new record or update the exist record if already exists
    '---------------------------------------------------------------------------------------------------
    Public Function SaveSingleProgramSetting(ByVal strSettingName As String, ByVal strSettingValue As String, _
                                        ByVal cnDBConnection As MySqlConnection) As Boolean
        ' Acts as an upsert: it looks up the setting name, then inserts or updates depending on
        ' whether a row was found.
        On Error GoTo ErrorHandler

        Dim rsSettings As DataSet
        Dim lngRecordCount As Integer
        Dim strSQLStatement As String
        Dim rsCurrentRow As DataRow
        Dim bSuccess As Boolean

        strSQLStatement = "SELECT SETTINGS_VALUE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME = '" & _
                            CleanUpSQLForMySQL(strSettingName, False) & "' "
        bSuccess = RetrieveMySQLData(strSQLStatement, cnDBConnection, rsSettings, lngRecordCount, 0, "")

        ' A count below one leads to an INSERT. If the name already exists on several rows, the
        ' UPDATE below changes all of them.
        If lngRecordCount < 1 Then
            strSQLStatement = "INSERT INTO PROGRAM_SETTINGS (SETTINGS_NAME, SETTINGS_VALUE) " & _
                                      " VALUES ('" & CleanUpSQLForMySQL(strSettingName, False) & _
                                             "','" & CleanUpSQLForMySQL(strSettingValue, False) & "')"
        Else
            strSQLStatement = "UPDATE PROGRAM_SETTINGS SET SETTINGS_VALUE = '" & CleanUpSQLForMySQL(strSettingValue, False) & "' " & _
                               "WHERE SETTINGS_NAME = '" & CleanUpSQLForMySQL(strSettingName, False) & "' "
        End If
        ' The result is exactly the success flag of the INSERT or UPDATE.
        Return ExecuteMySQLStatement(strSQLStatement, cnDBConnection, "")

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "SaveSingleProgramSetting", Err.Number, Err.Source, Err.Description, "", "")
        rsSettings = Nothing
        rsCurrentRow = Nothing
        Return False
    End Function
    
    '-------------------------------------------------------------------------------------------------------------------
    ' This ExecuteThirdPartyApp function will get the target app path from the XML settings file (section ExternalApps,
    ' key <app name>_PATH), check for the existence of that path and if found, execute it.
    '-------------------------------------------------------------------------------------------------------------------
    Public Sub ExecuteThirdPartyApp(ByVal strAppName As String)
        Dim strAppPath As String

        On Error GoTo ErrorHandler

        ' The default is a single space, so a missing key trims to empty and the app is not
        ' started.
        strAppPath = ReadSettingsInXML("ExternalApps", strAppName & "_PATH", _
                                        Application.StartupPath & "\" & SBS_INI_XML_FILENAME, " ", False)

        If Trim$(strAppPath) = "" Then
            Exit Sub
        End If

        ' Dir$ returns empty text when the path does not exist, and the sub then returns without
        ' any message.
        If Trim$(Dir$(strAppPath)) = "" Then
            Exit Sub
        End If

        ' The path is handed to Process.Start as is, so it may name an executable or any file with
        ' a registered handler.
        System.Diagnostics.Process.Start(strAppPath)

        Exit Sub
ErrorHandler:
        SBSErrorHandling("modSBS.vb", "ExecuteThirdPartyApp", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    
    '-------------------------------------------------------------------------------------------------------------------
    ' This IsExistLookUpValue function checks whether a record ever presents in table LOOKUP_VALUES
    '     MODULE_NAME: <MODULE_NAME>
    '     LOOKUP_NAME: <COMBO_NAME>;  This should be match with the control name of the combobox
    '     LOOKUP_VALUE: Lookup value
    '-------------------------------------------------------------------------------------------------------------------
    Public Function IsExistLookUpValue(ByVal strModuleName As String, ByVal strLookUpName As String, _
                                    ByVal strLookUpValue As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        ' Returns True when at least one row matches all three values, and False when none match
        ' or an error occurs.
        On Error GoTo ErrorHandler

        Dim rsSettings As DataSet
        Dim lngRecordCount As Integer
        Dim strSQLStatement As String
        Dim bSuccess As Boolean

        strSQLStatement = "SELECT * FROM LOOKUP_VALUES " & _
                            "WHERE MODULE_NAME = '" & CleanUpSQLForMySQL(strModuleName, False) & _
                            "' AND LOOKUP_NAME = '" & CleanUpSQLForMySQL(strLookUpName, False) & "' " & _
                            "AND LOOKUP_VALUE = '" & CleanUpSQLForMySQL(strLookUpValue, False) & "' "
        bSuccess = RetrieveMySQLData(strSQLStatement, cnDBConnection, rsSettings, lngRecordCount, 0, "")

        If lngRecordCount < 1 Then
            Return False
        Else
            Return True
        End If

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "IsExistLookUpValue", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function
    
    '-------------------------------------------------------------------------------------------------------------------
    ' This SaveSingleLookupValue function will store the lookup value into the LOOKUP_VALUES table
    '     MODULE_NAME: <MODULE_NAME>
    '     LOOKUP_NAME: <COMBO_NAME>;  This should be match with the control name of the combobox
    '     LOOKUP_VALUE: Lookup value
    '-------------------------------------------------------------------------------------------------------------------
    Public Function SaveSingleLookupValue(ByVal strModuleName As String, ByVal strLookUpName As String, _
                                    ByVal strLookUpValue As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        ' Insert-if-absent: a matching row makes the function return False without writing
        ' anything. False therefore means either that the value already existed or that a failure
        ' occurred.
        On Error GoTo ErrorHandler

        Dim rsSettings As DataSet
        Dim lngRecordCount As Integer
        Dim strSQLStatement As String
        Dim bSuccess As Boolean

        strSQLStatement = "SELECT * FROM LOOKUP_VALUES " & _
                            "WHERE MODULE_NAME = '" & CleanUpSQLForMySQL(strModuleName, False) & _
                            "' AND LOOKUP_NAME = '" & CleanUpSQLForMySQL(strLookUpName, False) & "' " & _
                            "AND LOOKUP_VALUE = '" & CleanUpSQLForMySQL(strLookUpValue, False) & "' "
        ' The same three-column match as IsExistLookUpValue decides whether the insert runs.
        bSuccess = RetrieveMySQLData(strSQLStatement, cnDBConnection, rsSettings, lngRecordCount, 0, "")

        If lngRecordCount < 1 Then
            strSQLStatement = "INSERT INTO LOOKUP_VALUES (MODULE_NAME, LOOKUP_NAME, LOOKUP_VALUE) " & _
                                      " VALUES ('" & CleanUpSQLForMySQL(strModuleName, False) & "','" & _
                                      CleanUpSQLForMySQL(strLookUpName, False) & "','" & _
                                      CleanUpSQLForMySQL(strLookUpValue, False) & "')"
            ' Callers rely on LOOKUP_NAME equalling the combo box's control name, because
            ' PopulateComboBoxWithLookup reads the list back by that name.
            Return ExecuteMySQLStatement(strSQLStatement, cnDBConnection, "")
        Else
            Return False
        End If

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "SaveSingleLookupValue", Err.Number, Err.Source, Err.Description, "", "")
        rsSettings = Nothing
        Return False
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    ' PopulateComboBoxWithLookup function will populate the lookup values for a given combo box.
    '-------------------------------------------------------------------------------------------------------------------
    Public Function PopulateComboBoxWithLookup(ByVal strModuleName As String, ByRef cboTarget As ComboBox, _
                                               ByVal CnDBConnection As MySqlConnection) As Boolean
        ' The list is read from LOOKUP_VALUES for the module, using the combo box's own Name as
        ' LOOKUP_NAME.
        On Error GoTo ErrorHandler
        Dim rsData As DataSet
        Dim rsCurrentRow As DataRow
        Dim lngRecordCount As Integer
        Dim strQuerySQL As String
        Dim bSuccess As Boolean
        Dim i As Integer

        ' Clearing first means an empty result leaves an empty list while still returning True.
        cboTarget.Items.Clear()

        strQuerySQL = "SELECT LOOKUP_VALUE FROM LOOKUP_VALUES " & _
                      "WHERE MODULE_NAME = '" & CleanUpSQLForMySQL(strModuleName, False) & _
                      "' AND LOOKUP_NAME = '" & cboTarget.Name & "' "
        bSuccess = RetrieveMySQLData(strQuerySQL, CnDBConnection, rsData, lngRecordCount, 0, "")

        If lngRecordCount < 1 Then
            Return True
        End If

        For i = 0 To rsData.Tables(0).Rows.Count - 1
            rsCurrentRow = rsData.Tables(0).Rows(i)
            ' Blank or NULL values are skipped, and kept values are trimmed before they are added.
            If Trim$(DBNullToString(rsCurrentRow.Item("LOOKUP_VALUE"), False)) <> "" Then
                cboTarget.Items.Add(Trim(DBNullToString(rsCurrentRow.Item("LOOKUP_VALUE"), False)))
            End If
        Next
        ' Setting Sorted after filling orders the items alphabetically, whatever order the
        ' database returned.
        cboTarget.Sorted = True

        Return True
ErrorHandler:
        SBSErrorHandling("modSBS.vb", "PopulateComboBoxWithLookup", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function


    '-------------------------------------------------------------------------------------------------------------------
    ' The following section will handle the reports which have been defined by the users, this would support the flexibility
    ' to users on using the defined reports, stored in table REPORT
    '-------------------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------
    ' This function will create a new record into table report
    '---------------------------------------------------------------------------------------------------
    Public Function InsertReportData(ByRef dlgTarget As dlgReportManager) As Boolean

        ' Writes one REPORT row from the dialog's fields, stamped with NOW() and the dialog's
        ' current user.
        On Error GoTo ErrorHandler
        Dim bResult As Boolean
        Dim bSuccess As Boolean
        Dim strSQLCommand As String

        strSQLCommand = "INSERT INTO REPORT (REPORT_ID, REPORT_DESC, LINK_MODULE_NAME, REPORT_PATH, MODIFIED_TIME, MODIFIED_BY) " & _
                                 " VALUES ('" & CleanUpSQLForMySQL(dlgTarget.txtReportID.Text, False) & "','" & _
                                                CleanUpSQLForMySQL(dlgTarget.txtReportDesc.Text, False) & "','" & _
                                                CleanUpSQLForMySQL(dlgTarget.cboModule.Text, False) & "','" & _
                                                CleanUpSQLForMySQL(dlgTarget.txtReportPath.Text, False) & "', " & _
                                                "NOW(), '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "') "
        bSuccess = ExecuteMySQLStatement(strSQLCommand, dlgTarget.DatabaseConnection, "")

        bResult = bSuccess
        ' The statement text is stored on the dialog whether or not it succeeded, so the caller
        ' can inspect what was sent.
        dlgTarget.LastSQLCommand = strSQLCommand
        Return bResult

ErrorHandler:
        ' The SQL text is passed to the error handler so it appears in the error record.
        SBSErrorHandling("modSBS.vb", "InsertReportData", Err.Number, Err.Source, Err.Description, strSQLCommand, "")
        Return False
    End Function

    '---------------------------------------------------------------------------------------------------
    ' This function will update the existing record in table report
    '---------------------------------------------------------------------------------------------------
    Public Function UpdateReportData(ByRef dlgTarget As dlgReportManager) As Boolean
        ' REPORT_ID is used only as the key in the WHERE clause; this statement never changes the
        ' ID itself.
        On Error GoTo ErrorHandler
        Dim bSuccess As Boolean
        Dim strUpdateSQL As String
        Dim bResult As Boolean

        strUpdateSQL = "UPDATE REPORT SET REPORT_DESC = '" & CleanUpSQLForMySQL(dlgTarget.txtReportDesc.Text, False) & "', " & _
                        "LINK_MODULE_NAME = '" & CleanUpSQLForMySQL(dlgTarget.cboModule.Text, False) & "', " & _
                        "REPORT_PATH = '" & CleanUpSQLForMySQL(dlgTarget.txtReportPath.Text, False) & "', " & _
                        "MODIFIED_TIME = NOW(), MODIFIED_BY = '" & CleanUpSQLForMySQL(dlgTarget.CurrentUserID, False) & "' "
        ' The key is appended separately, after the SET list that ends with a trailing space.
        strUpdateSQL = strUpdateSQL & "WHERE REPORT_ID = '" & CleanUpSQLForMySQL(dlgTarget.txtReportID.Text, False) & "' "
        bSuccess = ExecuteMySQLStatement(strUpdateSQL, dlgTarget.DatabaseConnection, "")
        bResult = bSuccess
        dlgTarget.LastSQLCommand = strUpdateSQL
        Return bResult

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "UpdateReportData", Err.Number, Err.Source, Err.Description, strUpdateSQL, "")
        Return False

    End Function

    ''' <summary>
    ''' Deletes every REPORT row with the given ID and returns the success flag of the statement.
    ''' </summary>
    Public Function DeleteReportData(ByVal strReportID As String, ByVal cnDBConnection As MySqlConnection) As Boolean
        On Error GoTo ErrorHandler
        Dim bSuccess As Boolean
        Dim strDeleteSQL As String

        strDeleteSQL = "DELETE FROM REPORT WHERE REPORT_ID = '" & _
                            CleanUpSQLForMySQL(strReportID, False) & "' "
        bSuccess = ExecuteMySQLStatement(strDeleteSQL, cnDBConnection, "")
        Return bSuccess
ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteReportData", Err.Number, Err.Source, Err.Description, strDeleteSQL, "")
        Return False
    End Function

    '-------------------------------------------------------------------------------------------------------------------
    ' PopulateReportComboBox function will populate the report ID for a given combo box.
    '-------------------------------------------------------------------------------------------------------------------
    Public Sub PopulateReportComboBox(ByVal strModuleName As String, ByVal cboTarget As ComboBox, _
                                      ByVal cnDBConnection As MySqlConnection)
        ' Fills the combo box with the IDs of reports linked to the given module name.
        On Error GoTo ErrorHandler
        Dim rsData As DataSet
        Dim rsCurrentRow As DataRow
        Dim lngRecordCount As Integer
        Dim strQuerySQL As String
        Dim bSuccess As Boolean
        Dim i As Integer

        strQuerySQL = "SELECT * FROM REPORT " & _
                      "WHERE LINK_MODULE_NAME = '" & CleanUpSQLForMySQL(strModuleName, False) & "' "
        bSuccess = RetrieveMySQLData(strQuerySQL, cnDBConnection, rsData, lngRecordCount, 0, "")

        ' Returning before Clear means that, when no report is linked, the box keeps whatever
        ' items it already had.
        If lngRecordCount <= 0 Then
            Exit Sub
        End If

        cboTarget.Items.Clear()

        For i = 0 To rsData.Tables(0).Rows.Count - 1
            rsCurrentRow = rsData.Tables(0).Rows(i)
            ' Items are added in the order the query returns them, and the combo box is not sorted
            ' here.
            cboTarget.Items.Add((Trim(DBNullToString(rsCurrentRow.Item("REPORT_ID"), False))))
        Next

        Exit Sub
ErrorHandler:
        SBSErrorHandling("modSBS.vb", "PopulateReportComboBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub


    ''' <summary>
    ''' Returns three kinds of value: the trimmed REPORT_PATH of the first matching row, empty text
    ''' when no row matches, or "ERR:" on an error.
    ''' </summary>
    Public Function GetReportTemplatePath(ByVal strReportID As String, ByVal cnDBConnection As MySqlConnection) As String
        On Error GoTo ErrorHandler
        Dim rsData As DataSet
        Dim rsCurrentRow As DataRow
        Dim lngRecordCount As Integer
        Dim strQuerySQL As String
        Dim bSuccess As Boolean

        strQuerySQL = "SELECT * FROM REPORT " & _
                      "WHERE REPORT_ID = '" & CleanUpSQLForMySQL(strReportID, False) & "' "
        bSuccess = RetrieveMySQLData(strQuerySQL, cnDBConnection, rsData, lngRecordCount, 0, "")

        If lngRecordCount > 0 Then
            rsCurrentRow = rsData.Tables(0).Rows(0)
            ' Only the first row is read if several rows share the ID.
            Return Trim(DBNullToString(rsCurrentRow.Item("REPORT_PATH"), False))
        Else
            Return ""
        End If

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "GetReportTemplatePath", Err.Number, Err.Source, Err.Description, "", "")
        Return "ERR:"
    End Function

    ''' <summary>
    ''' Removes the folder holding one contact's name card images, located at the document root,
    ''' then SBS_FOLDER_NAME_CARD_IMG, then company ID, then contact ID.
    ''' </summary>
    Public Function DeleteNameCardImage(ByVal strCompanyID As String, ByVal strContactID As String) As Boolean
        On Error GoTo ErrorHandler
        Dim strFolderPath As String
        Dim strDeleteInfo As String
        Dim strRootDocPath As String
        Dim bSuccess As Boolean

        '-- retrieve for the doc root path and name card folder name
        strRootDocPath = ReadSettingsInXML("Settings", "Document Root Path", _
                                           Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)
        ' An empty root or the literal text "<NULL>" counts as not configured. The user is told,
        ' and the function returns the default False.
        If Trim$(strRootDocPath) = "" Or Trim$(strRootDocPath) = "<NULL>" Then
            MsgBox("The root document folder has not been setup properly, " & _
                    "cannot proceed with deletion", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Function
        End If

        strFolderPath = strRootDocPath & SBS_FOLDER_NAME_CARD_IMG & "\" & strCompanyID & "\" & strContactID
        ' A missing folder is not treated as an error, so the function still returns True.
        If Directory.Exists(strFolderPath) Then
            Directory.Delete(strFolderPath, True) 'delete directory with ALL files and subdir on TRUE
        End If

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteNameCardImage", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    ''' <summary>
    ''' Removes the folder of one product's images; for example, root "D:\Docs" and product "P001"
    ''' give "D:\Docs\ProductImages\P001".
    ''' </summary>
    Public Function DeleteProductImage(ByVal strProductID As String) As Boolean
        On Error GoTo ErrorHandler
        Dim strFolderPath As String
        Dim strDeleteInfo As String
        Dim strRootDocPath As String
        Dim bSuccess As Boolean

        '-- retrieve for the doc root path and product image folder name
        strRootDocPath = ReadSettingsInXML("Settings", "Document Root Path", _
                                           Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)
        ' Same root check as DeleteNameCardImage: empty or "<NULL>" shows a message and returns
        ' False.
        If Trim$(strRootDocPath) = "" Or Trim$(strRootDocPath) = "<NULL>" Then
            MsgBox("The root document folder has not been setup properly, " & _
                    "cannot proceed with deletion", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Function
        End If

        strFolderPath = strRootDocPath & SBS_FOLDER_PRODUCT_IMG & "\" & strProductID
        ' The delete is recursive, so every file and subfolder under the product folder is removed
        ' along with it.
        If Directory.Exists(strFolderPath) Then
            Directory.Delete(strFolderPath, True) 'delete directory with ALL files and subdir on TRUE
        End If

        Return True

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "DeleteProductImage", Err.Number, Err.Source, Err.Description, "", "")
        Return False

    End Function

    '-------------------------------------------------------------------------------------------------------------------
    ' We will based on the field, control name of a control in a given form to build the easy search criteria.
    '-------------------------------------------------------------------------------------------------------------------
    Public Function BuildEasySearchWhereSQL(ByVal objTarget As System.Object) As String
        ' Returns clauses joined with AND but no WHERE keyword, and empty text when no control
        ' holds criteria. On an error it returns "ERR:" followed by the description.
        On Error GoTo ErrorHandler

        Dim ctlCurrent As Control
        Dim strCurrentField As String
        Dim strCurrentWhere As String
        Dim strOverallWhere As String
        Dim arrCurrentTag() As String
        Dim strFieldType As String
        Dim strSearchText As String

        ' objTarget is late-bound, so a form, GroupBox, TabControl or TabPage can be passed, as
        ' long as it has a Controls collection. Clauses follow the order of that collection.
        For Each ctlCurrent In objTarget.Controls
            If TypeOf ctlCurrent Is TextBox Or TypeOf ctlCurrent Is ComboBox Then
                ' Only controls with non-blank text add criteria; empty fields are ignored.
                If Trim(ctlCurrent.Text) <> "" Then 'value in criteria
                    ' The Tag must read "COLUMN,TYPE". A Tag with no comma gives one part, and the
                    ' control is skipped even if it holds text.
                    arrCurrentTag = Split(ctlCurrent.Tag, ",")
                    If arrCurrentTag.Length > 1 Then
                        ' The type part is compared exactly, with no trimming or case change, so
                        ' "string" or " STRING" falls through to the LIKE branch.
                        strFieldType = arrCurrentTag(1)
                        strSearchText = CleanUpSQLForMySQL(Trim$(ctlCurrent.Text), False)
                        If strFieldType = SBS_EASY_SEARCH_STRING_FIELD Then
                            ' Prefix match: "Ab" in a CUSTOMER_NAME,STRING box gives
                            ' "CUSTOMER_NAME LIKE 'Ab%'".
                            strCurrentWhere = arrCurrentTag(0) & " LIKE '" & strSearchText & "%'"
                        ElseIf strFieldType = SBS_EASY_SEARCH_NUMERIC_FIELD Then
                            ' Val keeps only the leading number, so "12abc" becomes 12 and text
                            ' with no leading digits becomes 0. Trim removes the leading space Str
                            ' adds for positive values.
                            strCurrentWhere = arrCurrentTag(0) & " = " & Trim(Str(Val(strSearchText)))
                        ElseIf strFieldType = SBS_EASY_SEARCH_DATE_FIELD Then
                            ' Text that CDate cannot parse raises an error, so the whole call
                            ' returns "ERR:" text.
                            strCurrentWhere = "DATE(" & arrCurrentTag(0) & ") = DATE('" & Format(CDate(strSearchText), SBS_DEF_MYSQL_DATE_FORMAT) & "')"
                        Else
                            strCurrentWhere = arrCurrentTag(0) & " LIKE '" & strSearchText & "%'"
                        End If

                        If strOverallWhere = "" Then
                            strOverallWhere = strCurrentWhere
                        Else
                            strOverallWhere = strOverallWhere & " AND " & strCurrentWhere
                        End If
                    End If
                End If

            ElseIf TypeOf ctlCurrent Is GroupBox Or _
                    TypeOf ctlCurrent Is TabControl Or _
                    TypeOf ctlCurrent Is TabPage Then
                ' Containers are searched recursively, and a TabControl reaches its TabPages
                ' through the TabPage branch on the next level.
                strCurrentWhere = BuildEasySearchWhereSQL(ctlCurrent)
                ' An error text from a nested container is passed straight up instead of being
                ' joined into the clause list.
                If Left(strCurrentWhere, 4) = "ERR:" Then Return strCurrentWhere
                If Trim(strCurrentWhere) <> "" Then
                    If strOverallWhere = "" Then
                        strOverallWhere = strCurrentWhere
                    Else
                        ' For example, a name box holding "Ab" and a QUANTITY,NUMERIC box holding
                        ' "5" inside a GroupBox give "CUSTOMER_NAME LIKE 'Ab%' AND QUANTITY = 5".
                        strOverallWhere = strOverallWhere & " AND " & strCurrentWhere
                    End If
                End If
            End If
        Next

        Return strOverallWhere

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "BuildEasySearchWhereSQL", Err.Number, Err.Source, Err.Description, "", "")
        ' Callers detect failure by checking for the "ERR:" prefix, the same check used on nested
        ' results above.
        Return "ERR:" & Err.Description
    End Function

End Module
