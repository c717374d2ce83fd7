' Handles the company form's menu commands and its button and list events: record navigation,
' cascading address lists, save, delete, search, table view, go-to, edit keystrokes, printing,
' export, and the history, extra-info and opportunity dialogs. Most handlers use On Error GoTo and
' pass any failure to SBSErrorHandling with the file and handler name, so a run-time error ends
' only that handler. The handlers share form state. FormMode picks the save path and is handed to
' the detail dialogs. CurrentDataSet, CurrentDataRow and CurrentRowPointer hold the records being
' browsed. bmFormCompany carries the form snapshot from the print and preview commands into the
' PrintPage handler.
Imports MySql
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The four navigation items differ only in the direction constant they pass to
    ''' BrowsingRecords. The error handling around that call is the same in all four.
    ''' </summary>
    Private Sub mnuNavFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_FIRST)
        ' Exit Sub must come before the label. Without it, every successful click would fall
        ' through into ErrorHandler and call SBSErrorHandling with an empty Err object.
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
    Private Sub mnuNavPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
    Private Sub mnuNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_NEXT)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuNavNext_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
    Private Sub mnuNavLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_LAST)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
    ''' <summary>
    ''' Rebuilds the state and city lists from distinct COUNTRIES rows whose COUNTRY_NAME equals the
    ''' trimmed combo text. The text goes through CleanUpSQLForMySQL before it is placed inside the
    ''' quoted literal.
    ''' </summary>
    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim rsTemp As DataSet
        Dim SQLQuery As String
        Dim tmpDataRow As DataRow
        Dim intCounter As Integer
        Dim intRecordCount As Integer
        Dim blnLoadData As Boolean

        'View all the States within that country
        SQLQuery = "SELECT DISTINCT STATE_NAME FROM COUNTRIES " & _
               "WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"

        ' rsTemp and intRecordCount are filled by RetrieveMySQLData through their parameters. The
        ' loop below tests intRecordCount, not the Boolean result.
        blnLoadData = RetrieveMySQLData(SQLQuery, DatabaseConnection, rsTemp, intRecordCount, 0, "")

        ' The state list is cleared before any rows are added. For a country with no
        ' states, the list stays empty.
        cboState.Items.Clear()
        If intRecordCount > 0 Then
            For intCounter = 0 To rsTemp.Tables(0).Rows.Count - 1
                tmpDataRow = rsTemp.Tables(0).Rows(intCounter)
                ' Names that are empty after trimming are skipped, so a row holding only spaces
                ' adds nothing. A stored " Victoria " is added as "Victoria".
                If Trim(tmpDataRow("STATE_NAME")) <> "" Then
                    cboState.Items.Add(Trim(DBNullToString(tmpDataRow("STATE_NAME"), False)))
                End If

            Next
        End If

        'View all the cities within that country
        SQLQuery = "SELECT DISTINCT CITY_NAME FROM COUNTRIES " & _
              "WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"

        ' rsTemp and intRecordCount are reused from the state query and overwritten by this call.
        blnLoadData = RetrieveMySQLData(SQLQuery, DatabaseConnection, rsTemp, intRecordCount, 0, "")

        ' Unlike the state list, the city list is cleared only when this query returns rows. A
        ' country with no cities therefore leaves the previous city entries in place.
        If intRecordCount > 0 Then
            cboCity.Items.Clear()
            For intCounter = 0 To rsTemp.Tables(0).Rows.Count - 1
                tmpDataRow = rsTemp.Tables(0).Rows(intCounter)
                If Trim(tmpDataRow("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim(DBNullToString(tmpDataRow("CITY_NAME"), False)))
                End If

            Next
        End If


        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cboCountry_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Narrows the city and suburb lists to the chosen state. The WHERE clause tests only
    ''' STATE_NAME, so a state name that appears under two countries returns names from both.
    ''' </summary>
    Private Sub cboState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim rsTemp As DataSet
        Dim SQLQuery As String
        Dim tmpDataRow As DataRow
        Dim intCounter As Integer
        Dim intRecordCount As Integer
        Dim blnLoadData As Boolean

        'View all the City within that state
        SQLQuery = "SELECT DISTINCT CITY_NAME FROM COUNTRIES " & _
               "WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"

        blnLoadData = RetrieveMySQLData(SQLQuery, DatabaseConnection, rsTemp, intRecordCount, 0, "")

        ' The city list is replaced only when rows come back. When none do, the list filled by the
        ' country handler stays.
        If intRecordCount > 0 Then
            cboCity.Items.Clear()
            For intCounter = 0 To rsTemp.Tables(0).Rows.Count - 1
                tmpDataRow = rsTemp.Tables(0).Rows(intCounter)
                If Trim(tmpDataRow("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim(DBNullToString(tmpDataRow("CITY_NAME"), False)))
                End If

            Next
        End If

        'View all the Suburbs within that state
        SQLQuery = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES " & _
               "WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"

        blnLoadData = RetrieveMySQLData(SQLQuery, DatabaseConnection, rsTemp, intRecordCount, 0, "")

        ' The same rule applies to suburbs: cleared and refilled only if the state has at least
        ' one suburb row.
        If intRecordCount > 0 Then
            cboSuburb.Items.Clear()
            For intCounter = 0 To rsTemp.Tables(0).Rows.Count - 1
                tmpDataRow = rsTemp.Tables(0).Rows(intCounter)
                If Trim(tmpDataRow("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim(DBNullToString(tmpDataRow("SUBURB_NAME"), False)))
                End If

            Next
        End If


        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Refills the suburb list for the chosen city, filtering on CITY_NAME alone. If the query
    ''' returns no rows, the suburbs loaded for the state remain.
    ''' </summary>
    Private Sub cboCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim rsTemp As DataSet
        Dim SQLQuery As String
        Dim tmpDataRow As DataRow
        Dim intCounter As Integer
        Dim intRecordCount As Integer
        Dim blnLoadData As Boolean

        'View all the Suburbs within that city
        SQLQuery = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES " & _
               "WHERE CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"

        blnLoadData = RetrieveMySQLData(SQLQuery, DatabaseConnection, rsTemp, intRecordCount, 0, "")

        If intRecordCount > 0 Then
            cboSuburb.Items.Clear()
            For intCounter = 0 To rsTemp.Tables(0).Rows.Count - 1
                tmpDataRow = rsTemp.Tables(0).Rows(intCounter)
                If Trim(tmpDataRow("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim(DBNullToString(tmpDataRow("SUBURB_NAME"), False)))
                End If

            Next
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cboCity_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' The flag passed to SaveCompanyData is True only in new-record mode. Browse, search and any
    ''' other mode take the False path.
    ''' </summary>
    Private Sub mnuSaveRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveRecord.Click

        On Error GoTo ErrorHandler

        If FormMode = SBS_FORM_MODE_NEW Then
            SaveCompanyData(True)
        Else
            SaveCompanyData(False)
        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Deletion is left entirely to DeleteRecord. This handler adds only the error trap.
    ''' </summary>
    Private Sub mnuDeleteRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRecord.Click

        On Error GoTo ErrorHandler

        DeleteRecord()
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Shows the current result set in a grid. If the user picks a row, that one company is
    ''' reloaded from the table by its key.
    ''' </summary>
    Private Sub mnuTableView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTableView.Click

        On Error GoTo ErrorHandler

        Dim dlgTableView As New dlgTableView
        Dim rsTemp As DataSet
        Dim intRecordCount As Integer
        Dim blnLoadData As Boolean

        ' The dialog receives the form's current set, so the grid lists only the records already
        ' loaded on this form.
        dlgTableView.CurrentDataSet = CurrentDataSet
        dlgTableView.Text = "Table view of CRM Module - Companies"

        dlgTableView.KeyColumnID = "COMPANY_ID"
        dlgTableView.ShowDialog(Me)
        ' An empty SelectedRecordID means the user chose no row, and the form keeps its current
        ' set and record.
        If dlgTableView.SelectedRecordID <> "" Then
            ' The filter uses KeyColumnID, so the column named in the condition is the one the
            ' dialog took the ID from. For ID 42 the condition is "COMPANY_ID = '42' ".
            rsTemp = LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, DatabaseConnection, dlgTableView.KeyColumnID & " = '" & CleanUpSQLForMySQL(dlgTableView.SelectedRecordID, False) & "' ", "", intRecordCount, LastSQLQuery)
            ' CurrentDataSet is replaced only when the reload finds the company. The new set holds
            ' that single company, and it is shown as row 0.
            If intRecordCount > 0 Then
                CurrentDataSet = rsTemp
                blnLoadData = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                blnLoadData = PopulateScreen(CurrentDataRow)
            End If
        End If
        ' The dialog is disposed explicitly because a WinForms form shown with ShowDialog is
        ' hidden, not destroyed, when it closes.
        dlgTableView.Dispose()
        dlgTableView = Nothing
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuTableView_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' In search mode this item runs the search. Outside search mode, advanced search runs it
    ''' straight away, while easy search calls PrepareSearchScreen instead.
    ''' </summary>
    Private Sub mnuFindRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindRecord.Click

        On Error GoTo ErrorHandler

        If FormMode = SBS_FORM_MODE_SEARCH Then
            DoSearchRecord()
        Else
            If mnuAdvancedSearch.Checked = True Then
                DoSearchRecord()
            Else
                PrepareSearchScreen()
            End If
        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuFindRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' The advanced and easy items act as a pair of radio options. Exactly one is left checked, and
    ''' mnuFindRecord_Click reads the advanced one.
    ''' </summary>
    Private Sub mnuAdvancedSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdvancedSearch.Click

        On Error GoTo ErrorHandler

        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuAdvancedSearch_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuEasySearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEasySearch.Click

        On Error GoTo ErrorHandler

        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuEasySearch_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' The edit items send the standard Ctrl shortcuts with SendKeys, so each acts on whichever
    ''' control has keyboard focus. These five handlers have no error trap.
    ''' </summary>
    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click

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

        Dim strInput As String
        Dim blnDataLoad As Boolean
        ' The user types a 1-based record number, which is converted to a 0-based row index
        ' further down.
        strInput = InputBox("Please enter the record number you wish to go to..", "Go to record number", "")

        ' A blank or cancelled input box returns an empty string, and the handler exits without a
        ' message.
        If Trim(strInput) = "" Then Exit Sub

        ' IsNumeric also accepts decimals. For input "2.7", Val gives 2.7, which passes the bounds
        ' check, and CInt(2.7 - 1) rounds 1.7 up to row index 2, the third record.
        If IsNumeric(strInput) = False Then
            MsgBox("Invalid page number", MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        ' The range is 1 to the row count. With 25 rows, 0 and 26 are rejected, and input 25 maps
        ' to index 24.
        If Val(strInput) < 1 Or Val(strInput) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        End If

        ' The bounds are checked before CheckForChanges, so an invalid number never triggers the
        ' unsaved-changes check. If CheckForChanges returns False, the move is abandoned and
        ' FormMode stays as it was.
        If Not CheckForChanges() Then Exit Sub
        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' Val(strInput) - 1 turns the user's 1-based number into the index that
            ' NavigateToRecordNumber receives. PopulateScreen then shows the row it returns in
            ' CurrentDataRow.
            blnDataLoad = NavigateToRecordNumber(CInt(Val(strInput) - 1), CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnDataLoad = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuGoTo_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Selects all text in the focused control when that control is a TextBox or ComboBox. For any
    ''' other control type, nothing happens.
    ''' </summary>
    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click

        On Error GoTo ErrorHandler

        Dim tmptxt As System.Windows.Forms.TextBox
        Dim tmpCbo As System.Windows.Forms.ComboBox

        If TypeOf Me.ActiveControl Is TextBox Then
            tmptxt = Me.ActiveControl
            tmptxt.SelectAll()
            ' Assigning ActiveControl back returns focus to the control whose text was just
            ' selected.
            Me.ActiveControl = tmptxt
        End If
        ' These are two separate If blocks. A control cannot be both types, so at most one block
        ' runs.
        If TypeOf Me.ActiveControl Is ComboBox Then
            tmpCbo = Me.ActiveControl
            tmpCbo.SelectAll()
            Me.ActiveControl = tmpCbo
        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuSelectAll_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        On Error GoTo ErrorHandler

        ' Refresh repaints the form before GetFormBitmapImage, so the snapshot shows the current
        ' field values. bmFormCompany is the image that pdFrmCompany_PrintPage draws.
        Me.Refresh()
        bmFormCompany = GetFormBitmapImage(Me)

        ' The document name carries the company ID, so a print job for company 42 is named "CRM
        ' Company Printout - 42".
        pdFrmCompany.DocumentName = "CRM Company Printout - " & txtCompanyID.Text

        prnCRMCompany.Document = pdFrmCompany
        ' The document is printed only if the print dialog returns OK. Cancelling still leaves the
        ' fresh snapshot in bmFormCompany.
        If prnCRMCompany.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pdFrmCompany.Print()
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuPrint_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Draws only when print-as-form is checked. The snapshot is placed at its natural size at the
    ''' top-left corner of the margin area, on a single page.
    ''' </summary>
    Private Sub pdFrmCompany_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdFrmCompany.PrintPage
        On Error GoTo ErrorHandler

        Dim where_x As Integer
        Dim where_y As Integer

        If mnuPrintAsForm.Checked = True Then
            where_x = e.MarginBounds.X
            where_y = e.MarginBounds.Y
            e.Graphics.DrawImage(bmFormCompany, where_x, where_y)
            ' HasMorePages is False, so the print job ends after this page even if the image is
            ' taller than the margins.
            e.HasMorePages = False
        End If

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "pdFrmCompany_PrintPage", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' The preview uses the same document and the same snapshot step as mnuPrint_Click, so it shows
    ''' what PrintPage would draw. The preview window is sized to match this form.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        On Error GoTo ErrorHandler

        Me.Refresh()
        bmFormCompany = GetFormBitmapImage(Me)

        pdFrmCompany.DocumentName = "CRM Company Printout - " & txtCompanyID.Text

        ppdCRMCompany.ShowInTaskbar = False
        ppdCRMCompany.Text = "Print preview - CRM Company Printout - " & txtCompanyID.Text
        ppdCRMCompany.Size = Me.Size
        ppdCRMCompany.Document = pdFrmCompany

        ppdCRMCompany.ShowDialog(Me)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuPrintPreview_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The dialog starts from the document's current defaults. The result is copied back only on
    ''' OK, and later print and preview runs use it.
    ''' </summary>
    Private Sub mnuPageSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click

        On Error GoTo ErrorHandler

        psdCRMCompany.PageSettings = pdFrmCompany.DefaultPageSettings
        If psdCRMCompany.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pdFrmCompany.DefaultPageSettings = psdCRMCompany.PageSettings
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuPageSettings_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Print-as-text and print-as-form are kept mutually exclusive. PrintPage reads only the
    ''' print-as-form check.
    ''' </summary>
    Private Sub mnuPrintAsText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click
        mnuPrintAsText.Checked = True
        mnuPrintAsForm.Checked = False
    End Sub

    Private Sub mnuPrintAsForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click
        mnuPrintAsForm.Checked = True
        mnuPrintAsText.Checked = False
    End Sub

    Private Sub mnuExportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportData.Click

        On Error GoTo ErrorHandler

        ' Export is refused when the loaded set has no rows. The message tells the user to load
        ' records first.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then

            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", vbInformation, "Empty recordset")
            Exit Sub

        End If
        ' The dialog receives the company table name and the currently loaded rows. Owner is set
        ' so the dialog is tied to this form.
        Dim dlgExportData As New dlgExportData
        dlgExportData.SourceTableName = SBS_CRM_COMPANY_TABLE_NAME
        dlgExportData.CurrentDataSet = CurrentDataSet
        dlgExportData.Owner = Me
        dlgExportData.ShowDialog()
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuExportData_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Opens the history dialog for a new entry against the company ID shown on screen, with its ID
    ''' preset to SBS_AUTO_ASSIGNED.
    ''' </summary>
    Private Sub cmdAddCompHist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCompHist.Click

        On Error GoTo ErrorHandler

        Dim dlgHistory As New dlgHistory
        dlgHistory.DatabaseConnection = DatabaseConnection
        dlgHistory.CurrentUserID = CurrentUserID
        dlgHistory.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
        dlgHistory.KeyFieldName1 = "COMPANY_ID"
        dlgHistory.KeyFieldValue1 = txtCompanyID.Text
        dlgHistory.txtHistoryID.Text = SBS_AUTO_ASSIGNED
        dlgHistory.FormMode = SBS_FORM_MODE_NEW
        dlgHistory.CallerModuleID = SBS_MODULE_CRM_COMPANY
        dlgHistory.ShowDialog()

        ' The list is reloaded after the dialog closes, whatever the dialog result, so a saved
        ' entry appears without any further action.
        PopulateCompHistoryListBox(txtCompanyID.Text)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdAddContactHist_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Opens the selected history entry, whose record ID is stored in the item's Tag. The form's
    ''' own FormMode is passed on, so the dialog opens in the same mode.
    ''' </summary>
    Private Sub lvwCRMCompHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCRMCompHistory.DoubleClick

        On Error GoTo ErrorHandler

        If lvwCRMCompHistory.SelectedItems.Count > 0 Then

            Dim itmx As ListViewItem
            Dim dlgHistory As dlgHistory
            itmx = lvwCRMCompHistory.SelectedItems(0)
            dlgHistory = New dlgHistory()
            dlgHistory.DatabaseConnection = DatabaseConnection
            dlgHistory.CurrentUserID = CurrentUserID
            dlgHistory.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
            dlgHistory.KeyFieldName1 = "COMPANY_ID"
            dlgHistory.KeyFieldValue1 = txtCompanyID.Text
            dlgHistory.ContactHistoryID = lvwCRMCompHistory.SelectedItems(0).Tag
            dlgHistory.FormMode = FormMode
            dlgHistory.CallerModuleID = SBS_MODULE_CRM_COMPANY
            dlgHistory.ShowDialog()

            ' The list is refreshed after the dialog closes to show any edit or removal made in
            ' it.
            PopulateCompHistoryListBox(txtCompanyID.Text)

        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lvwCRMCompHistory_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Adds an extra-info record for the company shown, using the same new-record pattern as
    ''' cmdAddCompHist_Click. Its list is reloaded after the dialog closes.
    ''' </summary>
    Private Sub cmdAddXtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddXtraInfo.Click

        On Error GoTo ErrorHandler

        Dim dlgExtraInfo As New dlgExtraInfo

        dlgExtraInfo.DatabaseConnection = DatabaseConnection
        dlgExtraInfo.CurrentUserID = CurrentUserID
        dlgExtraInfo.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
        dlgExtraInfo.KeyFieldName1 = "COMPANY_ID"
        dlgExtraInfo.KeyFieldValue1 = txtCompanyID.Text
        dlgExtraInfo.CallerModuleID = SBS_MODULE_CRM_COMPANY
        dlgExtraInfo.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
        dlgExtraInfo.FormMode = SBS_FORM_MODE_NEW
        dlgExtraInfo.ShowDialog()

        PopulateCompXtraListBox(txtCompanyID.Text)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdAddXtraInfo_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Edits the extra-info record whose ID is held in the selected item's Tag, passing the form's
    ''' mode through to the dialog.
    ''' </summary>
    Private Sub lvwCompXtraInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCompXtraInfo.DoubleClick

        On Error GoTo ErrorHandler

        If lvwCompXtraInfo.SelectedItems.Count > 0 Then

            Dim itmx As ListViewItem
            Dim dlgExtraInfo As dlgExtraInfo
            itmx = lvwCompXtraInfo.SelectedItems(0)
            dlgExtraInfo = New dlgExtraInfo()
            dlgExtraInfo.DatabaseConnection = DatabaseConnection
            dlgExtraInfo.CurrentUserID = CurrentUserID
            dlgExtraInfo.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
            dlgExtraInfo.KeyFieldName1 = "COMPANY_ID"
            dlgExtraInfo.KeyFieldValue1 = txtCompanyID.Text
            dlgExtraInfo.XtraInfoID = lvwCompXtraInfo.SelectedItems(0).Tag
            dlgExtraInfo.FormMode = FormMode
            dlgExtraInfo.ShowDialog()

            PopulateCompXtraListBox(txtCompanyID.Text)

        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lvwCompXtraInfo_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Creates a new opportunity for the current company ID, then reloads the opportunity list view
    ''' from the database.
    ''' </summary>
    Private Sub cmdAddOpp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddOpp.Click

        On Error GoTo ErrorHandler

        Dim dlgOpportunity As New dlgCompOpportunity
        dlgOpportunity.DatabaseConnection = DatabaseConnection
        dlgOpportunity.CurrentUserID = CurrentUserID
        dlgOpportunity.CompanyID = txtCompanyID.Text
        dlgOpportunity.FormMode = SBS_FORM_MODE_NEW
        dlgOpportunity.ShowDialog()

        PopulateCompOppListView(txtCompanyID.Text)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdAddOpp_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Opens the selected opportunity by the ID in its Tag, in the form's current mode, and
    ''' refreshes the list view when the dialog closes.
    ''' </summary>
    Private Sub lvwOpportunities_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwOpportunities.DoubleClick

        On Error GoTo ErrorHandler

        If lvwOpportunities.SelectedItems.Count > 0 Then

            Dim itmx As ListViewItem
            Dim dlgOpportunity As dlgCompOpportunity
            itmx = lvwOpportunities.SelectedItems(0)
            dlgOpportunity = New dlgCompOpportunity()
            dlgOpportunity.DatabaseConnection = DatabaseConnection
            dlgOpportunity.CurrentUserID = CurrentUserID
            dlgOpportunity.CompanyID = txtCompanyID.Text
            dlgOpportunity.OpportunityID = lvwOpportunities.SelectedItems(0).Tag
            dlgOpportunity.FormMode = FormMode
            dlgOpportunity.ShowDialog()

            PopulateCompOppListView(txtCompanyID.Text)
        End If
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmCRMCompany.vb", "lvwCompXtraInfo_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

End Class
