' Handles the invoice form's records: it loads invoice rows into CurrentDataSet, shows one row on
' screen, moves between rows, clears the screen for a new invoice, and sets which commands and
' controls are usable in each form mode. CurrentDataSet, CurrentDataRow, CurrentRowPointer,
' FormMode and HasBeenChanged are shared by these routines. InitialiseForm loads the rows and
' shows the first one. BrowsingRecords, PrepareNewRecord and RefreshSpecificRecord each call
' CheckForChanges first, which can save pending edits or let the user cancel the action.
' PopulateScreen builds its record label from CurrentRowPointer and CurrentDataSet, so those must
' already match the row it is given. Each routine reports errors through SBSErrorHandling instead
' of raising them.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets which toolbar buttons, menu items and controls are enabled for the given mode string,
    ''' and clears HasBeenChanged in each of the four named modes.
    ''' </summary>
    Private Sub ChangeFormMode(ByVal strMode As String)
        On Error GoTo errorhandler
        Select Case strMode

            ' New mode allows saving but not delete, refresh, search or versioning. It leaves the
            ' title and lock button alone, because PrepareNewRecord sets both.
            Case SBS_FORM_MODE_NEW
                Me.txtDateCreated.ReadOnly = True
                Me.txtModifiedBy.ReadOnly = True
                Me.txtTimeModified.ReadOnly = True

                Me.txtInvoiceID.ReadOnly = True
                Me.txtInvoiceVersion.ReadOnly = True

                Me.dtpInvoiceDate.Enabled = True
                Me.dtpInvDueDate.Enabled = True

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
                grpInvoiceDetails.Enabled = False
                chkRemindUser.Enabled = False

            ' UnlockOrLockRecord(False) sets the title to the "Update" text. The Me.Text
            ' assignment after it then replaces that title with one showing the FormMode value, so
            ' these two lines must stay in this order.
            Case SBS_FORM_MODE_UPDATE
                Me.txtDateCreated.ReadOnly = True
                Me.txtModifiedBy.ReadOnly = True
                Me.txtTimeModified.ReadOnly = True

                Me.txtInvoiceID.ReadOnly = True
                Me.txtInvoiceVersion.ReadOnly = True

                Me.dtpInvoiceDate.Enabled = True
                Me.dtpInvDueDate.Enabled = True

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
                UnlockOrLockRecord(False)
                Me.Text = SBS_INVOICE_FORM_DEF_TITLE & " - [" & FormMode & "]"
                HasBeenChanged = False
                cmdVersion.Enabled = True
                grpInvoiceDetails.Enabled = True
                cmdAddDetails.Enabled = True
                cmdRemoveDetails.Enabled = True
                cmdMoveDown.Enabled = True
                cmdMoveUp.Enabled = True
                chkRemindUser.Enabled = True

            ' Browse mode locks the record, turns off saving, and blocks changes to the detail
            ' lines while keeping the detail group visible.
            Case SBS_FORM_MODE_BROWSE
                Me.txtDateCreated.ReadOnly = True
                Me.txtModifiedBy.ReadOnly = True
                Me.txtTimeModified.ReadOnly = True

                Me.txtInvoiceID.ReadOnly = True
                Me.txtInvoiceVersion.ReadOnly = True

                Me.dtpInvoiceDate.Enabled = True
                Me.dtpInvDueDate.Enabled = True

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
                ' This re-enables the unlock menu item that PrepareNewRecord turns off.
                ' UnlockOrLockRecord re-enables the matching toolbar button.
                mnuUnlockRecord.Enabled = True
                UnlockOrLockRecord(True)
                Me.Text = SBS_INVOICE_FORM_DEF_TITLE
                HasBeenChanged = False
                cmdVersion.Enabled = True
                grpInvoiceDetails.Enabled = True
                cmdAddDetails.Enabled = False
                cmdRemoveDetails.Enabled = False
                cmdMoveDown.Enabled = False
                cmdMoveUp.Enabled = False
                chkRemindUser.Enabled = False

            ' Search mode does not touch the read-only text boxes or the date pickers, so they
            ' keep whatever state the previous mode left.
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
                ' Set after UnlockOrLockRecord(True), which would otherwise leave the default
                ' title.
                Me.Text = SBS_INVOICE_FORM_DEF_TITLE & " - Easy Search Mode"
                HasBeenChanged = False

                grpInvoiceDetails.Enabled = False
                cmdAddDetails.Enabled = False
                cmdRemoveDetails.Enabled = False
                cmdVersion.Enabled = False
                chkRemindUser.Enabled = False

            ' An unknown mode string changes no control, but the colours below are still applied.
            Case Else


        End Select

        ApplyColorCustomisation(Me)

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Moves to the first, previous, next or last row as strDirection says, after giving the user a
    ''' chance to save or cancel.
    ''' </summary>
    Private Sub BrowsingRecords(ByVal strDirection As String)

        ' Depending the direction, navigate through the records

        On Error GoTo errorhandler

        If Not CheckForChanges() Then Exit Sub
        ' The mode becomes Browse even when the dataset has no rows and nothing is displayed.
        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' Both the current row and the pointer are passed in, so that PopulateScreen can show
            ' the row and its position label.
            NavigateRecord(strDirection, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            PopulateScreen(CurrentDataRow)
        End If

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "BrowsingRecords", Err.Number, Err.Source, Err.Description)

    End Sub

    Private Function CheckForChanges() As Boolean
        On Error GoTo errorhandler
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult
        'THIS CHECKS IF THE DATA HAS BEEN CHANGED AND SAVES IT.

        If HasBeenChanged = True Then
            ' Only Yes saves. No continues without saving, and the caller then overwrites the
            ' screen.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", MsgBoxStyle.YesNoCancel, "Content has been changed")
            ' Returns False at once, leaving both HasBeenChanged and the screen as they were.
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then


                ' A new record is saved with True and an existing one with False. The result of
                ' the save is not checked, so the caller goes on once Yes is chosen.
                If FormMode = SBS_FORM_MODE_NEW Then
                    SaveInvoiceData(True)
                Else
                    SaveInvoiceData(False)
                End If
            End If
        End If

        Exit Function
