Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class frmQuote
    Inherits System.Windows.Forms.Form

#Region "Class-wide properties & variables"
    Private WithEvents pdQuote As PrintDocument

    ''' <summary>
    ''' Database Connection
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property
    ''' <summary>
    ''' CurrentDataSet - to store the current dataset
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    ''' <summary>
    ''' CurrentDataRow - to store the current row of data
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CurrentDataRow() As DataRow
        Get
            Return dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property

    ''' <summary>
    '''CurrentRowPointer - to points to the current row
    ''' </summary>
    ''' <remarks></remarks>
    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
        End Set
    End Property

    ''' <summary>
    ''' lastSQLCommand - to store the last SQL command
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    ''' <summary>
    ''' Property lastQuery - to store the last query given to the form to display
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    ''' <summary>
    ''' Property CurrentUserID - to store the current user ID
    ''' </summary>
    ''' <remarks></remarks>
    Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    ''' <summary>
    ''' the form mode: this could be SBS_FORM_MODE_NEW, 
    ''' SBS_FORM_MODE_UPDATE, SBS_FORM_MODE_BROWSE and SBS_FORM_MODE_SEARCH
    ''' </summary>
    ''' <remarks></remarks>
    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal Value As String)
            ' Every assignment reruns ChangeFormMode, even one that repeats the value already
            ' held, so setting FormMode always has visible effects on the screen.
            strFormMode = Value
            'set form display mode
            ChangeFormMode(strFormMode)
        End Set
    End Property

    ''' <summary>
    ''' Whether record has been changed
    ''' </summary>
    ''' <remarks></remarks>
    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The save button, toolbar button and menu item are kept in step with this flag.
            ' Setting it to False greys all three, even if edits on screen have not been saved.
            blnHasBeenChanged = Value
            'if data has been changed, then enable save buttons 
            If blnHasBeenChanged = True Then
                'save button
                With cmdSave
                    .Enabled = True
                End With
                With tbbSaveRecord
                    .Enabled = True
                End With
                With mnuSaveRecord
                    .Enabled = True
                End With

            Else
                'save button
                With cmdSave
                    .Enabled = False
                End With
                With tbbSaveRecord
                    .Enabled = False
                End With
                With mnuSaveRecord
                    .Enabled = False
                End With
            End If
        End Set
    End Property
    ''' <summary>
    ''' SQL where clause - to store the search criteria
    ''' </summary>
    ''' <remarks></remarks>
    Public Property SQLWhereClause() As String
        Get
            Return strWhereClause
        End Get
        Set(ByVal Value As String)
            strWhereClause = Value
        End Set
    End Property
#End Region


#Region "Form controls events"


    ''' <summary>
    ''' When the form is being loaded we have to initialise a number of variables
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub frmQuote_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Errors here and in the other handlers jump to ErrorHandler, which reports the file and
        ' procedure name through SBSErrorHandling. The Exit Sub above the label keeps the normal
        ' path from running into it.
        On Error GoTo ErrorHandler

        Call InitialiseForm()

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "frmQuote_Load", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
    ''' <summary>
    '''  when the form is being closed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub frmQuote_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Uses the older Closing event. Cancel in the prompt keeps the form open; otherwise it goes
        ' on closing once CheckForChanges returns.
        On Error GoTo ErrorHandler

        'check whether any data on the form has been changed
        'if so, ask the user if he/she wants to save
        e.Cancel = Not CheckForChanges()
        'do nothing more, just returning to the calling sub
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "frmQuote_Closing", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub


#Region "Form level control events"
    ''' <summary>
    ''' Cust Comp Name text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cboCustCompName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCustCompName.TextChanged
        ' Only NEW and UPDATE count as edits. Filling the controls while browsing or searching
        ' also raises TextChanged, and this check stops that from enabling Save. The same rule is
        ' used by every change handler below.
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Report Template text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cboReportTemplate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReportTemplate.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' ABN/ACN No text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtABNACNNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtABNACNNo.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Address text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Contact Details text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtContactDetails_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContactDetails.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Invoice ID text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtInvoiceID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvoiceID.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Quote version text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtQuoteVersion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQuoteVersion.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Remarks text has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Quote date date has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub dtpQuoteDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpQuoteDate.ValueChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' Contact person has been changed
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cboContacts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboContacts.TextChanged
        If (FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW) Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' the button to change pricing for trade or consumer has been selected
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdChangeCustType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeCustType.Click
        ' Passes the pricing type currently held; SwitchCustomerType works from that value.
        Call SwitchCustomerType(strCustomerType)
    End Sub

#End Region

#Region "Tool bar event"

    ''' <summary>
    ''' when any of the button on the toolbar is clicked
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub tlbQuote_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbQuote.ButtonClick
        'depends on which button on the toolbar was clicked, we will do the appropriate actions
        Dim strButtonText As String

        ' Buttons are told apart by their caption text. A caption that matches none of the
        ' constants compared below falls through to the unknown-button message.
        On Error GoTo ErrorHandler

        'get the text from the button
        strButtonText = e.Button.Text

        'Add button
        If strButtonText = SBS_NEW_BUTTON_TEXT Then
            'Set frmMode to New
            Call PrepareNewRecord()

            'Save button
        ElseIf strButtonText = SBS_SAVE_BUTTON_TEXT Then
            'depending on the FormMode, if it is NEW then we have to do an INSERT
            'and if it is UPDATE, then we do an UPDATE 
            If FormMode = SBS_FORM_MODE_NEW Then
                ' Same rule as cmdSave_Click: NEW is inserted, any other mode is saved as an
                ' update.
                Call SaveQuoteData(True)
            Else
                Call SaveQuoteData(False)
            End If

            'Unlock button
        ElseIf strButtonText = SBS_UNLOCK_BUTTON_TEXT Then
            ' The unlock button is read as a toggle. Pushed unlocks the record for editing, and
            ' released returns to browsing.
            If e.Button.Pushed Then
                FormMode = SBS_FORM_MODE_UPDATE
            Else
                FormMode = SBS_FORM_MODE_BROWSE
            End If

            'first button
        ElseIf strButtonText = SBS_RECORD_NAV_FIRST Then
            Call BrowsingRecords(SBS_RECORD_NAV_FIRST)

            'last button
        ElseIf strButtonText = SBS_RECORD_NAV_LAST Then
            Call BrowsingRecords(SBS_RECORD_NAV_LAST)

            'next button
        ElseIf strButtonText = SBS_RECORD_NAV_NEXT Then
            Call BrowsingRecords(SBS_RECORD_NAV_NEXT)

            'previous button
        ElseIf strButtonText = SBS_RECORD_NAV_PREVIOUS Then
            Call BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

            'delete button
        ElseIf strButtonText = SBS_DELETE_BUTTON_TEXT Then
            Call DeleteQuote()

            'refresh button
        ElseIf strButtonText = SBS_REFRESH_BUTTON_TEXT Then
            Call RefreshSpecificRecord()

            'calculator button
        ElseIf strButtonText = SBS_CALC_BUTTON_TEXT Then
            Call ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)

            'search button
        ElseIf strButtonText = SBS_SEARCH_BUTTON_TEXT Then
            'before searching, check if the FormMode has been changed to SEARCH (to avoid
            'multiple clicks of the search button)
            If Me.FormMode = SBS_FORM_MODE_SEARCH Then
                ' The first click of Search only prepares the search screen. The second click,
                ' made while already in SEARCH mode, runs the search, so repeated clicks do not
                ' keep resetting the screen.
                Call DoSearchRecord()
            Else

                'if the user wants to do an advanced search then we do an advanced search
                If mnuAdvancedSearch.Checked Then
                    ' With Advanced Search ticked in the menu, the search runs at once and the
                    ' search screen is skipped.
                    Call DoSearchRecord()
                Else
                    Call PrepareSearchScreen()
                End If
            End If

        Else
            MsgBox("Unknown button was clicked", MsgBoxStyle.Information, "unknown button")

        End If
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "tlbQuote_ButtonClick", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
#End Region


#End Region


#Region "Quotation details button click events"

    ''' <summary>
    ''' if the user selected to add quote details
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdAddDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDetails.Click
        Dim dlgQuoteInvoice As dlgQuoteInvoiceItem

        ' Line items are stored against the quote ID and version. A quote that is blank or still
        ' shows SBS_AUTO_ASSIGNED has not been saved, so it cannot take line items.
        On Error GoTo ErrorHandler

        'check if the current record is empty or not
        If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create quote details when main quote record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        'show quotation details dialog
        dlgQuoteInvoice = New dlgQuoteInvoiceItem
        dlgQuoteInvoice.Owner = Me
        dlgQuoteInvoice.DatabaseConnection = DatabaseConnection
        dlgQuoteInvoice.CurrentUserID = CurrentUserID
        ' New lines always open the dialog in NEW mode, whatever mode this form is in.
        dlgQuoteInvoice.FormMode = SBS_FORM_MODE_NEW
        'always make sure that the caller form ID is set
        dlgQuoteInvoice.CallerModuleID = SBS_MODULE_QUOTE
        'before showing the dialog, set the Quote ID into the quotation detail dialog
        'so that when it is saved the quotation details are saved with the related quote ID
        dlgQuoteInvoice.QuoteID = txtQuoteID.Text
        'same action for version
        dlgQuoteInvoice.Version = txtQuoteVersion.Text
        ' ShowDialog is modal, so the list refresh below runs only after the dialog closes. It
        ' runs whether or not anything was saved.
        dlgQuoteInvoice.ShowDialog()
        'refresh the quote details after return from adding new details
        Call PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdAddDetails_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

    ''' <summary>
    ''' if the user has double-clicked on a existing quotation detail to amend it
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub lstQuoteDetails_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstQuoteDetails.DoubleClick
        Dim dlgQuoteInvoice As dlgQuoteInvoiceItem
        Dim lstCurrentItem As ListViewItem

        On Error GoTo ErrorHandler

        'we have to check if the user has clicked a selected item
        If lstQuoteDetails.SelectedItems.Count > 0 Then

            'show quotation details dialog
            dlgQuoteInvoice = New dlgQuoteInvoiceItem
            'set it's owner and the existing form mode
            dlgQuoteInvoice.Owner = Me
            ' Existing lines open in this form's own mode, so a line opened while browsing is
            ' shown in browse mode.
            dlgQuoteInvoice.FormMode = Me.FormMode
            dlgQuoteInvoice.DatabaseConnection = DatabaseConnection
            dlgQuoteInvoice.CurrentUserID = CurrentUserID
            dlgQuoteInvoice.CallerModuleID = SBS_MODULE_QUOTE
            'set the quote ID
            dlgQuoteInvoice.QuoteID = txtQuoteID.Text
            'set the version
            dlgQuoteInvoice.Version = txtQuoteVersion.Text
            ' Only the first selected row is used. Column 0 must hold the line number, which
            ' together with the quote ID and version picks out the line.
            lstCurrentItem = lstQuoteDetails.SelectedItems(0)
            'send across the line item. Note: the lineitem has to match with the version selected
            dlgQuoteInvoice.ItemLineNo = lstCurrentItem.SubItems(0).Text
            'show the item
            dlgQuoteInvoice.ShowDialog()
            'refresh the quote details after return from updating details
            Call PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)
        End If
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "lstQuoteDetails_DoubleClick", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Removing a quote details
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdRemoveDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveDetails.Click
        On Error GoTo ErrorHandler

        Call DeletingQuoteDetail()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdRemoveDetails_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

#End Region

#Region "Status button click event"
    ''' <summary>
    ''' if the Obsolete radio button is clicked, ask the user to confirm making this quote obsolete
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks>an obsolete quote cannot be used to generate an invoice
    ''' </remarks>
    Private Sub rbObsolete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbObsolete.Click

        ' A String compared to Nothing in VB is true for both Nothing and an empty string, so
        ' clicks made before any mode has been set are ignored. The Checked test ignores clicks
        ' that leave the button unchecked.
        On Error GoTo ErrorHandler

        'If the form is being populated or the button is not checked, we simply ignore this click event
        If FormMode = Nothing Or rbObsolete.Checked = False Then
            Exit Sub
        End If

        'if in Browse / search mode, do nothing
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_SEARCH Then
            Exit Sub
        End If

        'if obselete radio button is selected
        If rbObsolete.Checked = True And FormMode = SBS_FORM_MODE_UPDATE Then
            'ask for user confirmation
            If MsgBox("Do you wish to make this quote obsolete? Obsolete quotation cannot be used to generate invoice", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                'make generate invoice button disabled as obsolete quotation cannot be used for invoice generation
                cmdGenerateInvoice.Enabled = False
                'set flag for changed
                Me.HasBeenChanged = True
            Else
                'put the status back to current, keeping any earlier unsaved changes
                rbCurrent.Checked = True
            End If
        End If

        ' In NEW mode the click reaches here with no confirmation and no change to the save state.
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "rbObsolete_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub


    ''' <summary>
    ''' if the Current radio button is clicked, then we just change Current flag to true 
    ''' for this quote so as to render previous versions obsolete.
    ''' Assuming the user knows what he is doing - we don't check for others also checked current
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub rbCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCurrent.Click

        On Error GoTo ErrorHandler

        'If the form is being populated or the button is not checked, we simply ignore this click event
        If FormMode = Nothing Or rbCurrent.Checked = False Then
            Exit Sub
        End If

        'if in Browse mode (or search mode - search will populate the form), do nothing
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_SEARCH Then
            Exit Sub
        End If

        ' Unlike Obsolete, this takes effect straight away in the database through
        ' MakeQuoteInvoiceCurrent, not through Save. Answering No here is the only way to back
        ' out.
        If MsgBox("Making this quotation current will render other versions obsolete, do you wish to continue?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' On success the record is reloaded so the radio buttons show the status as stored. On
        ' False no message is shown and the screen is left as it is.
        If MakeQuoteInvoiceCurrent(txtQuoteID.Text, txtQuoteVersion.Text, SBS_MODULE_QUOTE, DatabaseConnection) Then
            'refresh the record with new data
            MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            'refresh current record
            Call RefreshSpecificRecord()
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "rbCurrent_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
#End Region

#Region "Save button click event"

    ''' <summary>
    ''' Save button - save the data
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrorHandler

        'depending on the FormMode, if it is NEW then we have to do an INSERT
        'and if it is UPDATE, then we do an UPDATE 
        If strFormMode = SBS_FORM_MODE_NEW Then
            ' NEW means the record has no ID yet and must be inserted. Every other mode is saved
            ' as an update.
            Call SaveQuoteData(True)
        Else
            Call SaveQuoteData(False)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote", "cmdSave_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub

    End Sub

#End Region

#Region "Create a new version of quotation"
    ''' <summary>
    ''' Create a version by the user - we create a new version by copying all details 
    ''' from the header and detail to the new version
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersion.Click
        ' The checks run in order: saved quote, no invoice yet, then user confirmation. A quote
        ' that already has an invoice ID never gets a new version.
        On Error GoTo ErrorHandler

        'First - check if there's no quotation or it has not been saved
        'if so, message and exit
        If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create new version of a quote when record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        'Second - check if invoice has not yet been created. if so, message user and exit
        If Trim(txtInvoiceID.Text) <> "" Then
            MsgBox("Cannot create a new version of this quote when an invoice has been generated", MsgBoxStyle.Information, "Cannot create new version")
            Exit Sub
        End If

        'Third - check with user, if he is sure
        If MsgBox("Creating a new version will render other versions of this quote obsolete, do you wish to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "New version") = MsgBoxResult.No Then
            Exit Sub
        End If

        'do the transfer of details from one version to another
        If CreateNewQuoteVersion(Me) = True Then
            MsgBox("A new version of quote " & txtQuoteID.Text & " has been created.", MsgBoxStyle.Information, "New version")
        Else
            MsgBox("Unknown error - a new version of quote " & txtQuoteID.Text & " has not been created.", MsgBoxStyle.Exclamation, "New version")
        End If

        'return to browse mode and re-load all of the records
        LoadAllRecords()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdVersion_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

#End Region

#Region "Moving item up and down"

    ''' <summary>
    ''' Moving an item up the detail list by 1
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveUp.Click
        ' Only an empty selection is rejected; with several rows selected, the first one is moved.
        ' The row is passed by its line number in column 0 and the version goes through CInt, so
        ' non-numeric text in either ends in ErrorHandler.
        On Error GoTo ErrorHandler

        'if the user selected not exactly 1 row to move up, tell him/her to choose
        If lstQuoteDetails.SelectedItems.Count < 1 Then
            MsgBox("Please choose a single row that you wish to move up", MsgBoxStyle.Information, "Choose a row")
            Exit Sub
        End If

        'if the selected row is already the highest, then quit
        If lstQuoteDetails.SelectedItems.Item(0).Index < 1 Then
            ' Index is zero-based, so index 0 is the top row.
            MsgBox("Cannot move the record higher than its current position", MsgBoxStyle.Information, "Cannot move record")
            Exit Sub
        End If

        'if we get here, the user selected a row that can be moved up
        MoveQuoteInvoiceDetailOneUp(CInt(lstQuoteDetails.SelectedItems.Item(0).SubItems(0).Text), txtQuoteID.Text, CInt(txtQuoteVersion.Text), SBS_MODULE_QUOTE, DatabaseConnection)
        'after moving, refresh the quote details again
        Call PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdMoveUp_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Moving an item down the detail list by 1
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveDown.Click
        ' Same selection rule as cmdMoveUp_Click: only an empty selection is rejected, and the
        ' first selected row is moved by its line number in column 0.
        On Error GoTo ErrorHandler
        Dim intItemNumber As Integer

        'if the user selected not exactly 1 row to move down, tell him/her to choose
        If lstQuoteDetails.SelectedItems.Count < 1 Then
            MsgBox("Please choose a single row that you wish to move down", MsgBoxStyle.Information, "Choose a row")
            Exit Sub
        End If

        'if the selected row is already the lowest, then quit
        intItemNumber = lstQuoteDetails.SelectedItems.Item(0).Index + 1
        ' Example: with 5 rows the last has index 4, so intItemNumber is 5, and 5 > 4 rejects it.
        ' Index 3 gives 4, which passes.
        If intItemNumber > (lstQuoteDetails.Items.Count - 1) Then
            MsgBox("Cannot move the record lower than its current position", MsgBoxStyle.Information, "Cannot move record")
            Exit Sub
        End If


        'if we get here, the user selected a row that can be moved down
        MoveQuoteInvoiceDetailOneDown(CInt(lstQuoteDetails.SelectedItems.Item(0).SubItems(0).Text), txtQuoteID.Text, CInt(txtQuoteVersion.Text), SBS_MODULE_QUOTE, DatabaseConnection)
        'after moving, refresh the quote details again
        Call PopulateQuoteDetailsListView(txtQuoteID.Text, txtQuoteVersion.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdMoveDown_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

#End Region

#Region "Invoice generation click event"

    ''' <summary>
    ''' Generate an invoice from this quotation
    ''' </summary>
    ''' <param name="sender">sender object</param>
    ''' <param name="e">e argument</param>
    ''' <remarks></remarks>
    Private Sub cmdGenerateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerateInvoice.Click

        ' Checks run in this order: mode, saved record, obsolete status, existing invoice. Each
        ' ends the click with a message. GenerateInvoice is reached only for a saved, current
        ' quote with no invoice ID, in NEW or UPDATE mode.
        On Error GoTo ErrorHandler

        'if we are in search or browse mode, do not do anything at all
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_SEARCH Then
            MsgBox("Cannot generate invoice from browse/search mode", MsgBoxStyle.Information, "Generate invoice")
            Exit Sub
        End If

        'First - check if there's no quotation or it has not been saved
        'if so, message and exit
        If txtQuoteID.Text = "" Or txtQuoteID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot generate invoice when main quote record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        'Second - check if the current version of quote selected had been set to obsolete
        'if it is obsolete, then quit
        If rbObsolete.Checked = True Then
            ' The button is disabled only by confirming Obsolete in rbObsolete_Click, so the
            ' status is checked again here.
            MsgBox("Cannot generate invoice from an obsolete quotation, please create another version or make this a current quote", MsgBoxStyle.Information, "Obsolete quotation")
            Exit Sub
        End If

        'Third - check if invoice has not yet been created. if so, message user and exit
        If Trim(txtInvoiceID.Text) <> "" Then
            ' Any text other than spaces in the invoice ID box marks the quote as already
            ' invoiced. A blank box counts as no invoice.
            MsgBox("An invoice apparently has been generated for this quote.", MsgBoxStyle.Information, "Invoice already exist")
            Exit Sub
        End If

        'invoice has not yet been created
        Call GenerateInvoice()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmQuote.vb", "cmdGenerateInvoice_Click", Err.Number, Err.Source, Err.Description)
        Exit Sub
    End Sub

#End Region

End Class
