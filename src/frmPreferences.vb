' Preferences form that fills its controls from the XML settings file in the application startup
' folder and writes them back when Save is clicked. Colours, server, port, timeout, document root,
' search options and external application paths go through ReadSettingsInXML and
' SaveSettingsInXML. The per-module ID format, prefix and suffix are instead read and written in
' the database through the connection assigned to DatabaseConnection. That property must be set
' before the form loads, because the Load handler checks the connection's State. Each handler
' sends errors to SBSErrorHandling; only the save routine rethrows, so its caller can react.
Imports MySql.Data.MySqlClient

Public Class frmPreferences

    ''' <summary>
    ''' Connection supplied by the caller; the form reads its state and passes it to the setting
    ''' helpers but never opens or closes it.
    ''' </summary>
    Private cnDBConnection As MySqlConnection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Assign before showing the form: InitialiseForm reads State during Load, and a Nothing value
    ''' raises there, skipping the tab-disabling check.
    ''' </summary>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' SaveSettingToINIXML rethrows after logging, so a failed save lands at L0 here, skips the
        ' success message and is reported a second time.
        On Error GoTo L0
        SaveSettingToINIXML(Application.StartupPath & "\" & SBS_INI_XML_FILENAME)
        MsgBox("Settings saved.", MsgBoxStyle.Information, "Settings saved")
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Opens a separate throwaway connection with the typed server and port to prove they work; the
    ''' form's own DatabaseConnection is not affected.
    ''' </summary>
    Private Sub cmdTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestConnection.Click
        Dim cnSBSDB As MySqlConnection
        Dim strConnect As String

        On Error GoTo L0
        ' Clear connection info
        txtmySQLInfo.Text = ""

        ' 11 June 2005
        ' If port number is different from the default port, use the port number
        ' as specified
        If Val(txtPortNumber.Text) <> Val(SBS_MYSQL_DEF_PORT) Then
            ' Val compares numerically, so "03307" and "3307" count as equal; for example server
            ' "dbhost" with a non-default port 3307 gives "dbhost;Port=3307", while a default port
            ' leaves the server name alone.
            strConnect = Trim(txtmySQLServer.Text) & ";" & "Port=" & txtPortNumber.Text
        Else
            strConnect = Trim(txtmySQLServer.Text)
        End If
        ' End of 11 June 2005 modification

        If ConnectToMySQLDB(strConnect, _
                            SBS_SYSTEM_USERNAME, _
                            SBS_DEFAULT_DB_PASSWORD, _
                            SBS_DEFAULT_DB_NAME, _
                            cnSBSDB, _
                            15) Then

            ' Server version and timeout are read while the test connection is still open, before
            ' Close below.
            txtmySQLInfo.Text = "[Current Connection Timeout : " & _
                                cnSBSDB.ConnectionTimeout & " sec(s)]" & _
                                " [Server Version : " & cnSBSDB.ServerVersion & "] "
            ' The test connection is closed as soon as its details are shown, so nothing stays
            ' open after the test.
            cnSBSDB.Close()
        Else
            ' On failure the info box stays empty because it was cleared at the start.
            MsgBox("Cannot connect to server " & txtmySQLServer.Text, vbOKOnly + vbCritical, "Cannot connect to server")
            Exit Sub
        End If
        Exit Sub

L0:     SBSErrorHandling("frmPreferences.vb", "cmdTestConnection_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo L0
        ' Closing without Save discards every edit, since only cmdSave writes the settings file
        ' and the module settings.
        Me.Close()
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub panROBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles panROBox.DoubleClick
        On Error GoTo L0
        ' ShowDialog returns DialogResult.OK, which equals 1, only when the user confirms. The
        ' chooser is shared by all colour panels and keeps its last Color, so each dialog opens on
        ' the previously picked colour.
        If clrdColorChooser.ShowDialog = 1 Then
            panROBox.BackColor = clrdColorChooser.Color
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "panROBox_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lets the user pick a new document root and, if requested, rebuilds the application's
    ''' subfolders there and saves the path at once.
    ''' </summary>
    Private Sub cmdBrowseRootDocPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseRootDocPath.Click
        Dim strPrevPath As String
        Dim blnRes As Boolean
        Dim dlgAppMsg As dlgApplicationMsg

        On Error GoTo L0
        If MsgBox("Changing document root folder should be performed by authorised personnel only as it may " & vbCrLf & _
                    "seriously damage the data within the folder if it's not performed correctly. " & vbCrLf & _
                    "Do you wish to continue?", vbYesNo + vbCritical) = vbNo Then
            Exit Sub
        End If

        ' The old path is kept so a change can be detected and the box restored if rebuilding
        ' fails.
        strPrevPath = txtDocRootPath.Text
        fldDocRootBrowse.Description = "Please select the root folder for document storage "
        fldDocRootBrowse.SelectedPath = strPrevPath
        ' Cancelling the folder dialog leaves the text box unchanged.
        If fldDocRootBrowse.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtDocRootPath.Text = fldDocRootBrowse.SelectedPath

        ' If target folder is different from previous and folders are to be
        ' recreated, then we'll recreate the subfolder structure needed by the
        ' app and store the new path to make things easier :)
        If (strPrevPath <> txtDocRootPath.Text) And (chkRecreateStruct.Checked) Then
            ' Runs only when the path really changed and the recreate box is ticked. Otherwise a
            ' new path stays in the box and is stored only when Save is clicked.
            dlgAppMsg = New dlgApplicationMsg
            dlgAppMsg.lblAppMsg.Text = "Recreating subfolders needed by application at " & vbCrLf & _
                                       txtDocRootPath.Text
            ' Show is modeless, so the message stays visible while RecreateRootDocStructure runs
            ' and is closed right after.
            dlgAppMsg.Show()
            blnRes = RecreateRootDocStructure(txtDocRootPath.Text)
            dlgAppMsg.Close()
            If blnRes Then
                ' Written straight to the settings file, independently of the Save button, so the
                ' new root survives even if the form is cancelled.
                blnRes = SaveSettingsInXML("Settings", "Document Root Path", txtDocRootPath.Text, Application.StartupPath & "\" & SBS_INI_XML_FILENAME)
            Else
                ' A failed rebuild puts the previous path back, so a half-built folder is not
                ' recorded as the root.
                txtDocRootPath.Text = strPrevPath
            End If

        End If

        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdBrowseRootDocPath_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub frmPreferences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        InitialiseForm()

        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "frmPreferences_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub chkRecreateStruct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRecreateStruct.Click
        On Error GoTo L0
        ' And is not short-circuit, so the warning appears on every click, including unticking.
        ' Checked already holds the new state here, so only a No answer while ticking reverts it.
        If MsgBox("Recreating document root folder structure should be performed by authorised personnel only as it may " & vbCrLf & _
                  "permanently damage the data within the folder if it's not performed correctly. " & vbCrLf & _
                  "Do you wish to continue? ", vbYesNo + vbCritical) = vbNo And chkRecreateStruct.Checked Then

            chkRecreateStruct.Checked = False
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "chkRecreateStruct_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdTestNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestNumber.Click
        On Error GoTo L0
        TestFormatIDNumber()
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdTestNumber_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstModules_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstModules.SelectedIndexChanged
        On Error GoTo L0
        ' Settings are keyed by the selected module name plus a suffix, so an item "INVOICE" reads
        ' "INVOICE_FORMAT", "INVOICE_PREFIX" and "INVOICE_SUFFIX". A cleared selection (index -1)
        ' raises and is caught below.
        cboFormat.Text = GetSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_FORMAT", DatabaseConnection)
        txtPrefix.Text = GetSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_PREFIX", DatabaseConnection)
        txtSuffix.Text = GetSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_SUFFIX", DatabaseConnection)
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "lstModules_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdBrowseExtApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseExtApp.Click
        ' Usage: to browse external application's executable file

        On Error GoTo L0
        ' Nothing happens until an application is selected, since the chosen file belongs to that
        ' entry.
        If lstExtApp.SelectedIndex > -1 Then
            dlgOpenExtApp.Filter = "EXE Files (*.EXE)|*.EXE|COM Files (*.COM)|*.COM"
            dlgOpenExtApp.CheckFileExists = True
            dlgOpenExtApp.CheckPathExists = True
            dlgOpenExtApp.Multiselect = False
            dlgOpenExtApp.Title = "Please choose the path for application " & lstExtApp.Items(lstExtApp.SelectedIndex)
            If dlgOpenExtApp.ShowDialog() = DialogResult.OK Then
                ' Only the text box changes; the path reaches the settings file when Save is
                ' clicked while this application is still selected.
                txtExtAppPath.Text = dlgOpenExtApp.FileName
            End If
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdBrowseExtApp_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstExtApp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExtApp.SelectedIndexChanged
        Dim strAppName As String

        ' Usage: read setting from INI file

        On Error GoTo L0
        ' Changing selection reloads the path from the file, so an unsaved edit for the previously
        ' selected application is lost; the default is a single space.
        strAppName = lstExtApp.Items(lstExtApp.SelectedIndex)
        txtExtAppPath.Text = ReadSettingsInXML("ExternalApps", strAppName & "_PATH", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, " ", False)
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "lstExtApp_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdResetColours_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetColours.Click
        On Error GoTo L0
        panROBox.BackColor = Control.DefaultBackColor
        panButtonColor.BackColor = Control.DefaultBackColor
        panFormColor.BackColor = Control.DefaultBackColor
        ' White matches the default used for this panel when loading, while the other three fall
        ' back to the system control colour.
        panNormalTextBox.BackColor = Drawing.Color.White
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "cmdResetColours_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub panFormColor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles panFormColor.DoubleClick
        On Error GoTo L0
        If clrdColorChooser.ShowDialog = 1 Then
            panFormColor.BackColor = clrdColorChooser.Color
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "panFormColor_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub panButtonColor_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles panButtonColor.DoubleClick
        On Error GoTo L0
        If clrdColorChooser.ShowDialog = 1 Then
            panButtonColor.BackColor = clrdColorChooser.Color
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "panButtonColor_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub panNormalTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles panNormalTextBox.DoubleClick
        On Error GoTo L0
        If clrdColorChooser.ShowDialog = 1 Then
            panNormalTextBox.BackColor = clrdColorChooser.Color
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "panNormalTextBox_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub chkEasySearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEasySearch.CheckedChanged
        ' The two search options exclude each other, but both may be off. Unticking the other box
        ' fires its handler, which does nothing when unchecked, so there is no loop.
        If chkEasySearch.Checked = True Then chkAdvancedSearch.Checked = False
    End Sub

    Private Sub chkAdvancedSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdvancedSearch.CheckedChanged
        If chkAdvancedSearch.Checked = True Then chkEasySearch.Checked = False
    End Sub

    Private Sub InitialiseForm()
        ' Usage: Initialise form objects at loading

        On Error GoTo L0

        ' Colours are applied first, then the file values fill the controls, and only after that
        ' is the connection checked.
        ApplyColorCustomisation(Me)
        LoadSettingFromINIXML(Application.StartupPath & "\" & SBS_INI_XML_FILENAME)

        ' 15 June 2005
        ' If database not connected, disable unique number gen tab
        If DatabaseConnection.State = ConnectionState.Closed Or _
            DatabaseConnection.State = ConnectionState.Broken Then
            ' Module ID settings live in the database, so their tab is unusable without an open
            ' connection.
            tabUniqueNoGen.Enabled = False
        End If
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Writes every control's value to the given settings file, then the module ID settings to the
    ''' database. Empty server and port boxes fall back to the default constants.
    ''' </summary>
    Private Sub SaveSettingToINIXML(ByVal strCompleteFilename As String)
        Dim blnST As Boolean
        Dim exSave As Exception

        On Error GoTo L0

        ' Display color
        blnST = SaveSettingsInXML("Display Color", "Read-Only Box", ConvertColorToString(panROBox.BackColor), strCompleteFilename)
        blnST = SaveSettingsInXML("Display Color", "FormBackColor", ConvertColorToString(panFormColor.BackColor), strCompleteFilename)
        blnST = SaveSettingsInXML("Display Color", "ButtonBackColor", ConvertColorToString(panButtonColor.BackColor), strCompleteFilename)
        blnST = SaveSettingsInXML("Display Color", "NormalTextBoxColor", ConvertColorToString(panNormalTextBox.BackColor), strCompleteFilename)

        ' 28 Aug 2003 - Default directory setting
        ' 20 Nov 2003 - saving int to string
        If Trim(txtmySQLServer.Text) = "" Then
            blnST = SaveSettingsInXML("DB Settings", "Server Name", Trim(SBS_MYSQL_DEF_SERVER), strCompleteFilename)
        Else
            blnST = SaveSettingsInXML("DB Settings", "Server Name", Trim(txtmySQLServer.Text), strCompleteFilename)
        End If

        ' 15 April 2005
        ' Added default port number 

        If Trim(txtPortNumber.Text) = "" Then
            blnST = SaveSettingsInXML("DB Settings", "Port Number", Trim(SBS_MYSQL_DEF_PORT), strCompleteFilename)
        Else
            blnST = SaveSettingsInXML("DB Settings", "Port Number", Trim(txtPortNumber.Text), strCompleteFilename)
        End If

        ' DB settings
        blnST = SaveSettingsInXML("DB Settings", "Connection Timeout", Trim(txtConnectionTimeout.Text), strCompleteFilename)

        ' Settings
        blnST = SaveSettingsInXML("Settings", "Document Root Path", Trim(txtDocRootPath.Text), strCompleteFilename)
        blnST = SaveSettingsInXML("Settings", "GST Rate", Trim(txtGSTRate.Text), strCompleteFilename)
        ' The Boolean is turned into the text "True" or "False", which LoadSettingFromINIXML turns
        ' back into Checked.
        blnST = SaveSettingsInXML("Settings", "LookupOption", (chkLookUpOption.Checked), strCompleteFilename)
        blnST = SaveSettingsInXML("Settings", "EasySearch", (chkEasySearch.Checked), strCompleteFilename)
        blnST = SaveSettingsInXML("Settings", "AdvancedSearch", (chkAdvancedSearch.Checked), strCompleteFilename)
        blnST = SaveSettingsInXML("Settings", "SysEventTimer", Trim(txtSystemEventTimer.Text), strCompleteFilename)

        ' Unique no settings
        blnST = SaveSettingsInXML("UniqueNoSetting", "MaxNoOfDigits", Trim(txtMaxNoOfDigit.Text), strCompleteFilename)
        blnST = SaveSettingsInXML("UniqueNoSetting", "ZeroPadding", (chkZeroPadding.Checked), strCompleteFilename)

        ' External apps
        SaveUniqueNoSetting()
        ' Only the currently selected application's path is stored; others keep their stored
        ' values.
        If lstExtApp.SelectedIndex > -1 Then
            Dim strAppName As String
            strAppName = lstExtApp.Items(lstExtApp.SelectedIndex)
            blnST = SaveSettingsInXML("ExternalApps", strAppName & "_PATH", Trim(txtExtAppPath.Text), strCompleteFilename)
        End If
        Exit Sub
' The exception is captured before the handler runs, so the rethrow does not depend on Err
' afterwards.
L0:     exSave = Err.GetException()
        SBSErrorHandling("frmPreferences.vb", "SaveSettingToINIXML", Err.Number, Err.Source, Err.Description, "", "")
        Throw exSave
    End Sub

    ''' <summary>
    ''' Fills the controls from the settings file, passing a default for each key; if the file is
    ''' missing, the designer values stay.
    ''' </summary>
    Private Sub LoadSettingFromINIXML(ByVal strCompleteFilename As String)
        ' Usage: read setting from INI file

        On Error GoTo L0

        ' validate for file existence
        If DoesFileExist(strCompleteFilename) = False Then Exit Sub

        panROBox.BackColor = ConvertStringToColor(ReadSettingsInXML("Display Color", "Read-Only Box", strCompleteFilename, ConvertColorToString(Control.DefaultBackColor), False), -1, -1, -1, -1)
        panFormColor.BackColor = ConvertStringToColor(ReadSettingsInXML("Display Color", "FormBackColor", strCompleteFilename, ConvertColorToString(Control.DefaultBackColor), False), -1, -1, -1, -1)
        panButtonColor.BackColor = ConvertStringToColor(ReadSettingsInXML("Display Color", "ButtonBackColor", strCompleteFilename, ConvertColorToString(Control.DefaultBackColor), False), -1, -1, -1, -1)
        panNormalTextBox.BackColor = ConvertStringToColor(ReadSettingsInXML("Display Color", "NormalTextBoxColor", strCompleteFilename, ConvertColorToString(Color.White), False), -1, -1, -1, -1)

        ' 28 Aug 2003 - Default directory setting
        ' 20 Nov 2003 - saving int to string
        txtmySQLServer.Text = ReadSettingsInXML("DB Settings", "Server Name", strCompleteFilename, SBS_MYSQL_DEF_SERVER, False)

        txtConnectionTimeout.Text = ReadSettingsInXML("DB Settings", "Connection Timeout", strCompleteFilename, SBS_MYSQL_DEF_TIMEOUT, False)
        ' 15 April 2005
        ' Added default port number
        txtPortNumber.Text = ReadSettingsInXML("DB Settings", "Port Number", strCompleteFilename, SBS_MYSQL_DEF_PORT, False)

        txtDocRootPath.Text = ReadSettingsInXML("Settings", "Document Root Path", strCompleteFilename, "", False)
        ' A key that exists but is blank returns "", so the default GST rate is applied again in
        ' that case.
        txtGSTRate.Text = ReadSettingsInXML("Settings", "GST Rate", strCompleteFilename, SBS_GST_RATE, False)
        If Trim(txtGSTRate.Text) = "" Then
            txtGSTRate.Text = SBS_GST_RATE
        End If
        ' The stored text is converted to Boolean; anything other than a Boolean string raises,
        ' jumping to L0 and leaving the later settings unloaded.
        chkLookUpOption.Checked = ReadSettingsInXML("Settings", "LookupOption", strCompleteFilename, "False", False)
        chkEasySearch.Checked = ReadSettingsInXML("Settings", "EasySearch", strCompleteFilename, "False", False)
        chkAdvancedSearch.Checked = ReadSettingsInXML("Settings", "AdvancedSearch", strCompleteFilename, "False", False)
        txtSystemEventTimer.Text = Trim(ReadSettingsInXML("Settings", "SysEventTimer", strCompleteFilename, SBS_DEF_SYSTEM_EVENT_TIMER, False))

        ' Unique no settings
        txtMaxNoOfDigit.Text = ReadSettingsInXML("UniqueNoSetting", "MaxNoOfDigits", strCompleteFilename, SBS_ID_DIGITS_LIMIT, False)
        chkZeroPadding.Checked = ReadSettingsInXML("UniqueNoSetting", "ZeroPadding", strCompleteFilename, "True", False)
        Exit Sub
L0:     SBSErrorHandling("frmPreferences.vb", "SaveSettingToINIXML", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Stores the selected module's format, prefix and suffix under the same keys
    ''' lstModules_SelectedIndexChanged reads; with no selection nothing is written.
    ''' </summary>
    Private Function SaveUniqueNoSetting() As Boolean
        ' Usage: Save current selected program ID generation settings to database
        Dim blnRes As Boolean

        On Error GoTo L0
        ' Save module ID generation settings via the object below
        If lstModules.SelectedIndex > -1 Then
            blnRes = SaveSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_FORMAT", Trim(cboFormat.Text), DatabaseConnection)
            blnRes = SaveSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_PREFIX", Trim(txtPrefix.Text), DatabaseConnection)
            blnRes = SaveSingleProgramSetting(lstModules.Items(lstModules.SelectedIndex) & "_SUFFIX", Trim(txtSuffix.Text), DatabaseConnection)
        End If
        Exit Function
L0:     SBSErrorHandling("frmPreferences.vb", "SaveUniqueNoSetting", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    ''' <summary>
    ''' Builds a sample ID from the format box by replacing tokens with the prefix, today's date,
    ''' the suffix and the number 1.
    ''' </summary>
    Private Sub TestFormatIDNumber()
        'Test-print current config of ID generation
        Dim strExample As String
        Dim strDDMMYY As String
        Dim strDDMMYYYY As String
        Dim strPaddedNo As String

        On Error GoTo L0
        strDDMMYY = Format(Date.Now, "ddMMyy") 'Format datetime to ddmmyy
        strDDMMYYYY = Format(Date.Now, "ddMMyyyy") 'Format datetime to ddmmyyyy
        strExample = cboFormat.Text
        strExample = Replace(strExample, "[PREFIX]", txtPrefix.Text)
        ' "[DDMMYY]" cannot match inside "[DDMMYYYY]" because the closing bracket follows YY, so
        ' the replacement order does not clash.
        strExample = Replace(strExample, "[DDMMYY]", strDDMMYY)
        strExample = Replace(strExample, "[DDMMYYYY]", strDDMMYYYY)
        strExample = Replace(strExample, "[SUFFIX]", txtSuffix.Text)
        If Val(txtMaxNoOfDigit.Text) > 1 And chkZeroPadding.Checked = True Then
            ' Padding applies only for more than one digit with zero padding ticked. If
            ' CharacterPadding yields five zeros, Format(1, "00000") gives "00001", so
            ' "[PREFIX]-[NUMBER]" with prefix "INV" becomes "INV-00001".
            strPaddedNo = Format(CInt("1"), CharacterPadding("0"c, CInt(Val(txtMaxNoOfDigit.Text))))
            strExample = Replace(strExample, "[NUMBER]", strPaddedNo)
        Else
            ' With one digit, a blank or non-numeric limit (Val gives 0), or padding off, the
            ' number is just "1".
            strExample = Replace(strExample, "[NUMBER]", "1")
        End If

        txtExampleFormat.Text = strExample

        ' The 20-character limit only triggers a warning; the sample is still shown.
        If Len(txtExampleFormat.Text) > 20 Then
            MsgBox("Warning: Unique number / ID cannot be longer than 20 characters. Currently the test has " & _
            Len(txtExampleFormat.Text) & " characters.", vbInformation, "ID exceeds limit")
        End If
        Exit Sub
L0:     SBSErrorHandling("modSBS.vb", "TestFormatIDNumber", Err.Number, Err.Source, Err.Description, "", "")
        ' On any error the sample is cleared, so no partial result is left in the box.
        txtExampleFormat.Text = ""

    End Sub

End Class
