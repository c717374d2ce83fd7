Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

Module modDatabaseFunctions

    ''' <summary>
    ''' Text for a quoted SQL literal: \ becomes \\ and ' becomes ''. With blnNumeric the result
    ''' goes in unquoted, so it is always a plain number ("0" for blank or non-numeric text).
    ''' </summary>
    Public Function CleanUpSQLForMySQL(ByVal strText As String, Optional ByVal blnNumeric As Boolean = False) As String
        If strText Is Nothing Then strText = ""
        If blnNumeric Then
            Return Val(strText).ToString(Globalization.CultureInfo.InvariantCulture)
        End If
        Return Replace(Replace(strText, "\", "\\"), "'", "''")
    End Function

    Public Function DBNullToString(ByVal objValue As Object, Optional ByVal blnFlag As Boolean = False) As String
        On Error GoTo ErrorHandler
        DBNullToString = ""
        If Not (IsDBNull(objValue) Or objValue Is Nothing) Then DBNullToString = CStr(objValue)
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "DBNullToString", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Public Function DBNullToDate(ByVal objValue As Object, Optional ByVal dtDefault As Date = Nothing) As Date
        On Error GoTo ErrorHandler
        DBNullToDate = dtDefault
        If Not (IsDBNull(objValue) Or objValue Is Nothing) Then DBNullToDate = CDate(objValue)
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "DBNullToDate", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Public Function DBNullToSingle(ByVal objValue As Object, Optional ByVal sngDefault As Single = 0) As Single
        On Error GoTo ErrorHandler
        DBNullToSingle = sngDefault
        If Not (IsDBNull(objValue) Or objValue Is Nothing) Then DBNullToSingle = CSng(objValue)
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "DBNullToSingle", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Public Function DBNullToInteger(ByVal objValue As Object, Optional ByVal intDefault As Integer = 0) As Integer
        On Error GoTo ErrorHandler
        DBNullToInteger = intDefault
        If Not (IsDBNull(objValue) Or objValue Is Nothing) Then DBNullToInteger = CInt(objValue)
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "DBNullToInteger", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows. Errors are reported here with the SQL and give False;
    ''' nothing is raised to the caller.
    ''' </summary>
    Public Function ExecuteMySQLStatement(ByVal strSQL As String, ByVal cnDBConnection As MySqlConnection, _
                                          Optional ByVal strExtra As String = "") As Boolean
        On Error GoTo ErrorHandler
        Dim cmdSQL As New MySqlCommand(strSQL, cnDBConnection)

        cmdSQL.ExecuteNonQuery()
        ExecuteMySQLStatement = True
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "ExecuteMySQLStatement", Err.Number, Err.Source, Err.Description, strSQL, "")
        ExecuteMySQLStatement = False
    End Function

    ''' <summary>
    ''' Fills a new DataSet with the query's rows (at most intMaxRecords, 0 = all) and sets the row
    ''' count. The DataSet always has Tables(0), even on failure (count 0, result False).
    ''' </summary>
    Public Function RetrieveMySQLData(ByVal strSQL As String, ByVal cnDBConnection As MySqlConnection, _
                                      ByRef dsData As DataSet, ByRef intCount As Integer, _
                                      Optional ByVal intMaxRecords As Integer = 0, _
                                      Optional ByVal strTable As String = "") As Boolean
        dsData = New DataSet
        intCount = 0
        On Error GoTo ErrorHandler
        Dim daData As New MySqlDataAdapter(strSQL, cnDBConnection)

        If strTable = "" Then strTable = "Table"
        If intMaxRecords > 0 Then
            intCount = daData.Fill(dsData, 0, intMaxRecords, strTable)
        Else
            intCount = daData.Fill(dsData, strTable)
        End If
        If dsData.Tables.Count = 0 Then dsData.Tables.Add(strTable)
        RetrieveMySQLData = True
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "RetrieveMySQLData", Err.Number, Err.Source, Err.Description, strSQL, "")
        If dsData.Tables.Count = 0 Then dsData.Tables.Add()
        intCount = 0
        RetrieveMySQLData = False
    End Function

    ''' <summary>
    ''' SELECT * FROM strTable [WHERE strWhere] [ORDER BY strOrderBy]; the clauses come without their
    ''' keywords. Gives back the row count and the SQL used; the DataSet always has Tables(0).
    ''' </summary>
    Public Function LoadMySQLTableIntoDataSet(ByVal strTable As String, ByVal cnDBConnection As MySqlConnection, _
                                              Optional ByVal strWhere As String = "", _
                                              Optional ByVal strOrderBy As String = "", _
                                              Optional ByRef intCount As Integer = 0, _
                                              Optional ByRef strSQLUsed As String = "") As DataSet
        Dim dsData As DataSet = Nothing

        strSQLUsed = "SELECT * FROM " & strTable
        If Trim(strWhere) <> "" Then strSQLUsed = strSQLUsed & " WHERE " & strWhere
        If Trim(strOrderBy) <> "" Then strSQLUsed = strSQLUsed & " ORDER BY " & strOrderBy
        RetrieveMySQLData(strSQLUsed, cnDBConnection, dsData, intCount, 0, "")
        Return dsData
    End Function

    ''' <summary>
    ''' The named field of the query's first row, or "" when there is no row or the value is NULL.
    ''' </summary>
    Public Function GetSingleDBFieldValue(ByVal strSQL As String, ByVal strField As String, _
                                          ByVal cnDBConnection As MySqlConnection) As String
        On Error GoTo ErrorHandler
        Dim dsData As DataSet = Nothing
        Dim intCount As Integer

        GetSingleDBFieldValue = ""
        If RetrieveMySQLData(strSQL, cnDBConnection, dsData, intCount, 1, "") And intCount > 0 Then
            GetSingleDBFieldValue = DBNullToString(dsData.Tables(0).Rows(0).Item(strField))
        End If
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "GetSingleDBFieldValue", Err.Number, Err.Source, Err.Description, strSQL, "")
        GetSingleDBFieldValue = ""
    End Function

    ''' <summary>
    ''' Opens a new connection; strServer may already end in ";Port=n". cnDBConnection is always
    ''' assigned, also on failure, since callers read its State afterwards.
    ''' </summary>
    Public Function ConnectToMySQLDB(ByVal strServer As String, ByVal strUser As String, ByVal strPwd As String, _
                                     ByVal strDB As String, ByRef cnDBConnection As MySqlConnection, _
                                     ByVal intTimeout As Integer) As Boolean
        On Error GoTo ErrorHandler
        cnDBConnection = New MySqlConnection("Server=" & strServer & ";Database=" & strDB & ";Uid=" & strUser & _
                                             ";Pwd=" & strPwd & ";Connection Timeout=" & intTimeout)
        cnDBConnection.Open()
        ConnectToMySQLDB = True
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "ConnectToMySQLDB", Err.Number, Err.Source, Err.Description, "", "")
        If cnDBConnection Is Nothing Then cnDBConnection = New MySqlConnection()
        ConnectToMySQLDB = False
    End Function

    ''' <summary>
    ''' A number typed or formatted in the current culture as a bare SQL literal with "." as decimal
    ''' point. Currency symbols and thousands separators are dropped (all but digits, "-" and the
    ''' decimal separator); blank or unreadable text gives "0".
    ''' </summary>
    Public Function PrepSngNumStrForDB(ByVal strNum As String, Optional ByVal blnX As Boolean = True) As String
        Dim strDecimal As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim strClean As String = ""
        Dim decValue As Decimal

        For Each chrNum As Char In If(strNum, "")
            If Char.IsDigit(chrNum) Or chrNum = "-"c Or chrNum = strDecimal Then strClean = strClean & chrNum
        Next
        Decimal.TryParse(strClean, Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, decValue)
        Return decValue.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Hands out the next number of the counter strCounter, kept in PROGRAM_SETTINGS (row missing =
    ''' start at 1). The increment is one atomic statement; LAST_INSERT_ID(expr) carries the new value
    ''' back on this connection. Returns the number as text, or "ERR".
    ''' </summary>
    Public Function GetNewUniqeNumber(ByVal strCounter As String, ByVal cnDBConnection As MySqlConnection, _
                                      Optional ByVal intX As Integer = 0) As String
        On Error GoTo ErrorHandler
        Dim cmdSQL As New MySqlCommand("INSERT INTO PROGRAM_SETTINGS (SETTINGS_NAME, SETTINGS_VALUE) " & _
                                       "VALUES (@name, LAST_INSERT_ID(1)) ON DUPLICATE KEY UPDATE " & _
                                       "SETTINGS_VALUE = LAST_INSERT_ID(CAST(SETTINGS_VALUE AS UNSIGNED) + 1); " & _
                                       "SELECT LAST_INSERT_ID();", cnDBConnection)

        cmdSQL.Parameters.AddWithValue("@name", strCounter)
        GetNewUniqeNumber = CStr(cmdSQL.ExecuteScalar())
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "GetNewUniqeNumber", Err.Number, Err.Source, Err.Description, "", "")
        GetNewUniqeNumber = "ERR"
    End Function

    ''' <summary>
    ''' The index of the first row whose strField holds strValue, or intDefault when no row does.
    ''' </summary>
    Public Function FindRowNumber(ByVal dsDataSet As DataSet, ByVal strField As String, _
                                  ByVal strValue As String, ByVal intDefault As Integer) As Integer
        Dim intRow As Integer

        For intRow = 0 To dsDataSet.Tables(0).Rows.Count - 1
            If DBNullToString(dsDataSet.Tables(0).Rows(intRow).Item(strField)) = strValue Then Return intRow
        Next
        Return intDefault
    End Function

    ''' <summary>
    ''' Moves to the first, previous, next or last row (SBS_RECORD_NAV_*), clamped to the table.
    ''' </summary>
    Public Function NavigateRecord(ByVal strDirection As String, ByVal dsDataSet As DataSet, _
                                   ByRef dsDataRow As DataRow, ByRef intRowPointer As Integer) As Boolean
        On Error GoTo ErrorHandler
        Select Case strDirection
            Case SBS_RECORD_NAV_FIRST
                intRowPointer = 0
            Case SBS_RECORD_NAV_PREVIOUS
                intRowPointer = intRowPointer - 1
            Case SBS_RECORD_NAV_NEXT
                intRowPointer = intRowPointer + 1
            Case SBS_RECORD_NAV_LAST
                intRowPointer = dsDataSet.Tables(0).Rows.Count - 1
        End Select
        NavigateRecord = NavigateToRecordNumber(intRowPointer, dsDataSet, dsDataRow, intRowPointer)
        Exit Function
ErrorHandler:
        SBSErrorHandling("modDatabaseFunctions.vb", "NavigateRecord", Err.Number, Err.Source, Err.Description, "", "")
        NavigateRecord = False
    End Function

End Module
