Imports MySql.Data.MySqlClient

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private WithEvents pdInvoice As Printing.PrintDocument

    Public Property DatabaseConnection() As MySqlConnection
        ' Returns the current database connection
        Get
            DatabaseConnection = cnDBConnection
        End Get

        ' Sets the database connection object
        Set(ByVal Connection As MySqlConnection)
            cnDBConnection = Connection
        End Set
    End Property
    Public Property CurrentDataSet() As DataSet
        ' Gets the object used to store record details
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get

        ' Sets the object used to store record details
        Set(ByVal DSet As DataSet)
            dsCurrentDataSet = DSet
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow
        ' Gets the currently filled data row
        Get
            CurrentDataRow = dsCurrentDataRow
        End Get

        ' Sets the currently filled data row
        Set(ByVal drRow As DataRow)
            dsCurrentDataRow = drRow
        End Set
    End Property

    Public Property CurrentRowPointer() As Integer
        ' Gets the current row pointer
        Get
            CurrentRowPointer = intRowPointer
        End Get

        ' Sets the current row pointer
        Set(ByVal intValue As Integer)
            intRowPointer = intValue
        End Set
    End Property

    Public Property LastSQLCommand() As String
        ' Gets the last SQL command previously executed
        Get
            LastSQLCommand = strLastSQLCommand
        End Get

        ' Sets the last SQL command previously executed
        Set(ByVal strCommand As String)
            strLastSQLCommand = strCommand
        End Set
    End Property

    Public Property LastSQLQuery() As String
        ' Gets the last SQL command previously executed that returned a query
        Get
            LastSQLQuery = strLastSQLQuery
        End Get

        ' Sets the last SQL command previously executed that returned a query
        Set(ByVal strQuery As String)
            strLastSQLQuery = strQuery
        End Set
    End Property

    Public Property CurrentUserID() As String
        ' Gets the current user who is using the form
        Get
            CurrentUserID = strCurrentUserID
        End Get

        ' Sets the current user who is using the form
        Set(ByVal strUserID As String)
            strCurrentUserID = strUserID
        End Set
    End Property

    Public Property InvoiceID() As String
        ' Gets the invoice ID of the form
        Get
            InvoiceID = strInvoiceID
        End Get

        ' Sets the invoice ID of the form
        Set(ByVal strNewInvoiceID As String)
            strInvoiceID = strNewInvoiceID
        End Set
    End Property

    Public Property InvoiceVer() As String
        ' Gets the invoice version of the form
        Get
            InvoiceVer = strInvoiceVer
        End Get

        ' Sets the invoice version of the form
        Set(ByVal strNewInvoiceVer As String)
            strInvoiceVer = strNewInvoiceVer
        End Set
    End Property
    Public Property FormMode() As String
        ' Gets the mode of the form
        Get
            FormMode = strFormMode
        End Get

        ' Sets the mode of the form
        Set(ByVal strMode As String)
            ' The setter re-applies the mode through ChangeFormMode on every assignment, even when
            ' the mode is unchanged, so assigning FormMode is what switches the screen between
            ' modes.
            strFormMode = strMode
            ChangeFormMode(strFormMode)
        End Set
    End Property
    Public Property HasBeenChanged() As Boolean
        ' Gets the change status of the data
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get

        ' Sets the change status of the data
        Set(ByVal blnStatus As Boolean)
            ' The flag and the three save controls (button, toolbar button and menu item) are kept
            ' in step here, so save is enabled only while there are unsaved changes.
            blnHasBeenChanged = blnStatus
            If blnHasBeenChanged = True Then
                cmdSave.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
            Else
                cmdSave.Enabled = False
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
            End If
        End Set
    End Property
    Public Property SQLWhereClause() As String
        ' Gets the SQL where clause of the form
        Get
            SQLWhereClause = strWhereClause
        End Get

        ' Sets the SQL where clause of the form
        Set(ByVal strNewClause As String)
            strWhereClause = strNewClause
        End Set
    End Property
    Private Sub frmInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When the invoice form is loaded
        On Error GoTo InvoiceLoadErr

        Call InitialiseForm()

        Exit Sub

