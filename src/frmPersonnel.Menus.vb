' Handles the personnel form's menu, toolbar and button events by turning each user action into
' calls on the form's shared state and helper routines. That state is FormMode, CurrentDataSet,
' CurrentDataRow and CurrentRowPointer, and the helpers include SavePersonnelData,
' BrowsingRecords, DoSearchRecord and PopulateScreen. When a record is picked, its rows go into
' CurrentDataSet first, then NavigateToRecordNumber sets the current row and PopulateScreen shows
' it, in that order. Printing and preview capture a bitmap of the form into bmFormPersonnel, which
' the PrintPage handler later draws. The extra-info, history and document dialogs are given the
' connection, user and personnel key, shown modally, and their list view is reloaded afterwards.
' Most handlers send runtime errors to SBSErrorHandling through On Error GoTo.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Graphics
Imports System.Drawing.Printing

Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

#Region "Form specific controls and variables"

#End Region

#Region "Form specific functions"

    ''' <summary>
    ''' Rebuilds the suburb list whenever the city changes. It queries the distinct suburb names for
    ''' the trimmed city text, clears cboSuburb, then adds each non-blank name.
    ''' </summary>
    Private Sub cboCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged
        On Error GoTo ErrorHandl

        Dim SQLStr As String
        Dim Datas As DataSet
        Dim DataRow As DataRow
        Dim RowCount As Integer
        Dim RowIndex As Integer
        Dim Answer As Boolean
        'Retrieve the suburb list from the database
        SQLStr = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES WHERE CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"
        ' The city text is trimmed and passed through CleanUpSQLForMySQL before it goes inside the
        ' quoted literal. RetrieveMySQLData fills Datas and RowCount, and only RowCount decides
        ' whether the loop runs, because Answer is not read.
        Answer = RetrieveMySQLData(SQLStr, DatabaseConnection, Datas, RowCount, 0, "")
        ' Clearing happens before the RowCount test, so a city with no matching rows leaves the
        ' suburb box empty instead of keeping the previous city's suburbs.
        cboSuburb.Items.Clear()
        If RowCount > 0 Then
            'Populate the suburbs combobox
            ' Blank suburb names are skipped so the combo box holds only selectable entries.
            For RowIndex = 0 To Datas.Tables(0).Rows.Count - 1
                DataRow = Datas.Tables(0).Rows(RowIndex)
                'Only add if the suburb is not blank
                If Trim(DataRow.Item("SUBURB_NAME")) <> "" Then
                    ' The value is trimmed again after DBNullToString, so a stored name with
                    ' padding spaces is added without them.
                    cboSuburb.Items.Add(Trim(DBNullToString(DataRow.Item("SUBURB_NAME"), False)))
                End If
            Next
        End If
        ' Exit Sub stops the normal path from running on into the error label below.
        Exit Sub

