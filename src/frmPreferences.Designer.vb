Partial Class frmPreferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabPreferences As System.Windows.Forms.TabControl
    Friend WithEvents tabDisplay As System.Windows.Forms.TabPage
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents tabDatabase As System.Windows.Forms.TabPage
    Friend WithEvents txtmySQLServer As System.Windows.Forms.TextBox
    Friend WithEvents cmdTestConnection As System.Windows.Forms.Button
    Friend WithEvents lblmySQLServer As System.Windows.Forms.Label
    Friend WithEvents lblServerInfo As System.Windows.Forms.Label
    Friend WithEvents txtmySQLInfo As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents lblSecTimeout As System.Windows.Forms.Label
    Friend WithEvents txtConnectionTimeout As System.Windows.Forms.TextBox
    Friend WithEvents grpColours As System.Windows.Forms.GroupBox
    Friend WithEvents lblROBox As System.Windows.Forms.Label
    Friend WithEvents panROBox As System.Windows.Forms.Panel
    Friend WithEvents clrdColorChooser As System.Windows.Forms.ColorDialog
    Friend WithEvents tabUniqueNoGen As System.Windows.Forms.TabPage
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Friend WithEvents txtPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents lblDocRootPath As System.Windows.Forms.Label
    Friend WithEvents txtDocRootPath As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseRootDocPath As System.Windows.Forms.Button
    Friend WithEvents fldDocRootBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkRecreateStruct As System.Windows.Forms.CheckBox
    Friend WithEvents tabDefaultApps As System.Windows.Forms.TabPage
    Friend WithEvents txtGSTRate As System.Windows.Forms.TextBox
    Friend WithEvents lblWith As System.Windows.Forms.Label
    Friend WithEvents txtDecPoint As System.Windows.Forms.TextBox
    Friend WithEvents lblDecPoint As System.Windows.Forms.Label
    Friend WithEvents lblGSTRate As System.Windows.Forms.Label
    Friend WithEvents grpModuleNoSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lstModules As System.Windows.Forms.ListBox
    Friend WithEvents lblDigits As System.Windows.Forms.Label
    Friend WithEvents txtMaxNoOfDigit As System.Windows.Forms.TextBox
    Friend WithEvents chkZeroPadding As System.Windows.Forms.CheckBox
    Friend WithEvents lblNoPrefix As System.Windows.Forms.Label
    Friend WithEvents txtPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtSuffix As System.Windows.Forms.TextBox
    Friend WithEvents lblSuffix As System.Windows.Forms.Label
    Friend WithEvents cboFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblFormat As System.Windows.Forms.Label
    Friend WithEvents txtExampleFormat As System.Windows.Forms.TextBox
    Friend WithEvents lblExample As System.Windows.Forms.Label
    Friend WithEvents cmdTestNumber As System.Windows.Forms.Button
    Friend WithEvents lblExtApp As System.Windows.Forms.Label
    Friend WithEvents lstExtApp As System.Windows.Forms.ListBox
    Friend WithEvents lblExtAppPath As System.Windows.Forms.Label
    Friend WithEvents txtExtAppPath As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenExtApp As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowseExtApp As System.Windows.Forms.Button
    Friend WithEvents chkLookUpOption As System.Windows.Forms.CheckBox
    Friend WithEvents cmdResetColours As System.Windows.Forms.Button
    Friend WithEvents lblFormBackColor As System.Windows.Forms.Label
    Friend WithEvents panFormColor As System.Windows.Forms.Panel
    Friend WithEvents tltPreferences As System.Windows.Forms.ToolTip
    Friend WithEvents panButtonColor As System.Windows.Forms.Panel
    Friend WithEvents lblButtonColor As System.Windows.Forms.Label
    Friend WithEvents panNormalTextBox As System.Windows.Forms.Panel
    Friend WithEvents lblNormalTextBox As System.Windows.Forms.Label
    Friend WithEvents lblDefaultSearch As System.Windows.Forms.Label
    Friend WithEvents chkEasySearch As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdvancedSearch As System.Windows.Forms.CheckBox
    Friend WithEvents lblSystemEvent As System.Windows.Forms.Label
    Friend WithEvents txtSystemEventTimer As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemMinutes As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPreferences))
        Me.tabPreferences = New System.Windows.Forms.TabControl()
        Me.tabDisplay = New System.Windows.Forms.TabPage()
        Me.grpColours = New System.Windows.Forms.GroupBox()
        Me.panNormalTextBox = New System.Windows.Forms.Panel()
        Me.lblNormalTextBox = New System.Windows.Forms.Label()
        Me.panButtonColor = New System.Windows.Forms.Panel()
        Me.lblButtonColor = New System.Windows.Forms.Label()
        Me.panFormColor = New System.Windows.Forms.Panel()
        Me.lblFormBackColor = New System.Windows.Forms.Label()
        Me.cmdResetColours = New System.Windows.Forms.Button()
        Me.panROBox = New System.Windows.Forms.Panel()
        Me.lblROBox = New System.Windows.Forms.Label()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.lblSystemMinutes = New System.Windows.Forms.Label()
        Me.txtSystemEventTimer = New System.Windows.Forms.TextBox()
        Me.lblSystemEvent = New System.Windows.Forms.Label()
        Me.chkAdvancedSearch = New System.Windows.Forms.CheckBox()
        Me.chkEasySearch = New System.Windows.Forms.CheckBox()
        Me.lblDefaultSearch = New System.Windows.Forms.Label()
        Me.chkLookUpOption = New System.Windows.Forms.CheckBox()
        Me.lblDecPoint = New System.Windows.Forms.Label()
        Me.txtDecPoint = New System.Windows.Forms.TextBox()
        Me.lblWith = New System.Windows.Forms.Label()
        Me.txtGSTRate = New System.Windows.Forms.TextBox()
        Me.lblGSTRate = New System.Windows.Forms.Label()
        Me.chkRecreateStruct = New System.Windows.Forms.CheckBox()
        Me.cmdBrowseRootDocPath = New System.Windows.Forms.Button()
        Me.txtDocRootPath = New System.Windows.Forms.TextBox()
        Me.lblDocRootPath = New System.Windows.Forms.Label()
        Me.tabUniqueNoGen = New System.Windows.Forms.TabPage()
        Me.chkZeroPadding = New System.Windows.Forms.CheckBox()
        Me.txtMaxNoOfDigit = New System.Windows.Forms.TextBox()
        Me.lblDigits = New System.Windows.Forms.Label()
        Me.grpModuleNoSetting = New System.Windows.Forms.GroupBox()
        Me.cmdTestNumber = New System.Windows.Forms.Button()
        Me.txtExampleFormat = New System.Windows.Forms.TextBox()
        Me.lblExample = New System.Windows.Forms.Label()
        Me.lblFormat = New System.Windows.Forms.Label()
        Me.cboFormat = New System.Windows.Forms.ComboBox()
        Me.txtSuffix = New System.Windows.Forms.TextBox()
        Me.lblSuffix = New System.Windows.Forms.Label()
        Me.txtPrefix = New System.Windows.Forms.TextBox()
        Me.lblNoPrefix = New System.Windows.Forms.Label()
        Me.lstModules = New System.Windows.Forms.ListBox()
        Me.tabDatabase = New System.Windows.Forms.TabPage()
        Me.txtPortNumber = New System.Windows.Forms.TextBox()
        Me.lblPortNo = New System.Windows.Forms.Label()
        Me.lblSecTimeout = New System.Windows.Forms.Label()
        Me.txtConnectionTimeout = New System.Windows.Forms.TextBox()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.txtmySQLInfo = New System.Windows.Forms.TextBox()
        Me.lblServerInfo = New System.Windows.Forms.Label()
        Me.cmdTestConnection = New System.Windows.Forms.Button()
        Me.txtmySQLServer = New System.Windows.Forms.TextBox()
        Me.lblmySQLServer = New System.Windows.Forms.Label()
        Me.tabDefaultApps = New System.Windows.Forms.TabPage()
        Me.cmdBrowseExtApp = New System.Windows.Forms.Button()
        Me.txtExtAppPath = New System.Windows.Forms.TextBox()
        Me.lblExtAppPath = New System.Windows.Forms.Label()
        Me.lstExtApp = New System.Windows.Forms.ListBox()
        Me.lblExtApp = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.clrdColorChooser = New System.Windows.Forms.ColorDialog()
        Me.fldDocRootBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgOpenExtApp = New System.Windows.Forms.OpenFileDialog()
        Me.tltPreferences = New System.Windows.Forms.ToolTip(Me.components)
        Me.tabPreferences.SuspendLayout()
        Me.tabDisplay.SuspendLayout()
        Me.grpColours.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tabUniqueNoGen.SuspendLayout()
        Me.grpModuleNoSetting.SuspendLayout()
        Me.tabDatabase.SuspendLayout()
        Me.tabDefaultApps.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPreferences
        '
        Me.tabPreferences.Controls.Add(Me.tabDisplay)
        Me.tabPreferences.Controls.Add(Me.tabSettings)
        Me.tabPreferences.Controls.Add(Me.tabUniqueNoGen)
        Me.tabPreferences.Controls.Add(Me.tabDatabase)
        Me.tabPreferences.Controls.Add(Me.tabDefaultApps)
        Me.tabPreferences.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPreferences.Location = New System.Drawing.Point(6, 17)
        Me.tabPreferences.Multiline = True
        Me.tabPreferences.Name = "tabPreferences"
        Me.tabPreferences.SelectedIndex = 0
        Me.tabPreferences.Size = New System.Drawing.Size(613, 332)
        Me.tabPreferences.TabIndex = 0
        '
        'tabDisplay
        '
        Me.tabDisplay.Controls.Add(Me.grpColours)
        Me.tabDisplay.Location = New System.Drawing.Point(4, 22)
        Me.tabDisplay.Name = "tabDisplay"
        Me.tabDisplay.Size = New System.Drawing.Size(605, 306)
        Me.tabDisplay.TabIndex = 0
        Me.tabDisplay.Text = "Display"
        '
        'grpColours
        '
        Me.grpColours.Controls.Add(Me.panNormalTextBox)
        Me.grpColours.Controls.Add(Me.lblNormalTextBox)
        Me.grpColours.Controls.Add(Me.panButtonColor)
        Me.grpColours.Controls.Add(Me.lblButtonColor)
        Me.grpColours.Controls.Add(Me.panFormColor)
        Me.grpColours.Controls.Add(Me.lblFormBackColor)
        Me.grpColours.Controls.Add(Me.cmdResetColours)
        Me.grpColours.Controls.Add(Me.panROBox)
        Me.grpColours.Controls.Add(Me.lblROBox)
        Me.grpColours.Location = New System.Drawing.Point(11, 12)
        Me.grpColours.Name = "grpColours"
        Me.grpColours.Size = New System.Drawing.Size(579, 51)
        Me.grpColours.TabIndex = 0
        Me.grpColours.TabStop = False
        Me.grpColours.Text = "Colours"
        '
        'panNormalTextBox
        '
        Me.panNormalTextBox.BackColor = System.Drawing.Color.White
        Me.panNormalTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panNormalTextBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panNormalTextBox.Location = New System.Drawing.Point(409, 22)
        Me.panNormalTextBox.Name = "panNormalTextBox"
        Me.panNormalTextBox.Size = New System.Drawing.Size(25, 20)
        Me.panNormalTextBox.TabIndex = 12
        Me.tltPreferences.SetToolTip(Me.panNormalTextBox, "Double click to change the backcolor of normal textbox")
        '
        'lblNormalTextBox
        '
        Me.lblNormalTextBox.Location = New System.Drawing.Point(327, 25)
        Me.lblNormalTextBox.Name = "lblNormalTextBox"
        Me.lblNormalTextBox.Size = New System.Drawing.Size(85, 12)
        Me.lblNormalTextBox.TabIndex = 11
        Me.lblNormalTextBox.Text = "Normal TextBox"
        '
        'panButtonColor
        '
        Me.panButtonColor.BackColor = System.Drawing.SystemColors.Control
        Me.panButtonColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panButtonColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panButtonColor.Location = New System.Drawing.Point(277, 22)
        Me.panButtonColor.Name = "panButtonColor"
        Me.panButtonColor.Size = New System.Drawing.Size(25, 20)
        Me.panButtonColor.TabIndex = 10
        Me.tltPreferences.SetToolTip(Me.panButtonColor, "Double click to change the backcolor of buttons")
        '
        'lblButtonColor
        '
        Me.lblButtonColor.Location = New System.Drawing.Point(239, 25)
        Me.lblButtonColor.Name = "lblButtonColor"
        Me.lblButtonColor.Size = New System.Drawing.Size(37, 12)
        Me.lblButtonColor.TabIndex = 9
        Me.lblButtonColor.Text = "Button"
        '
        'panFormColor
        '
        Me.panFormColor.BackColor = System.Drawing.SystemColors.Control
        Me.panFormColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFormColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panFormColor.Location = New System.Drawing.Point(190, 22)
        Me.panFormColor.Name = "panFormColor"
        Me.panFormColor.Size = New System.Drawing.Size(25, 20)
        Me.panFormColor.TabIndex = 8
        Me.tltPreferences.SetToolTip(Me.panFormColor, "Double click to change the backcolor of forms")
        '
        'lblFormBackColor
        '
        Me.lblFormBackColor.Location = New System.Drawing.Point(155, 25)
        Me.lblFormBackColor.Name = "lblFormBackColor"
        Me.lblFormBackColor.Size = New System.Drawing.Size(35, 12)
        Me.lblFormBackColor.TabIndex = 7
        Me.lblFormBackColor.Text = "Forms"
        '
        'cmdResetColours
        '
        Me.cmdResetColours.Location = New System.Drawing.Point(475, 20)
        Me.cmdResetColours.Name = "cmdResetColours"
        Me.cmdResetColours.Size = New System.Drawing.Size(97, 23)
        Me.cmdResetColours.TabIndex = 6
        Me.cmdResetColours.Text = "Reset Colours"
        '
        'panROBox
        '
        Me.panROBox.BackColor = System.Drawing.SystemColors.Control
        Me.panROBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panROBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panROBox.Location = New System.Drawing.Point(111, 22)
        Me.panROBox.Name = "panROBox"
        Me.panROBox.Size = New System.Drawing.Size(25, 20)
        Me.panROBox.TabIndex = 5
        Me.tltPreferences.SetToolTip(Me.panROBox, "Double click to change the color of read-only box")
        '
        'lblROBox
        '
        Me.lblROBox.Location = New System.Drawing.Point(9, 25)
        Me.lblROBox.Name = "lblROBox"
        Me.lblROBox.Size = New System.Drawing.Size(100, 12)
        Me.lblROBox.TabIndex = 4
        Me.lblROBox.Text = "Read-Only TextBox"
        '
        'tabSettings
        '
        Me.tabSettings.Controls.Add(Me.lblSystemMinutes)
        Me.tabSettings.Controls.Add(Me.txtSystemEventTimer)
        Me.tabSettings.Controls.Add(Me.lblSystemEvent)
        Me.tabSettings.Controls.Add(Me.chkAdvancedSearch)
        Me.tabSettings.Controls.Add(Me.chkEasySearch)
        Me.tabSettings.Controls.Add(Me.lblDefaultSearch)
        Me.tabSettings.Controls.Add(Me.chkLookUpOption)
        Me.tabSettings.Controls.Add(Me.lblDecPoint)
        Me.tabSettings.Controls.Add(Me.txtDecPoint)
        Me.tabSettings.Controls.Add(Me.lblWith)
        Me.tabSettings.Controls.Add(Me.txtGSTRate)
        Me.tabSettings.Controls.Add(Me.lblGSTRate)
        Me.tabSettings.Controls.Add(Me.chkRecreateStruct)
        Me.tabSettings.Controls.Add(Me.cmdBrowseRootDocPath)
        Me.tabSettings.Controls.Add(Me.txtDocRootPath)
        Me.tabSettings.Controls.Add(Me.lblDocRootPath)
        Me.tabSettings.Location = New System.Drawing.Point(4, 22)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.Size = New System.Drawing.Size(605, 306)
        Me.tabSettings.TabIndex = 3
        Me.tabSettings.Text = "Settings"
        '
        'lblSystemMinutes
        '
        Me.lblSystemMinutes.Location = New System.Drawing.Point(207, 127)
        Me.lblSystemMinutes.Name = "lblSystemMinutes"
        Me.lblSystemMinutes.Size = New System.Drawing.Size(46, 17)
        Me.lblSystemMinutes.TabIndex = 21
        Me.lblSystemMinutes.Text = "minutes"
        '
        'txtSystemEventTimer
        '
        Me.txtSystemEventTimer.Location = New System.Drawing.Point(156, 125)
        Me.txtSystemEventTimer.Name = "txtSystemEventTimer"
        Me.txtSystemEventTimer.Size = New System.Drawing.Size(45, 21)
        Me.txtSystemEventTimer.TabIndex = 20
        Me.txtSystemEventTimer.Text = ""
        '
        'lblSystemEvent
        '
        Me.lblSystemEvent.Location = New System.Drawing.Point(8, 127)
        Me.lblSystemEvent.Name = "lblSystemEvent"
        Me.lblSystemEvent.Size = New System.Drawing.Size(148, 17)
        Me.lblSystemEvent.TabIndex = 19
        Me.lblSystemEvent.Text = "System event to occur every"
        '
        'chkAdvancedSearch
        '
        Me.chkAdvancedSearch.Location = New System.Drawing.Point(232, 98)
        Me.chkAdvancedSearch.Name = "chkAdvancedSearch"
        Me.chkAdvancedSearch.Size = New System.Drawing.Size(111, 17)
        Me.chkAdvancedSearch.TabIndex = 12
        Me.chkAdvancedSearch.Text = "Advanced Search"
        '
        'chkEasySearch
        '
        Me.chkEasySearch.Location = New System.Drawing.Point(147, 98)
        Me.chkEasySearch.Name = "chkEasySearch"
        Me.chkEasySearch.Size = New System.Drawing.Size(84, 17)
        Me.chkEasySearch.TabIndex = 11
        Me.chkEasySearch.Text = "Easy Search"
        '
        'lblDefaultSearch
        '
        Me.lblDefaultSearch.Location = New System.Drawing.Point(8, 98)
        Me.lblDefaultSearch.Name = "lblDefaultSearch"
        Me.lblDefaultSearch.Size = New System.Drawing.Size(138, 15)
        Me.lblDefaultSearch.TabIndex = 10
        Me.lblDefaultSearch.Text = "Set search engine mode to"
        '
        'chkLookUpOption
        '
        Me.chkLookUpOption.Location = New System.Drawing.Point(8, 72)
        Me.chkLookUpOption.Name = "chkLookUpOption"
        Me.chkLookUpOption.Size = New System.Drawing.Size(506, 16)
        Me.chkLookUpOption.TabIndex = 9
        Me.chkLookUpOption.Text = "Ask me whether I want to add new lookup value (untick = lookup values does not ge" & _
        "t added)"
        '
        'lblDecPoint
        '
        Me.lblDecPoint.Location = New System.Drawing.Point(230, 43)
        Me.lblDecPoint.Name = "lblDecPoint"
        Me.lblDecPoint.Size = New System.Drawing.Size(76, 13)
        Me.lblDecPoint.TabIndex = 8
        Me.lblDecPoint.Text = "decimal points"
        '
        'txtDecPoint
        '
        Me.txtDecPoint.Location = New System.Drawing.Point(196, 41)
        Me.txtDecPoint.Name = "txtDecPoint"
        Me.txtDecPoint.Size = New System.Drawing.Size(28, 21)
        Me.txtDecPoint.TabIndex = 7
        Me.txtDecPoint.Text = ""
        '
        'lblWith
        '
        Me.lblWith.Location = New System.Drawing.Point(167, 43)
        Me.lblWith.Name = "lblWith"
        Me.lblWith.Size = New System.Drawing.Size(25, 15)
        Me.lblWith.TabIndex = 6
        Me.lblWith.Text = "with"
        '
        'txtGSTRate
        '
        Me.txtGSTRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtGSTRate.Location = New System.Drawing.Point(117, 39)
        Me.txtGSTRate.Name = "txtGSTRate"
        Me.txtGSTRate.Size = New System.Drawing.Size(43, 21)
        Me.txtGSTRate.TabIndex = 5
        Me.txtGSTRate.Text = ""
        '
        'lblGSTRate
        '
        Me.lblGSTRate.Location = New System.Drawing.Point(8, 36)
        Me.lblGSTRate.Name = "lblGSTRate"
        Me.lblGSTRate.Size = New System.Drawing.Size(100, 26)
        Me.lblGSTRate.TabIndex = 4
        Me.lblGSTRate.Text = "GST Rate (in decimal)"
        '
        'chkRecreateStruct
        '
        Me.chkRecreateStruct.Location = New System.Drawing.Point(407, 11)
        Me.chkRecreateStruct.Name = "chkRecreateStruct"
        Me.chkRecreateStruct.Size = New System.Drawing.Size(182, 16)
        Me.chkRecreateStruct.TabIndex = 3
        Me.chkRecreateStruct.Text = "Recreate directory structure"
        '
        'cmdBrowseRootDocPath
        '
        Me.cmdBrowseRootDocPath.Location = New System.Drawing.Point(336, 7)
        Me.cmdBrowseRootDocPath.Name = "cmdBrowseRootDocPath"
        Me.cmdBrowseRootDocPath.Size = New System.Drawing.Size(62, 24)
        Me.cmdBrowseRootDocPath.TabIndex = 2
        Me.cmdBrowseRootDocPath.Text = "Browse"
        '
        'txtDocRootPath
        '
        Me.txtDocRootPath.BackColor = System.Drawing.SystemColors.Control
        Me.txtDocRootPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDocRootPath.Location = New System.Drawing.Point(117, 9)
        Me.txtDocRootPath.Name = "txtDocRootPath"
        Me.txtDocRootPath.ReadOnly = True
        Me.txtDocRootPath.Size = New System.Drawing.Size(213, 21)
        Me.txtDocRootPath.TabIndex = 1
        Me.txtDocRootPath.Text = ""
        '
        'lblDocRootPath
        '
        Me.lblDocRootPath.Location = New System.Drawing.Point(8, 12)
        Me.lblDocRootPath.Name = "lblDocRootPath"
        Me.lblDocRootPath.Size = New System.Drawing.Size(110, 14)
        Me.lblDocRootPath.TabIndex = 0
        Me.lblDocRootPath.Text = "Document Root Path"
        '
        'tabUniqueNoGen
        '
        Me.tabUniqueNoGen.Controls.Add(Me.chkZeroPadding)
        Me.tabUniqueNoGen.Controls.Add(Me.txtMaxNoOfDigit)
        Me.tabUniqueNoGen.Controls.Add(Me.lblDigits)
        Me.tabUniqueNoGen.Controls.Add(Me.grpModuleNoSetting)
        Me.tabUniqueNoGen.Location = New System.Drawing.Point(4, 22)
        Me.tabUniqueNoGen.Name = "tabUniqueNoGen"
        Me.tabUniqueNoGen.Size = New System.Drawing.Size(605, 306)
        Me.tabUniqueNoGen.TabIndex = 2
        Me.tabUniqueNoGen.Text = "Unique No Generator"
        '
        'chkZeroPadding
        '
        Me.chkZeroPadding.Location = New System.Drawing.Point(430, 40)
        Me.chkZeroPadding.Name = "chkZeroPadding"
        Me.chkZeroPadding.Size = New System.Drawing.Size(86, 16)
        Me.chkZeroPadding.TabIndex = 5
        Me.chkZeroPadding.Text = "Zero Padded"
        '
        'txtMaxNoOfDigit
        '
        Me.txtMaxNoOfDigit.Location = New System.Drawing.Point(522, 9)
        Me.txtMaxNoOfDigit.Name = "txtMaxNoOfDigit"
        Me.txtMaxNoOfDigit.Size = New System.Drawing.Size(68, 21)
        Me.txtMaxNoOfDigit.TabIndex = 4
        Me.txtMaxNoOfDigit.Text = ""
        '
        'lblDigits
        '
        Me.lblDigits.Location = New System.Drawing.Point(430, 12)
        Me.lblDigits.Name = "lblDigits"
        Me.lblDigits.Size = New System.Drawing.Size(88, 13)
        Me.lblDigits.TabIndex = 3
        Me.lblDigits.Text = "Max No of Digits"
        '
        'grpModuleNoSetting
        '
        Me.grpModuleNoSetting.Controls.Add(Me.cmdTestNumber)
        Me.grpModuleNoSetting.Controls.Add(Me.txtExampleFormat)
        Me.grpModuleNoSetting.Controls.Add(Me.lblExample)
        Me.grpModuleNoSetting.Controls.Add(Me.lblFormat)
        Me.grpModuleNoSetting.Controls.Add(Me.cboFormat)
        Me.grpModuleNoSetting.Controls.Add(Me.txtSuffix)
        Me.grpModuleNoSetting.Controls.Add(Me.lblSuffix)
        Me.grpModuleNoSetting.Controls.Add(Me.txtPrefix)
        Me.grpModuleNoSetting.Controls.Add(Me.lblNoPrefix)
        Me.grpModuleNoSetting.Controls.Add(Me.lstModules)
        Me.grpModuleNoSetting.Location = New System.Drawing.Point(8, 7)
        Me.grpModuleNoSetting.Name = "grpModuleNoSetting"
        Me.grpModuleNoSetting.Size = New System.Drawing.Size(415, 294)
        Me.grpModuleNoSetting.TabIndex = 2
        Me.grpModuleNoSetting.TabStop = False
        Me.grpModuleNoSetting.Text = "Module number settings"
        '
        'cmdTestNumber
        '
        Me.cmdTestNumber.Location = New System.Drawing.Point(372, 262)
        Me.cmdTestNumber.Name = "cmdTestNumber"
        Me.cmdTestNumber.Size = New System.Drawing.Size(38, 22)
        Me.cmdTestNumber.TabIndex = 11
        Me.cmdTestNumber.Text = "Test"
        '
        'txtExampleFormat
        '
        Me.txtExampleFormat.BackColor = System.Drawing.Color.White
        Me.txtExampleFormat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExampleFormat.Location = New System.Drawing.Point(158, 263)
        Me.txtExampleFormat.Name = "txtExampleFormat"
        Me.txtExampleFormat.ReadOnly = True
        Me.txtExampleFormat.Size = New System.Drawing.Size(211, 21)
        Me.txtExampleFormat.TabIndex = 10
        Me.txtExampleFormat.Text = ""
        '
        'lblExample
        '
        Me.lblExample.Location = New System.Drawing.Point(159, 246)
        Me.lblExample.Name = "lblExample"
        Me.lblExample.Size = New System.Drawing.Size(47, 13)
        Me.lblExample.TabIndex = 9
        Me.lblExample.Text = "Example"
        '
        'lblFormat
        '
        Me.lblFormat.Location = New System.Drawing.Point(159, 86)
        Me.lblFormat.Name = "lblFormat"
        Me.lblFormat.Size = New System.Drawing.Size(40, 13)
        Me.lblFormat.TabIndex = 8
        Me.lblFormat.Text = "Format"
        '
        'cboFormat
        '
        Me.cboFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormat.Items.AddRange(New Object() {"[DDMMYY][NUMBER]", "[DDMMYY][NUMBER][SUFFIX]", "[DDMMYYYY][NUMBER]", "[DDMMYYYY][NUMBER][SUFFIX]", "[NUMBER]", "[NUMBER][SUFFIX]", "[PREFIX][DDMMYY][NUMBER]", "[PREFIX][DDMMYY][NUMBER][SUFFIX]", "[PREFIX][DDMMYYYY][NUMBER]", "[PREFIX][DDMMYYYY][NUMBER][SUFFIX]", "[PREFIX][NUMBER]", "[PREFIX][NUMBER][SUFFIX]"})
        Me.cboFormat.Location = New System.Drawing.Point(202, 83)
        Me.cboFormat.Name = "cboFormat"
        Me.cboFormat.Size = New System.Drawing.Size(201, 21)
        Me.cboFormat.Sorted = True
        Me.cboFormat.TabIndex = 7
        '
        'txtSuffix
        '
        Me.txtSuffix.Location = New System.Drawing.Point(202, 51)
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.Size = New System.Drawing.Size(201, 21)
        Me.txtSuffix.TabIndex = 6
        Me.txtSuffix.Text = ""
        '
        'lblSuffix
        '
        Me.lblSuffix.Location = New System.Drawing.Point(159, 52)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(40, 13)
        Me.lblSuffix.TabIndex = 5
        Me.lblSuffix.Text = "Suffix"
        '
        'txtPrefix
        '
        Me.txtPrefix.Location = New System.Drawing.Point(202, 19)
        Me.txtPrefix.Name = "txtPrefix"
        Me.txtPrefix.Size = New System.Drawing.Size(201, 21)
        Me.txtPrefix.TabIndex = 4
        Me.txtPrefix.Text = ""
        '
        'lblNoPrefix
        '
        Me.lblNoPrefix.Location = New System.Drawing.Point(159, 21)
        Me.lblNoPrefix.Name = "lblNoPrefix"
        Me.lblNoPrefix.Size = New System.Drawing.Size(40, 13)
        Me.lblNoPrefix.TabIndex = 3
        Me.lblNoPrefix.Text = "Prefix"
        '
        'lstModules
        '
        Me.lstModules.HorizontalScrollbar = True
        Me.lstModules.Items.AddRange(New Object() {"COMP_OPP_ID_COUNTER", "COMPANY_CONTACT_ID_COUNTER", "COMPANY_ID_COUNTER", "CUSTOMER_ID_COUNTER", "DOCUMENT_ID_COUNTER", "EXTRA_INFO_ID_COUNTER", "HISTORY_ID_COUNTER", "INVOICE_ID_COUNTER", "NEXT_OF_KIN_ID_COUNTER", "PERSONNEL_ID_COUNTER", "PROD_XTRA_INFO_ID_COUNTER", "PRODUCT_ID_COUNTER", "QUALIFICATION_ID_COUNTER", "QUOTE_ID_COUNTER"})
        Me.lstModules.Location = New System.Drawing.Point(7, 20)
        Me.lstModules.Name = "lstModules"
        Me.lstModules.Size = New System.Drawing.Size(142, 264)
        Me.lstModules.Sorted = True
        Me.lstModules.TabIndex = 2
        '
        'tabDatabase
        '
        Me.tabDatabase.Controls.Add(Me.txtPortNumber)
        Me.tabDatabase.Controls.Add(Me.lblPortNo)
        Me.tabDatabase.Controls.Add(Me.lblSecTimeout)
        Me.tabDatabase.Controls.Add(Me.txtConnectionTimeout)
        Me.tabDatabase.Controls.Add(Me.lblTimeout)
        Me.tabDatabase.Controls.Add(Me.txtmySQLInfo)
        Me.tabDatabase.Controls.Add(Me.lblServerInfo)
        Me.tabDatabase.Controls.Add(Me.cmdTestConnection)
        Me.tabDatabase.Controls.Add(Me.txtmySQLServer)
        Me.tabDatabase.Controls.Add(Me.lblmySQLServer)
        Me.tabDatabase.Location = New System.Drawing.Point(4, 22)
        Me.tabDatabase.Name = "tabDatabase"
        Me.tabDatabase.Size = New System.Drawing.Size(605, 306)
        Me.tabDatabase.TabIndex = 1
        Me.tabDatabase.Text = "Database"
        '
        'txtPortNumber
        '
        Me.txtPortNumber.Location = New System.Drawing.Point(429, 12)
        Me.txtPortNumber.Name = "txtPortNumber"
        Me.txtPortNumber.Size = New System.Drawing.Size(44, 21)
        Me.txtPortNumber.TabIndex = 9
        Me.txtPortNumber.Text = ""
        '
        'lblPortNo
        '
        Me.lblPortNo.Location = New System.Drawing.Point(359, 15)
        Me.lblPortNo.Name = "lblPortNo"
        Me.lblPortNo.Size = New System.Drawing.Size(68, 16)
        Me.lblPortNo.TabIndex = 8
        Me.lblPortNo.Text = "Port Number"
        '
        'lblSecTimeout
        '
        Me.lblSecTimeout.Location = New System.Drawing.Point(171, 68)
        Me.lblSecTimeout.Name = "lblSecTimeout"
        Me.lblSecTimeout.Size = New System.Drawing.Size(54, 16)
        Me.lblSecTimeout.TabIndex = 7
        Me.lblSecTimeout.Text = "second(s)"
        '
        'txtConnectionTimeout
        '
        Me.txtConnectionTimeout.Enabled = False
        Me.txtConnectionTimeout.Location = New System.Drawing.Point(116, 64)
        Me.txtConnectionTimeout.Name = "txtConnectionTimeout"
        Me.txtConnectionTimeout.Size = New System.Drawing.Size(51, 21)
        Me.txtConnectionTimeout.TabIndex = 6
        Me.txtConnectionTimeout.Text = ""
        '
        'lblTimeout
        '
        Me.lblTimeout.Location = New System.Drawing.Point(8, 67)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(107, 15)
        Me.lblTimeout.TabIndex = 5
        Me.lblTimeout.Text = "Connection Timeout"
        '
        'txtmySQLInfo
        '
        Me.txtmySQLInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmySQLInfo.Location = New System.Drawing.Point(116, 38)
        Me.txtmySQLInfo.Name = "txtmySQLInfo"
        Me.txtmySQLInfo.ReadOnly = True
        Me.txtmySQLInfo.Size = New System.Drawing.Size(481, 21)
        Me.txtmySQLInfo.TabIndex = 4
        Me.txtmySQLInfo.Text = ""
        '
        'lblServerInfo
        '
        Me.lblServerInfo.Location = New System.Drawing.Point(8, 41)
        Me.lblServerInfo.Name = "lblServerInfo"
        Me.lblServerInfo.Size = New System.Drawing.Size(102, 16)
        Me.lblServerInfo.TabIndex = 3
        Me.lblServerInfo.Text = "mySQL Server Info"
        '
        'cmdTestConnection
        '
        Me.cmdTestConnection.Location = New System.Drawing.Point(482, 11)
        Me.cmdTestConnection.Name = "cmdTestConnection"
        Me.cmdTestConnection.Size = New System.Drawing.Size(115, 22)
        Me.cmdTestConnection.TabIndex = 2
        Me.cmdTestConnection.Text = "Test Connection"
        '
        'txtmySQLServer
        '
        Me.txtmySQLServer.Location = New System.Drawing.Point(116, 12)
        Me.txtmySQLServer.Name = "txtmySQLServer"
        Me.txtmySQLServer.Size = New System.Drawing.Size(239, 21)
        Me.txtmySQLServer.TabIndex = 1
        Me.txtmySQLServer.Text = ""
        '
        'lblmySQLServer
        '
        Me.lblmySQLServer.Location = New System.Drawing.Point(8, 13)
        Me.lblmySQLServer.Name = "lblmySQLServer"
        Me.lblmySQLServer.Size = New System.Drawing.Size(84, 16)
        Me.lblmySQLServer.TabIndex = 0
        Me.lblmySQLServer.Text = "mySQL Server"
        '
        'tabDefaultApps
        '
        Me.tabDefaultApps.Controls.Add(Me.cmdBrowseExtApp)
        Me.tabDefaultApps.Controls.Add(Me.txtExtAppPath)
        Me.tabDefaultApps.Controls.Add(Me.lblExtAppPath)
        Me.tabDefaultApps.Controls.Add(Me.lstExtApp)
        Me.tabDefaultApps.Controls.Add(Me.lblExtApp)
        Me.tabDefaultApps.Location = New System.Drawing.Point(4, 22)
        Me.tabDefaultApps.Name = "tabDefaultApps"
        Me.tabDefaultApps.Size = New System.Drawing.Size(605, 306)
        Me.tabDefaultApps.TabIndex = 4
        Me.tabDefaultApps.Text = "Default Applications"
        '
        'cmdBrowseExtApp
        '
        Me.cmdBrowseExtApp.Location = New System.Drawing.Point(521, 28)
        Me.cmdBrowseExtApp.Name = "cmdBrowseExtApp"
        Me.cmdBrowseExtApp.TabIndex = 4
        Me.cmdBrowseExtApp.Text = "Browse"
        '
        'txtExtAppPath
        '
        Me.txtExtAppPath.BackColor = System.Drawing.Color.White
        Me.txtExtAppPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExtAppPath.Location = New System.Drawing.Point(163, 29)
        Me.txtExtAppPath.Name = "txtExtAppPath"
        Me.txtExtAppPath.ReadOnly = True
        Me.txtExtAppPath.Size = New System.Drawing.Size(349, 21)
        Me.txtExtAppPath.TabIndex = 3
        Me.txtExtAppPath.Text = ""
        '
        'lblExtAppPath
        '
        Me.lblExtAppPath.Location = New System.Drawing.Point(163, 9)
        Me.lblExtAppPath.Name = "lblExtAppPath"
        Me.lblExtAppPath.Size = New System.Drawing.Size(170, 16)
        Me.lblExtAppPath.TabIndex = 2
        Me.lblExtAppPath.Text = "Full path for external application"
        '
        'lstExtApp
        '
        Me.lstExtApp.HorizontalScrollbar = True
        Me.lstExtApp.Items.AddRange(New Object() {"CALCULATOR"})
        Me.lstExtApp.Location = New System.Drawing.Point(9, 29)
        Me.lstExtApp.Name = "lstExtApp"
        Me.lstExtApp.Size = New System.Drawing.Size(143, 264)
        Me.lstExtApp.TabIndex = 1
        '
        'lblExtApp
        '
        Me.lblExtApp.Location = New System.Drawing.Point(9, 9)
        Me.lblExtApp.Name = "lblExtApp"
        Me.lblExtApp.Size = New System.Drawing.Size(111, 15)
        Me.lblExtApp.TabIndex = 0
        Me.lblExtApp.Text = "External Application"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(526, 359)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(92, 26)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(428, 359)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(92, 26)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Save"
        '
        'clrdColorChooser
        '
        Me.clrdColorChooser.AnyColor = True
        Me.clrdColorChooser.FullOpen = True
        '
        'tltPreferences
        '
        Me.tltPreferences.AutoPopDelay = 6000
        Me.tltPreferences.InitialDelay = 500
        Me.tltPreferences.ReshowDelay = 100
        '
        'frmPreferences
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(630, 395)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.tabPreferences)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreferences"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.tabPreferences.ResumeLayout(False)
        Me.tabDisplay.ResumeLayout(False)
        Me.grpColours.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.tabUniqueNoGen.ResumeLayout(False)
        Me.grpModuleNoSetting.ResumeLayout(False)
        Me.tabDatabase.ResumeLayout(False)
        Me.tabDefaultApps.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
