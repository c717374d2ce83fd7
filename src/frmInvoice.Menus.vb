' Menu, toolbar, combo-box and print handlers for the invoice form, each passing work to shared
' form routines such as SaveInvoiceData, BrowsingRecords, LoadAllRecords and PopulateScreen.
' CurrentDataSet, CurrentDataRow and CurrentRowPointer hold the loaded records and the position
' within them; FormMode selects which actions a handler takes. Each handler with On Error sends
' any failure to SBSErrorHandling, with the form and handler name, rather than letting it
' propagate. The print commands capture the form as a bitmap into bmInvoice, and
' pdInvoice_PrintPage then draws it. Menu check marks pair up (advanced or easy search, print as
' text or as form) and are read later by the search and print handlers.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order: a saved invoice ID, a chosen template, then a non-blank template path
    ''' from the database. The first failure shows a message and stops, so the report is built only
    ''' when all three pass.
    ''' </summary>
    Private Sub cmdViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewReport.Click
        On Error GoTo ErrorHandler

        If txtInvoiceID.Text = "" Or txtInvoiceID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot view report when main invoice record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        If Trim(cboReportTemplate.Text) = "" Then
            MsgBox("Cannot view report when no report template is selected", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        If Trim(GetReportTemplatePath(Trim(cboReportTemplate.Text), DatabaseConnection)) = "" Then
            MsgBox("Cannot view report since file path is invalid or empty.", MsgBoxStyle.Information, "Empty or invalid filepath")
            Exit Sub
        End If

        ' ReArrangeInvoiceDetails runs before the report is produced, so the report reads the
        ' details after that step. A non-numeric version text makes CInt raise an error, which
        ' goes to the error handler.
        Call ReArrangeInvoiceDetails()

        Call PrintInvoiceReport(txtInvoiceID.Text, CInt(txtInvoiceVersion.Text), cboReportTemplate.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "cmdViewReport_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNewRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click
        On Error GoTo ErrorHandler

        Call PrepareNewRecord()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuSaveRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveRecord.Click
        On Error GoTo ErrorHandler

        ' SaveInvoiceData gets True only in new-record mode; every other mode, including search
        ' and browse, saves as an existing record.
        If FormMode = SBS_FORM_MODE_NEW Then
            Call SaveInvoiceData(True)
        Else
            Call SaveInvoiceData(False)
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuDeleteRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRecord.Click
        On Error GoTo ErrorHandler

        Call DeleteInvoice()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuUnlockRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click
        On Error GoTo ErrorHandler

        ' An unchecked item switches the form to update mode. A checked item resets the menu
        ' check, the toolbar button and its image to the locked state, then returns the form to
        ' browse mode.
        If mnuUnlockRecord.Checked = False Then
            FormMode = SBS_FORM_MODE_UPDATE
        Else
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            FormMode = SBS_FORM_MODE_BROWSE
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuUnlockRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuCreateAVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateAVersion.Click
        On Error GoTo ErrorHandler

        ' A new version needs a saved invoice, and the user must confirm it because the prompt
        ' warns that other versions become obsolete. Answering No leaves everything unchanged.
        If txtInvoiceID.Text = "" Or txtInvoiceID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create new version of an invoice when record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        If MsgBox("Creating a new version will render other versions of this invoice obsolete, do you wish to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "New version") = MsgBoxResult.No Then
            Exit Sub
        End If

        If CreateNewInvoiceVersion(Me) = True Then
            MsgBox("A new version of invoice " & txtInvoiceID.Text & " has been created.", MsgBoxStyle.Information, "New version")
        Else
            MsgBox("Unknown error - a new version of invoice " & txtInvoiceID.Text & " has not been created.", MsgBoxStyle.Exclamation, "New version")
        End If

        ' Records are reloaded after either outcome, so the screen reflects the database whether
        ' or not the new version was created.
        Call LoadAllRecords()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuCreateAVersion_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuExit_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuLoadAllRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
        On Error GoTo ErrorHandler

        Call LoadAllRecords()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_FIRST)

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_NEXT)

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_LAST)

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuRefreshRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click
        On Error GoTo ErrorHandler

        Call RefreshSpecificRecord()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuRefreshRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The customer ID is taken from the bracketed part of the combo text. For example, "Acme
    ''' [C001]" splits on "[" into "Acme " and "C001]", and removing "]" gives "C001". Text with no
    ''' "[" has no second element, so indexing it raises an error that goes to the handler. The due
    ''' date becomes the invoice date plus the customer's payment-term days; a 30-day term puts it
    ''' 30 days after the invoice date. Nothing runs in search mode, so typing search criteria does
    ''' not overwrite other fields.
    ''' </summary>
    Private Sub cboCustCompName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustCompName.SelectedIndexChanged
        On Error GoTo ErrorHandler

        Dim intPaymentTermsDay As Integer
        Dim strCustomerID As String

        If FormMode <> SBS_FORM_MODE_SEARCH Then
            Call PopulateWithCompCustID(cboCustCompName.Text)
            Dim splCustomer As String() = Split(cboCustCompName.Text, "[")
            strCustomerID = splCustomer(1)
            strCustomerID = Replace(strCustomerID, "[", "")
            strCustomerID = Replace(strCustomerID, "]", "")
            intPaymentTermsDay = GetPaymentTerms(strCustomerID, DatabaseConnection)

            dtpInvDueDate.Value = dtpInvoiceDate.Value.AddDays(intPaymentTermsDay)
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "cboCustCompName_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTableView.Click
        On Error GoTo ErrorHandler

        Dim intNumberOfRecords As Integer
        Dim objDataSet As DataSet
        Dim blnIsRecordFound As Boolean

        ' The dialog shares the form's current dataset and reports back only the key of the row
        ' the user picked, read from the INVOICE_ID column.
        Dim dlgTableView As New dlgTableView

        dlgTableView.CurrentDataSet = CurrentDataSet
        dlgTableView.Text = "Table view of Product Module"
        dlgTableView.KeyColumnID = "INVOICE_ID"

        dlgTableView.ShowDialog(Me)

        If dlgTableView.SelectedRecordID <> "" Then
            ' The chosen ID is escaped and queried again from the invoice table. The current
            ' dataset is replaced only when that query returns rows, then the first row is shown.
            objDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, dlgTableView.KeyColumnID & " = '" & MySqlHelper.EscapeString(dlgTableView.SelectedRecordID) & "' ", "", intNumberOfRecords, LastSQLQuery)

            If intNumberOfRecords > 0 Then
                CurrentDataSet = objDataSet
                blnIsRecordFound = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                blnIsRecordFound = PopulateScreen(CurrentDataRow)
            End If
        End If

        dlgTableView.Close()
        dlgTableView.Dispose()
        dlgTableView = Nothing

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuTableView_Click", Err.Number, Err.Source, Err.Description, "", "")
        ' On failure the dialog is still disposed, so the error path does not leave it allocated.
        If dlgTableView IsNot Nothing Then dlgTableView.Dispose()
    End Sub

    Private Sub mnuFindRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindRecord.Click
        On Error GoTo ErrorHandler

        ' In search mode, or whenever advanced search is checked, the search runs at once. With
        ' easy search outside search mode, this click prepares the search screen instead.
        If FormMode = SBS_FORM_MODE_SEARCH Then
            'DOING SEARCH NOW, PERFORM THE SEARCH
            Call DoSearchRecord()
        Else     'NOT DOING SEARCH NOW, WHAT SEARCH TYPE? (EASY OR ADVANCED?)
            If mnuAdvancedSearch.Checked = True Then
                'ADVANCED SEARCH? DO SEARCH
                Call DoSearchRecord()
            Else
                Call PrepareSearchScreen()
            End If
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuFindRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuAdvancedSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdvancedSearch.Click
        On Error GoTo ErrorHandler

        ' Advanced and easy search are kept mutually exclusive; mnuFindRecord reads only the
        ' advanced check.
        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuAdvancedSearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuEasySearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEasySearch.Click
        On Error GoTo ErrorHandler

        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuEasySearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboContacts_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContacts.DropDown
        On Error GoTo ErrorHandler

        Dim spltText() As String
        Dim strCustID As String

        ' The contact list is rebuilt each time it drops down, and only when the company setting
        ' is 1 and the current customer is a company. Mid from the "[" position keeps "[C001]"
        ' from "Acme [C001]", and stripping the brackets leaves "C001". Text without "[" gives
        ' position 0, which Mid rejects with an error.
        If SBS_CRM_COMPANY_I = 1 And strCustomerType = SBS_COMPANY_TYPE_COMPANY Then 'shld i work with company?
            cboContacts.Items.Clear()
            txtContactDetails.Text = ""
            spltText = Split(Trim(cboCustCompName.Text), "[")
            strCustID = Mid(cboCustCompName.Text, InStr(cboCustCompName.Text, "["))
            strCustID = Replace(strCustID, "[", "")
            strCustID = Replace(strCustID, "]", "")

            PopulateComboBoxWithContacts(strCustID, cboContacts, DatabaseConnection)
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "cboContacts_DropDown", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContacts.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' This parses as (FormMode = SBS_FORM_MODE_SEARCH) = False, so contact details are filled
        ' in only outside search mode.
        If FormMode = SBS_FORM_MODE_SEARCH = False Then
            Call PopulateWithContactID(cboContacts.Text)
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "cboCustCompName_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        ' These edit commands send the Ctrl key combination to whichever control has focus,
        ' leaving that control to carry out the action. They have no error handler.
        SendKeys.Send("^Z")
    End Sub

    Private Sub mnuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        SendKeys.Send("^Y")
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        SendKeys.Send("^X")
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        SendKeys.Send("^C")
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        SendKeys.Send("^V")
    End Sub

    Private Sub mnuGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGoTo.Click
        On Error GoTo ErrorHandler

        Dim strRecordNumber As String
        Dim blnIsRecordFound As Boolean

        ' The user enters a 1-based record number that must fall between 1 and the row count;
        ' blank input cancels silently. Unsaved changes are checked before moving, and a refusal
        ' leaves the current record in place.
        strRecordNumber = InputBox("Please enter the record number you wish to go to..", "Go to record number")

        If Trim(strRecordNumber) = "" Then Exit Sub

        If IsNumeric(strRecordNumber) = False Then
            MsgBox("Invalid page number", MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        If Val(strRecordNumber) < 1 Or Val(strRecordNumber) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        End If

        If Not CheckForChanges() Then Exit Sub

        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' The number is converted to a 0-based row index; entering 3 navigates to row 2.
            blnIsRecordFound = NavigateToRecordNumber(Val(strRecordNumber) - 1, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnIsRecordFound = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuGoTo_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        On Error GoTo ErrorHandler

        ' Only a text box or combo box with focus gets its whole text selected. Focus is assigned
        ' back to that same control afterwards.
        If TypeOf Me.ActiveControl Is TextBox Then
            Dim txt As TextBox = CType(Me.ActiveControl, TextBox)
            txt.SelectAll()
            Me.ActiveControl = txt
        End If

        If TypeOf Me.ActiveControl Is ComboBox Then
            Dim cbo As ComboBox = CType(Me.ActiveControl, ComboBox)
            cbo.SelectAll()
            Me.ActiveControl = cbo
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuSelectAll_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        On Error GoTo ErrorHandler

        ' Refreshing first makes the form repaint, so the captured bitmap shows its current
        ' contents. bmInvoice must be filled before Print, because PrintPage draws from it.
        Me.Refresh()
        bmInvoice = GetFormBitmapImage(Me)

        ' The document name joins the invoice ID and version, for example "Invoice Printout -
        ' 1001v2" for invoice 1001, version 2.
        pdInvoice.DocumentName = "Invoice Printout" & " - " & Me.txtInvoiceID.Text & "v" & Me.txtInvoiceVersion.Text

        prnInvoice.Document = pdInvoice

        If prnInvoice.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pdInvoice.Print()
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuPrint_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub pdInvoice_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdInvoice.PrintPage
        On Error GoTo ErrorHandler

        Dim x As Int32
        Dim y As Int32

        ' Drawing happens only when print-as-form is checked. The bitmap is drawn at the top-left
        ' margin corner, and the output always ends after one page.
        If mnuPrintAsForm.Checked = True Then
            x = e.MarginBounds.X
            y = e.MarginBounds.Y
            e.Graphics.DrawImage(bmInvoice, x, y)
            e.HasMorePages = False
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "pdInvoice_PrintPage", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        On Error GoTo ErrorHandler

        ' Preview uses the same capture and the same print document as mnuPrint, so the PrintPage
        ' handler produces the preview too. The preview window is sized to match the form.
        Me.Refresh()
        bmInvoice = GetFormBitmapImage(Me)

        pdInvoice.DocumentName = "Invoice Printout" & " - " & Me.txtInvoiceID.Text & "v" & Me.txtInvoiceVersion.Text

        ppdInvoice.ShowInTaskbar = False
        ppdInvoice.Text = "Print preview - " & "Invoice Printout" & " - " & Me.txtInvoiceID.Text & "v" & Me.txtInvoiceVersion.Text
        ppdInvoice.Size = Me.Size

        ppdInvoice.Document = pdInvoice

        ppdInvoice.ShowDialog(Me)

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuPrintPreview_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click
        On Error GoTo ErrorHandler

        ' The dialog opens on the document's current defaults. They are replaced only when the
        ' user confirms with OK, so cancelling keeps the previous settings.
        psdInvoice.PageSettings = pdInvoice.DefaultPageSettings

        If psdInvoice.ShowDialog = Windows.Forms.DialogResult.OK Then
            pdInvoice.DefaultPageSettings = psdInvoice.PageSettings
        End If

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuPageSettings_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrintAsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click

        ' Print as text and print as form are mutually exclusive; PrintPage reads only the form
        ' check.
        mnuPrintAsText.Checked = True
        mnuPrintAsForm.Checked = False

    End Sub

    Private Sub mnuPrintAsForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click

        mnuPrintAsForm.Checked = True
        mnuPrintAsText.Checked = False

    End Sub

    Private Sub mnuExportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportData.Click
        On Error GoTo ErrorHandler

        ' Export is refused when the first table has no rows. A missing dataset raises an error
        ' here, which goes to the handler instead.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Dim dlgExportData As New dlgExportData

        ' The dialog receives the invoice table name and the in-memory dataset, so it exports the
        ' records currently loaded rather than querying them again.
        dlgExportData.SourceTableName = SBS_INVOICE_TABLE_NAME
        dlgExportData.CurrentDataSet = CurrentDataSet
        dlgExportData.Owner = Me
        dlgExportData.ShowDialog()
        dlgExportData.Dispose()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "mnuExportData_Click", Err.Number, Err.Source, Err.Description, "", "")
        ' The export dialog is disposed on the error path as well as after it closes normally.
        If dlgExportData IsNot Nothing Then dlgExportData.Dispose()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        ' Closing the form here does the same as the Exit menu command.
        Me.Close()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmInvoice.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
