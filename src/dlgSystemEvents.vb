Imports MySql.Data.MySqlClient

''' <summary>
''' Lists due system events and lets the user snooze them, dismiss them, or open the related record.
''' DatabaseConnection must be set before the form loads, because loading and every update use it.
''' </summary>
Public Class dlgSystemEvents
    Inherits System.Windows.Forms.Form

    Private cnDBConnection As MySqlConnection
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strCallerModuleID As String
    Private blnHasBeenChanged As Boolean
    Private dsCurrentDataSet As DataSet
    Private blnInsertMode As Boolean
    Private itmLaunchItem As ListViewItem

    ' =========================================
    ' Connection to database functions
    ' =========================================
    Public Property DatabaseConnection() As MySql.Data.MySqlClient.MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal value As MySql.Data.MySqlClient.MySqlConnection)
            cnDBConnection = value
        End Set
    End Property

    ' ============================================
    ' Form variables
    ' ============================================

    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal value As DataSet)
            dsCurrentDataSet = value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal value As String)
            strLastSQLCommand = value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal value As String)
            strLastSQLQuery = value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID

        End Get
        Set(ByVal value As String)
            strCurrentUserID = value
        End Set
    End Property

    Public Property CallerModuleID() As String
        Get
            CallerModuleID = strCallerModuleID
        End Get
        Set(ByVal value As String)
            strCallerModuleID = value
        End Set
    End Property

    ' ============================================
    ' Private Subroutines and Functions
    ' ============================================
    Private Sub dlgSystemEvents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during loading is reported through SBSErrorHandling and the form still opens,
        ' possibly with an empty list.
        On Error GoTo ErrorHandler

        ' Initialise form
        InitialiseForm()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "dlgSearchForm_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub cmdSnooze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSnooze.Click
        On Error GoTo ErrorHandler

        'Snooze selected events --> Set their NEXT_REMINDER to current time + snooze value in minutes
        Dim strSnoozeTime As String
        Dim intSnooze As Integer
        Dim singSnoozeCheck As Single

        ' Must read the same setting as PopulateSnoozeComboBox, so that every listed choice passes
        ' the multiple check below.
        strSnoozeTime = ReadSettingsInXML("Settings", "SysEventTimer", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, SBS_DEF_SYSTEM_EVENT_TIMER, False)
        ' The setting is converted implicitly to Integer. A non-numeric value raises an error that
        ' goes to ErrorHandler before anything is snoozed.
        intSnooze = Trim(strSnoozeTime)

        ' Val reads the leading number of the typed text, so "15abc" gives 15. With an interval of
        ' 5, entering 12 leaves 2 and is rejected, while 25 leaves 0 and passes. Empty, zero or
        ' negative text is rejected.
        singSnoozeCheck = Val(cboSnoozeFor.Text) Mod intSnooze

        If singSnoozeCheck <> 0 Or Val(cboSnoozeFor.Text) <= 0 Then
            MsgBox("The custom value of snooze must be a positive multiple of " & intSnooze, MsgBoxStyle.Information, "Invalid custom snooze value")
            Exit Sub
        Else
            ' At least one item is selected, snooze the selected item(s)
            If lvwSystemEvents.SelectedItems.Count > 0 Then
                ' Only reached when the typed value is a multiple of the interval and at least one
                ' row is selected.
                SaveSnoozeItems()
            Else
                ' No item is selected, give warning
                MsgBox("Select at least 1 value to be put into snooze", MsgBoxStyle.Information, "Select at least 1 item")
                Exit Sub
            End If

            ' If there is no more item in list view then close the dialog
            If lvwSystemEvents.Items.Count < 1 Then
                ' Closes the dialog once every listed event has been snoozed or dismissed.
                Me.Close()
            End If
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "cmdSnooze_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdDismissSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDismissSelected.Click
        On Error GoTo ErrorHandler

        ' Dismisses selected events --> Set their DISMISS to true and remove the selected event(s)
        If lvwSystemEvents.SelectedItems.Count > 0 Then
            ' Marks the selected events as dismissed in the table and removes them from the list.
            DismissSelectedItems()
        Else
            MsgBox("Select at least 1 value to be dimissed", MsgBoxStyle.Information, "Select at least 1 item")
            Exit Sub
        End If

        ' If there is no more item in list view then close the dialog
        If lvwSystemEvents.Items.Count < 1 Then
            ' Closes the dialog once every listed event has been snoozed or dismissed.
            Me.Close()
        End If
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "cmdDismissSelected_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lvwSystemEvents_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSystemEvents.DoubleClick
        On Error GoTo ErrorHandler

        ' Launch event source module
        ' only one item can be selected!

        Dim itmEventToBeLaunched As ListViewItem
        Dim strModuleID As String

        ' check if user chooses an event to be launched
        If lvwSystemEvents.SelectedItems.Count < 1 Then
            ' Double-click opens only the first selected event.
            MsgBox("Please select an event to be opened", MsgBoxStyle.Information, "Choose an event")
            Exit Sub
        End If

        itmEventToBeLaunched = lvwSystemEvents.SelectedItems(0)
        itmLaunchItem = itmEventToBeLaunched
        ' The module ID is the first subitem, as set in PopulateEventsListView. The Select chooses
        ' which record form opens.
        strModuleID = itmEventToBeLaunched.SubItems(1).Text

        Select Case strModuleID
            Case SBS_MODULE_PRODUCT
                LaunchProductModule()
            Case SBS_MODULE_CRM_COMPANY_OPP_INFO
                LaunchCompanyModule()
            Case SBS_MODULE_PERSONNEL
                LaunchPersonnelModule()
            Case SBS_MODULE_INVOICE
                LaunchInvoiceModule()
            Case Else
                ' Leaves without opening anything when the module ID matches no known form.
                MsgBox("Unrecognised Module ID", MsgBoxStyle.Information, "Unrecognised Module ID")
                Exit Sub
        End Select
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "lvwSystemEvents_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
    Private Sub cmdOpenRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenRecord.Click
        On Error GoTo ErrorHandler

        ' Launch event source module

        Dim intItemCount As Integer
        Dim itmEventToBeLaunched As ListViewItem
        Dim strModuleID As String

        ' check if user chooses an event to be launched
        If lvwSystemEvents.SelectedItems.Count < 1 Then
            MsgBox("Please select an event to be opened", MsgBoxStyle.Information, "Choose an event")
            Exit Sub
        End If

        For intItemCount = 0 To lvwSystemEvents.SelectedItems.Count - 1
            itmEventToBeLaunched = lvwSystemEvents.SelectedItems(intItemCount)
            itmLaunchItem = itmEventToBeLaunched
            strModuleID = itmEventToBeLaunched.SubItems(1).Text

            Select Case strModuleID
                Case SBS_MODULE_PRODUCT
                    LaunchProductModule()
                Case SBS_MODULE_CRM_COMPANY_OPP_INFO
                    LaunchCompanyModule()
                Case SBS_MODULE_PERSONNEL
                    LaunchPersonnelModule()
                Case SBS_MODULE_INVOICE
                    LaunchInvoiceModule()
                Case Else
                    MsgBox("Unrecognised Module ID", MsgBoxStyle.Information, "Unrecognised Module ID")
                    ' An unknown module ID ends the loop, so selected items after it are not
                    ' opened.
                    Exit Sub
            End Select
        Next
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "cmdOpenRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub cmdDismissAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDismissAll.Click
        On Error GoTo ErrorHandler

        ' Mark them all as selected and dismiss
        Dim intItemCount As Integer

        ' Make all item selected
        For intItemCount = 0 To lvwSystemEvents.Items.Count - 1
            ' Selects every row so that DismissSelectedItems covers the whole list. The dialog
            ' then closes once the list is empty.
            lvwSystemEvents.Items(intItemCount).Selected = True
        Next

        ' Dismiss all items
        DismissSelectedItems()

        ' If everything has been dismissed then close the dialog
        If lvwSystemEvents.Items.Count < 1 Then Me.Close()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "cmdDismissAll_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Loads only events that are due. NEXT_REMINDER is unset or already passed by the server
    ''' clock, and DISMISS is not 'TRUE'. The IS NULL test is needed because NULL &lt;&gt; 'TRUE' is
    ''' unknown in SQL and would drop events that were never dismissed.
    ''' </summary>
    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        ' Receives the row count from the load call.
        Dim intRowCount As Integer

        ' Change colour according to selection
        ApplyColorCustomisation(Me)

        ' Load key rows in System Events into dataset and populate the events and modules
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_SYSTEM_EVENTS_TABLE_NAME, _
                                                    DatabaseConnection, _
                                                    "(NEXT_REMINDER IS NULL OR NOW() >= NEXT_REMINDER) " & _
                                                    "AND (DISMISS <> 'TRUE' OR DISMISS IS NULL) ", "", _
                                                    intRowCount, LastSQLQuery)

        ' Create SQL command
        LastSQLCommand = LastSQLQuery

        ' Populate Snooze ComboBox
        PopulateSnoozeComboBox()

        ' Populate data into listview
        PopulateEventsListView()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PopulateEventsListView()
        On Error GoTo ErrorHandler

        ' This subroutine populates events into ListView
        Dim intRows As Integer
        Dim itmEventItem As ListViewItem
        Dim edrEventRow As DataRow
        Dim strEventKey As String

        ' Clear listview first
        lvwSystemEvents.Items.Clear()

        ' If there is data retrieved then populate all the items
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            For intRows = 0 To CurrentDataSet.Tables(0).Rows.Count - 1
                edrEventRow = CurrentDataSet.Tables(0).Rows(intRows)
                ' The column order must match the headers. SubItems(1) is MODULE_ID, which the
                ' open-record code reads by that index.
                itmEventItem = New ListViewItem(DBNullToString(edrEventRow("EVENT_ID"), False))

                ' Format the tag as EVENT_ID,KEY_RECORD_1,KEY_RECORD_2,KEY_RECORD_3
                strEventKey = DBNullToString(edrEventRow("EVENT_ID"), False) & "," & _
                                DBNullToString(edrEventRow("KEY_RECORD_1"), False) & "," & _
                                DBNullToString(edrEventRow("KEY_RECORD_2"), False) & "," & _
                                DBNullToString(edrEventRow("KEY_RECORD_3"), False)

                'Add the tag
                itmEventItem.Tag = strEventKey
                ' Add to sub items
                itmEventItem.SubItems.Add(DBNullToString(edrEventRow("MODULE_ID"), False))
                itmEventItem.SubItems.Add(DBNullToString(edrEventRow("DESCRIPTION"), False))
                itmEventItem.SubItems.Add(DBNullToString(edrEventRow("DATE_TIME"), False))
                lvwSystemEvents.Items.AddRange(New ListViewItem() {itmEventItem})
            Next

        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "PopulateEventsListView", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PopulateSnoozeComboBox()
        On Error GoTo ErrorHandler

        ' Populate snooze time according to snooze setting in the settings file
        Dim strSnoozeTime As String
        Dim intSnooze As Integer

        strSnoozeTime = ReadSettingsInXML("Settings", "SysEventTimer", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, SBS_DEF_SYSTEM_EVENT_TIMER, False)
        intSnooze = Trim(strSnoozeTime)

        ' Clear all items first
        cboSnoozeFor.Items.Clear()

        ' Populates minutes into the combo box
        cboSnoozeFor.Items.Add(intSnooze * 1)
        cboSnoozeFor.Items.Add(intSnooze * 5)
        cboSnoozeFor.Items.Add(intSnooze * 10)
        cboSnoozeFor.Items.Add(intSnooze * 20)
        cboSnoozeFor.Items.Add(intSnooze * 40)
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "PopulateEventsListView", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub SaveSnoozeItems()
        On Error GoTo ErrorHandler
        Dim intItemCount As Integer
        Dim itmEventItem As ListViewItem
        Dim strSQLStatement As String
        Dim strItemKey() As String
        Dim blnResult As Boolean

        ' For each item that is selected, the Next Reminder will be set by adding
        ' current time and the snooze value in the event table
        For intItemCount = 0 To lvwSystemEvents.SelectedItems.Count - 1
            itmEventItem = lvwSystemEvents.SelectedItems(intItemCount)

            ' The tag holds EVENT_ID,KEY_RECORD_1,KEY_RECORD_2,KEY_RECORD_3, so key values must
            ' not contain a comma. Otherwise the split fields shift and the WHERE clause targets
            ' other values.
            strItemKey = Split(itmEventItem.Tag, ",")

            ' NEXT_REMINDER is built from the server's NOW(), the same clock that the load filter
            ' compares it with.
            strSQLStatement = "UPDATE SYSTEM_EVENTS SET NEXT_REMINDER = NOW() + INTERVAL " & _
                                CLng(Val(cboSnoozeFor.Text)) & _
                                " MINUTE WHERE EVENT_ID = '" & MySqlHelper.EscapeString(strItemKey(0)) & _
                                "' AND KEY_RECORD_1 = '" & MySqlHelper.EscapeString(strItemKey(1)) & _
                                "' AND KEY_RECORD_2 = '" & MySqlHelper.EscapeString(strItemKey(2)) & _
                                "' AND KEY_RECORD_3 = '" & MySqlHelper.EscapeString(strItemKey(3)) & "' "
            blnResult = ExecuteMySQLStatement(strSQLStatement, DatabaseConnection, "")
            If Not blnResult Then Exit Sub
        Next

        ' After snooze, remove the selected item(s) immediately
        For intItemCount = lvwSystemEvents.SelectedItems.Count - 1 To 0 Step -1
            ' Walks backward because each Remove shrinks SelectedItems. A forward loop would skip
            ' every other item and run past the end of the collection.
            lvwSystemEvents.SelectedItems(intItemCount).Remove()
        Next

        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "SaveSnoozeItems", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub LaunchProductModule()
        On Error GoTo ErrorHandler
        Dim objProduct As frmProduct
        Dim strItemKey() As String

        ' The dialog is TopMost. Clearing it lets the opened record form come to the front instead
        ' of staying behind this dialog.
        Me.TopMost = False

        objProduct = New frmProduct

        ' Format the item key to an array
        strItemKey = Split(itmLaunchItem.Tag, ",")

        ' Initialise connection and set the product ID that has been selected and show
        ' the instance to avoid duplicating the code on opening the instance in frmProduct
        objProduct.DatabaseConnection = DatabaseConnection
        ' Opens the record of the item being launched. KEY_RECORD_1 holds the product ID.
        objProduct.ProductID = strItemKey(1)
        objProduct.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "LunchProductModule", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub DismissSelectedItems()
        On Error GoTo ErrorHandler

        Dim intItemCount As Integer
        Dim blnResult As Boolean
        Dim strSQLStatement As String
        Dim strItemKey() As String

        For intItemCount = 0 To lvwSystemEvents.SelectedItems.Count - 1

            ' Mark the dismisses column in SYSTEM_EVENT table to true for all item selected
            strItemKey = Split(lvwSystemEvents.SelectedItems(intItemCount).Tag, ",")

            ' 'TRUE' must match the literal compared in the load filter of InitialiseForm, or
            ' dismissed events will show again.
            strSQLStatement = "UPDATE SYSTEM_EVENTS SET DISMISS = 'TRUE' " & _
                              "WHERE EVENT_ID = '" & MySqlHelper.EscapeString(strItemKey(0)) & _
                                "' AND KEY_RECORD_1 = '" & MySqlHelper.EscapeString(strItemKey(1)) & _
                                "' AND KEY_RECORD_2 = '" & MySqlHelper.EscapeString(strItemKey(2)) & _
                                "' AND KEY_RECORD_3 = '" & MySqlHelper.EscapeString(strItemKey(3)) & "' "

            blnResult = ExecuteMySQLStatement(strSQLStatement, DatabaseConnection, "")
            If Not blnResult Then Exit Sub

        Next

        ' Remove the item from the list view if dismissed
        For intItemCount = lvwSystemEvents.SelectedItems.Count - 1 To 0 Step -1
            ' Removes in reverse for the same reason as in SaveSnoozeItems: each Remove shrinks
            ' SelectedItems, so only a backward index stays valid.
            lvwSystemEvents.SelectedItems(intItemCount).Remove()
        Next

        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "DismissSelectedItems", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub LaunchCompanyModule()
        On Error GoTo ErrorHandler
        Dim objCompany As frmCRMCompany
        Dim strItemKey() As String

        Me.TopMost = False

        objCompany = New frmCRMCompany

        ' Format the item key to an array
        strItemKey = Split(itmLaunchItem.Tag, ",")

        ' Initialise connection and set the company ID that has been selected and show
        ' the instance to avoid duplicating the code on opening the instance in frmCRMCompany
        objCompany.DatabaseConnection = DatabaseConnection
        ' Opens the record of the item being launched. KEY_RECORD_1 holds the company ID.
        objCompany.CompanyID = strItemKey(1)
        objCompany.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "LaunchCompanyModule", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub LaunchPersonnelModule()
        On Error GoTo ErrorHandler
        Dim objPersonnel As frmPersonnel
        Dim strItemKey() As String

        Me.TopMost = False

        objPersonnel = New frmPersonnel

        ' Format the item key to an array
        strItemKey = Split(itmLaunchItem.Tag, ",")

        ' Initialise connection and set the personnel ID that has been selected and show
        ' the instance to avoid duplicating the code on opening the instance in frmPersonnel
        objPersonnel.DatabaseConnection = DatabaseConnection
        ' Opens the record of the item being launched. KEY_RECORD_1 holds the personnel ID.
        objPersonnel.PersonnelID = strItemKey(1)
        objPersonnel.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "LaunchCompanyModule", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub LaunchInvoiceModule()
        On Error GoTo ErrorHandler
        Dim objInvoice As frmInvoice
        Dim strItemKey() As String

        Me.TopMost = False

        objInvoice = New frmInvoice

        ' Format the item key to an array
        strItemKey = Split(itmLaunchItem.Tag, ",")

        ' Initialise connection and set the invoice ID and version that have been selected and show
        ' the instance to avoid duplicating the code on opening the instance in frmInvoice
        objInvoice.DatabaseConnection = DatabaseConnection
        ' KEY_RECORD_1 holds the invoice ID and KEY_RECORD_2 the version, both taken from the
        ' item being launched.
        objInvoice.InvoiceID = strItemKey(1)
        objInvoice.InvoiceVer = strItemKey(2)
        objInvoice.Show()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgSystemEvents.vb", "LaunchInvoiceModule", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
End Class
