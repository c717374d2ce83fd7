Partial Module modSBS

 '*****************************************************************************************
    'Name: InsertNewSystemEvents()
    'Arguments: strNewEventID        - New Event ID,
    '           strModuleID          - The module of the program that made the event.
    '           strKeyRecord_1  - A primary key of a record that the event occurred on.
    '           strKeyRecord_2  - Any optional key records.
    '           strKeyRecord_3  - same as above
    '           strDescription       - A description of the event
    '           strNextReminderDate  - The next reminder date of the event. By default a NULL value
    '           cnDBConnection       - The MySQL DB Connection
    'Returns: True on success/ False on failure
    'Processing: This subroutine will insert a system event into the SYSTEM_EVENTS table.
    'Called By: All Subs and Function
    'Calls: ExecuteMySQLStatement()
    'Date Created: 01/07/09
    'Date Last Modified: 08/30/10  Modified for SBS 3.0
    Public Function InsertNewSystemEvents(ByVal strNewEventID As String, ByVal strModuleID As String, ByVal strKeyRecord_1 As String, ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection, Optional ByVal strKeyRecord_2 As String = "", Optional ByVal strKeyRecord_3 As String = "", Optional ByVal strDescription As String = "", Optional ByVal strNextReminderDate As String = "NULL") As Boolean

        ' Any runtime error jumps to ErrorHandler, where it is logged and the function returns
        ' False.
        On Error GoTo ErrorHandler

        Dim strSQL As String
        ' An event counts as a duplicate when its event ID and all three key records match.
        ' Module, description and reminder are not compared.
        Dim strTempValue As String


        'Don't insert a duplicate of a task reminder
        strSQL = "SELECT * FROM SYSTEM_EVENTS WHERE EVENT_ID = '" & EscapeSQLText(strNewEventID) & "' AND KEY_RECORD_1 = '" & EscapeSQLText(strKeyRecord_1) & "' AND KEY_RECORD_2 = '" & _
            EscapeSQLText(strKeyRecord_2) & "' AND KEY_RECORD_3 = '" & EscapeSQLText(strKeyRecord_3) & "' "

        'Get the event ID, if it already exists this should be populated
        strTempValue = GetSingleDBFieldValue(strSQL, "EVENT_ID", cnDBConnection)

        'Add the event if it doesn't exist
        If strTempValue = "" Then
            ' The reminder value goes into the statement unquoted. The default "NULL" stores a SQL
            ' NULL, so any date passed must already be a SQL literal.
            strSQL = "INSERT INTO SYSTEM_EVENTS (EVENT_ID, MODULE_ID, KEY_RECORD_1, KEY_RECORD_2, KEY_RECORD_3, DESCRIPTION, DATE_TIME, NEXT_REMINDER) " & _
                " VALUES ('" & EscapeSQLText(strNewEventID) & "','" & EscapeSQLText(strModuleID) & "','" & EscapeSQLText(strKeyRecord_1) & "','" & EscapeSQLText(strKeyRecord_2) & "','" & EscapeSQLText(strKeyRecord_3) & "','" & EscapeSQLText(strDescription) & "', NOW(), " & strNextReminderDate & ") "

            ' The result of the insert is the function's result.
            Return ExecuteMySQLStatement(strSQL, cnDBConnection, "")
        End If

        ' This is reached only when a matching event already exists. The Boolean result is then
        ' its default False, the same value a failure gives.
        Exit Function

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "InsertNewEvents", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    ''' <summary>
    ''' A Nothing key becomes an empty string before escaping. An omitted key and an empty key
    ''' therefore match the same rows and store the same value.
    ''' </summary>
    Private Function EscapeSQLText(ByVal strValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(strValue, ""))
    End Function

    '************************************************************************************************
    'Name: isLicenseValid()
    'Arguments: cnDBConnection - The MySQL DB Connection
    'Returns: Boolean
    'Processing: Used to regularly validate the SBS license file. SBS can be run until this function
    '            returns false, at which point we must shutdown and exit.
    'Called By: Main form (SBS.vb)
    'Calls: None
    'Date Created: 07/27/2010
    'Date Last Modified: 09/22/2010, 02/07/2011
    Public Function isLicenseValid(ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection) As Boolean
        ' Errors are logged and reported as False, the same as a missing settings record.
        On Error GoTo ErrorHandler
        '************************************************************************************************************************
        '* This is a demo ONLY checking to ensure that PROGRAM_SETTINGS is not empty, if it is the root user SHOULD have access*
        '* to re-populate it using a license key or some other method for adding program settings.                              *
        '************************************************************************************************************************
        Dim strSQL As String
        Dim dsTemp As DataSet
        Dim intRecords As Integer
        Dim bReturn As Boolean

        strSQL = "SELECT * FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME = 'SERVER_STATE'"
        bReturn = RetrieveMySQLData(strSQL, cnDBConnection, dsTemp, intRecords, 0, "")

        'Error check
        If intRecords <= 1 Then
            Return False
        Else
            Return True
        End If

' Both branches above return, so this is reached only through an error.
ErrorHandler:
        SBSErrorHandling("modSBS.vb", "isLicenseValid", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    '************************************************************************************************
    'Name: GenerateSBSLicense()
    'Arguments: cnDBConnection - The MySQL DB Connection
    'Returns: None
    'Called By: SBS
    'Calls: None
    'Date Created: 09/24/2010
    'Date Last Modified: 15/30/2010, 02/07/2011
    Public Sub GenerateSBSLicense(ByVal cnDBConnection As MySql.Data.MySqlClient.MySqlConnection)
        On Error GoTo ErrorHandler

        Exit Sub

ErrorHandler:
        SBSErrorHandling("modSBS.vb", "GenerateSBSLicense", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Module