' Any runtime error in the body jumps here. SBSErrorHandling receives the file and routine names
' with the error number, source and description, and the sub then ends without raising the error
' further.
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cboCity_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Saves the on-screen record through SavePersonnelData, passing True only when FormMode is the
    ''' new-record mode, so the routine knows whether the record is new or existing. The toolbar
    ''' Save button uses the same test.
    ''' </summary>
    Private Sub mnuSaveRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveRecord.Click
        On Error GoTo ErrorHandl

        If FormMode = SBS_FORM_MODE_NEW Then
            SavePersonnelData(True)
        Else
            SavePersonnelData(False)
        End If
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Delegates to DeleteRecord, the same routine the toolbar delete button calls.
    ''' </summary>
    Private Sub mnuDeleteRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteRecord.Click
        On Error GoTo ErrorHandl

        DeleteRecord()
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Shows the current dataset in a grid dialog keyed on PERSONNEL_ID. If a row is picked, that
    ''' personnel row is reloaded from the table by key, replaces CurrentDataSet, and is shown as
    ''' the first row. After a pick, the form's working set holds only the rows matching that key.
    ''' </summary>
    Private Sub mnuTableView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTableView.Click
        On Error GoTo ErrorHandl

        Dim Dlg As dlgTableView
        Dim SelectionMade As Boolean
        Dim Datas As DataSet
        Dim RowCount As Integer

        Dlg = New dlgTableView
        Dlg.CurrentDataSet = CurrentDataSet
        Dlg.Text = "Table view of Personnel Module"
        Dlg.KeyColumnID = "PERSONNEL_ID"
        Dlg.ShowDialog(Me)

        ' When SelectedRecordID is empty, nothing is reloaded and the current dataset and screen
        ' stay as they were.
        If Dlg.SelectedRecordID <> "" Then
            Datas = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, DatabaseConnection, Dlg.KeyColumnID & " = '" & CleanUpSQLForMySQL(Dlg.SelectedRecordID, False) & "' ", "", RowCount, LastSQLQuery)
            ' A key that no longer matches any row gives RowCount 0, and the existing dataset is
            ' kept rather than being replaced by an empty one.
            If RowCount > 0 Then
                'We have selected someone, so show them to the user
                CurrentDataSet = Datas
                ' NavigateToRecordNumber must run first, because it sets CurrentDataRow and
                ' CurrentRowPointer from the new dataset and PopulateScreen then reads
                ' CurrentDataRow. Index 0 is the first row. Both Boolean results are stored in
                ' SelectionMade but never read.
                SelectionMade = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                SelectionMade = PopulateScreen(CurrentDataRow)
            End If
        End If

        ' The dialog is closed only after its SelectedRecordID and KeyColumnID have been read
        ' above.
        Dlg.Close()
        Dlg = Nothing
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuTableView_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Search is a two-step action in easy-search mode. A click outside search mode calls
    ''' PrepareSearchScreen, and a click while FormMode is the search mode runs DoSearchRecord. With
    ''' advanced search checked, DoSearchRecord runs on every click. The toolbar search button
    ''' follows the same rules.
    ''' </summary>
    Private Sub mnuFindRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindRecord.Click
        On Error GoTo Errorhandl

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

Errorhandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuFindRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The two search items behave like a radio pair: checking one unchecks the other, and the find
    ''' handlers read only mnuAdvancedSearch.Checked.
    ''' </summary>
    Private Sub mnuAdvancedSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAdvancedSearch.Click

        On Error GoTo ErrorHandl

        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuAdvancedSearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Mirrors the handler above, switching back to easy search so the next find click prepares the
    ''' search screen first.
    ''' </summary>
    Private Sub mnuEasySearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEasySearch.Click

        On Error GoTo ErrorHandl

        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuEasySearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Edit commands are sent as keystrokes through SendKeys, so they act on whichever control has
    ''' focus; undo, for example, becomes Ctrl+Z. These keystroke handlers have no error handler.
    ''' </summary>
    Private Sub mnuUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUndo.Click
        System.Windows.Forms.SendKeys.Send("^Z")
    End Sub

    Private Sub mnuRedo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRedo.Click
        System.Windows.Forms.SendKeys.Send("^Y")
    End Sub

    Private Sub mnuCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCut.Click
        System.Windows.Forms.SendKeys.Send("^X")
    End Sub

    Private Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
        System.Windows.Forms.SendKeys.Send("^C")
    End Sub

    Private Sub mnuPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaste.Click
        System.Windows.Forms.SendKeys.Send("^V")
    End Sub

    ''' <summary>
    ''' Jumps to a record whose number the user enters starting from 1. For example, entering 3 with
    ''' 10 rows loaded passes every check and shows the row at index 2. Entering 0 or 11 shows the
    ''' out-of-bounds message.
    ''' </summary>
    Private Sub mnuGoTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGoTo.Click
        On Error GoTo ErrorHandl

        Dim RecordNumber As String
        Dim Answer As Boolean

        RecordNumber = InputBox("Please enter the record number you wish to go to..", "Go to record number")
        ' Blank or spaces-only input exits quietly. This also covers Cancel, because InputBox
        ' returns an empty string then.
        If Trim(RecordNumber) = "" Then Exit Sub

        If IsNumeric(RecordNumber) = False Then
            MsgBox("Invalid page number", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        ' The range is 1 to the row count inclusive, so an empty dataset rejects every number
        ' here.
        If Val(RecordNumber) < 1 Or Val(RecordNumber) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        End If

        'Do we need to check if we need to save the existing record first.
        If Not CheckForChanges() Then Exit Sub
        ' CheckForChanges runs before the mode changes. If it returns False, the jump is abandoned
        ' and FormMode is left untouched. Otherwise the form drops into browse mode before
        ' navigating.
        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' The number the user entered is shifted to the 0-based index that
            ' NavigateToRecordNumber takes, so 3 becomes 2. Navigation sets CurrentDataRow before
            ' PopulateScreen reads it.
            Answer = NavigateToRecordNumber(CInt(Val(RecordNumber) - 1), CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            Answer = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuGoTo_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Selects all text in the active TextBox or ComboBox and sets focus back on it. Any other kind
    ''' of active control is ignored.
    ''' </summary>
    Private Sub mnuSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAll.Click

        Dim Ctrl As ComboBox
        Dim Txt As TextBox

        On Error GoTo ErrorHandl

        If TypeOf Me.ActiveControl Is TextBox Then
            Txt = CType(Me.ActiveControl, TextBox)
            Txt.SelectAll()
            Me.ActiveControl = Txt
        End If

        ' This second test runs even after the first, but a control cannot be both a TextBox and a
        ' ComboBox, so at most one branch acts.
        If TypeOf Me.ActiveControl Is ComboBox Then
            Ctrl = CType(Me.ActiveControl, ComboBox)
            Ctrl.SelectAll()
            Me.ActiveControl = Ctrl
        End If


        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuSelectAll_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's caption text compared with the constants, so a caption
    ''' must equal its constant exactly to be recognised. Any other caption shows the unknown-button
    ''' message.
    ''' </summary>
    Private Sub tlbPersonnel_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbPersonnel.ButtonClick
        On Error GoTo ErrorHandl

        Dim ClickedButton As String

        'Find which button was clicked
        ClickedButton = eventArgs.Button.Text

        If ClickedButton = SBS_NEW_BUTTON_TEXT Then
            PrepareNewRecord()
        ElseIf ClickedButton = SBS_SAVE_BUTTON_TEXT Then
            If FormMode = SBS_FORM_MODE_NEW Then
                SavePersonnelData(True)
            Else
                SavePersonnelData(False)
            End If
        ElseIf ClickedButton = SBS_UNLOCK_BUTTON_TEXT Then
            ' Unlock is a toggle: pushed switches FormMode to update and released returns it to
            ' browse. Nothing is saved here.
            If eventArgs.Button.Pushed = True Then
                FormMode = SBS_FORM_MODE_UPDATE
            Else
                FormMode = SBS_FORM_MODE_BROWSE
            End If
        ElseIf ClickedButton = SBS_RECORD_NAV_FIRST Then
            ' The navigation constants serve as both the button captions and the direction
            ' argument passed to BrowsingRecords.
            Call BrowsingRecords(SBS_RECORD_NAV_FIRST)
        ElseIf ClickedButton = SBS_RECORD_NAV_LAST Then
            Call BrowsingRecords(SBS_RECORD_NAV_LAST)
        ElseIf ClickedButton = SBS_RECORD_NAV_NEXT Then
            Call BrowsingRecords(SBS_RECORD_NAV_NEXT)
        ElseIf ClickedButton = SBS_RECORD_NAV_PREVIOUS Then
            Call BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)
        ElseIf ClickedButton = SBS_DELETE_BUTTON_TEXT Then
            Call DeleteRecord()
        ElseIf ClickedButton = SBS_REFRESH_BUTTON_TEXT Then
            Call RefreshSpecificRecord()
        ElseIf ClickedButton = SBS_CALC_BUTTON_TEXT Then
            ' Launches an outside program through ExecuteThirdPartyApp with the calculator
            ' constant.
            Call ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)
        ElseIf ClickedButton = SBS_SEARCH_BUTTON_TEXT Then
            If FormMode = SBS_FORM_MODE_SEARCH Then
                Call DoSearchRecord()
            Else
                If mnuAdvancedSearch.Checked = True Then
                    Call DoSearchRecord()
                Else
                    Call PrepareSearchScreen()
                End If
            End If
        Else
            MsgBox("Unknown button was clicked", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "unknown button")
        End If
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "tlbPersonnel_ButtonClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Refresh repaints the form first, so GetFormBitmapImage captures the finished screen into
    ''' bmFormPersonnel. The capture must come before Print, because PrintPage draws that stored
    ''' bitmap. Print runs only when the print dialog returns OK.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        On Error GoTo ErrorHandl

        Me.Refresh()

        bmFormPersonnel = GetFormBitmapImage(Me)
        pdFrmPersonnel.DocumentName = "CRM Company Printout - " & txtPersonnelID.Text
        prnPersonnel.Document = pdFrmPersonnel
        If prnPersonnel.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pdFrmPersonnel.Print()
        End If
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuPrint_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Runs once for each page the document prints. When print-as-form is checked, it draws the
    ''' captured form bitmap as a single page. Otherwise this handler draws nothing.
    ''' </summary>
    Private Sub pdFrmPersonnel_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdFrmPersonnel.PrintPage
        On Error GoTo ErrorHandl

        Dim xpos As Integer
        Dim ypos As Integer

        If mnuPrintAsForm.Checked = True Then
            xpos = e.MarginBounds.X
            ypos = e.MarginBounds.Y
            ' The image is placed at the top-left corner of the margin area. With 1-inch margins,
            ' in the default units of hundredths of an inch, xpos and ypos are both 100.
            e.Graphics.DrawImage(bmFormPersonnel, xpos, ypos)
            e.HasMorePages = False
        End If
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "pdFrmPersonnel_PrintPage", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Repeats the refresh-and-capture steps of printing, then opens the preview dialog at this
    ''' form's size. The preview renders through the same PrintPage handler, so it shows exactly
    ''' what printing would.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        On Error GoTo ErrorHandl

        Me.Refresh()

        bmFormPersonnel = GetFormBitmapImage(Me)
        pdFrmPersonnel.DocumentName = "Personnel Printout - " & txtPersonnelID.Text
        ppdPersonnel.ShowInTaskbar = False
        ppdPersonnel.Text = "Print preview - Personnel Printout - " & txtPersonnelID.Text
        ppdPersonnel.Size = Size
        ppdPersonnel.Document = pdFrmPersonnel
        ppdPersonnel.ShowDialog(Me)
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuPrintPreview_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The dialog starts from the document's current defaults, and its settings are copied back
    ''' only on OK, so Cancel keeps the earlier settings.
    ''' </summary>
    Private Sub mnuPageSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click
        On Error GoTo ErrorHandl

        psdPersonnel.PageSettings = pdFrmPersonnel.DefaultPageSettings
        If psdPersonnel.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pdFrmPersonnel.DefaultPageSettings = psdPersonnel.PageSettings
        End If

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuPageSettings_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' The print-style items form a radio pair; PrintPage reads only mnuPrintAsForm.Checked.
    ''' </summary>
    Private Sub mnuPrintAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click
        mnuPrintAsText.Checked = True
        mnuPrintAsForm.Checked = False
    End Sub

    Private Sub mnuPrintAsForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click
        mnuPrintAsForm.Checked = True
        mnuPrintAsText.Checked = False
    End Sub

    ''' <summary>
    ''' Export refuses an empty dataset and otherwise hands the whole CurrentDataSet, not only the
    ''' displayed row, to the export dialog along with the personnel table name.
    ''' </summary>
    Private Sub mnuExportData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportData.Click
        On Error GoTo ErrorHandl

        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Dim dlg As dlgExportData
        dlg = New dlgExportData

        dlg.SourceTableName = SBS_PERSONNEL_TABLE_NAME
        dlg.CurrentDataSet = CurrentDataSet
        dlg.Owner = Me
        dlg.ShowDialog()

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "mnuExportData_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Opens the extra-info dialog in new-record mode, with its ID shown as SBS_AUTO_ASSIGNED and
    ''' linked to the on-screen PERSONNEL_ID.
    ''' </summary>
    Private Sub cmdAddXtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddXtraInfo.Click
        On Error GoTo ErrorHandl

        Dim dlg As New dlgExtraInfo
        dlg.DatabaseConnection = DatabaseConnection
        dlg.CurrentUserID = CurrentUserID
        dlg.OwnerTableName = SBS_PERSONNEL_TABLE_NAME
        dlg.KeyFieldName1 = "PERSONNEL_ID"
        dlg.KeyFieldValue1 = txtPersonnelID.Text
        dlg.CallerModuleID = SBS_MODULE_PERSONNEL
        dlg.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.ShowDialog()

        ' The list reloads after ShowDialog returns, whatever the dialog's result, so changes made
        ' inside the dialog appear at once.
        Call PopulateXtraInfoListview(txtPersonnelID.Text)

        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdAddXtraInfo_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdRemoveXtraInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveXtraInfo.Click
        On Error GoTo ErrorHandl

        ' Removal needs a stored record. A blank ID or the SBS_AUTO_ASSIGNED placeholder means the
        ' record is empty or unsaved, so the user is told and nothing is deleted.
        If txtPersonnelID.Text = "" Or txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete extra info when personnel record is empty or unsaved", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        Call DeleteXtraInfo()

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdRemoveXtraInfo_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Opens the first selected extra-info item for viewing or editing, passing the form's own
    ''' FormMode through to the dialog. The list is reloaded afterwards.
    ''' </summary>
    Private Sub lvwXtraInfo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwXtraInfo.DoubleClick
        On Error GoTo ErrorHandl

        If lvwXtraInfo.SelectedItems.Count > 0 Then
            Dim CurListItem As ListViewItem = lvwXtraInfo.SelectedItems(0)

            Dim Dlg As New dlgExtraInfo
            Dlg.DatabaseConnection = DatabaseConnection
            Dlg.CurrentUserID = CurrentUserID
            Dlg.OwnerTableName = SBS_PERSONNEL_TABLE_NAME
            Dlg.KeyFieldName1 = "PERSONNEL_ID"
            Dlg.KeyFieldValue1 = txtPersonnelID.Text
            ' The item's Tag is used as the extra-info ID, so the routine that fills this list
            ' must store each row's ID in Tag.
            Dlg.XtraInfoID = lvwXtraInfo.SelectedItems(0).Tag
            Dlg.FormMode = FormMode
            Dlg.ShowDialog()
            Call PopulateXtraInfoListview(txtPersonnelID.Text)
        End If
        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "lvwCompXtraInfo_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Works like the extra-info add handler but for history entries, and reloads the history list
    ''' once the dialog closes.
    ''' </summary>
    Private Sub cmdAddHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddHistory.Click
        On Error GoTo ErrorHandl

        Dim Dlg As New dlgHistory
        Dlg.DatabaseConnection = DatabaseConnection
        Dlg.CurrentUserID = CurrentUserID
        Dlg.OwnerTableName = SBS_PERSONNEL_TABLE_NAME
        Dlg.KeyFieldName1 = "PERSONNEL_ID"
        Dlg.KeyFieldValue1 = txtPersonnelID.Text
        Dlg.txtHistoryID.Text = SBS_AUTO_ASSIGNED
        Dlg.FormMode = SBS_FORM_MODE_NEW
        Dlg.CallerModuleID = SBS_MODULE_PERSONNEL
        Dlg.ShowDialog()
        Call PopulateHistoryListview(txtPersonnelID.Text)
        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdAddHistory_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Uses the same saved-record guard as extra-info removal before calling DeleteHistory.
    ''' </summary>
    Private Sub cmdRemoveHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveHistory.Click
        On Error GoTo ErrorHandl

        If txtPersonnelID.Text = "" Or txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete history when personnel record is empty or unsaved", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        Call DeleteHistory()

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdRemoveHistory_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Opens the selected history entry, taking its ID from the item's Tag and passing the form's
    ''' FormMode through to the dialog.
    ''' </summary>
    Private Sub lvwHistory_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwHistory.DoubleClick
        On Error GoTo ErrorHandl

        If lvwHistory.SelectedItems.Count > 0 Then
            Dim CurListItem As ListViewItem = lvwHistory.SelectedItems(0)
            Dim Dlg As New dlgHistory

            Dlg.DatabaseConnection = DatabaseConnection
            Dlg.CurrentUserID = CurrentUserID
            Dlg.OwnerTableName = SBS_PERSONNEL_TABLE_NAME
            Dlg.KeyFieldName1 = "PERSONNEL_ID"
            Dlg.KeyFieldValue1 = txtPersonnelID.Text
            Dlg.ContactHistoryID = lvwHistory.SelectedItems(0).Tag
            Dlg.FormMode = FormMode
            Dlg.CallerModuleID = SBS_MODULE_PERSONNEL
            Dlg.ShowDialog()
            Call PopulateHistoryListview(txtPersonnelID.Text)
        End If
        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "lvwHistory_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Adds a document in new-record mode. Unlike the other child dialogs here, this one is also
    ''' given Owner = Me.
    ''' </summary>
    Private Sub cmdAddDocs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDocs.Click
        On Error GoTo ErrorHandl

        Dim dlg As New dlgDocuments
        dlg.Owner = Me
        dlg.DatabaseConnection = DatabaseConnection
        dlg.CurrentUserID = CurrentUserID
        dlg.OwnerTableName = SBS_PERSONNEL_TABLE_NAME
        dlg.KeyFieldName1 = "PERSONNEL_ID"
        dlg.KeyFieldValue1 = txtPersonnelID.Text
        dlg.txtDocID.Text = SBS_AUTO_ASSIGNED
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.CallerModuleID = SBS_MODULE_PERSONNEL
        dlg.ShowDialog()
        Call PopulateDocumentListview(txtPersonnelID.Text)

        Exit Sub

ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdAddDocs_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Document removal also needs a saved personnel record before DeleteDocuments is called.
    ''' </summary>
    Private Sub cmdRemoveDocs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDocs.Click
        On Error GoTo ErrorHandl

        If txtPersonnelID.Text = "" Or txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot remove documents when personnel record is empty or unsaved", MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        Call DeleteDocuments()

        Exit Sub
ErrorHandl:
        Call SBSErrorHandling("frmPersonnel.vb", "cmdRemoveDocs_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

End Class
