''' <summary>
''' Drives the main window and its preferences, system-event and support routines as a user would,
''' against a live MySQL database and the settings file named by SettingsFile. Timer ticks, list
''' double-clicks and column clicks are raised through reflection on protected On* methods, so their
''' handlers run at once, without a message loop. Every window opened is closed in a Finally block,
''' and the shared connection is closed there too. Tests that rewrite the settings file first read
''' its whole text and write it back in Finally, so later tests and startups read the original
''' values.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Read once for each test class instance, which xUnit creates per test, so each test works on
    ''' the same settings path.
    ''' </summary>
    Private ReadOnly strSettingsFile As String = SettingsFile()

    <Fact>
    Public Sub StartUpConnectsAndLoadsSettings()
        Dim frm As New frmMain
        Try
            ' The status panel text is the only sign of which startup branch ran: a connected
            ' start shows this message and a failed one shows the message checked in the next
            ' test.
            Assert.Equal("Successfully connected to database", frm.pnlInformation.Text)
            Assert.Equal(ConnectionState.Open, frm.DatabaseConnection.State)
            ' Startup copies the GST rate from the settings into the shared sngGSTRate, which is
            ' compared here as a Single.
            Assert.Equal(0.1F, sngGSTRate)
            Assert.True(frm.mnuCRMModule.Enabled And frm.lstModules.Enabled)
            ' The logo's background colour, taken at pixel (1, 1), is made transparent.
            Assert.Equal(0, CType(frm.picCompanyLogo.Image, Drawing.Bitmap).GetPixel(1, 1).A)
        Finally
            ' Every test that builds a connected frmMain closes its connection before Dispose, so
            ' no open connection outlives the test.
            frm.DatabaseConnection.Close()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub StartUpWithoutDatabaseLocksDownModules()
        ' Kept so the Finally block can put the file back byte for byte after the port is
        ' overwritten.
        Dim strSaved As String = IO.File.ReadAllText(strSettingsFile)
        Dim frm As frmMain = Nothing
        Try
            ' Port 1 makes the connection fail, so the constructor takes the locked-down branch.
            SaveSettingsInXML("DB Settings", "Port Number", "1", strSettingsFile)
            frm = New frmMain
            Assert.Equal("Fail to connect to database, cannot proceed", frm.pnlInformation.Text)
            Assert.False(frm.mnuCRMModule.Enabled Or frm.mnuAdministration.Enabled Or frm.mnuProducts.Enabled Or _
                         frm.mnuInvoice.Enabled Or frm.mnuQuotation.Enabled Or frm.mnuPersonnel.Enabled Or frm.lstModules.Enabled)
            ' Preferences stays enabled so the database settings can be corrected; About and Exit
            ' need no database.
            Assert.True(frm.mnuPreferences.Enabled And frm.mnuAbout.Enabled And frm.mnuExit.Enabled)
        Finally
            IO.File.WriteAllText(strSettingsFile, strSaved)
            If frm IsNot Nothing Then frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ClockTickShowsDateAndTime()
        Dim frm As New frmMain
        Try
            ' Interval is in milliseconds, so the clock updates once a second.
            Assert.True(frm.tmrMain.Enabled And frm.tmrMain.Interval = 1000)
            ' Both panels are blanked first, so the checks below pass only if the tick itself
            ' wrote them.
            frm.pnlDate.Text = ""
            frm.pnlTime.Text = ""
            TickTimer(frm, 1)
            Assert.Equal(Format(Today, "d MMMM yyyy"), frm.pnlDate.Text)
            Assert.Equal(Format(Now, SBS_DEF_SHORT_TIME_AMPM_FORMAT), frm.pnlTime.Text)
        Finally
            frm.DatabaseConnection.Close()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ModuleListAndMenusOpenModulesWithSharedConnection()
        Dim frm As New frmMain
        Try
            ' The main window is shown before any module is opened from it.
            frm.Show()
            ' Each call must open exactly one new form of the given type and closes it again, so
            ' the next call starts from the same set of open forms.
            OpensModule(Of frmCRMCompany)(frm, Sub() DoubleClickModule(frm, "CRM_Company"))
            OpensModule(Of frmProduct)(frm, Sub() DoubleClickModule(frm, "Products"))
            OpensModule(Of frmQuote)(frm, Sub() DoubleClickModule(frm, "Quote"))
            OpensModule(Of frmInvoice)(frm, Sub() DoubleClickModule(frm, "Invoice"))
            OpensModule(Of frmPersonnel)(frm, Sub() DoubleClickModule(frm, "Personnel"))
            ' The same modules reached from the menus must behave as the module list does.
            OpensModule(Of frmProduct)(frm, Sub() frm.mnuProducts.PerformClick())
            OpensModule(Of frmQuote)(frm, Sub() frm.mnuQuotation.PerformClick())
            OpensModule(Of frmInvoice)(frm, Sub() frm.mnuInvoice.PerformClick())
        Finally
            frm.DatabaseConnection.Close()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CrmMenuOpensCompanyAndIndividualModules()
        Dim frm As New frmMain
        Try
            frm.Show()
            OpensModule(Of frmCRMCompany)(frm, Sub() frm.mnuCompany.PerformClick())
            OpensModule(Of frmCRMIndividual)(frm, Sub() frm.mnuCustomer.PerformClick())
        Finally
            frm.DatabaseConnection.Close()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesSharedConnectionAndWindow()
        Dim frm As New frmMain
        ' Captured before Exit, because Exit sets the form's DatabaseConnection to Nothing, as
        ' checked below.
        Dim cn As MySqlConnection = frm.DatabaseConnection
        frm.Show()
        frm.mnuExit.PerformClick()
        Assert.Equal(ConnectionState.Closed, cn.State)
        Assert.Null(frm.DatabaseConnection)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub SplashAndAboutShowVersion()
        Dim frmSplash As New frmSplashScreen
        Dim frmAbt As New frmAbout
        Try
            frmSplash.Show()
            Assert.EndsWith("(v1.0.0)", frmSplash.lblSystemName.Text)
            frmAbt.Show()
            Assert.Equal("v1.0.0", frmAbt.lblVersion.Text)
        Finally
            frmSplash.Close()
            frmAbt.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PreferencesLoadSaveAndNextStartReadsSavedValue()
        Dim strSaved As String = IO.File.ReadAllText(strSettingsFile)
        Dim cn As MySqlConnection = OpenConnection()
        Dim dlgPrefs As New frmPreferences
        Dim frm As frmMain = Nothing
        Try
            ' Emptied so the counter rows read back at the end can come only from this save.
            EmptyTables(cn, "PROGRAM_SETTINGS")
            SaveSettingsInXML("Settings", "GST Rate", "0.125", strSettingsFile)
            SaveSettingsInXML("Settings", "AdvancedSearch", "True", strSettingsFile)
            SaveSettingsInXML("Settings", "EasySearch", "False", strSettingsFile)
            SaveSettingsInXML("ExternalApps", "CALCULATOR_PATH", "/usr/bin/bc", strSettingsFile)
            dlgPrefs.DatabaseConnection = cn
            dlgPrefs.Show()
            Assert.Equal("0.125", dlgPrefs.txtGSTRate.Text)
            Assert.True(dlgPrefs.chkAdvancedSearch.Checked And Not dlgPrefs.chkEasySearch.Checked)
            Assert.True(dlgPrefs.tabUniqueNoGen.Enabled)
            ' Selecting an external application loads its stored path; the calculator is expected
            ' at index 0.
            dlgPrefs.lstExtApp.SelectedIndex = 0
            Assert.Equal("/usr/bin/bc", dlgPrefs.txtExtAppPath.Text)

            dlgPrefs.txtGSTRate.Text = "0.15"
            dlgPrefs.panFormColor.BackColor = Drawing.Color.LightBlue
            ' The edited format and prefix belong to this counter and are stored under its name
            ' plus _FORMAT and _PREFIX.
            dlgPrefs.lstModules.SelectedItem = "INVOICE_ID_COUNTER"
            dlgPrefs.cboFormat.Text = "[PREFIX][NUMBER]"
            dlgPrefs.txtPrefix.Text = "INV"
            ' cmdSave ends in a message box, so the save routine behind it is run directly.
            GetType(frmPreferences).GetMethod("SaveSettingToINIXML", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(dlgPrefs, New Object() {strSettingsFile})
            Assert.Equal("0.15", ReadSettingsInXML("Settings", "GST Rate", strSettingsFile))
            Assert.Equal("/usr/bin/bc", ReadSettingsInXML("ExternalApps", "CALCULATOR_PATH", strSettingsFile))
            Assert.Equal("[PREFIX][NUMBER]", Scalar(cn, "SELECT SETTINGS_VALUE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME = 'INVOICE_ID_COUNTER_FORMAT'"))
            Assert.Equal("INV", Scalar(cn, "SELECT SETTINGS_VALUE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME = 'INVOICE_ID_COUNTER_PREFIX'"))

            ' A fresh main window reads the settings just saved, which shows the save reached the
            ' file that startup uses.
            frm = New frmMain
            Assert.Equal(0.15F, sngGSTRate)
            ' Compared as ARGB values, because a named Color such as LightBlue is not Equal to the
            ' same colour built from ARGB.
            Assert.Equal(Drawing.Color.LightBlue.ToArgb(), frm.BackColor.ToArgb())
        Finally
            IO.File.WriteAllText(strSettingsFile, strSaved)
            dlgPrefs.Close()
            ' Both statements after Then belong to the single-line If, so they run only when the
            ' window was created.
            If frm IsNot Nothing Then frm.DatabaseConnection.Close() : frm.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PreferencesShowAndTestIdFormatOfSelectedCounter()
        Dim cn As MySqlConnection = OpenConnection()
        Dim dlgPrefs As New frmPreferences
        Try
            EmptyTables(cn, "PROGRAM_SETTINGS")
            ' Seeds the quote counter with a format that uses all three parts.
            Call New MySqlCommand("INSERT INTO PROGRAM_SETTINGS VALUES ('QUOTE_ID_COUNTER_FORMAT', '[PREFIX][NUMBER][SUFFIX]'), " & _
                                  "('QUOTE_ID_COUNTER_PREFIX', 'Q-'), ('QUOTE_ID_COUNTER_SUFFIX', '-X')", cn).ExecuteNonQuery()
            dlgPrefs.DatabaseConnection = cn
            dlgPrefs.Show()
            dlgPrefs.lstModules.SelectedItem = "QUOTE_ID_COUNTER"
            Assert.Equal("[PREFIX][NUMBER][SUFFIX]", dlgPrefs.cboFormat.Text)
            Assert.Equal("Q-", dlgPrefs.txtPrefix.Text)
            dlgPrefs.tabPreferences.SelectedTab = dlgPrefs.tabUniqueNoGen
            dlgPrefs.txtMaxNoOfDigit.Text = "4"
            dlgPrefs.chkZeroPadding.Checked = True
            dlgPrefs.cmdTestNumber.PerformClick()
            ' Four digits with zero padding turn the number 1 into 0001, placed between prefix Q-
            ' and suffix -X.
            Assert.Equal("Q-0001-X", dlgPrefs.txtExampleFormat.Text)
        Finally
            dlgPrefs.Close()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PreferencesTestConnectionResetColoursSearchTicksAndCancel()
        Dim strSaved As String = IO.File.ReadAllText(strSettingsFile)
        Dim cn As MySqlConnection = OpenConnection()
        Dim dlgPrefs As New frmPreferences
        Try
            dlgPrefs.DatabaseConnection = cn
            dlgPrefs.Show()
            dlgPrefs.tabPreferences.SelectedTab = dlgPrefs.tabDatabase
            ' The connection test writes the server details, including the version reported by the
            ' open connection.
            dlgPrefs.cmdTestConnection.PerformClick()
            Assert.Contains("[Server Version : " & cn.ServerVersion & "]", dlgPrefs.txtmySQLInfo.Text)

            dlgPrefs.panROBox.BackColor = Drawing.Color.Red
            dlgPrefs.panNormalTextBox.BackColor = Drawing.Color.Red
            dlgPrefs.tabPreferences.SelectedTab = dlgPrefs.tabDisplay
            dlgPrefs.cmdResetColours.PerformClick()
            ' Reset puts the read-only box back to the default control colour and the normal text
            ' box to white.
            Assert.Equal(Control.DefaultBackColor, dlgPrefs.panROBox.BackColor)
            Assert.Equal(Drawing.Color.White, dlgPrefs.panNormalTextBox.BackColor)

            ' The two search modes are exclusive: checking one unchecks the other, in either
            ' order.
            dlgPrefs.chkEasySearch.Checked = True
            dlgPrefs.chkAdvancedSearch.Checked = True
            Assert.False(dlgPrefs.chkEasySearch.Checked)
            dlgPrefs.chkEasySearch.Checked = True
            Assert.False(dlgPrefs.chkAdvancedSearch.Checked)

            dlgPrefs.txtGSTRate.Text = "0.2"
            ' Cancel disposes the dialog and must leave the settings file exactly as it was,
            ' despite the edited rate.
            dlgPrefs.cmdCancel.PerformClick()
            Assert.True(dlgPrefs.IsDisposed)
            Assert.Equal(strSaved, IO.File.ReadAllText(strSettingsFile))
        Finally
            IO.File.WriteAllText(strSettingsFile, strSaved)
            dlgPrefs.Close()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecreateRootDocStructureCreatesDocumentFolders()
        ' A new GUID in N format gives a folder name that no earlier run has left behind.
        Dim strRoot As String = IO.Path.Combine(IO.Path.GetTempPath(), "sbs-docroot-" & Guid.NewGuid().ToString("N"))
        Try
            Assert.True(RecreateRootDocStructure(strRoot))
            ' The folder constants are joined to the root by plain concatenation.
            Assert.True(IO.Directory.Exists(strRoot & SBS_FOLDER_DOCUMENTS) And IO.Directory.Exists(strRoot & SBS_FOLDER_NAME_CARD_IMG))
        Finally
            ' Deleted recursively, since the routine creates nested folders.
            If IO.Directory.Exists(strRoot) Then IO.Directory.Delete(strRoot, True)
        End Try
    End Sub

    <Fact>
    Public Sub TimerChecksLowStockEverySysEventTimerMinutesWithoutStackingDialog()
        Dim cn As MySqlConnection = OpenConnection()
        Dim frm As frmMain = Nothing
        Try
            EmptyTables(cn, "SYSTEM_EVENTS", "PRODUCT")
            ' P1 holds 2 against a reorder level of 5 and is low; P2 holds 9 and is not.
            Call New MySqlCommand("INSERT INTO PRODUCT (PRODUCT_ID, QUANTITY, REORDER_QTY) VALUES ('P1', 2, 5), ('P2', 9, 5)", cn).ExecuteNonQuery()
            frm = New frmMain
            ' Disabled so only the ticks raised below reach the handler.
            frm.tmrMain.Enabled = False
            ' A reminder dialog is already open, as while ShowDialog runs: no second one opens.
            GetType(frmMain).GetField("dlgNewSystemEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .SetValue(frm, New dlgSystemEvents)
            ' SysEventTimer is 5 in the settings file, and a counted minute is 61 ticks.
            TickTimer(frm, 5 * 61 - 1)
            ' After 304 ticks the interval has not yet elapsed, so no event row exists.
            Assert.Equal(0L, Scalar(cn, "SELECT COUNT(*) FROM SYSTEM_EVENTS"))
            ' The 305th tick completes 5 counted minutes and runs the low-stock check.
            TickTimer(frm, 1)
            ' Run again by hand: a second check must not add a duplicate row, so the count below
            ' stays 1.
            CheckProductModuleEvents(cn)
            Assert.Equal("P1", Scalar(cn, "SELECT GROUP_CONCAT(KEY_RECORD_1) FROM SYSTEM_EVENTS WHERE EVENT_ID = 'PRODUCT_LOW_STOCK' AND MODULE_ID = 'PRODUCT'"))
            Assert.Equal(1L, Scalar(cn, "SELECT COUNT(*) FROM SYSTEM_EVENTS"))
            ' Because the field already held a dialog, the tick opened no new one.
            Assert.Empty(Application.OpenForms.OfType(Of dlgSystemEvents)())
        Finally
            If frm IsNot Nothing Then frm.DatabaseConnection.Close() : frm.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SystemEventsDialogListsSnoozesAndDismisses()
        Dim cn As MySqlConnection = OpenConnection()
        Dim dlg As New dlgSystemEvents
        Try
            EmptyTables(cn, "SYSTEM_EVENTS")
            ' A has no reminder, B's reminder is past, C has DISMISS 'FALSE', D's reminder is an
            ' hour ahead and F is dismissed, so only A, B and C are due.
            Call New MySqlCommand("INSERT INTO SYSTEM_EVENTS (EVENT_ID, MODULE_ID, KEY_RECORD_1, DESCRIPTION, NEXT_REMINDER, DISMISS) VALUES " & _
                                  "('E', 'PRODUCT', 'A', 'due', NULL, NULL), ('E', 'PRODUCT', 'B', 'past', NOW() - INTERVAL 1 HOUR, NULL), " & _
                                  "('E', 'PRODUCT', 'C', 'due', NULL, 'FALSE'), ('E', 'PRODUCT', 'D', 'later', NOW() + INTERVAL 1 HOUR, NULL), " & _
                                  "('E', 'PRODUCT', 'F', 'dismissed', NULL, 'TRUE')", cn).ExecuteNonQuery()
            dlg.DatabaseConnection = cn
            dlg.Show()
            ' Each item's Tag is comma-separated with the record key in its second field.
            Assert.Equal(New String() {"A", "B", "C"}, dlg.lvwSystemEvents.Items.Cast(Of ListViewItem).Select(Function(i) Split(i.Tag, ",")(1)).OrderBy(Function(s) s).ToArray())
            ' The snooze choices are stored as numbers, so they are compared as boxed objects.
            Assert.Equal(New Object() {5, 25, 50, 100, 200}, dlg.cboSnoozeFor.Items.Cast(Of Object).ToArray())

            SelectEvent(dlg, "A")
            dlg.cboSnoozeFor.Text = "25"
            dlg.cmdSnooze.PerformClick()
            ' 25 minutes is 1500 seconds; the range 1440 to 1560 allows for the time between the
            ' click and the query.
            Assert.InRange(CLng(Scalar(cn, "SELECT TIMESTAMPDIFF(SECOND, NOW(), NEXT_REMINDER) FROM SYSTEM_EVENTS WHERE KEY_RECORD_1 = 'A'")), 24 * 60L, 26 * 60L)
            SelectEvent(dlg, "B")
            dlg.cmdDismissSelected.PerformClick()
            Assert.Equal("B,F", Scalar(cn, "SELECT GROUP_CONCAT(KEY_RECORD_1 ORDER BY KEY_RECORD_1) FROM SYSTEM_EVENTS WHERE DISMISS = 'TRUE'"))
            ' A leaves the list on snooze and B on dismiss, so only C remains.
            Assert.Equal(1, dlg.lvwSystemEvents.Items.Count)
            ' Dismiss All marks the remaining C and closes the dialog.
            dlg.cmdDismissAll.PerformClick()
            Assert.Equal("B,C,F", Scalar(cn, "SELECT GROUP_CONCAT(KEY_RECORD_1 ORDER BY KEY_RECORD_1) FROM SYSTEM_EVENTS WHERE DISMISS = 'TRUE'"))
            Assert.True(dlg.IsDisposed)
        Finally
            dlg.Close()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SystemEventsDialogOpensRecordBehindEvent()
        Dim cn As MySqlConnection = OpenConnection()
        Dim dlg As New dlgSystemEvents
        Try
            EmptyTables(cn, "SYSTEM_EVENTS")
            ' MODULE_ID chooses which form opens; for the invoice, KEY_RECORD_2 carries the
            ' version 2.
            Call New MySqlCommand("INSERT INTO SYSTEM_EVENTS (EVENT_ID, MODULE_ID, KEY_RECORD_1, KEY_RECORD_2) VALUES " & _
                                  "('E', 'PRODUCT', 'P9', ''), ('E', 'INVOICE', 'I9', '2'), ('E', 'CRM_OPPORTUNITY', 'C9', ''), ('E', 'PERSONNEL', 'S9', '')", cn).ExecuteNonQuery()
            dlg.DatabaseConnection = cn
            dlg.Show()
            Assert.Equal("P9", OpenEventRecord(Of frmProduct)(dlg, "P9").ProductID)
            Dim frmInv As frmInvoice = OpenEventRecord(Of frmInvoice)(dlg, "I9")
            Assert.Equal("I9/2", frmInv.InvoiceID & "/" & frmInv.InvoiceVer)
            Assert.Equal("C9", OpenEventRecord(Of frmCRMCompany)(dlg, "C9").CompanyID)
            Assert.Equal("S9", OpenEventRecord(Of frmPersonnel)(dlg, "S9").PersonnelID)
        Finally
            ' Copied to a list first, because closing forms changes Application.OpenForms during
            ' the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot dlg AndAlso x.Visible).ToList()
                CloseModule(f)
            Next
            dlg.Close()
            cn.Close()
        End Try
    End Sub

    ' ---- helpers ----

    Private Shared Sub TickTimer(ByVal frm As frmMain, ByVal intTicks As Integer)
        ' Timer.OnTick is protected; invoking it raises Tick, so frmMain's handler runs
        ' synchronously once per iteration.
        Dim miTick As Reflection.MethodInfo = GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For i As Integer = 1 To intTicks
            miTick.Invoke(frm.tmrMain, New Object() {EventArgs.Empty})
        Next
    End Sub

    Private Shared Sub DoubleClickModule(ByVal frm As frmMain, ByVal strTag As String)
        For Each itm As ListViewItem In frm.lstModules.Items
            ' Only the item with the matching tag stays selected, so the double-click opens that
            ' module alone.
            itm.Selected = (itm.Tag = strTag)
        Next
        ' OnDoubleClick is protected on Control, so it is reached through reflection.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(frm.lstModules, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the action; exactly one new T must open, holding frmMain's connection. Then closes it.</summary>
    Private Shared Sub OpensModule(Of T As Form)(ByVal frm As frmMain, ByVal actOpen As Action)
        ' Snapshot taken before the action, so forms that were already open are not counted as
        ' new.
        Dim lstBefore As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        actOpen()
        Dim lstNew As List(Of T) = Application.OpenForms.OfType(Of T).Where(Function(f) Not lstBefore.Contains(f)).ToList()
        Assert.Single(lstNew)
        ' Held as Object so DatabaseConnection is read late bound, whatever type T is.
        Dim frmModule As Object = lstNew(0)
        Assert.Same(frm.DatabaseConnection, frmModule.DatabaseConnection)
        CloseModule(lstNew(0))
    End Sub

    Private Shared Sub CloseModule(ByVal frmModule As Object)
        ' Cleared first so each module is closed as unchanged.
        frmModule.HasBeenChanged = False
        frmModule.Close()
    End Sub

    Private Shared Sub SelectEvent(ByVal dlg As dlgSystemEvents, ByVal strKey As String)
        For Each itm As ListViewItem In dlg.lvwSystemEvents.Items
            ' Any item whose key differs is deselected, so exactly the matching event is selected.
            itm.Selected = (Split(itm.Tag, ",")(1) = strKey)
        Next
    End Sub

    Private Shared Function OpenEventRecord(Of T As Form)(ByVal dlg As dlgSystemEvents, ByVal strKey As String) As T
        ' Snapshot taken before the click, so only the form it opens is returned.
        Dim lstBefore As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        SelectEvent(dlg, strKey)
        dlg.cmdOpenRecord.PerformClick()
        Dim lstNew As List(Of T) = Application.OpenForms.OfType(Of T).Where(Function(f) Not lstBefore.Contains(f)).ToList()
        Assert.Single(lstNew)
        Return lstNew(0)
    End Function

End Class
