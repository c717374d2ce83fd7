' Menu, toolbar-linked and button handlers for the quote form: record navigation, save, delete,
' versioning, search, editing shortcuts, printing, report viewing and export. Most handlers check
' a few preconditions and hand the work to form methods such as BrowsingRecords, SaveQuoteData and
' LoadAllRecords. Shared form state carries the results between them: FormMode, CurrentDataSet,
' CurrentDataRow and CurrentRowPointer. Printing is split in two steps. A menu handler captures
' the form into bmQuote, and the pdQuote_PrintPage handler draws it later. Most handlers trap
' runtime errors with On Error and pass the error number, source and description to
' SBSErrorHandling together with a routine name.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class frmQuote
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs three guards in turn: the quote must be saved, a template must be chosen, and the
    ''' template must resolve to a non-blank path. Only after all three pass does it rearrange the
    ''' quote details and build the report from the on-screen quote ID, version and template name.
    ''' </summary>
    Private Sub cmdViewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewReport.Click
        On Error GoTo ErrorHandler

        ' SBS_AUTO_ASSIGNED in the ID box marks a record that has not been stored yet, so it is
        ' treated the same as an empty ID.
        If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot view report when main quote record is empty or unsaved", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If
        If Trim(cboReportTemplate.Text) = "" Then
            MsgBox("Cannot view report when no report template is selected", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' The path lookup against DatabaseConnection is used here only to reject a blank result.
        ' PrintQuoteReport receives the template name, not this path.
        If Trim(GetReportTemplatePath(Trim(cboReportTemplate.Text), DatabaseConnection)) = "" Then
            MsgBox("Cannot view report since file path is invalid or empty.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or invalid filepath")
            Exit Sub
        End If

        Call ReArrangeQuoteDetails()
        Call PrintQuoteReport(txtQuoteID.Text, txtQuoteVersion.Text, cboReportTemplate.Text)

        ' Exit Sub keeps the normal path from falling into the error handler below. Every trapped
        ' handler in this file relies on the same pattern.
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdViewReport_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuLoadAllRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
        On Error GoTo ErrorHandler

        Call LoadAllRecords()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click
        On Error GoTo ErrorHandler

        ' Each navigation item passes one SBS_RECORD_NAV_* constant to BrowsingRecords, which does
        ' the actual moving.
        Call BrowsingRecords(SBS_RECORD_NAV_FIRST)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_NEXT)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click
        On Error GoTo ErrorHandler

        Call BrowsingRecords(SBS_RECORD_NAV_LAST)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuRefreshRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click
        On Error GoTo ErrorHandler

        Call RefreshSpecificRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuRefreshRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNewRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click
        On Error GoTo ErrorHandler

        Call PrepareNewRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuSaveRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveRecord.Click
        On Error GoTo ErrorHandler

        ' SaveQuoteData receives True only when the form is in new-record mode. Every other mode
        ' saves with False.
        If FormMode = SBS_FORM_MODE_NEW Then
            Call SaveQuoteData(True)
        Else
            Call SaveQuoteData(False)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuDeleteRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteRecord.Click
        On Error GoTo ErrorHandler

        Call DeleteQuote()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuUnlockRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click
        On Error GoTo ErrorHandler

        ' An unchecked item only switches FormMode to update. A checked item resets the menu
        ' check, the toolbar button's pushed state and its locked image here, then returns the
        ' form to browse mode.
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
        Call SBSErrorHandling("frmQuote.vb", "mnuUnlockRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Refuses unsaved quotes and quotes that already have an invoice, then asks the user to
    ''' confirm. It reloads all records whether or not CreateNewQuoteVersion reports success.
    ''' </summary>
    Private Sub mnuCreateAVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCreateAVersion.Click
        On Error GoTo ErrorHandler

        If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create new version of a quote when record is empty or unsaved", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        If Trim(txtInvoiceID.Text) <> "" Then
            MsgBox("Cannot create a new version of this quote when an invoice has been generated", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Cannot create new version")
            Exit Sub
        End If

        ' The question says the other versions become obsolete, so answering No leaves everything
        ' untouched.
        If MsgBox("Creating a new version will render other versions of this quote obsolete, do you wish to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "New version") = vbNo Then Exit Sub

        If CreateNewQuoteVersion(Me) = True Then
            MsgBox("A new version of quote " & txtQuoteID.Text & " has been created.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "New version")
        Else
            MsgBox("Unknown error - a new version of quote " & txtQuoteID.Text & " has not been created.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "New version")
        End If

        ' The reload runs after both the success and the failure message, so the screen reflects
        ' whatever state the version call left in the database.
        Call LoadAllRecords()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuCreateAVersion_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo ErrorHandler

        Call Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuExit_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboCustCompName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustCompName.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' The customer lookup is skipped in search mode, so choosing a name there does not trigger
        ' PopulateWithCompCustID.
        If FormMode <> SBS_FORM_MODE_SEARCH Then PopulateWithCompCustID(cboCustCompName.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cboCustCompName_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Opens a grid of the current data set keyed on QUOTE_ID. If the user picks a row, that quote
    ''' is reloaded from the quote table as a fresh data set and shown.
    ''' </summary>
    Private Sub mnuTableView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTableView.Click
        On Error GoTo ErrorHandler

        Dim frmTableViewDlg As New dlgTableView
        Dim strSelectedRecord As String

        Dim myNewDataSet As DataSet
        Dim intRowCount As Integer
        Dim blnHasLoandedFirstResult As Boolean

        ' The dialog receives the form's current data set, so the grid shows the records already
        ' loaded.
        frmTableViewDlg.CurrentDataSet = CurrentDataSet
        frmTableViewDlg.Text = "Table view of Product Module"
        frmTableViewDlg.KeyColumnID = "QUOTE_ID"
        frmTableViewDlg.ShowDialog(Me)
        strSelectedRecord = frmTableViewDlg.SelectedRecordID

        If strSelectedRecord <> "" Then
            ' The picked ID is escaped with MySqlHelper.EscapeString and placed inside quotes in a
            ' filter of the form QUOTE_ID = '...'. intRowCount and LastSQLQuery are filled in by
            ' the loader.
            myNewDataSet = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, DatabaseConnection, frmTableViewDlg.KeyColumnID & " = '" & MySqlHelper.EscapeString(frmTableViewDlg.SelectedRecordID) & "' ", "", intRowCount, LastSQLQuery)
            ' With zero rows the old CurrentDataSet stays in place. Otherwise it is replaced by
            ' the filtered set and the screen moves to its first row (index 0).
            If intRowCount > 0 Then
                CurrentDataSet = myNewDataSet
                blnHasLoandedFirstResult = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                blnHasLoandedFirstResult = PopulateScreen(CurrentDataRow)
            End If
        End If
        ' The dialog is closed and released after the selection is read, whether or not anything
        ' was chosen.
        frmTableViewDlg.Close()
        frmTableViewDlg = Nothing

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuTableView_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Search is a two-click flow in easy mode. The first click prepares the search screen and puts
    ''' the form into search mode; the next click, now in search mode, runs the search. With
    ''' advanced search checked, the search runs at once.
    ''' </summary>
    Private Sub mnuFindRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFindRecord.Click
        On Error GoTo ErrorHandler

        If FormMode = SBS_FORM_MODE_SEARCH Then
            'if code executed reaches this point, then user is wantng to proceed with the search
            Call DoSearchRecord()
        Else
            If mnuAdvancedSearch.Checked = True Then
                Call DoSearchRecord()
            Else
                Call PrepareSearchScreen()
            End If
        End If
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuFindRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuAdvancedSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdvancedSearch.Click
        On Error GoTo ErrorHandler

        ' Advanced and easy search are kept mutually exclusive. mnuFindRecord_Click reads only
        ' mnuAdvancedSearch.Checked.
        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuAdvancedSearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuEasySearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEasySearch.Click
        On Error GoTo ErrorHandler

        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuEasySearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboContacts_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContacts.DropDown
        On Error GoTo ErrorHandler

        Dim strCustID As String
        Dim varTemp As String

        ' The contact list is rebuilt only when SBS_CRM_COMPANY_I is 1 and the current customer is
        ' a company. It is cleared first, along with the contact details box, so entries from a
        ' previously chosen customer do not remain.
        If SBS_CRM_COMPANY_I = 1 And strCustomerType = SBS_COMPANY_TYPE_COMPANY Then
            cboContacts.Items.Clear()
            txtContactDetails.Text = ""

            varTemp = Trim(cboCustCompName.Text)
            ' The customer ID is taken from the bracketed part of the name text. For example,
            ' "Acme Ltd [C001]" splits into "Acme Ltd " and "C001]", and stripping the brackets
            ' leaves "C001". Text with no "[" has no element 1, and the resulting error goes to
            ' the handler.
            Dim myString() As String = Split(varTemp, "[")
            strCustID = myString(1)
            strCustID = Replace(strCustID, "[", "")
            strCustID = Replace(strCustID, "]", "")

            Call PopulateComboBoxWithContacts(strCustID, cboContacts, DatabaseConnection)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cboContacts_DropDown", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboContacts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContacts.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' As with the customer combo, the contact lookup is skipped while the form is in search
        ' mode.
        If FormMode <> SBS_FORM_MODE_SEARCH Then PopulateWithContactID(cboContacts.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cboCustCompName_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The edit items send the matching Ctrl key combination through SendKeys to whichever control
    ''' has focus, leaving the action to that control. These handlers have no error trap, so their
    ''' exceptions do not go through SBSErrorHandling.
    ''' </summary>
    Private Sub mnuUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUndo.Click

        SendKeys.Send("^Z")

    End Sub

    Private Sub mnuRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRedo.Click

        SendKeys.Send("^Y")

    End Sub

    Private Sub mnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCut.Click

        SendKeys.Send("^X")

    End Sub

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click

        SendKeys.Send("^C")

    End Sub

    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click

        SendKeys.Send("^V")

    End Sub

    Private Sub mnuGoTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoTo.Click
        On Error GoTo ErrorHandler

        Dim strPage As String
        Dim blnNavigated                    As Boolean

        ' The entered number is 1-based. For example, entering 3 with 10 rows loaded passes the
        ' range check and navigates to zero-based index 2.
        strPage = InputBox("Please enter the record number you wish to go to..", "Go to record number")

        ' A blank entry or a cancelled input box counts as no request and exits quietly.
        If Trim(strPage) = "" Then Exit Sub

        If Not IsNumeric(strPage) Then
            MsgBox("Invalid page number", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        If Val(strPage) < 1 Or Val(strPage) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        Else
            ' Navigation stops here if CheckForChanges returns False. Browse mode is set only
            ' after that check passes, so pending edits are dealt with before the record changes.
            If Not CheckForChanges() Then Exit Sub
            FormMode = SBS_FORM_MODE_BROWSE

            If CurrentDataSet.Tables(0).Rows.Count > 0 Then
                blnNavigated = NavigateToRecordNumber(CInt(Val(strPage) - 1), CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                blnNavigated = PopulateScreen(CurrentDataRow)
            End If
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuGoTo_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        On Error GoTo ErrorHandler

        ' Only a focused TextBox or ComboBox gets its text selected. Focus is then reassigned to
        ' the same control, and any other control type is ignored.
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.SelectAll()
            Me.ActiveControl = tb
        End If

        If TypeOf Me.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim cb As ComboBox = CType(Me.ActiveControl, ComboBox)
            cb.SelectAll()
            Me.ActiveControl = cb
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuSelectAll_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        On Error GoTo ErrorHandler

        ' Refresh repaints the form before the capture, so bmQuote holds the current on-screen
        ' state. pdQuote_PrintPage later draws exactly this bitmap.
        Refresh()
        bmQuote = GetFormBitmapImage(Me)

        ' The document name combines ID and version. For example, quote 1024 version 2 gives
        ' "Quote Printout - 1024v2".
        pdQuote.DocumentName = "Quote Printout - " & txtQuoteID.Text & "v" & txtQuoteVersion.Text

        prnQuote.Document = pdQuote
        ' Printing starts only when the print dialog returns OK. Cancelling leaves the captured
        ' bitmap unused.
        If prnQuote.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then pdQuote.Print()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuPrint_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub pdQuote_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdQuote.PrintPage
        On Error GoTo ErrorHandler

        Dim intPosX As Integer
        Dim intPosY As Integer

        ' The bitmap is drawn when the print-as-form option is checked. It goes at the top-left
        ' corner of the margin area, and HasMorePages is set False so the job ends after one page.
        If mnuPrintAsForm.Checked = True Then
            intPosX = e.MarginBounds.X
            intPosY = e.MarginBounds.Y
            e.Graphics.DrawImage(bmQuote, intPosX, intPosY)
            e.HasMorePages = False
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "pdQuote_PrintPage", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        On Error GoTo ErrorHandler

        ' The bitmap is captured before the preview opens, because the preview renders pdQuote and
        ' so calls the same PrintPage handler that draws bmQuote.
        Refresh()
        bmQuote = GetFormBitmapImage(Me)

        pdQuote.DocumentName = "Quote Printout - " & txtQuoteID.Text & "v" & txtQuoteVersion.Text

        ppdQuote.ShowInTaskbar = False
        ppdQuote.Text = "Print preview - Quote Printout - " & txtQuoteID.Text & "v" & txtQuoteVersion.Text
        ' The preview window takes the form's size and stays out of the taskbar, opening as a
        ' dialog owned by this form.
        ppdQuote.Size = Me.Size
        ppdQuote.Document = pdQuote
        ppdQuote.ShowDialog(Me)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuPrintPreview_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPageSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click
        On Error GoTo ErrorHandler

        ' The page setup dialog starts from the document's current defaults. They are written back
        ' only on OK, and later prints and previews then use them.
        psdQuote.PageSettings = pdQuote.DefaultPageSettings
        If psdQuote.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            pdQuote.DefaultPageSettings = psdQuote.PageSettings
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuPageSettings_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrintAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click

        ' Text and form printing are mutually exclusive checks. pdQuote_PrintPage reads
        ' mnuPrintAsForm.Checked to decide what to draw.
        mnuPrintAsText.Checked = True
        mnuPrintAsForm.Checked = False

    End Sub

    Private Sub mnuPrintAsForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click

        mnuPrintAsForm.Checked = True
        mnuPrintAsText.Checked = False

    End Sub

    Private Sub mnuExportData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportData.Click
        On Error GoTo ErrorHandler

        ' Export requires at least one row in the first table of CurrentDataSet. The dialog then
        ' receives the quote table name and that data set, with this form as owner.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Dim frmExportDlg As New dlgExportData

        frmExportDlg.SourceTableName = SBS_QUOTE_TABLE_NAME
        frmExportDlg.CurrentDataSet = CurrentDataSet
        frmExportDlg.Owner = Me
        frmExportDlg.ShowDialog()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuExportData_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuExportForReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportForReport.Click
        On Error GoTo ErrorHandler

        ' Uses the same empty-recordset guard as mnuExportData_Click.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "mnuExportForReport_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Call Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
