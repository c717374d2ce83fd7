' Handles the product form's menus, toolbar toggles and buttons, and switches the form between
' new, update, browse and search modes. Navigation shares one pattern: CheckForChanges runs first
' and may save through SaveProductData, then FormMode goes to browse, and NavigateRecord or
' NavigateToRecordNumber moves CurrentDataRow and CurrentRowPointer within CurrentDataSet before
' PopulateScreen shows the row. Printing captures the form into the shared bmProduct bitmap before
' the print or preview starts, and pdProduct_PrintPage draws that bitmap. Most handlers trap
' runtime errors with On Error and pass the routine name to SBSErrorHandling, so errors are
' reported there and do not reach the caller.
Option Strict Off
Option Explicit On

#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System.Math
#End Region

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region "Control Events"

    ''' <summary>
    ''' Toggles the record lock. When the menu is unchecked the record is unlocked by switching to
    ''' update mode. When it is checked, the menu, toolbar button and lock image are reset here
    ''' before the form returns to browse mode.
    ''' </summary>
    Private Sub mnuUnlockRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click

        On Error GoTo ErrorHandler

        'Lock record feature
        If mnuUnlockRecord.Checked = False Then
            ' Assigning FormMode is the only action on this branch; the checked state and the
            ' toolbar button are left to whatever runs from that assignment.
            FormMode = SBS_FORM_MODE_UPDATE
        Else
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED

            FormMode = SBS_FORM_MODE_BROWSE
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuUnlockRecord_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    ''' <summary>
    ''' Reloads the current record from the database through RefreshSpecificRecord, which
    ''' SaveProductData also uses after a save.
    ''' </summary>
    Private Sub mnuRefreshRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click

        On Error GoTo ErrorHandler

        Call RefreshSpecificRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuRefreshRecord_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub picProdImage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles picProdImage.DoubleClick


        On Error GoTo ErrorHandler

        ' The picture's Tag holds the target to open. A blank or whitespace-only Tag is skipped,
        ' so a product without an image does nothing on double-click.
        If Trim(picProdImage.Tag) <> "" Then
            ' Process.Start hands the Tag string to the shell, which opens it with the program
            ' associated with it; a failure goes to the error handler.
            System.Diagnostics.Process.Start(picProdImage.Tag)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "picProdImage_DoubleClick", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuTableView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTableView.Click

        On Error GoTo ErrorHandler

        ' Shows every row of CurrentDataSet in a grid and, if the user picks a row, reloads only
        ' that product and shows it.
        Dim dlgTableView As New dlgTableView
        Dim dstTempDataSet As DataSet
        Dim strSearchCriteria As String
        Dim intNoOfRecords As Integer
        Dim blnTempValue As Boolean

        dlgTableView.CurrentDataSet = CurrentDataSet
        dlgTableView.Text = "Table view of Product Module"
        dlgTableView.KeyColumnID = "PRODUCT_ID"
        Call dlgTableView.ShowDialog(Me)
        ' An empty SelectedRecordID means the dialog closed without a choice, and the current data
        ' set stays untouched.
        If dlgTableView.SelectedRecordID <> "" Then
            ' The chosen key is escaped and quoted, so selecting product AB'1 gives the criteria
            ' PRODUCT_ID = 'AB\'1' and the loader returns at most that product's row.
            strSearchCriteria = dlgTableView.KeyColumnID & " = '" & MySqlHelper.EscapeString(dlgTableView.SelectedRecordID) & "' "
            dstTempDataSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, _
                                                       DatabaseConnection, _
                                                       strSearchCriteria, _
                                                       "", _
                                                       intNoOfRecords, _
                                                       LastSQLQuery)
            ' CurrentDataSet is replaced only when the loader reports at least one row; otherwise
            ' the previous set and position stay as they were. After the swap, browsing covers
            ' just the loaded row(s).
            If intNoOfRecords > 0 Then
                CurrentDataSet = dstTempDataSet
                ' Index 0 is the first row of the newly loaded set, and PopulateScreen then fills
                ' the controls from the row that NavigateToRecordNumber selected.
                blnTempValue = NavigateToRecordNumber(0, _
                                                      CurrentDataSet, _
                                                      CurrentDataRow, _
                                                      CurrentRowPointer)
                blnTempValue = PopulateScreen(CurrentDataRow)
            End If
        End If

        Call dlgTableView.Close()
        dlgTableView = Nothing

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuTableView_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    Private Sub mnuFindRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFindRecord.Click

        On Error GoTo ErrorHandler

        ' In search mode, or when advanced search is checked, the click runs the search at once.
        ' With easy search checked outside search mode it calls PrepareSearchScreen instead.
        If FormMode = SBS_FORM_MODE_SEARCH Then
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
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuFindRecord_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    Private Sub mnuAdvancedSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdvancedSearch.Click

        On Error GoTo ErrorHandler

        ' Advanced and easy search are kept mutually exclusive here; mnuFindRecord_Click reads
        ' mnuAdvancedSearch.Checked to decide whether to search at once.
        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuAdvancedSearch_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    Private Sub mnuEasySearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEasySearch.Click

        On Error GoTo ErrorHandler

        ' Clearing advanced search makes mnuFindRecord_Click go through PrepareSearchScreen when
        ' the form is not already in search mode.
        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuEasySearch_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUndo.Click

        ' "^" stands for Ctrl in SendKeys, so the edit menus replay the standard shortcuts
        ' (Ctrl+Z, Ctrl+Y, Ctrl+X, Ctrl+C, Ctrl+V) to whichever control has focus. These five
        ' handlers have no error trap.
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

        Dim iRecordNumber As String
        Dim blnTempValue As Boolean

        ' The input arrives as a string. Blank input cancels silently, non-numeric input gets a
        ' message, and both checks run before any prompt about unsaved changes.
        iRecordNumber = InputBox("Please enter the record number you wish to go to..", "Go to record number")
        If Trim(iRecordNumber) = "" Then Exit Sub

        If IsNumeric(iRecordNumber) = False Then
            MsgBox("Invalid page number", MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        ' Record numbers count from 1 in the prompt. With 10 rows, 1 to 10 pass, while 0 or 11 get
        ' the out-of-bound message.
        If Val(iRecordNumber) < 1 Or Val(iRecordNumber) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        End If

        ' If the user cancels the save prompt, the jump is abandoned and the edited record stays
        ' on screen.
        If Not CheckForChanges() Then Exit Sub

        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' The number is converted to a zero-based index, so entering 3 moves to row index 2.
            blnTempValue = NavigateToRecordNumber(Val(iRecordNumber) - 1, _
                                                  CurrentDataSet, _
                                                  CurrentDataRow, _
                                                  CurrentRowPointer)
            blnTempValue = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuGoTo_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click

        On Error GoTo ErrorHandler

        Dim txtTemp As TextBox
        Dim cboTemp As ComboBox

        ' Only text boxes and combo boxes are handled, and a control can match at most one of the
        ' two checks. Any other active control is left as it is.
        If TypeOf Me.ActiveControl Is TextBox Then
            txtTemp = Me.ActiveControl
            txtTemp.SelectAll()
            ' Setting ActiveControl back to the same control keeps focus on it after the
            ' selection.
            Me.ActiveControl = txtTemp
        End If

        If TypeOf Me.ActiveControl Is ComboBox Then
            cboTemp = Me.ActiveControl
            cboTemp.SelectAll()
            Me.ActiveControl = cboTemp
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuSelectAll_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        On Error GoTo ErrorHandler

        ' Refresh repaints the form before GetFormBitmapImage captures it, so the bitmap matches
        ' what is on screen.
        Refresh()
        ' bmProduct is shared with pdProduct_PrintPage and has to be captured before Print, which
        ' raises PrintPage.
        bmProduct = GetFormBitmapImage(Me)
        pdProduct.DocumentName = "Product Printout - " & txtProductID.Text
        prnProduct.Document = pdProduct

        ' Printing happens only when the print dialog returns OK. The dialog is bound to
        ' pdProduct, so its printer choice applies to that document.
        If prnProduct.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            pdProduct.Print()
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuPrint_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    ''' <summary>
    ''' Raised for each page by both Print and the preview dialog. The captured form image is drawn
    ''' only when mnuPrintAsForm is checked.
    ''' </summary>
    Private Sub pdProduct_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdProduct.PrintPage

        On Error GoTo ErrorHandler

        Dim intCurrXPos As Integer
        Dim intCurrYPos As Integer

        If mnuPrintAsForm.Checked = True Then
            ' The image is placed at the top-left corner of the page margins and drawn at its own
            ' size.
            intCurrXPos = e.MarginBounds.X
            intCurrYPos = e.MarginBounds.Y
            'Print as form
            e.Graphics.DrawImage(bmProduct, intCurrXPos, intCurrYPos)
            ' The output is one page, so PrintPage is not raised again for this job.
            e.HasMorePages = False
        End If


        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "pdProduct_PrintPage", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        On Error GoTo ErrorHandler

        ' Uses the same capture steps as mnuPrint_Click, because the preview also draws bmProduct
        ' through pdProduct_PrintPage.
        Refresh()
        bmProduct = GetFormBitmapImage(Me)
        pdProduct.DocumentName = "Product Printout - " & txtProductID.Text
        ppdProduct.ShowInTaskbar = False
        ppdProduct.Text = "Print preview - Product Printout - " & txtProductID.Text
        ' The preview window takes the size of the product form.
        ppdProduct.Size = Me.Size
        ppdProduct.Document = pdProduct
        Call ppdProduct.ShowDialog(Me)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuPrintPreview_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuPageSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click

        On Error GoTo ErrorHandler

        ' The dialog starts from the document's current defaults. They are copied back only on OK,
        ' so Cancel leaves the page setup unchanged.
        psdProduct.PageSettings = pdProduct.DefaultPageSettings
        If psdProduct.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            pdProduct.DefaultPageSettings = psdProduct.PageSettings
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuPageSettings_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub mnuPrintAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click

        ' Print-as-text and print-as-form are kept mutually exclusive. pdProduct_PrintPage checks
        ' only mnuPrintAsForm.Checked.
        mnuPrintAsText.Checked = True
        mnuPrintAsForm.Checked = False

    End Sub

    Private Sub mnuPrintAsForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click

        mnuPrintAsForm.Checked = True
        mnuPrintAsText.Checked = False

    End Sub

    Private Sub mnuExportData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportData.Click

        On Error GoTo ErrorHandler

        ' Export needs at least one row in CurrentDataSet. With zero rows the user is told and no
        ' dialog opens.
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        Dim dlgExportData As New dlgExportData

        ' The export dialog receives the product table name and the whole current data set, not
        ' just the displayed row.
        dlgExportData.SourceTableName = SBS_PRODUCT_TABLE_NAME
        dlgExportData.CurrentDataSet = CurrentDataSet
        dlgExportData.Owner = Me
        dlgExportData.ShowDialog()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "mnuExportData_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub cmdAddXtraInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddXtraInfo.Click

        On Error GoTo ErrorHandler

        ' Opens the extra-info dialog in new mode for the product on screen, linking it through
        ' PRODUCT_ID = txtProductID.Text.
        Dim dlgExtraInfo As New dlgExtraInfo

        dlgExtraInfo.DatabaseConnection = DatabaseConnection
        dlgExtraInfo.CurrentUserID = CurrentUserID
        dlgExtraInfo.OwnerTableName = SBS_PRODUCT_TABLE_NAME
        dlgExtraInfo.KeyFieldName1 = "PRODUCT_ID"
        dlgExtraInfo.KeyFieldValue1 = txtProductID.Text
        ' The ID box shows the SBS_AUTO_ASSIGNED marker rather than a real ID for a new entry.
        dlgExtraInfo.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
        dlgExtraInfo.FormMode = SBS_FORM_MODE_NEW
        dlgExtraInfo.ShowDialog()
        ' The dialog is modal, so this runs after it closes and reloads the list whatever the user
        ' did in the dialog.
        Call PopulateProductXtraInfoListBox(txtProductID.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "cmdAddXtraInfo_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    Private Sub cmdRemoveXtraInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveXtraInfo.Click

        On Error GoTo ErrorHandler

        ' Answering No leaves the list untouched; only Yes goes on to RemoveProductXtraInfo.
        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records cannot be restored.", _
                   MsgBoxStyle.YesNo + MsgBoxStyle.Information, _
                   "Delete Record") = MsgBoxResult.No Then Exit Sub

        Call RemoveProductXtraInfo()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "cmdRemoveXtraInfo_Click", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Sub lstProdXtraInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProdXtraInfo.DoubleClick

        On Error GoTo ErrorHandler

        Dim intTheCurrentItem As ListViewItem
        Dim dlgExtraInfo As dlgExtraInfo

        ' Nothing happens without a selection. With several items selected, only the first one is
        ' opened.
        If lstProdXtraInfo.SelectedItems.Count > 0 Then
            intTheCurrentItem = lstProdXtraInfo.SelectedItems(0)
            dlgExtraInfo = New dlgExtraInfo
            dlgExtraInfo.DatabaseConnection = DatabaseConnection
            dlgExtraInfo.CurrentUserID = CurrentUserID
            dlgExtraInfo.OwnerTableName = SBS_PRODUCT_TABLE_NAME
            dlgExtraInfo.KeyFieldName1 = "PRODUCT_ID"
            dlgExtraInfo.KeyFieldValue1 = txtProductID.Text
            ' Each list item's Tag carries its XtraInfoID, which the dialog uses to load that
            ' entry.
            dlgExtraInfo.XtraInfoID = lstProdXtraInfo.SelectedItems(0).Tag
            ' The dialog receives the product form's current mode rather than a fixed mode.
            dlgExtraInfo.FormMode = Me.FormMode
            dlgExtraInfo.CallerModuleID = SBS_MODULE_PRODUCT
            dlgExtraInfo.ShowDialog()

            'Repopulate extra info listbox
            Call PopulateProductXtraInfoListBox(txtProductID.Text)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "lstProdXtraInfo_DoubleClick", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

#End Region

#Region "Startup Functions"

    ''' <summary>
    ''' Each listed mode sets the read-only state of the key fields, which actions are enabled, the
    ''' window title and HasBeenChanged. An unknown mode changes nothing here, though colours are
    ''' still applied at the end.
    ''' </summary>
    Private Sub ChangeFormMode(ByVal strMode As String)
        'This function takes a string parameter and switches between form states
        'as appropriate. If we are adding a new record, for example, this
        'sub makes sure the screen is ready for this state.

        On Error GoTo ErrorHandler

        Select Case strMode

            Case SBS_FORM_MODE_NEW
                'We are entering new data
                txtProductID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtAmtSoldToDate.ReadOnly = True

                ' Delete and refresh are off because a new record has not been stored yet. Extra
                ' info and image changes stay off for the same reason.
                tbbDeleteRecord.Enabled = False
                mnuDeleteRecord.Enabled = False
                tbbRefresh.Enabled = False
                mnuRefreshRecord.Enabled = False

                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True

                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True

                mnuSearch.Enabled = False
                tbbSearch.Enabled = False

                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False

                HasBeenChanged = False

                cmdChangeImage.Enabled = False

            ' Update is the only mode that enables adding or removing extra info and changing the
            ' image.
            Case SBS_FORM_MODE_UPDATE
                txtProductID.ReadOnly = True
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtAmtSoldToDate.ReadOnly = True

                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True

                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True

                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True

                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddXtraInfo.Enabled = True
                cmdRemoveXtraInfo.Enabled = True

                ' UnlockOrLockRecord(False) sets the title to the update suffix, but the next
                ' assignment replaces it. With a FormMode of "Update" the title becomes the
                ' default title followed by " - [Update]".
                Call UnlockOrLockRecord(False)

                Me.Text = SBS_PRODUCT_FORM_DEF_TITLE & " - [" & FormMode & "]"
                HasBeenChanged = False

                cmdChangeImage.Enabled = True

            ' Browse mode disables saving and locks the record, so editing needs the unlock toggle
            ' first.
            Case SBS_FORM_MODE_BROWSE
                'Browsing mode
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtProductID.ReadOnly = True
                txtAmtSoldToDate.ReadOnly = True

                tbbDeleteRecord.Enabled = True
                mnuDeleteRecord.Enabled = True
                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True

                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False

                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True

                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False

                mnuUnlockRecord.Enabled = True
                Call UnlockOrLockRecord(True)
                Me.Text = SBS_PRODUCT_FORM_DEF_TITLE
                HasBeenChanged = False
                cmdChangeImage.Enabled = False

            ' Search mode leaves the fields' ReadOnly flags as the previous mode set them, and
            ' disables delete and save.
            Case SBS_FORM_MODE_SEARCH

                tbbDeleteRecord.Enabled = False
                mnuDeleteRecord.Enabled = False

                tbbRefresh.Enabled = True
                mnuRefreshRecord.Enabled = True

                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False

                tbbNewRecord.Enabled = True
                mnuNewRecord.Enabled = True

                mnuSearch.Enabled = True
                tbbSearch.Enabled = True

                cmdAddXtraInfo.Enabled = False
                cmdRemoveXtraInfo.Enabled = False

                mnuUnlockRecord.Enabled = True
                ' UnlockOrLockRecord sets the default title, and the next assignment replaces it
                ' with the easy search caption, so this order decides the final title.
                Call UnlockOrLockRecord(True)

                Me.Text = SBS_PRODUCT_FORM_DEF_TITLE & " - Easy Search Mode"
                HasBeenChanged = False
                cmdChangeImage.Enabled = False

            Case Else

        End Select

        'Apply colors
        Call ApplyColorCustomisation(Me)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "ChangeFormMode", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