InvoiceLoadErr:
        SBSErrorHandling("frmInvoice.vb", "frmInvoice_Load", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub
    Private Sub frmInvoice_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' When the form is closing
        On Error GoTo InvoiceClosingError

        ' Cancel in the prompt keeps the form open.
        e.Cancel = Not CheckForChanges()

        Exit Sub

InvoiceClosingError:
        SBSErrorHandling("frmInvoice.vb", "frmInvoice_Closing", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

#Region "Text Change"
    Private Sub cboCustCompName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCustCompName.TextChanged
        ' If the customer company name has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub
    Private Sub cboReportTemplate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReportTemplate.TextChanged
        ' If the name of the report template has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub
    Private Sub txtABNACNNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtABNACNNo.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.TextChanged
        ' If the address of the customer has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtContactDetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactDetails.TextChanged
        ' If the customer contact details has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtInvoiceID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvoiceID.TextChanged
        ' If the invoice ID has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub
    Private Sub txtInvoiceVersion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvoiceVersion.TextChanged
        ' If the invoice version has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If

    End Sub
    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        ' If the invoice remarks has changed

        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

#End Region

#Region "Switch Customer Type"
    Private Sub cmdChangeCustType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeCustType.Click
        ' If the user wants to toggle between individual or company
        Call SwitchCustomerType(strCustomerType)
    End Sub
#End Region

#Region "Date Changed"
    Private Sub dtpInvDueDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpInvDueDate.ValueChanged
        ' If the invoice due date has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub
    Private Sub dtpInvoiceDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpInvoiceDate.ValueChanged
        ' If the invoice date has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

#End Region

#Region "Selected Index Changed"
    Private Sub cboInvoicePaid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInvoicePaid.SelectedIndexChanged
        ' If whether the invoice is paid or not has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If

    End Sub
#End Region

#Region "Contacts TextChanged"
    ' If the contact combobox has changed
    Private Sub cboContacts_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContacts.TextChanged
        ' If the Contact ComboBox has changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub
#End Region

#Region "Outlook"
    Private Sub chkRemindUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRemindUser.CheckedChanged
        ' If the "remind me" feature is used

        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True

            ' Option to optionally use Outlook calendar
            If chkRemindUser.Checked = True Then
                chkUseOutlookCal.Enabled = True
            Else
                chkUseOutlookCal.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "Toolbar"
    Private Sub tlbInvoice_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbInvoice.ButtonClick
        ' If a toolbar button was clicked
        On Error GoTo RouteError

        Dim strButtonText As String

        ' Find out the text of the currently clicked button
        ' and direct to appropriate subroutine
        strButtonText = e.Button.Text
        ' Buttons are routed by their caption, so each toolbar button's Text must match one of
        ' these constants exactly; a renamed caption falls through to Case Else.
        Select Case strButtonText
            Case SBS_NEW_BUTTON_TEXT
                Call PrepareNewRecord()
            Case SBS_SAVE_BUTTON_TEXT
                ' True is passed only when the form is in new mode; every other mode saves as an
                ' existing record.
                If FormMode = SBS_FORM_MODE_NEW Then
                    Call SaveInvoiceData(True)
                Else
                    Call SaveInvoiceData(False)
                End If
            Case SBS_UNLOCK_BUTTON_TEXT
                ' The unlock button is a toggle: pushed means editing, released means back to
                ' browsing.
                If e.Button.Pushed = True Then
                    FormMode = SBS_FORM_MODE_UPDATE
                Else
                    FormMode = SBS_FORM_MODE_BROWSE
                End If
            Case SBS_RECORD_NAV_FIRST
                Call BrowsingRecords(SBS_RECORD_NAV_FIRST)
            Case SBS_RECORD_NAV_LAST
                Call BrowsingRecords(SBS_RECORD_NAV_LAST)
            Case SBS_RECORD_NAV_NEXT
                Call BrowsingRecords(SBS_RECORD_NAV_NEXT)
            Case SBS_RECORD_NAV_PREVIOUS
                Call BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)
            Case SBS_DELETE_BUTTON_TEXT
                Call DeleteInvoice()
            Case SBS_REFRESH_BUTTON_TEXT
                Call RefreshSpecificRecord()
            Case SBS_CALC_BUTTON_TEXT
                Call ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)
            Case SBS_SEARCH_BUTTON_TEXT
                ' If the user wants to search
                ' and if the form is already in searching mode
                ' Assume that user wants to action a search
                ' Otherwise, prepare the screen for searching
                If FormMode = SBS_FORM_MODE_SEARCH Then
                    Call DoSearchRecord()
                ElseIf mnuAdvancedSearch.Checked = True Then
                    Call DoSearchRecord()
                Else
                    Call PrepareSearchScreen()
                End If
            Case Else
                MsgBox("Unknown button was clicked", vbInformation + vbOKOnly, "unknown button")
        End Select

        Exit Sub

