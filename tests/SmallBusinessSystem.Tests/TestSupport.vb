<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's own connection to the test database and empties the tables that a test
''' fills, so each test starts from the schema's empty tables.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Server and port come from the settings file, as frmMain reads them; the one beside the test
    ''' assembly, since the test host's StartupPath is the SDK's folder.
    ''' </summary>
    Public Function OpenConnection() As MySqlConnection
        Dim strFile As String = AppDomain.CurrentDomain.BaseDirectory & "\" & SBS_INI_XML_FILENAME
        Dim strServer As String = ReadSettingsInXML("DB Settings", "Server Name", strFile, SBS_MYSQL_DEF_SERVER, False) & _
            ";Port=" & ReadSettingsInXML("DB Settings", "Port Number", strFile, SBS_MYSQL_DEF_PORT, False)
        Dim cn As MySqlConnection = Nothing
        ConnectToMySQLDB(strServer, SBS_SYSTEM_USERNAME, SBS_DEFAULT_DB_PASSWORD, SBS_DEFAULT_DB_NAME, cn, 15)
        Return cn
    End Function

    ''' <summary>
    ''' The settings file under the test host's StartupPath, where the program reads and saves it,
    ''' first made the same as the one beside the test assembly, whatever an earlier run left there.
    ''' </summary>
    Public Function SettingsFile() As String
        Dim strFile As String = Application.StartupPath & "\" & SBS_INI_XML_FILENAME
        IO.File.Copy(AppDomain.CurrentDomain.BaseDirectory & "\" & SBS_INI_XML_FILENAME, strFile, True)
        Return strFile
    End Function

    Public Sub EmptyTables(ByVal cn As MySqlConnection, ByVal ParamArray strTables() As String)
        For Each strTable As String In strTables
            Call New MySqlCommand("DELETE FROM " & strTable, cn).ExecuteNonQuery()
        Next
    End Sub

    Public Function Scalar(ByVal cn As MySqlConnection, ByVal strSQL As String) As Object
        Return New MySqlCommand(strSQL, cn).ExecuteScalar()
    End Function

    Public Sub Exec(ByVal cn As MySqlConnection, ByVal strSQL As String)
        Call New MySqlCommand(strSQL, cn).ExecuteNonQuery()
    End Sub

    ''' <summary>Clicks a toolbar button as a user does: its ToolBar raises ButtonClick with it.</summary>
    Public Sub ClickToolbar(ByVal btn As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(btn.Parent, New Object() {New ToolBarButtonClickEventArgs(btn)})
    End Sub

End Module
