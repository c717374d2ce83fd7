''' <summary>
''' The quotation module (frmQuote), its line dialog (dlgQuoteInvoiceItem) and the quote functions
''' of modSBS. Jobs that end in a message box or a modal dialog are driven through the function
''' behind them, as the form calls it.
''' </summary>
Public Class QuoteTests

    ''' <summary>A customer, a company with a contact, two products (one a service), a report and
    ''' two quotes: Q1 for the customer with two lines, Q2 for the company with none.</summary>
    Private Shared Function Seed() As MySqlConnection
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "QUOTE", "QUOTE_DETAILS", "INVOICE", "INVOICE_DETAILS", "PRODUCT", "CUSTOMER_INDIVIDUAL", "CUSTOMER_COMPANY", "COMPANY_CONTACTS", "REPORT")
        ' Removing the quote and invoice counters makes the next assigned IDs start again, so the
        ' first new quote and the first generated invoice come out as '1', and the second invoice
        ' as '2'.
        Exec(cn, "DELETE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE 'QUOTE_ID_COUNTER%' OR SETTINGS_NAME LIKE 'INVOICE_ID_COUNTER%'")
        Exec(cn, "INSERT INTO CUSTOMER_INDIVIDUAL (CUSTOMER_ID, LAST_NAME, FIRST_NAME, ADDRESS_1, SUBURB, POSTCODE) VALUES ('C1','Smith','Ann','1 Main St','Northcote','3070')")
        Exec(cn, "INSERT INTO CUSTOMER_COMPANY (COMPANY_ID, COMPANY_NAME, ADDRESS_1, CITY, ABN_ACN_NUMBER) VALUES ('K1','Acme','9 Dock Rd','Geelong','12 345')")
        Exec(cn, "INSERT INTO COMPANY_CONTACTS (COMPANY_ID, CONTACT_ID, LAST_NAME, FIRST_NAME, ADDRESS_1, STATE) VALUES ('K1','P1','Jones','Bob','5 Bay St','VIC')")
        ' P002 is a service with a selling price of 0, so the line dialog has to price it from
        ' HOURLY_RATE (50.00).
        Exec(cn, "INSERT INTO PRODUCT (PRODUCT_ID, PRODUCT_CODE, PRODUCT_NAME, PRODUCT_TYPE, SELLING_PRICE, HOURLY_RATE) VALUES ('P001','BOLT','Bolt','Part',2.00,0), ('P002','FIT','Fitting','Services',0,50.00)")
        ' Q1 is a customer quote with report template QREP. Q2 is a company quote with no lines,
        ' so the form shows an empty line list when it moves there.
        Exec(cn, "INSERT INTO QUOTE (QUOTE_ID, QUOTE_VERSION, QUOTE_STATUS, INVOICE_ID, QUOTE_DATE, CUSTOMER_NAME, ABN_ACN_NUMBER, CUST_TYPE, REPORT_TEMPLATE) VALUES " & _
             "('Q1',1,'CURRENT','','2024-05-01','Smith,Ann [C1]','','CUSTOMER','QREP'), ('Q2',1,'CURRENT','','2024-05-02','Acme [K1]','12 345','COMPANY','')")
        ' This insert has no column list, so it depends on the table's column order: quote ID,
        ' version, line number, product ID, code, description, quantity, price ex GST, GST, price
        ' inc GST.
        Exec(cn, "INSERT INTO QUOTE_DETAILS VALUES ('Q1',1,1,'P001','BOLT','Bolt',10,2.00,0.20,2.20), ('Q1',1,2,'P002','FIT','Fitting',2,50.00,5.00,55.00)")
        ' Only QREP is linked to the QUOTE module, so it is the only entry the quote form offers
        ' as a report template.
        Exec(cn, "INSERT INTO REPORT (REPORT_ID, LINK_MODULE_NAME, REPORT_PATH) VALUES ('QREP','QUOTE','quote.rpt'), ('IREP','INVOICE','invoice.rpt')")
        ' The GST rate is a shared global that the line dialog reads. At 0.1, a 50.00 price gives
        ' 5.00 GST and 55.00 inc GST, and a 3.00 price gives 0.30 and 3.30.
        sngGSTRate = 0.1F
        Return cn
    End Function

    ''' <summary>Opens the module as frmMain does; the form shows Q1.</summary>
    Private Shared Function OpenQuotes(ByVal cn As MySqlConnection) As frmQuote
        Dim frm As New frmQuote
        frm.DatabaseConnection = cn
        frm.Show()
        Return frm
    End Function

    Private Shared Sub CloseQuotes(ByVal frm As frmQuote, ByVal cn As MySqlConnection)
        ' The flag is cleared so that Close is not held up by edits a test left pending, and the
        ' connection is closed only after the form is gone.
        frm.HasBeenChanged = False
        frm.Close()
        frm.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Each list row is joined as "line:product" and the rows are separated by spaces, so a test
    ''' can check line order in one string. An empty list gives an empty string.
    ''' </summary>
    Private Shared Function Lines(ByVal frm As frmQuote) As String
        Dim strLines As String = ""
        For Each li As ListViewItem In frm.lstQuoteDetails.Items
            strLines = strLines & li.SubItems(0).Text & ":" & li.SubItems(1).Text & " "
        Next
        Return Trim(strLines)
    End Function

    Private Shared Function NewLineDialog(ByVal cn As MySqlConnection, ByVal strMode As String, Optional ByVal strLineNo As String = "") As dlgQuoteInvoiceItem
        Dim dlg As New dlgQuoteInvoiceItem
        dlg.DatabaseConnection = cn
        ' The mode, caller module, quote ID, version and line number are all set before Show. With
        ' an empty line number, the dialog adds a new line to Q1 version 1.
        dlg.FormMode = strMode
        dlg.CallerModuleID = SBS_MODULE_QUOTE
        dlg.QuoteID = "Q1"
        dlg.Version = "1"
        dlg.ItemLineNo = strLineNo
        dlg.Show()
        Return dlg
    End Function

    <Fact>
    Public Sub OpenShowsFirstQuoteWithLineTotalsAndReports()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.Equal("Q1", frm.txtQuoteID.Text)
            Assert.Equal(New Date(2024, 5, 1), frm.dtpQuoteDate.Value.Date)
            Assert.True(frm.rbCurrent.Checked)
            Assert.Equal("1:P001 2:P002", Lines(frm))
            ' The second row's total is quantity times price inc GST: 2 x 55.00 = 110.00.
            Assert.Equal("110.00", frm.lstQuoteDetails.Items(1).SubItems(8).Text)
            ' Quote value sums quantity x price inc GST; the GST total sums quantity x stored GST.
            Assert.Equal("132.00", frm.txtQuoteValue.Text)
            ' 132.00 is 10 x 2.20 + 2 x 55.00, and 12.00 is 10 x 0.20 + 2 x 5.00.
            Assert.Equal("12.00", frm.txtTotalGST.Text)
            ' The record counter counts quotes, two here, not lines.
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            Assert.Equal(New Object() {"QREP"}, frm.cboReportTemplate.Items.Cast(Of Object).ToArray())
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub NavigateRefreshAndLoadAllThroughMenuAndToolbar()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            frm.mnuNavNext.PerformClick()
            Assert.Equal("Q2", frm.txtQuoteID.Text)
            Assert.Equal("", Lines(frm))
            ' The row is changed straight in the database, so the new remark reaches the form only
            ' when mnuRefreshRecord rereads the current record.
            Exec(cn, "UPDATE QUOTE SET REMARKS = 'called' WHERE QUOTE_ID = 'Q2'")
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal("called", frm.txtRemarks.Text)
            ' Reloading all records puts the form back on the first record, Q1.
            frm.mnuLoadAllRecord.PerformClick()
            Assert.Equal("Q1", frm.txtQuoteID.Text)
            ' The toolbar tells its buttons apart by caption.
            ClickToolbar(frm.tbbNavLast)
            Assert.Equal("Q2", frm.txtQuoteID.Text)
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockTracksChangesAndLockReturnsToBrowse()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' In browse mode, typing leaves HasBeenChanged false and line editing disabled.
            frm.txtRemarks.Text = "browsing"
            Assert.False(frm.HasBeenChanged)
            Assert.False(frm.cmdAddDetails.Enabled)
            ' mnuUnlockRecord toggles the mode. The first click moves to update mode with line
            ' buttons on and Save still off until something changes, and the second click returns
            ' to browse.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
            Assert.True(frm.cmdAddDetails.Enabled And Not frm.cmdSave.Enabled)
            frm.txtRemarks.Text = "edited"
            Assert.True(frm.HasBeenChanged And frm.cmdSave.Enabled And frm.mnuSaveRecord.Enabled)
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.False(frm.cmdSave.Enabled)
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub NewQuoteIsInsertedWithCounterIDAndUpdateWritesObsolete()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' A new record shows the auto-assigned placeholder ID, keeps the line group disabled
            ' and lists no lines.
            frm.mnuNewRecord.PerformClick()
            Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtQuoteID.Text)
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            Assert.False(frm.grpQuoteDetails.Enabled)
            Assert.Equal("", Lines(frm))
            frm.dtpQuoteDate.Value = New Date(2024, 6, 3)
            ' Index 0 is 'Smith,Ann [C1]', the only individual customer, as the stored
            ' CUSTOMER_NAME below shows.
            frm.cboCustCompName.SelectedIndex = 0
            frm.cboReportTemplate.Text = "QREP"
            ' With the counter removed, the new quote gets ID '1', version 1 and status CURRENT.
            ' CONCAT_WS keeps the empty INVOICE_ID as an empty field, which gives '||'.
            Assert.True(InsertNewQuoteData(frm))
            Assert.Equal("1|1|CURRENT||2024-06-03|Smith,Ann [C1]|CUSTOMER|QREP", _
                         CStr(Scalar(cn, "SELECT CONCAT_WS('|', QUOTE_ID, QUOTE_VERSION, QUOTE_STATUS, INVOICE_ID, QUOTE_DATE, CUSTOMER_NAME, CUST_TYPE, REPORT_TEMPLATE) FROM QUOTE WHERE QUOTE_ID = '1'")))

            ' The flag is cleared before reloading so the reload starts from an unchanged form.
            frm.HasBeenChanged = False
            frm.mnuLoadAllRecord.PerformClick()
            ' The new quote '1' is now the first record, ahead of 'Q1'.
            Assert.Equal("1", frm.txtQuoteID.Text)
            frm.mnuUnlockRecord.PerformClick()
            frm.txtRemarks.Text = "superseded"
            ' On update, choosing Obsolete stores QUOTE_STATUS as OBSOLETE alongside the new
            ' remark.
            frm.rbObsolete.Checked = True
            Assert.True(UpdateQuoteData(frm))
            Assert.Equal("superseded|OBSOLETE", CStr(Scalar(cn, "SELECT CONCAT_WS('|', REMARKS, QUOTE_STATUS) FROM QUOTE WHERE QUOTE_ID = '1'")))
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRemovesThisVersionWithItsLines()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' This adds a second version of Q1 with one line of its own. Deleting while the form
            ' shows Q1 version 1 has to leave both of them in place.
            Exec(cn, "INSERT INTO QUOTE (QUOTE_ID, QUOTE_VERSION) VALUES ('Q1', 2)")
            Exec(cn, "INSERT INTO QUOTE_DETAILS (QUOTE_ID, QUOTE_VERSION, QUOTE_LINE_NO) VALUES ('Q1', 2, 1)")
            ' Only Q1 version 1 and its lines go, so Q1/2, Q2/1 and the version 2 line remain.
            Assert.True(DeleteQuoteData(frm))
            Assert.Equal("Q1/2 Q2/1", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT(QUOTE_ID, '/', QUOTE_VERSION) ORDER BY QUOTE_ID, QUOTE_VERSION SEPARATOR ' ') FROM QUOTE")))
            Assert.Equal("Q1/2", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT(QUOTE_ID, '/', QUOTE_VERSION)) FROM QUOTE_DETAILS")))
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub CustomerTypeToggleSwapsNamesAndPickFillsAddress()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' Each click on the type button flips its Tag between company and customer and refills
            ' the name list with names of that type.
            frm.mnuUnlockRecord.PerformClick()
            frm.cmdChangeCustType.PerformClick()
            Assert.Equal(SBS_COMPANY_TYPE_COMPANY, CStr(frm.cmdChangeCustType.Tag))
            Assert.Equal(New Object() {"Acme [K1]"}, frm.cboCustCompName.Items.Cast(Of Object).ToArray())
            ' Switching the customer type counts as a change.
            Assert.True(frm.HasBeenChanged)
            frm.cboCustCompName.SelectedIndex = 0
            ' A company's address is ADDRESS_1 and CITY joined by a comma and a line break, and
            ' the ABN/ACN comes from the company row.
            Assert.Equal("9 Dock Rd," & vbCrLf & "Geelong", frm.txtAddress.Text)
            Assert.Equal("12 345", frm.txtABNACNNo.Text)

            frm.cmdChangeCustType.PerformClick()
            Assert.Equal(SBS_COMPANY_TYPE_CUSTOMER, CStr(frm.cmdChangeCustType.Tag))
            frm.cboCustCompName.SelectedIndex = 0
            Assert.Equal("Smith,Ann [C1]", frm.cboCustCompName.Text)
            ' An individual's address puts SUBURB and POSTCODE after the break, joined by a comma.
            Assert.Equal("1 Main St," & vbCrLf & "Northcote,3070", frm.txtAddress.Text)
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub CompanyContactsListAndPickFillsContactDetails()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' Q2 is the company quote, so its contacts come from COMPANY_CONTACTS for K1.
            frm.mnuNavNext.PerformClick()
            ' Opening and closing the drop-down fills the contacts list, with each entry shown as
            ' 'LAST,FIRST [ID]'.
            frm.cboContacts.DroppedDown = True
            frm.cboContacts.DroppedDown = False
            Assert.Equal(New Object() {"Jones,Bob [P1]"}, frm.cboContacts.Items.Cast(Of Object).ToArray())
            frm.cboContacts.SelectedIndex = 0
            ' The contact details are ADDRESS_1 and STATE joined by a comma.
            Assert.Equal("5 Bay St,VIC", frm.txtContactDetails.Text)
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub LineDialogAddsAProductLineAndEditsAnExistingOne()
        Dim cn As MySqlConnection = Seed()
        Dim dlg As dlgQuoteInvoiceItem = NewLineDialog(cn, SBS_FORM_MODE_NEW)
        Try
            ' Picking a code selects the same product's ID; a service is priced at its hourly rate.
            dlg.cboProductCode.SelectedIndex = 1
            Assert.Equal("P002", dlg.cboProductID.Text)
            Assert.Equal("Fitting|50.00|5.00|55.00", String.Join("|", dlg.txtItemDesc.Text, dlg.txtPriceExGST.Text, dlg.txtGST.Text, dlg.txtPriceIncGST.Text))
            dlg.txtQuantity.Text = "3"
            dlg.cmdSave.PerformClick()
            Assert.False(dlg.Visible)
            Assert.Equal("P002|FIT|Fitting|3.00|50.00|5.00|55.00", CStr(Scalar(cn, "SELECT CONCAT_WS('|', PRODUCT_ID, PRODUCT_CODE, QUOTE_ITEM_DESC, QUANTITY, PRICE_EX_GST, GST, PRICE_INC_GST) FROM QUOTE_DETAILS WHERE QUOTE_ID = 'Q1' AND QUOTE_LINE_NO = 3")))
            dlg.Dispose()

            dlg = NewLineDialog(cn, SBS_FORM_MODE_UPDATE, "1")
            Assert.Equal("P001|BOLT|Bolt|10.00|2.00", String.Join("|", dlg.cboProductID.Text, dlg.cboProductCode.Text, dlg.txtItemDesc.Text, dlg.txtQuantity.Text, dlg.txtPriceExGST.Text))
            Assert.False(dlg.cmdSave.Enabled)
            ' Changing the ex-GST price recomputes the other two fields at once: 3 x 0.1 = 0.30
            ' GST, and 3 + 0.30 = 3.30 inc GST.
            dlg.txtPriceExGST.Text = "3"
            Assert.Equal("0.30|3.30", dlg.txtGST.Text & "|" & dlg.txtPriceIncGST.Text)
            dlg.cmdSave.PerformClick()
            Assert.Equal("P001|3.00|0.30|3.30", CStr(Scalar(cn, "SELECT CONCAT_WS('|', PRODUCT_ID, PRICE_EX_GST, GST, PRICE_INC_GST) FROM QUOTE_DETAILS WHERE QUOTE_ID = 'Q1' AND QUOTE_LINE_NO = 1")))
            dlg.Dispose()

            ' A line opened while the quote is browsed is read-only and cannot be saved.
            dlg = NewLineDialog(cn, SBS_FORM_MODE_BROWSE, "2")
            ' Typing into the read-only quantity field in browse mode does not turn Save on.
            dlg.txtQuantity.Text = "9"
            Assert.True(dlg.txtQuantity.ReadOnly And Not dlg.cboProductID.Enabled And Not dlg.cmdSave.Enabled)
        Finally
            ' Whichever dialog was opened last is disposed here, even if it was already disposed
            ' above.
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RemoveDeletesTheSelectedLinesOfThisVersion()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' This line is numbered 1 on Q1 version 2, the same number as the selected row, and it
            ' has to survive because removal is limited to the shown version.
            Exec(cn, "INSERT INTO QUOTE_DETAILS (QUOTE_ID, QUOTE_VERSION, QUOTE_LINE_NO) VALUES ('Q1', 2, 1)")
            frm.lstQuoteDetails.Items(0).Selected = True
            Assert.True(DeleteQuoteDetails(frm))
            Assert.Equal("1/2 2/1", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT(QUOTE_LINE_NO, '/', QUOTE_VERSION) ORDER BY QUOTE_LINE_NO SEPARATOR ' ') FROM QUOTE_DETAILS")))
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub MoveLineUpAndDownSwapsLineNumbers()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' With the record unlocked, moving row 2 up swaps line numbers 1 and 2, and moving row
            ' 1 down swaps them back.
            frm.mnuUnlockRecord.PerformClick()
            frm.lstQuoteDetails.Items(1).Selected = True
            frm.cmdMoveUp.PerformClick()
            Assert.Equal("1:P002 2:P001", Lines(frm))
            frm.lstQuoteDetails.Items(0).Selected = True
            frm.cmdMoveDown.PerformClick()
            Assert.Equal("1:P001 2:P002", Lines(frm))
            ' After both swaps, no stored line is left with line number 0.
            Assert.Equal(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM QUOTE_DETAILS WHERE QUOTE_LINE_NO = 0")))
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub NewVersionCopiesQuoteAndAnOldVersionCanBeMadeCurrent()
        Dim cn As MySqlConnection = Seed()
        Dim frm As frmQuote = OpenQuotes(cn)
        Try
            ' A contact name is set so the test can check that the copy carries header fields
            ' beyond the ones seeded.
            Exec(cn, "UPDATE QUOTE SET CONTACT_NAME = 'Ann Smith' WHERE QUOTE_ID = 'Q1'")
            ' The new version of the shown quote becomes version 2 and CURRENT, the old version
            ' becomes OBSOLETE, and the lines are copied in the same order.
            Assert.True(CreateNewQuoteVersion(frm))
            Assert.Equal("Ann Smith", CStr(Scalar(cn, "SELECT CONTACT_NAME FROM QUOTE WHERE QUOTE_ID = 'Q1' AND QUOTE_VERSION = 2")))
            Assert.Equal("1OBSOLETE 2CURRENT", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT(QUOTE_VERSION, QUOTE_STATUS) ORDER BY QUOTE_VERSION SEPARATOR ' ') FROM QUOTE WHERE QUOTE_ID = 'Q1'")))
            Assert.Equal("Smith,Ann [C1]", CStr(Scalar(cn, "SELECT CUSTOMER_NAME FROM QUOTE WHERE QUOTE_ID = 'Q1' AND QUOTE_VERSION = 2")))
            Assert.Equal("P001 P002", CStr(Scalar(cn, "SELECT GROUP_CONCAT(PRODUCT_ID ORDER BY QUOTE_LINE_NO SEPARATOR ' ') FROM QUOTE_DETAILS WHERE QUOTE_ID = 'Q1' AND QUOTE_VERSION = 2")))

            ' The form still shows version 1, so making it current flips both statuses back. Q2
            ' has a different quote ID and keeps its status.
            Assert.True(MakeQuoteInvoiceCurrent(frm.txtQuoteID.Text, frm.txtQuoteVersion.Text, SBS_MODULE_QUOTE, cn))
            Assert.Equal("1CURRENT 2OBSOLETE", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT(QUOTE_VERSION, QUOTE_STATUS) ORDER BY QUOTE_VERSION SEPARATOR ' ') FROM QUOTE WHERE QUOTE_ID = 'Q1'")))
            Assert.Equal("CURRENT", CStr(Scalar(cn, "SELECT QUOTE_STATUS FROM QUOTE WHERE QUOTE_ID = 'Q2'")))
        Finally
            CloseQuotes(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub GenerateInvoiceCopiesHeaderAndLinesAndLinksTheQuote()
        Dim cn As MySqlConnection = Seed()
        Dim strInvoiceID As String = ""
        Try
            ' With the invoice counter removed, the first invoice ID is '1'. It comes back through
            ' strInvoiceID and is also written to the quote's INVOICE_ID.
            Assert.True(GenerateInvoiceFromQuote("Q1", 1, cn, strInvoiceID))
            Assert.Equal("1", strInvoiceID)
            Assert.Equal("1", CStr(Scalar(cn, "SELECT INVOICE_ID FROM QUOTE WHERE QUOTE_ID = 'Q1'")))
            Assert.Equal("1|CURRENT|Smith,Ann [C1]|CUSTOMER", CStr(Scalar(cn, "SELECT CONCAT_WS('|', INVOICE_VERSION, INVOICE_STATUS, CUSTOMER_NAME, CUST_TYPE) FROM INVOICE WHERE INVOICE_ID = '1'")))
            ' In the invoice, each line keeps its number, product, quantity and inc-GST price.
            Assert.Equal("1:P001:10.00:2.20 2:P002:2.00:55.00", CStr(Scalar(cn, "SELECT GROUP_CONCAT(CONCAT_WS(':', INVOICE_LINE_NO, PRODUCT_ID, QUANTITY, PRICE_INC_GST) ORDER BY INVOICE_LINE_NO SEPARATOR ' ') FROM INVOICE_DETAILS WHERE INVOICE_ID = '1'")))
            ' Q2 has no lines but still yields an invoice, numbered '2' by the counter.
            Assert.True(GenerateInvoiceFromQuote("Q2", 1, cn, strInvoiceID))
            Assert.Equal("2", strInvoiceID)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