RouteError:
        SBSErrorHandling("frmInvoice.vb", "tlbInvoice_ButtonClick", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

#End Region

#Region "Invoice details"
    Private Sub cmdAddDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddDetails.Click
        ' When user wants to add more details to the invoice
        On Error GoTo AddDetailsErr

        ' Details are stored against the invoice ID and version, so the invoice must be saved
        ' first; SBS_AUTO_ASSIGNED marks a record whose ID has not been given yet.
        If txtInvoiceID.Text = "" Or txtInvoiceID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create invoice details when main invoice record is empty or unsaved", vbInformation + vbOKOnly _
                   , "Empty or unsaved record")
            Exit Sub
        End If


        Dim frmAddInvoiceDetail As New dlgQuoteInvoiceItem    ' Set the dialog to the current form

        frmAddInvoiceDetail.Owner = Me                ' Set dialog's owner
        frmAddInvoiceDetail.DatabaseConnection = DatabaseConnection           ' Set its database connection
        frmAddInvoiceDetail.CurrentUserID = CurrentUserID             ' Set the current user of the invoice detail
        frmAddInvoiceDetail.FormMode = SBS_FORM_MODE_NEW           ' Set the mode of the dialog
        frmAddInvoiceDetail.CallerModuleID = SBS_MODULE_INVOICE    ' Set the caller
        frmAddInvoiceDetail.InvoiceID = txtInvoiceID.Text
        frmAddInvoiceDetail.Version = txtInvoiceVersion.Text
        ' The dialog is modal, so the list below is reloaded only after it closes, whether or not
        ' anything was added.
        frmAddInvoiceDetail.ShowDialog()              ' Show the form

        ' Refresh the listview
        Call PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)

        Exit Sub

AddDetailsErr:
        SBSErrorHandling("frmInvoice.vb", "cmdAddDetails_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub
    Private Sub lstInvoiceDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstInvoiceDetails.DoubleClick
        ' When the user double clicks a row in the list view
        ' Bring up the invoice item form
        On Error GoTo DoubleClickError

        If lstInvoiceDetails.SelectedItems.Count > 0 Then
            Dim frmInvoiceItemForm As New dlgQuoteInvoiceItem         ' Set the dialog to the current form
            Dim lstInvoiceItemRow As ListViewItem

            frmInvoiceItemForm.Owner = Me                ' Set dialog's owner
            ' The dialog is opened in this form's own mode rather than always in new mode, because
            ' it shows an existing line item.
            frmInvoiceItemForm.FormMode = FormMode        ' Set the mode of the dialog
            frmInvoiceItemForm.DatabaseConnection = DatabaseConnection           ' Set its database connection
            frmInvoiceItemForm.CurrentUserID = CurrentUserID             ' Set the current user of the current invoice
            frmInvoiceItemForm.CallerModuleID = SBS_MODULE_INVOICE     ' Set the caller
            frmInvoiceItemForm.InvoiceID = txtInvoiceID.Text
            frmInvoiceItemForm.Version = txtInvoiceVersion.Text

            ' Get the current item's details
            lstInvoiceItemRow = lstInvoiceDetails.SelectedItems(0)
            ' The first column of the list must hold the item line number, because it is the key
            ' the dialog uses to find the item.
            frmInvoiceItemForm.ItemLineNo = lstInvoiceItemRow.SubItems(0).Text

            frmInvoiceItemForm.ShowDialog()
            Call PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)
        End If

        Exit Sub

