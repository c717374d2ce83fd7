''' <summary>
''' The invoice module (frmInvoice and the invoice functions of modSBS.4/.5) on an invoice generated
''' from a quote (lines 3 x 11.00 and 2 x 22.00, stored GST 1.00 and 2.00) and one made by hand.
''' Paths that end in a message box or a modal dialog are driven through the function behind them.
''' </summary>
Public Class InvoiceTests

    ''' <summary>Company C1 (30 days' terms, contact K1), C2 (no terms), the invoice generated from
    ''' quote Q1, and the paid invoice H1 made by hand. Returns the generated invoice's ID.</summary>
    Private Shared Function Seed(ByVal cn As MySqlConnection) As String
        ' strID is filled by GenerateInvoiceFromQuote through its last argument and returned to
        ' the caller.
        Dim strID As String = ""
        EmptyTables(cn, "INVOICE", "INVOICE_DETAILS", "QUOTE", "QUOTE_DETAILS", "CUSTOMER_COMPANY", "COMPANY_CONTACTS", "SYSTEM_EVENTS", "REPORT")
        ' Plain numbers as invoice IDs, which sort before H1.
        Exec(cn, "DELETE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE 'INVOICE_ID_COUNTER%'")
        ' C1 has 30 days' terms and an ABN. C2 has NULL terms and an empty ABN, which the
        ' new-invoice test uses for the due-on-invoice-date case.
        Exec(cn, "INSERT INTO CUSTOMER_COMPANY (COMPANY_ID, COMPANY_NAME, ADDRESS_1, CITY, ABN_ACN_NUMBER, PAYMENT_TERMS) VALUES " & _
                 "('C1','Acme','1 Main St','Sydney','12 345',30), ('C2','Bolt','2 Side St','Perth','',NULL)")
        Exec(cn, "INSERT INTO COMPANY_CONTACTS (COMPANY_ID, CONTACT_ID, LAST_NAME, FIRST_NAME, ADDRESS_1, CITY) VALUES ('C1','K1','Smith','Jane','3 Lane','Sydney')")
        Exec(cn, "INSERT INTO QUOTE (QUOTE_ID, QUOTE_VERSION, QUOTE_STATUS, CUSTOMER_NAME, CUST_TYPE, ABN_ACN_NUMBER) VALUES ('Q1',1,'CURRENT','Acme [C1]','COMPANY','12 345')")
        ' Stored GST gives 3 x 1.00 + 2 x 2.00 = 7.00. Inc-GST prices give 3 x 11.00 + 2 x 22.00 =
        ' 77.00, the totals the form must show.
        Exec(cn, "INSERT INTO QUOTE_DETAILS VALUES ('Q1',1,1,'P1','W','Widget',3,10,1,11), ('Q1',1,2,'P2','G','Gadget',2,20,2,22)")
        ' Generation must succeed before H1 is added, so it is asserted inside the seed.
        Assert.True(GenerateInvoiceFromQuote("Q1", 1, cn, strID))
        Exec(cn, "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_STATUS, INVOICE_DATE, INVOICE_DUE_DATE, INVOICE_PAID, CUSTOMER_NAME, CUST_TYPE) " & _
                 "VALUES ('H1',1,'CURRENT','2026-01-05','2026-02-04','YES','Acme [C1]','COMPANY')")
        Exec(cn, "INSERT INTO INVOICE_DETAILS VALUES ('H1',1,1,'P1','W','Widget',1,10,1,11)")
        Return strID
    End Function

    ''' <summary>
    ''' With ID and version left empty the form opens on all invoices; given both, it opens only
    ''' that version. The properties are set before Show because opening reads through them.
    ''' </summary>
    Private Shared Function OpenForm(ByVal cn As MySqlConnection, Optional ByVal strID As String = "", Optional ByVal strVer As String = "") As frmInvoice
        Dim frm As New frmInvoice
        frm.DatabaseConnection = cn
        frm.InvoiceID = strID
        frm.InvoiceVer = strVer
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Each test opens its own connection, so closing the form here also closes that connection.
    ''' The change flag is cleared first.
    ''' </summary>
    Private Shared Sub CloseForm(ByVal frm As frmInvoice)
        frm.HasBeenChanged = False
        frm.Close()
        frm.DatabaseConnection.Close()
    End Sub

    <Fact>
    Public Sub OpensAllInvoicesWithLinesAndTotals()
        ' Each test opens and seeds its own connection; the class keeps no state between tests.
        Dim cn = OpenConnection()
        Dim strID As String = Seed(cn)
        Dim frm = OpenForm(cn)
        Try
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            ' The generated invoice's numeric ID sorts before H1, so it is record 1 of 2.
            Assert.Equal(strID, frm.txtInvoiceID.Text)
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            ' Generated from the quote: no due date stored, so the rest of the screen must still fill.
            Assert.Equal(Date.Today, frm.dtpInvDueDate.Value.Date)
            ' The customer type button's Tag follows the quote's CUST_TYPE of COMPANY.
            Assert.Equal(SBS_COMPANY_TYPE_COMPANY, frm.cmdChangeCustType.Tag)
            Assert.True(frm.rbCurrent.Checked)
            Assert.Equal(2, frm.lstInvoiceDetails.Items.Count)
            Assert.Equal("7.00", frm.txtTotalGST.Text)
            ' Worked from the seed: GST 7.00 and value 77.00, from the two quote lines copied onto
            ' the invoice.
            Assert.Equal("77.00", frm.txtInvoiceValue.Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub NavigatesByMenuAndToolbar()
        Dim cn = OpenConnection()
        Dim strID As String = Seed(cn)
        Dim frm = OpenForm(cn)
        Try
            frm.mnuNavNext.PerformClick()
            Assert.Equal("H1", frm.txtInvoiceID.Text)
            ' H1 carries a stored due date, so the picker shows 2026-02-04 instead of today.
            Assert.Equal(New Date(2026, 2, 4), frm.dtpInvDueDate.Value.Date)
            Assert.Equal("11.00", frm.txtInvoiceValue.Text)
            ' Next on the last record stays there, at 2 of 2.
            frm.mnuNavNext.PerformClick()
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
            ClickToolbar(frm.tbbNavFirst)
            Assert.Equal(strID, frm.txtInvoiceID.Text)
            frm.tbbUnlockRecord.Pushed = True   ' a toggle button is pushed by the click itself
            ClickToolbar(frm.tbbUnlockRecord)
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub OpensOneVersionThenLoadsAllAndRefreshes()
        Dim cn = OpenConnection()
        Seed(cn)
        Exec(cn, "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_STATUS, INVOICE_PAID) VALUES ('H1',2,'OBSOLETE','YES')")
        ' Opening H1 version 2 loads just that one row.
        Dim frm = OpenForm(cn, "H1", "2")
        Try
            Assert.Equal("[Record No : 1 out of 1]", frm.lblRecordNumber.Text)
            Assert.Equal("2", frm.txtInvoiceVersion.Text)
            Assert.True(frm.rbObsolete.Checked)
            ' Load All then reads the generated invoice and both versions of H1, three rows in
            ' all.
            frm.mnuLoadAllRecord.PerformClick()
            Assert.Equal("[Record No : 1 out of 3]", frm.lblRecordNumber.Text)
            Exec(cn, "INSERT INTO INVOICE (INVOICE_ID, INVOICE_VERSION, INVOICE_PAID) VALUES ('H2',1,'YES')")
            ' Refresh rereads the table, so H2, inserted directly, raises the total to 4.
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal("[Record No : 1 out of 4]", frm.lblRecordNumber.Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub NewInvoiceTakesCompanyAddressTermsAndContact()
        Dim cn = OpenConnection()
        Seed(cn)
        Dim frm = OpenForm(cn)
        Try
            frm.mnuNewRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtInvoiceID.Text)
            ' Switching the customer type to company lists both seeded companies in the name
            ' combo.
            frm.cmdChangeCustType.PerformClick()
            Assert.Equal(SBS_COMPANY_TYPE_COMPANY, frm.cmdChangeCustType.Tag)
            Assert.Equal(2, frm.cboCustCompName.Items.Count)
            ' A company without payment terms: due on the invoice date.
            frm.cboCustCompName.SelectedItem = "Bolt [C2]"
            Assert.Equal(frm.dtpInvoiceDate.Value.Date, frm.dtpInvDueDate.Value.Date)
            frm.cboCustCompName.SelectedItem = "Acme [C1]"
            Assert.Equal("1 Main St," & vbNewLine & "Sydney", frm.txtAddress.Text)
            Assert.Equal("12 345", frm.txtABNACNNo.Text)
            ' C1's 30 days' terms put the due date at invoice date + 30.
            Assert.Equal(frm.dtpInvoiceDate.Value.Date.AddDays(30), frm.dtpInvDueDate.Value.Date)
            ' OnDropDown is protected and is called through reflection, as opening the list would.
            ' Index 0 is then K1, the only contact of C1.
            GetType(ComboBox).GetMethod("OnDropDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(frm.cboContacts, New Object() {EventArgs.Empty})
            frm.cboContacts.SelectedIndex = 0
            Assert.Equal("3 Lane," & vbNewLine & "Sydney", frm.txtContactDetails.Text)
            ' Choices made on a new record count as changes.
            Assert.True(frm.HasBeenChanged)
            frm.cboInvoicePaid.Text = "NO"

            ' A save that fails (an ABN longer than its column) keeps the new record with its edits
            ' and adds no reminder, though a reminder tick is left from an earlier record.
            frm.chkRemindUser.Checked = True
            frm.txtABNACNNo.Text = New String("9"c, 101)
            ' The toolbar save fails on the 101-character ABN. The form stays in new mode with its
            ' changes still flagged, and SYSTEM_EVENTS stays empty even though the reminder box is
            ' ticked.
            ClickToolbar(frm.tbbSaveRecord)
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            Assert.True(frm.HasBeenChanged)
            Assert.Equal(0L, Scalar(cn, "SELECT COUNT(*) FROM SYSTEM_EVENTS"))
            ' A valid ABN is restored before the insert function is called directly.
            frm.txtABNACNNo.Text = "12 345"

            ' The check matches the ID left in the text box after the insert. It also expects the
            ' contact stored as "Smith,Jane [K1]" and the due date 30 days after the invoice date.
            Assert.True(InsertNewInvoiceData(frm))
            Assert.Equal(1L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE WHERE CUSTOMER_NAME = 'Acme [C1]' AND CUST_TYPE = 'COMPANY' AND " & _
                "INVOICE_STATUS = 'CURRENT' AND INVOICE_PAID = 'NO' AND CONTACT_NAME = 'Smith,Jane [K1]' AND " & _
                "INVOICE_DUE_DATE = DATE_ADD(INVOICE_DATE, INTERVAL 30 DAY) AND INVOICE_ID = '" & frm.txtInvoiceID.Text & "'"))
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockedEditsAreTrackedAndUpdateSavesThem()
        Dim cn = OpenConnection()
        Seed(cn)
        Dim frm = OpenForm(cn, "H1", "1")
        Try
            ' A change made while locked is not tracked.
            frm.txtABNACNNo.Text = "99"
            Assert.False(frm.HasBeenChanged)
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
            frm.txtABNACNNo.Text = "98 765"
            Assert.True(frm.HasBeenChanged And frm.cmdSave.Enabled)
            frm.rbObsolete.Checked = True
            frm.dtpInvDueDate.Value = New Date(2026, 3, 1)

            ' The update stores the edited ABN, status and due date and leaves the invoice date at
            ' 2026-01-05.
            Assert.True(UpdateInvoiceData(frm))
            Assert.Equal(1L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE WHERE INVOICE_ID = 'H1' AND ABN_ACN_NUMBER = '98 765' AND " & _
                "INVOICE_STATUS = 'OBSOLETE' AND INVOICE_DUE_DATE = '2026-03-01' AND INVOICE_DATE = '2026-01-05'"))
            ' Locking after the save returns to browse mode with the change flag clear.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.False(frm.HasBeenChanged)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub ReminderAddsOverdueEventAndOutlookEntry()
        Dim cn = OpenConnection()
        Seed(cn)
        ' A folder with a unique name keeps entries from other runs out of the single-file check
        ' below.
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "InvoiceTests-" & Guid.NewGuid().ToString("N"))
        ' The variable points CreateOutlookCalendarEntry at the temp folder; the test then reads
        ' the written entry from there.
        Environment.SetEnvironmentVariable("SBS_OUTLOOK_CALENDAR", strFolder)
        Dim frm = OpenForm(cn, "H1", "1")
        Try
            frm.mnuUnlockRecord.PerformClick()
            frm.chkRemindUser.Checked = True
            ' Ticking the reminder enables the Outlook calendar option.
            Assert.True(frm.chkUseOutlookCal.Enabled)

            ' As SaveInvoiceData joins them, with the form's values.
            Dim strDue As String = "'" & Format(frm.dtpInvDueDate.Value, SBS_DEF_MYSQL_DATETIME_FORMAT) & "'"
            ' The due date is passed already quoted in the MySQL datetime format. H1's due date
            ' 2026-02-04 becomes NEXT_REMINDER.
            Assert.True(InsertNewSystemEvents(SBS_EVENT_INVOICE_OVERDUE, SBS_MODULE_INVOICE, frm.txtInvoiceID.Text, cn, _
                                              frm.txtInvoiceVersion.Text, "", "[Overdue Invoice - Reminder] H1", strDue))
            ' Saving again with the reminder ticked adds no second event.
            Assert.False(InsertNewSystemEvents(SBS_EVENT_INVOICE_OVERDUE, SBS_MODULE_INVOICE, frm.txtInvoiceID.Text, cn, _
                                               frm.txtInvoiceVersion.Text, "", "[Overdue Invoice - Reminder] H1", strDue))
            ' Exactly one event exists for H1 version 1, because the second call returned False
            ' and added nothing.
            Assert.Equal(1L, Scalar(cn, "SELECT COUNT(*) FROM SYSTEM_EVENTS WHERE EVENT_ID = 'INVOICE_OVERDUE' AND MODULE_ID = 'INVOICE' " & _
                "AND KEY_RECORD_1 = 'H1' AND KEY_RECORD_2 = '1' AND DATE(NEXT_REMINDER) = '2026-02-04'"))

            ' The entry spans one hour from the due date, with a reminder 60 minutes before it.
            Dim item As New OutlookCalendarItem
            item.Subject = "[Overdue Invoice - Reminder] " & Trim(frm.cboCustCompName.Text)
            item.DateStart = frm.dtpInvDueDate.Value
            item.DateEnd = frm.dtpInvDueDate.Value.AddHours(1)
            item.ReminderEnabled = True
            item.ReminderMinutesBeforeStart = 60
            Assert.True(CreateOutlookCalendarEntry(item))
            ' Single() fails unless the call wrote exactly one file in the folder.
            Dim strEntry As String = IO.File.ReadAllText(IO.Directory.GetFiles(strFolder).Single())
            Assert.Contains("Subject: [Overdue Invoice - Reminder] Acme [C1]", strEntry)
            Assert.Contains("Start: 2026-02-04", strEntry)
            Assert.Contains("ReminderMinutesBeforeStart: 60", strEntry)
        Finally
            ' The variable and folder are removed even when an assert fails, so later tests do not
            ' write there.
            Environment.SetEnvironmentVariable("SBS_OUTLOOK_CALENDAR", Nothing)
            If IO.Directory.Exists(strFolder) Then IO.Directory.Delete(strFolder, True)
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub LinesAreAddedEditedMovedAndRemoved()
        Dim cn = OpenConnection()
        Dim strID As String = Seed(cn)
        Dim frm = OpenForm(cn, strID, "1")
        Try
            ' The line dialog's Save, with its fields filled and not shown.
            Dim dlg As New dlgQuoteInvoiceItem
            dlg.DatabaseConnection = cn
            dlg.CallerModuleID = SBS_MODULE_INVOICE
            dlg.InvoiceID = strID
            dlg.Version = "1"
            dlg.cboProductID.Text = "P3"
            dlg.cboProductCode.Text = "S"
            dlg.txtItemDesc.Text = "Service"
            dlg.txtQuantity.Text = "1"
            dlg.txtPriceExGST.Text = "5.00"
            dlg.txtGST.Text = "0.50"
            dlg.txtPriceIncGST.Text = "5.50"
            ' A third line, 1 x 5.50 with GST 0.50, is added to version 1 of the generated
            ' invoice.
            Assert.True(InsertQuoteInvoiceDetail(dlg, SBS_MODULE_INVOICE))
            ' Line number 3 selects the line just added. Quantity 4 raises the totals to GST 7.00
            ' + 4 x 0.50 = 9.00 and value 77.00 + 4 x 5.50 = 99.00.
            dlg.ItemLineNo = "3"
            dlg.txtQuantity.Text = "4"
            Assert.True(UpdateQuoteInvoiceDetail(dlg, SBS_MODULE_INVOICE))
            dlg.Dispose()

            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal(3, frm.lstInvoiceDetails.Items.Count)
            Assert.Equal("9.00", frm.txtTotalGST.Text)
            Assert.Equal("99.00", frm.txtInvoiceValue.Text)

            frm.mnuUnlockRecord.PerformClick()
            frm.lstInvoiceDetails.Items(0).Selected = True
            ' Move Down swaps the first two lines; sub-item 4 holds the description.
            frm.cmdMoveDown.PerformClick()
            Assert.Equal("Gadget", frm.lstInvoiceDetails.Items(0).SubItems(4).Text)
            Assert.Equal("Widget", frm.lstInvoiceDetails.Items(1).SubItems(4).Text)
            frm.lstInvoiceDetails.Items(2).Selected = True
            ' Service at index 2 moves up to index 1.
            frm.cmdMoveUp.PerformClick()
            Assert.Equal("Service", frm.lstInvoiceDetails.Items(1).SubItems(4).Text)

            ' Remove with nothing selected does nothing; with a line selected, that line goes.
            frm.cmdRemoveDetails.PerformClick()
            ' All three lines are still stored.
            Assert.Equal(3L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & strID & "'"))
            frm.lstInvoiceDetails.Items(1).Selected = True
            ' DeleteInvoiceDetails removes the selected line, Service at index 1, and leaves the
            ' other two.
            Assert.True(DeleteInvoiceDetails(frm))
            Assert.Equal(0L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ITEM_DESC = 'Service'"))
            Assert.Equal(2L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & strID & "'"))
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub NewVersionMakeCurrentAndDelete()
        Dim cn = OpenConnection()
        Dim strID As String = Seed(cn)
        Dim frm = OpenForm(cn, strID, "1")
        Try
            ' A new version marks version 1 obsolete and makes version 2 current, with both lines
            ' copied to it.
            Assert.True(CreateNewInvoiceVersion(frm))
            Assert.Equal("OBSOLETE", Scalar(cn, "SELECT INVOICE_STATUS FROM INVOICE WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 1"))
            Assert.Equal("CURRENT", Scalar(cn, "SELECT INVOICE_STATUS FROM INVOICE WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 2"))
            Assert.Equal(2L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 2"))

            ' Making version 1 current again turns version 2 obsolete.
            Assert.True(MakeQuoteInvoiceCurrent(strID, 1, SBS_MODULE_INVOICE, cn))
            Assert.Equal("CURRENT", Scalar(cn, "SELECT INVOICE_STATUS FROM INVOICE WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 1"))
            Assert.Equal("OBSOLETE", Scalar(cn, "SELECT INVOICE_STATUS FROM INVOICE WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 2"))

            ' Delete takes this version and its lines only.
            Assert.True(DeleteInvoiceData(frm))
            Assert.Equal(0L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 1"))
            Assert.Equal(0L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 1"))
            Assert.Equal(2L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE_DETAILS WHERE INVOICE_ID = '" & strID & "' AND INVOICE_VERSION = 2"))

            ' A version of an invoice that is not stored is refused and writes nothing.
            frm.txtInvoiceID.Text = "NONE"
            ' The generated invoice's version 2 and H1 are the only two invoice rows left, and
            ' still two after the refusal.
            Assert.False(CreateNewInvoiceVersion(frm))
            Assert.Equal(2L, Scalar(cn, "SELECT COUNT(*) FROM INVOICE"))
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub ReportTemplatesOfTheInvoiceModuleAreListedAndFound()
        Dim cn = OpenConnection()
        Seed(cn)
        ' A real temp file is used, so the stored report path names a file that exists.
        Dim strFile As String = IO.Path.GetTempFileName()
        Exec(cn, "INSERT INTO REPORT (REPORT_ID, LINK_MODULE_NAME, REPORT_PATH) VALUES ('INV_STD','INVOICE','" & strFile & "'), ('QUO_STD','QUOTE','x.rpt')")
        Dim frm = OpenForm(cn)
        Try
            ' Only the report linked to the INVOICE module is offered; QUO_STD belongs to QUOTE.
            Assert.Equal(New Object() {"INV_STD"}, frm.cboReportTemplate.Items.Cast(Of Object)().ToArray())
            Assert.Equal(strFile, GetReportTemplatePath("INV_STD", cn))
            ' An unknown report ID gives an empty path.
            Assert.Equal("", GetReportTemplatePath("NO_SUCH", cn))
        Finally
            IO.File.Delete(strFile)
            CloseForm(frm)
        End Try
    End Sub

End Class