#End Region

#Region "Control Functions"

    Private Sub BrowsingRecords(ByVal strDirection As String)
        'This function will handle the navigation of data when in browse
        'or edit mode

        On Error GoTo ErrorHandler

        Dim blnTempValue As Boolean
        ' If the user cancels the save prompt, navigation stops and the edits stay on screen.
        If Not CheckForChanges() Then Exit Sub

        FormMode = SBS_FORM_MODE_BROWSE

        ' With an empty data set no navigation or repaint happens, but the form is still switched
        ' to browse mode.
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' strDirection is passed on unchanged. NavigateRecord moves CurrentDataRow and
            ' CurrentRowPointer, which PopulateScreen then displays.
            blnTempValue = NavigateRecord(strDirection, _
                                          CurrentDataSet, _
                                          CurrentDataRow, _
                                          CurrentRowPointer)
            blnTempValue = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "BrowsingRecords", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

    Private Function CheckForChanges() As Boolean
        'This function checks if the state of the screen has
        'changed and asks the user if he wants to save
        'the data that is on the screen.

        On Error GoTo ErrorHandler
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        If HasBeenChanged = True Then
            ' Only Yes saves. No returns without saving, and the caller still goes on to move away
            ' from the record.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", _
                       MsgBoxStyle.YesNoCancel, _
                      "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            ' A new record is inserted and any other mode updates. SaveProductData returns
            ' nothing, so the result stays True whether or not the save went through.
            If intAnswer = MsgBoxResult.Yes Then

                If FormMode = SBS_FORM_MODE_NEW Then
                    Call SaveProductData(True)
                Else
                    Call SaveProductData(False)
                End If
            End If
        End If

        Exit Function

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "CheckForChanges", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Function

    Private Sub UnlockOrLockRecord(ByVal blnLockState As Boolean)
        'This method will lock or unlock the record dpending on its parameter.
        'If the parameter is true, the record is locked against updates

        On Error GoTo ErrorHandler

        ' Both states keep the toolbar button enabled. True shows the locked image with the toggle
        ' released, and False shows the unlocked image with the toggle pressed and the menu
        ' checked.
        If blnLockState = True Then
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False

            ' Callers such as ChangeFormMode can overwrite this title right after the call.
            Me.Text = SBS_PRODUCT_FORM_DEF_TITLE
        Else
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
            mnuUnlockRecord.Checked = True
            tbbUnlockRecord.Pushed = True

            Me.Text = SBS_PRODUCT_FORM_DEF_TITLE & " - Update"
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "UnlockOrLockRecord", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)

    End Sub

    Private Sub SaveProductData(ByVal blnInsert As Boolean)
        'This function will save the data currently on screen to the database
        'Depending on the value of the parameter blnInsert it will do either
        'an insert or an update.

        On Error GoTo ErrorHandler

        Dim blnTempValue As Boolean
        blnTempValue = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))

        ' The three lookup combo boxes are checked against the product module's lookup values
        ' before any insert or update.
        Call CheckLookupValues(cboProductGroup, SBS_MODULE_PRODUCT, DatabaseConnection)
        Call CheckLookupValues(cboProductType, SBS_MODULE_PRODUCT, DatabaseConnection)
        Call CheckLookupValues(cboQtyUnit, SBS_MODULE_PRODUCT, DatabaseConnection)

        ' If the insert or update reports failure, the routine exits here. FormMode and
        ' HasBeenChanged stay as they were, so the edits remain on screen.
        If blnInsert Then
            'We are inserting, not updating
            If InsertNewProductData(Me) = True Then
                ' 64 is the Information icon style for MsgBox.
                MsgBox("The record was successfully inserted", 64, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            'We are updating, not inserting
            If UpdateProductData(Me) = True Then
                MsgBox("The record was successfully updated", 64, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' These steps run once the insert or update reported success. The form returns to browse
        ' mode and the record is reloaded from the database.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

        ' The refresh runs after FormMode is set to browse, so the reloaded record appears in
        ' browse mode.
        Call RefreshSpecificRecord()

        Me.Text = SBS_PRODUCT_FORM_DEF_TITLE

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmProduct.vb", _
                              "SaveProductData", _
                              Err.Number, _
                              Err.Source, _
                              Err.Description)
    End Sub

#End Region

End Class
