' Keeps the quote form's record screen in step with the quote table. It loads the table into a
' data set, moves through its rows, fills the controls from one row and saves edits back through
' insert or update routines. The routines share form state through CurrentDataSet, CurrentDataRow,
' CurrentRowPointer, FormMode and HasBeenChanged. Browsing, refreshing and starting a new record
' each call CheckForChanges first, which can save, carry on or cancel. A successful save sets
' browse mode, clears the change flag and reloads through RefreshSpecificRecord. Each routine
' traps errors with On Error GoTo and reports them through SBSErrorHandling instead of raising
' them.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Partial Public Class frmQuote
    Inherits System.Windows.Forms.Form

    'This a customer type, is a physical person or a company


    '*************************************************
    'Name: ChangeFormMode
    'Abstract: changes the available menu and tools options
    'based on the form's mode, e.g. editing mode/browsing mode
    'Called By: various places
    '*************************************************
    Private Sub ChangeFormMode(strMode As String)

        ' A runtime error jumps to ErrorHandler, which reports it. The remaining settings in the
        ' chosen case are then skipped, and so is the colour customisation.
        On Error GoTo ErrorHandler

        ' Only the four mode constants change controls. An unknown mode leaves every control as it
        ' was but still reapplies colour customisation.
        Select Case strMode
            ' In new mode, saving and creating are on, but delete, refresh, search, versioning and
            ' invoicing are off. The detail group is also disabled, so detail lines cannot be
            ' edited until the quote is saved. This case leaves the lock button and title alone;
            ' PrepareNewRecord sets those.
            Case SBS_FORM_MODE_NEW
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtInvoiceID.ReadOnly = True
                txtQuoteID.ReadOnly = True
                txtQuoteVersion.ReadOnly = True
                dtpQuoteDate.Enabled = True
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
                HasBeenChanged = False
                cmdVersion.Enabled = False
                cmdGenerateInvoice.Enabled = False
                grpQuoteDetails.Enabled = False

            ' Update mode unlocks the record and turns on every action, including the detail line
            ' buttons.
            Case SBS_FORM_MODE_UPDATE
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtInvoiceID.ReadOnly = True
                txtQuoteID.ReadOnly = True
                txtQuoteVersion.ReadOnly = True
                dtpQuoteDate.Enabled = True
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
                ' UnlockOrLockRecord sets its own " - Update" title, and the next line replaces it
                ' with one built from FormMode, so that assignment must stay after this call.
                UnlockOrLockRecord(False)
                Me.Text = SBS_QUOTE_FORM_DEF_TITLE & " - [" & FormMode & "]"
                HasBeenChanged = False
                cmdVersion.Enabled = True
                cmdGenerateInvoice.Enabled = True
                grpQuoteDetails.Enabled = True
                cmdAddDetails.Enabled = True
                cmdRemoveDetails.Enabled = True
                cmdMoveDown.Enabled = True
                cmdMoveUp.Enabled = True
            ' Browse mode locks the record. Saving and the detail line buttons are off, while
            ' navigation, delete, refresh, versioning and invoicing stay on.
            Case SBS_FORM_MODE_BROWSE
                txtDateCreated.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                txtInvoiceID.ReadOnly = True
                txtQuoteID.ReadOnly = True
                txtQuoteVersion.ReadOnly = True
                dtpQuoteDate.Enabled = True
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
                mnuUnlockRecord.Enabled = True
                UnlockOrLockRecord(True)
                Me.Text = SBS_QUOTE_FORM_DEF_TITLE
                HasBeenChanged = False
                cmdVersion.Enabled = True
                cmdGenerateInvoice.Enabled = True
                grpQuoteDetails.Enabled = True
                cmdAddDetails.Enabled = False
                cmdRemoveDetails.Enabled = False
                cmdMoveDown.Enabled = False
                cmdMoveUp.Enabled = False
            ' Search mode changes only the toolbar, menus, title and a few buttons. The read-only
            ' text boxes, date picker and detail line buttons keep whatever state the previous
            ' mode gave them.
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
                mnuUnlockRecord.Enabled = True
                UnlockOrLockRecord(True)
                ' Set after UnlockOrLockRecord(True), which would otherwise leave the plain
                ' default title.
                Me.Text = SBS_QUOTE_FORM_DEF_TITLE & " - Easy Search Mode"
                HasBeenChanged = False
                grpQuoteDetails.Enabled = False
                cmdVersion.Enabled = False
                cmdGenerateInvoice.Enabled = False
            Case Else

        End Select

        ' Runs for every mode, including an unknown one, once the case block has set the controls.
        ApplyColorCustomisation(Me)
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: BrowsingRecords
    'Abstract: display a new/pervious record from the current data set
    'Called By: several places
    '*************************************************
    Private Sub BrowsingRecords(ByVal strDirection As String)

        On Error GoTo ErrorHandler

        Dim blnResult As Boolean

        'does a quick check just in case
        If Not CheckForChanges() Then Exit Sub

        ' Reached only when CheckForChanges did not return False. The mode switches to browse even
        ' when the data set holds no rows.
        FormMode = SBS_FORM_MODE_BROWSE

        'if there are records, get it outta there
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' The direction and the shared row and pointer go to NavigateRecord. The next line
            ' displays CurrentDataRow, so any new position has to be written back into these
            ' shared fields.
            blnResult = NavigateRecord(strDirection, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnResult = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "BrowsingRecords", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: CheckForChanges
    'Abstract: checks to see if some data on the screen has been changed
    'Called By: various places
    '*************************************************
    Private Function CheckForChanges() As Boolean
        On Error GoTo ErrorHandler
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        ' With no unsaved change, the function returns True without asking.
        If HasBeenChanged = True Then
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", MsgBoxStyle.YesNoCancel, "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then
                ' Only a Yes answer saves. No returns without saving, and the caller then carries
                ' on with its own step. A new record is inserted; any other mode is updated.
                If FormMode = SBS_FORM_MODE_NEW Then SaveQuoteData(True) Else SaveQuoteData(False)
            End If
        End If

        ' Reaching here returns True whatever the save did, so a failed save still lets the caller
        ' go on. An error caught by the handler also leaves the True set at the start in place, so
        ' the caller proceeds in that case too.
        Exit Function

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description, "", "")

    End Function

    '*************************************************
    'Name: UnlockOrLockRecord
    'Abstract: makes the current record read only or not locking it
    'Called By: various places
    '*************************************************
    Private Sub UnlockOrLockRecord(blnLockState As Boolean)

        On Error GoTo ErrorHandler

        ' True locks the record: the button shows the locked image and is not pushed, the menu
        ' item is unchecked and the title is the plain default. False does the opposite and adds "
        ' - Update" to the title. The button is enabled either way.
        If blnLockState = True Then
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            Me.Text = SBS_QUOTE_FORM_DEF_TITLE

        Else
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
            mnuUnlockRecord.Checked = True
            tbbUnlockRecord.Pushed = True
            Me.Text = SBS_QUOTE_FORM_DEF_TITLE & " - Update"
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "UnlockOrLockRecord", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: PrepareNewRecord
    'Abstract: prepares the screen for entering a new record
    'Called By: various places
    '*************************************************
    Private Sub PrepareNewRecord()

        On Error GoTo ErrorHandler

        If Not CheckForChanges() Then Exit Sub

        ' Quote ID and creation date show the SBS_AUTO_ASSIGNED placeholder instead of a value.
        ' The quote date picker and the status buttons are not reset here, so they keep the
        ' previous record's values.
        txtQuoteID.Text = SBS_AUTO_ASSIGNED
        txtABNACNNo.Text = ""
        txtContactDetails.Text = ""
        txtDateCreated.Text = SBS_AUTO_ASSIGNED
        txtAddress.Text = ""
        txtInvoiceID.Text = ""
        txtModifiedBy.Text = ""
        txtQuoteValue.Text = ""
        ' A new quote starts at version 1.
        txtQuoteVersion.Text = "1"
        txtRemarks.Text = ""
        txtTimeModified.Text = ""

        cboCustCompName.Text = ""
        cboContacts.Text = ""
        cboReportTemplate.Text = ""

        ' The change flag is cleared after the fields are blanked, so the blank screen starts as
        ' unchanged.
        FormMode = SBS_FORM_MODE_NEW
        HasBeenChanged = False

        Me.Text = SBS_QUOTE_FORM_DEF_TITLE & " - New Record "
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"

        'removes any settings that might prevent users to save new record
        tbbUnlockRecord.Enabled = False
        ' tbbUnlockRecord comes back on whenever UnlockOrLockRecord runs. mnuUnlockRecord comes
        ' back in the browse and search cases of ChangeFormMode; the new-mode case leaves both
        ' off.
        mnuUnlockRecord.Enabled = False
        cmdVersion.Enabled = False

        ' The type is reset to customer and the name list is refilled, so a new quote starts on
        ' customer names even if the last record was a company.
        strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
        cmdChangeCustType.Tag = SBS_COMPANY_TYPE_CUSTOMER
        cmdChangeCustType.Text = "Customer Name"

        PopulateComboBoxWithCustNames(cboCustCompName, DatabaseConnection)

        ' The detail lines belong to the previous record, so the list is emptied.
        lstQuoteDetails.Items.Clear()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: RefreshSpecificRecord
    'Abstract: Re-populates the screen from the refreshed data from the
    'Called By: various places
    '*************************************************
    Private Sub RefreshSpecificRecord()

        Dim intCounter As Integer

        On Error GoTo ErrorHandler

        Dim blnResult As Boolean

        If Not CheckForChanges() Then Exit Sub

        'reload the data from the cData Table
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, DatabaseConnection, "", "", intCounter, LastSQLQuery)
        ' LastSQLQuery, which was passed to the loader, is copied into LastSQLCommand once the
        ' load returns.
        LastSQLCommand = LastSQLQuery

        'has refreshed data, displays the current record
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' CurrentRowPointer is both the target and the output, so the screen returns to the
            ' same position in the reloaded table. For example, a pointer of 4 shows the fifth row
            ' again, whatever record now sits there.
            blnResult = NavigateToRecordNumber(CurrentRowPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnResult = PopulateScreen(CurrentDataRow)
        End If

        ' Browse mode and a cleared change flag are set even when the reloaded table is empty.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: PopulateScreen
    'Abstract: Populate the screen with the current database table's data
    'Called By: various places
    '*************************************************
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean

        On Error GoTo ErrorHandler

        Dim strQuoteStatus As String

        ' Each nullable column goes through DBNullToString or DBNullToDate, so a NULL gives the
        ' fallback instead of an error. The date fallback #12:00:00 AM# is midnight of 1 January,
        ' year 1, in Visual Basic.
        txtABNACNNo.Text = DBNullToString(drData.Item("ABN_ACN_NUMBER"), False)
        txtAddress.Text = DBNullToString(drData.Item("CUSTOMER_ADDRESS"), False)
        txtContactDetails.Text = DBNullToString(drData.Item("CONTACT_DETAILS"), False)
        ' Creation and modification times are shown as text: the short date format and the long
        ' AM/PM time format, joined by two spaces.
        txtDateCreated.Text = Format(DBNullToDate(drData.Item("CREATION_DATE"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        txtInvoiceID.Text = DBNullToString(drData.Item("INVOICE_ID"), False)
        txtModifiedBy.Text = DBNullToString(drData.Item("MODIFIED_BY"), False)
        txtQuoteID.Text = DBNullToString(drData.Item("QUOTE_ID"), False)
        txtQuoteVersion.Text = DBNullToString(drData.Item("QUOTE_VERSION"), False)
        txtRemarks.Text = DBNullToString(drData.Item("REMARKS"), False)
        txtTimeModified.Text = Format(DBNullToDate(drData.Item("MODIFIED_TIME"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        cboCustCompName.Text = DBNullToString(drData.Item("CUSTOMER_NAME"), False)
        dtpQuoteDate.Value = DBNullToDate(drData.Item("QUOTE_DATE"), #12:00:00 AM#)
        cboReportTemplate.Text = DBNullToString(drData.Item("REPORT_TEMPLATE"), False)

        ' Any CUST_TYPE other than the customer constant, including an empty one, takes the
        ' company branch below.
        strCustomerType = DBNullToString(drData.Item("CUST_TYPE"), False)
        cboContacts.Text = DBNullToString(drData.Item("CONTACT_NAME"), False)

        If strCustomerType = SBS_COMPANY_TYPE_CUSTOMER Then
            cmdChangeCustType.Text = "Customer Name"
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_CUSTOMER
            PopulateComboBoxWithCustNames(cboCustCompName, DatabaseConnection)
            ' Contact choices are cleared for customers only. For companies, the contact list
            ' keeps its items.
            cboContacts.Items.Clear()
        Else
            cmdChangeCustType.Text = "Company Name"
            cmdChangeCustType.Tag = SBS_COMPANY_TYPE_COMPANY
            PopulateComboBoxWithCompanyNames(cboCustCompName, DatabaseConnection)
        End If

        strQuoteStatus = DBNullToString(drData.Item("QUOTE_STATUS"), False)

        ' Only the current status allows invoicing. Obsolete, empty and any unknown status all
        ' show as obsolete with invoicing off.
        Select Case strQuoteStatus
            Case SBS_QUOTE_STATUS_CURRENT
                rbCurrent.Checked = True
                cmdGenerateInvoice.Enabled = True
            Case SBS_QUOTE_STATUS_OBSOLETE
                rbObsolete.Checked = True
                cmdGenerateInvoice.Enabled = False
            Case Else
                rbObsolete.Checked = True
                cmdGenerateInvoice.Enabled = False
        End Select

        'updates the label
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & CStr(CurrentRowPointer + 1) & " out of " & CStr(CurrentDataSet.Tables(0).Rows.Count) & "]"

        ' This call uses the ID and version just written to the text boxes, so it must stay after
        ' those assignments.
        PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        ' True is returned only when every step above ran; the handler returns False after
        ' reporting the error. The record label above turns the zero-based pointer into a count:
        ' pointer 0 in a 12-row table reads "1 out of 12]".
        PopulateScreen = True

        Exit Function

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
        PopulateScreen = False

    End Function

    '*************************************************
    'Name: InitialiseForm
    'Abstract: initialilises the form
    'Called By: mnuLogin_Click
    '*************************************************
    Private Sub InitialiseForm()

        Dim intCounter As Integer

        On Error GoTo ErrorHandler

        Dim blnResult As Boolean

        'sets the appearance in this form as user has configured
        ApplyColorCustomisation(Me)

        'sets up the search parameters
        If ReadSettingsInXML("Settings", "EasySearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            mnuEasySearch.Checked = True
            mnuAdvancedSearch.Checked = False
        End If
        ' This setting is read after EasySearch, so when both are True, advanced search ends up
        ' checked. When neither is True, both menu items keep their designer state. Both reads
        ' default to "False" and use the XML file in the startup folder.
        If ReadSettingsInXML("Settings", "AdvancedSearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            mnuAdvancedSearch.Checked = True
            mnuEasySearch.Checked = False
        End If

        'Loads data in the data table for further manipulation (Create A DataBase Connection Table)
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_QUOTE_TABLE_NAME, DatabaseConnection, "", "", intCounter, LastSQLQuery)

        LastSQLCommand = LastSQLQuery

        'check to see if there are any records for navigation
        strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
        ' The customer name list is filled before any record is shown. PopulateScreen then refills
        ' it to match the record's type.
        cmdChangeCustType.Tag = SBS_COMPANY_TYPE_CUSTOMER
        cmdChangeCustType.Text = "Customer Name"
        PopulateComboBoxWithCustNames(cboCustCompName, DatabaseConnection)

        ' intCounter holds the row count from the loader. With zero rows, the controls keep their
        ' designer values and no record label is set.
        If intCounter > 0 Then   'No Quotes To Display so Don't Try to Display Any!
            ' The form starts on the first row. PopulateScreen builds the record label from the
            ' pointer this call leaves.
            blnResult = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnResult = PopulateScreen(CurrentDataRow)
        End If

        'populate the list box with report names
        PopulateReportComboBox(SBS_MODULE_QUOTE, cboReportTemplate, DatabaseConnection)

        ' A fresh landscape PrintDocument replaces any earlier one each time the form is
        ' initialised.
        pdQuote = New System.Drawing.Printing.PrintDocument
        pdQuote.DefaultPageSettings.Landscape = True

        ' Browse mode is set last, after the screen has been filled.
        FormMode = SBS_FORM_MODE_BROWSE
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '*************************************************
    'Name: SaveQuoteData
    'Abstract: save the details into database
    'Called By: multiple places
    '*************************************************
    Private Sub SaveQuoteData(ByVal blnInsert As Boolean)

        On Error GoTo ErrorHandler

        ' True inserts a new quote and False updates the one on screen. Both routines receive this
        ' form and take their values from it.
        If blnInsert Then
            If InsertNewQuoteData(Me) = True Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            If UpdateQuoteData(Me) = True Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' These steps run once the insert or update returned True, so the screen then reloads
        ' from the database. A failed save or a raised error skips them, and the edits stay.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False
        ' HasBeenChanged is already False at this point, so the CheckForChanges call inside
        ' RefreshSpecificRecord does not prompt again. The reload then redisplays the same row
        ' position.
        RefreshSpecificRecord()
        ' Set after the refresh, leaving the plain default title.
        Me.Text = SBS_QUOTE_FORM_DEF_TITLE

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmQuote.vb", "SaveQuoteData", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

End Class