DoubleClickError:
        SBSErrorHandling("frmInvoice.vb", "lstInvoiceDetails_DoubleClick", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdRemoveDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveDetails.Click
        ' When the user wants to remove details from the invoice

        On Error GoTo RemoveDetailsErr

        DeletingInvoiceDetail()

        Exit Sub

RemoveDetailsErr:
        SBSErrorHandling("frmInvoice.vb", "cmdRemoveDetails_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub
    Private Sub rbObsolete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbObsolete.Click
        ' If the invoice is marked as obsolete
        ' Change the form accordingly
        On Error GoTo ObsoleteError

        ' Click also runs when the button ends up unchecked, and before any mode is set. In VB a
        ' String compared to Nothing with = also matches an empty string, so an unset or blank
        ' mode exits here.
        If FormMode = Nothing Or rbObsolete.Checked = False Then
            Exit Sub
        End If

        ' Return if currently browsing records
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_SEARCH Then
            Exit Sub
        End If

        ' Only update mode goes on from here; in new mode the click changes nothing else.
        If rbObsolete.Checked = True And FormMode = SBS_FORM_MODE_UPDATE Then
            Dim intResult As Integer
            intResult = MsgBox("Do you wish to make this invoice obsolete? Obsolete invoice cannot be used to generate report", vbYesNo, "Confirmation")

            ' If the user really wants to set the invoice to be obsolete
            ' Diable the viewing invoice report option
            If intResult = vbYes Then
                ' An obsolete invoice cannot be reported on, so the report button is disabled as
                ' soon as the user confirms.
                cmdViewReport.Enabled = False
                HasBeenChanged = True
            Else
                ' Declining puts the status back to current and leaves the changed flag and the
                ' save controls as they were.
                rbCurrent.Checked = True
            End If

        End If

        Exit Sub

ObsoleteError:
        SBSErrorHandling("frmInvoice.vb", "rbObsolete_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

    Private Sub rbCurrent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCurrent.Click
        ' If the invoice is marked as current
        ' Change the other versions of this invoice to obsolete
        On Error GoTo CurrentError

        Dim intResult As Integer

        If FormMode = Nothing Or rbCurrent.Checked = False Then
            Exit Sub
        End If

        ' Return if currently browsing records
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_SEARCH Then
            Exit Sub
        End If

        intResult = MsgBox("Making this invoice current will render other versions obsolete, do you wish to continue?", vbYesNo, "Confirmation")

        If intResult = vbNo Then
            Exit Sub
        End If

        ' The change is written to the database here straight away rather than through Save, and
        ' the record is then reloaded so the radio buttons show the stored state.
        If MakeQuoteInvoiceCurrent(txtInvoiceID.Text, txtInvoiceVersion.Text, SBS_MODULE_INVOICE, DatabaseConnection) = True Then
            MsgBox("The record was successfully updated", vbOKOnly + vbInformation, "Successful update")
            Call RefreshSpecificRecord()
        End If

        Exit Sub

CurrentError:
        SBSErrorHandling("frmInvoice.vb", "rbCurrent_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

#End Region

#Region "Invoice Maintenance"
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' When the user wants to save changes to invoice record
        On Error GoTo SaveInvoiceError

        ' This reads the field behind FormMode, which holds the same value.
        If strFormMode = SBS_FORM_MODE_NEW Then
            Call SaveInvoiceData(True)
        Else
            Call SaveInvoiceData(False)
        End If

        Exit Sub

SaveInvoiceError:
        SBSErrorHandling("frmInvoice", "cmdSave_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdVersion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVersion.Click
        ' When the user wants to create a new version of an existing invoice
        On Error GoTo VersionError

        Dim boolReturn As Boolean
        Dim intResult As Integer

        ' A new version needs an invoice ID that is already stored.
        If txtInvoiceID.Text = "" Or txtInvoiceID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create new version of an invoice when record is empty or unsaved", vbInformation + vbOKOnly _
                   , "Empty or unsaved record")
            Exit Sub
        End If

        intResult = MsgBox("Creating a new version will render other versions of this invoice obsolete, do you wish to continue?", vbYesNo + vbInformation, "New version")

        If intResult = vbNo Then
            Exit Sub
        End If

        ' The whole form is passed, so CreateNewInvoiceVersion reads the current invoice from the
        ' form's fields and properties.
        boolReturn = CreateNewInvoiceVersion(Me)

        ' Inform the user
        If boolReturn = True Then
            MsgBox("A new version of invoice " & txtInvoiceID.Text & " has been created.", vbInformation + vbOKOnly, "New version")
        Else
            MsgBox("Unknown error - a new version of invoice " & txtInvoiceID.Text & " has not been created.", vbExclamation + vbOKOnly, "New version")
        End If

        ' Refresh the form
        Call LoadAllRecords()

        Exit Sub

VersionError:
        SBSErrorHandling("frmInvoice.vb", "cmdVersion_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        ' When users wants to move selected item up one row
        On Error GoTo MoveUpError

        If lstInvoiceDetails.SelectedItems.Count < 1 Then
            MsgBox("Please choose a single row that you wish to move up", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Choose a row")
            Exit Sub
        End If

        ' The top row has index 0 and cannot move up. When several rows are selected, only the
        ' first one is moved.
        If lstInvoiceDetails.SelectedItems(0).Index < 1 Then
            MsgBox("Cannot move the record higher than its current position", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cannot move record")
            Exit Sub
        End If

        ' Now move record up one if there is a selected record
        MoveQuoteInvoiceDetailOneUp(CInt(lstInvoiceDetails.SelectedItems(0).SubItems(0).Text), txtInvoiceID.Text, CInt(txtInvoiceVersion.Text), SBS_MODULE_INVOICE, DatabaseConnection)

        ' Refresh details screen
        PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)

        Exit Sub

MoveUpError:
        SBSErrorHandling("frmInvoice.vb", "cmdMoveUp_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub
    Private Sub cmdMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        ' When users want to move a selected item down one row
        On Error GoTo MoveDownError


        If lstInvoiceDetails.SelectedItems.Count < 1 Then
            MsgBox("Please choose a single row that you wish to move down", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Choose a row")
            Exit Sub
        End If

        Dim intIndex As Integer
        intIndex = lstInvoiceDetails.SelectedItems(0).Index

        ' This is the position the row would move to. For example, with 5 rows the last row has
        ' index 4, so the target is 5, which is past the last index 4, and the move is refused.
        intIndex = intIndex + 1

        If intIndex > (lstInvoiceDetails.Items.Count - 1) Then
            MsgBox("Cannot move the record lower than its current position", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cannot move record")
            Exit Sub
        End If

        ' Move it down now
        MoveQuoteInvoiceDetailOneDown(CInt(lstInvoiceDetails.SelectedItems(0).SubItems(0).Text), txtInvoiceID.Text, CInt(txtInvoiceVersion.Text), SBS_MODULE_INVOICE, DatabaseConnection)
        ' Refresh details screen
        PopulateInvoiceDetailsListView(txtInvoiceID.Text, txtInvoiceVersion.Text)

        Exit Sub

MoveDownError:
        SBSErrorHandling("frmInvoice.vb", "cmdMoveDown_Click", Err.Number, _
        Err.Source, Err.Description, "", "")
    End Sub


#End Region

End Class