' An error after the first assignment comes here, and the function then returns the True it
' already holds.
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' True shows the locked icon, clears the menu check and releases the toolbar button. False
    ''' shows the unlocked, pushed state. Either way the function also sets the window title.
    ''' </summary>
    Private Sub UnlockOrLockRecord(ByVal blnLockState As Boolean)
        On Error GoTo errorhandler
        'THIS LOCKS OR UNLOCKS EACH RECORD
        If blnLockState = True Then
            ' Both branches enable the button, which reverses the disabling that PrepareNewRecord
            ' does.
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False

            Me.Text = SBS_INVOICE_FORM_DEF_TITLE
        Else
            tbbUnlockRecord.Enabled = True
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
            mnuUnlockRecord.Checked = True
            tbbUnlockRecord.Pushed = True

            Me.Text = SBS_INVOICE_FORM_DEF_TITLE & " - Update"
        End If

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "UnlockOrLockRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Clears the screen for a new invoice, unless the user cancels in CheckForChanges. The two
    ''' date pickers are not reset.
    ''' </summary>
    Private Sub PrepareNewRecord()
        On Error GoTo errorhandler

        If Not CheckForChanges() Then Exit Sub

        ' The ID and creation date show a placeholder until the record is saved. The version
        ' starts at "1".
        Me.txtInvoiceID.Text = SBS_AUTO_ASSIGNED
        Me.txtABNACNNo.Text = ""
        Me.txtContactDetails.Text = ""
        Me.txtDateCreated.Text = SBS_AUTO_ASSIGNED
        Me.txtAddress.Text = ""
        Me.txtModifiedBy.Text = ""
        Me.txtInvoiceValue.Text = ""
        Me.txtInvoiceVersion.Text = "1"
        Me.txtRemarks.Text = ""
        Me.txtTimeModified.Text = ""
        Me.cboCustCompName.Text = ""
        Me.cboContacts.Text = ""
        Me.cboReportTemplate.Text = ""
        Me.cboInvoicePaid.Text = ""


        FormMode = SBS_FORM_MODE_NEW
        ' This runs after the fields are cleared, so clearing them does not leave the form marked
        ' as changed.
        HasBeenChanged = False
        Me.Text = SBS_INVOICE_FORM_DEF_TITLE & " - New Record "

        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"
        ' A record with no ID cannot be locked, unlocked or versioned.
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False
        cmdVersion.Enabled = False

        ' Each new invoice starts as a customer invoice, so the name list is refilled with
        ' customer names.
        strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
        cmdChangeCustType.Text = "Customer Name"
        cmdChangeCustType.Tag = CType(SBS_COMPANY_TYPE_CUSTOMER, Object)
        PopulateComboBoxWithCustNames(Me.cboCustCompName, DatabaseConnection)

        ' The detail lines of the record shown before are removed.
        Me.lstInvoiceDetails.Items.Clear()

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "PrepareNewRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Reloads the invoice rows and shows the row at the same position as before.
    ''' </summary>
    Private Sub RefreshSpecificRecord()
        On Error GoTo errorhandler
        Dim intTotalRecords As Integer, blnGoodNavigate As Boolean

        If Not CheckForChanges() Then Exit Sub

        ' Unlike InitialiseForm, this never adds the INVOICE_ID/INVOICE_VERSION condition. The
        ' reload therefore uses the same arguments as InitialiseForm's all-records branch, even if
        ' the form was opened for one invoice.
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, "", "", intTotalRecords, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        ' Goes to the requested record
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' Navigation is by position, not by key. With a pointer of 4, the fifth row of the
            ' reloaded set is shown, which can be a different invoice if rows were added or
            ' removed.
            blnGoodNavigate = NavigateToRecordNumber(CurrentRowPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnGoodNavigate = PopulateScreen(CurrentDataRow)
        End If

        blnGoodNavigate = PopulateComboBoxWithLookup(SBS_MODULE_INVOICE, Me.cboInvoicePaid, cnDBConnection)
        ' These run after PopulateScreen, whose overdue check and field assignments happen while
        ' the flag is cleared here.
        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Copies one invoice row into the form controls, sets the customer/company mode and the status
    ''' buttons, loads the detail lines, and warns about overdue unpaid invoices. Returns False if
    ''' an error occurs.
    ''' </summary>
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        On Error GoTo errorhandler
        Dim strStatus As String

        Me.txtABNACNNo.Text = DBNullToString(drData("ABN_ACN_NUMBER"))
        Me.txtAddress.Text = DBNullToString(drData("CUSTOMER_ADDRESS"))
        Me.txtContactDetails.Text = DBNullToString(drData("CONTACT_DETAILS"))
        Me.txtDateCreated.Text = Format(DBNullToDate(drData("CREATION_DATE")), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        Me.txtInvoiceID.Text = DBNullToString(drData("INVOICE_ID"))
        Me.txtInvoiceVersion.Text = DBNullToString(drData("INVOICE_VERSION"))
        Me.txtModifiedBy.Text = DBNullToString(drData("MODIFIED_BY"))
        Me.txtRemarks.Text = DBNullToString(drData("REMARKS"))
        Me.txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME")), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        Me.cboCustCompName.Text = DBNullToString(drData("CUSTOMER_NAME"))
        ' A DateTimePicker cannot hold a null value, so a missing date shows today.
        Me.dtpInvoiceDate.Value = DBNullToDate(drData("INVOICE_DATE"), Date.Today)
        Me.cboReportTemplate.Text = DBNullToString(drData("REPORT_TEMPLATE"))
        Me.cboInvoicePaid.Text = DBNullToString(drData("INVOICE_PAID"))
        Me.dtpInvDueDate.Value = DBNullToDate(drData("INVOICE_DUE_DATE"), Date.Today)
        Me.cboContacts.Text = DBNullToString(drData("CONTACT_NAME"))
        strCustomerType = DBNullToString(drData("CUST_TYPE"))

        ' Any CUST_TYPE other than the customer constant, including an empty or null one, is
        ' treated as a company.
        If strCustomerType = SBS_COMPANY_TYPE_CUSTOMER Then
            cmdChangeCustType.Text = "Customer Name"
            cmdChangeCustType.Tag = CType(SBS_COMPANY_TYPE_CUSTOMER, Object)
            PopulateComboBoxWithCustNames(Me.cboCustCompName, DatabaseConnection)

            Me.cboContacts.Items.Clear()
        Else
            cmdChangeCustType.Text = "Company Name"
            cmdChangeCustType.Tag = CType(SBS_COMPANY_TYPE_COMPANY, Object)
            PopulateComboBoxWithCompanyNames(Me.cboCustCompName, DatabaseConnection)
        End If


        strStatus = DBNullToString(drData("INVOICE_STATUS"))

        ' Any status other than the current constant checks Obsolete.
        Select Case strStatus

            Case SBS_INVOICE_STATUS_CURRENT
                Me.rbCurrent.Checked = True

            Case SBS_INVOICE_STATUS_OBSOLETE
                Me.rbObsolete.Checked = True

            Case Else
                Me.rbObsolete.Checked = True

        End Select

        ' The pointer is zero-based, so a pointer of 0 with 12 rows gives "1 out of 12]".
        Me.lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & CStr(CurrentRowPointer + 1) & " out of " & CStr(CurrentDataSet.Tables(0).Rows.Count) & "]"

        ' This reads the ID and version from the text boxes filled above, so it must come after
        ' them.
        PopulateInvoiceDetailsListView(Me.txtInvoiceID.Text, Me.txtInvoiceVersion.Text)

        ' The paid text is trimmed and uppercased before it is compared. A due date of today is
        ' not overdue, and a null due date becomes today, so neither one warns.
        If UCase(Trim(cboInvoicePaid.Text)) = SBS_INVOICE_NOT_PAID And _
           dtpInvDueDate.Value < Date.Today And strStatus = SBS_INVOICE_STATUS_CURRENT Then
            MsgBox("This Invoice has not been paid and it is overdue", MsgBoxStyle.Exclamation, "Overdue unpaid invoice")
        End If


        Return True
errorhandler:
        ' Because the handler returns False, callers can tell a failed display from a successful
        ' one.
        SBSErrorHandling("frmInvoice.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description)
        Return False
    End Function

    ''' <summary>
    ''' Sets up the form when it opens: colours, the search menu choice, the invoice rows, the first
    ''' record, the lookup lists, and a landscape print document.
    ''' </summary>
    Private Sub InitialiseForm()
        On Error GoTo errorhandler
        Dim intNumberRecords As Integer, blnGotRecord As Boolean

        ApplyColorCustomisation(Me)

        ' Both settings are read with "False" as the default. If both are true, AdvancedSearch
        ' wins because it is read second.
        If ReadSettingsInXML("Settings", "EasySearch", System.Windows.Forms.Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False") Then
            mnuEasySearch.Checked = True
            mnuAdvancedSearch.Checked = False
        End If

        If ReadSettingsInXML("Settings", "AdvancedSearch", System.Windows.Forms.Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False") Then
            mnuAdvancedSearch.Checked = True
            mnuEasySearch.Checked = False
        End If

        ' Display the selected record(s) only or all the records
        If (Not Trim(InvoiceID) = "" And Not Trim(InvoiceVer) = "") Then
            ' The form is filtered to one invoice only when both the ID and the version are
            ' non-blank. Both values are escaped before they go into the condition.
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, "INVOICE_ID = '" & MySqlHelper.EscapeString(InvoiceID) & "' AND INVOICE_VERSION = '" & MySqlHelper.EscapeString(InvoiceVer) & "' ", "", intNumberRecords, LastSQLQuery)
            LastSQLCommand = LastSQLQuery
        Else
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_INVOICE_TABLE_NAME, DatabaseConnection, "", "", intNumberRecords, LastSQLQuery)
            LastSQLCommand = LastSQLQuery
        End If


        ' The customer name list is set up before the first record is shown, so PopulateScreen can
        ' switch it to company names if the row needs that.
        strCustomerType = SBS_COMPANY_TYPE_CUSTOMER
        cmdChangeCustType.Text = "Customer Name"
        cmdChangeCustType.Tag = CType(SBS_COMPANY_TYPE_CUSTOMER, Object)
        PopulateComboBoxWithCustNames(Me.cboCustCompName, DatabaseConnection)

        ' This uses the count returned by the loader rather than the dataset's row count.
        If intNumberRecords > 0 Then
            blnGotRecord = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            blnGotRecord = PopulateScreen(CurrentDataRow)
        End If

        ' The paid and report lists are filled after the first record is displayed, so
        ' PopulateScreen set their text before they had items.
        blnGotRecord = PopulateComboBoxWithLookup(SBS_MODULE_INVOICE, Me.cboInvoicePaid, cnDBConnection)
        PopulateReportComboBox(SBS_MODULE_INVOICE, Me.cboReportTemplate, DatabaseConnection)

        ' Pages default to landscape for invoice printing.
        pdInvoice = New System.Drawing.Printing.PrintDocument
        pdInvoice.DefaultPageSettings.Landscape = True
        FormMode = SBS_FORM_MODE_BROWSE

        Exit Sub
errorhandler:
        SBSErrorHandling("frmInvoice.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description)

    End Sub

End Class
