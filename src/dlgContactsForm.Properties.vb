' Holds the contact dialog's state in plain properties over private fields, tracks unsaved edits,
' and routes button and list actions to the save, document, history, extra-info and name-card
' helpers. While the form is in update or new mode, each edit control's change event sets
' HasBeenChanged, and that property's setter is the only code in this file that enables or
' disables Save. Closing asks CheckForChanges whether to proceed, so the unsaved-change check runs
' whenever the form closes. The document, history and extra-info actions open child dialogs keyed
' by COMPANY_ID and CONTACT_ID, wait for them modally, then refill the matching list. Each event
' handler sends any runtime error to SBSErrorHandling and then leaves quietly.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Imports System.Data
Imports System.Data.Odbc
Imports System.IO

Partial Public Class dlgContactsForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The callers pass the form's connection on to each child dialog it opens, so whatever is
    ''' assigned here is the connection those dialogs use too.
    ''' </summary>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal dbConn As MySqlConnection)
            cnDBConnection = dbConn
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal pdsCurrentDataSet As DataSet)
            dsCurrentDataSet = pdsCurrentDataSet
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow
        Get
            CurrentDataRow = dsCurrentDataRow
        End Get
        Set(ByVal pdsCurrentDataRow As DataRow)
            dsCurrentDataRow = pdsCurrentDataRow
        End Set
    End Property

    ''' <summary>
    ''' This is a plain integer with no bounds checking, so it starts at 0 until a caller assigns
    ''' it, and any value, negative included, is stored as given.
    ''' </summary>
    Public Property CurrentRowPointer() As Integer
        Get
            CurrentRowPointer = intRowPointer
        End Get
        Set(ByVal pintCurrentRowPointer As Integer)
            intRowPointer = pintCurrentRowPointer
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal SQLCommand As String)
            strLastSQLCommand = SQLCommand
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal SQLQuery As String)
            strLastSQLQuery = SQLQuery
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal strUserID As String)
            strCurrentUserID = strUserID
        End Set
    End Property

    Public Property CompanyID() As String
        Get
            CompanyID = strCompanyID
        End Get
        Set(ByVal strCoID As String)
            strCompanyID = strCoID
        End Set
    End Property

    Public Property MasterTable() As String
        Get
            MasterTable = strMasterTable
        End Get
        Set(ByVal strMstrTable As String)
            strMasterTable = strMstrTable
        End Set
    End Property

    Public Property CurrentContactID() As String
        Get
            CurrentContactID = strCurrentContactID
        End Get
        Set(ByVal strConID As String)
            strCurrentContactID = strConID
        End Set
    End Property

    ''' <summary>
    ''' Setting this property also syncs the Save button, so Save is only clickable while the flag
    ''' is True. Assigning False after a successful save or load is how the button gets disabled
    ''' again.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get
        Set(ByVal blnChanged As Boolean)

            blnHasBeenChanged = blnChanged
            ' The button state is recomputed on every assignment, even when the value is
            ' unchanged, so repeated True assignments from the change handlers are harmless.
            If (blnHasBeenChanged = True) Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False
            End If
        End Set
    End Property

    Public Property FormMode() As String
        Get
            FormMode = strFormMode
        End Get
        Set(ByVal strMode As String)
            strFormMode = strMode
        End Set
    End Property

    ''' <summary>
    ''' Closing from here raises the Closing event, so pressing Cancel still goes through the
    ''' unsaved-change check and may leave the form open.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrHandler

        Me.Close()

EventExit:

        Exit Sub

ErrHandler:
        ' Every handler in this file uses the same pattern. The error handler reports the error
        ' number, source and description along with a handler label, then Resume EventExit clears
        ' the error and leaves the Sub without rethrowing to the caller.
        SBSErrorHandling("dlgContactsForm.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    ''' <summary>
    ''' Load fires when the form is first shown, so properties such as DatabaseConnection, CompanyID
    ''' and FormMode must be assigned before Show or ShowDialog if InitialiseForm is to see them.
    ''' </summary>
    Private Sub dlgContactsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        InitialiseForm()

EventExit:
        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "dlgContactsForm_Load", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    ''' <summary>
    ''' CheckForChanges runs on every close, whether from the window's close box or from Cancel.
    ''' Cancel in its prompt keeps the form open. If CheckForChanges raises an error, the error is
    ''' reported and the form still closes.
    ''' </summary>
    Private Sub dlgContactsForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        On Error GoTo ErrHandler

        ' A True result from CheckForChanges lets the close go ahead, and False sets Cancel so the
        ' form stays open.
        e.Cancel = Not CheckForChanges()

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "dlgContactsForm_Closing", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

#Region "User Input Handler"

    ''' <summary>
    ''' This same guard appears in every change handler below. TextChanged also fires when code
    ''' assigns Text, so filling controls while FormMode is already update or new marks the form as
    ''' changed. Fill the controls first, or reset HasBeenChanged afterwards. In any other mode,
    ''' edits leave the flag and the Save button untouched.
    ''' </summary>
    Private Sub cboCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboGroupTag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupTag.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPosition.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboSuburb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuburb.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtAddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMail.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFaxNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaxNo.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtHomeNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHomeNo.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtMiddleName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleName.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtMobileNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtWorkNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWorkNo.TextChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' A date picker raises ValueChanged rather than TextChanged, but it follows the same mode rule
    ''' as the text fields.
    ''' </summary>
    Private Sub dtpDateOfBirth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateOfBirth.ValueChanged
        If ((FormMode = SBS_FORM_MODE_UPDATE) Or (FormMode = SBS_FORM_MODE_NEW)) Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrHandler

        ' This reads the backing field, not the FormMode property, with the same result. Only new
        ' mode passes True to SaveContactData, so every other mode, including update, takes the
        ' False path.
        If (strFormMode = SBS_FORM_MODE_NEW) Then
            SaveContactData(True)
        Else
            SaveContactData(False) ' Save dialog values
        End If

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

#End Region

#Region "Company Document Handler"

    Private Sub cmdAddContactDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddContactDoc.Click
        On Error GoTo ErrHandler

        Dim frmDoc As dlgDocuments ' Invoke documents dialog
        ' The root path is read from the XML settings file in the application's startup folder,
        ' under the Settings section.
        Dim strDocumentRootPath As String = ReadSettingsInXML("Settings", "Document Root Path", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)

        ' After trimming, a value of "" or "   " counts as unset, and so does the literal marker
        ' "<NULL>". In that case no dialog opens.
        If (Trim(strDocumentRootPath) = "") Or (Trim(strDocumentRootPath) = "<NULL>") Then
            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Sub
        End If

        ' This makes a fresh dialog for each click, so no document state carries over from one
        ' upload to the next.
        frmDoc = New dlgDocuments
        frmDoc.DatabaseConnection = DatabaseConnection
        frmDoc.CurrentUserID = CurrentUserID
        frmDoc.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
        ' Both dialog keys tie the new document to this exact company and contact pair. The first
        ' key comes from the CompanyID property.
        frmDoc.KeyFieldName1 = "COMPANY_ID"
        frmDoc.KeyFieldValue1 = CompanyID
        frmDoc.KeyFieldName2 = "CONTACT_ID"
        ' The contact key is read from the on-screen ID box rather than from the CurrentContactID
        ' property, so the two must agree for the document to be filed under the right contact.
        frmDoc.KeyFieldValue2 = txtContactID.Text

        ' The dialog's ID box is pre-filled with the auto-assigned marker, and new mode is forced,
        ' so the dialog creates a record instead of editing one.
        frmDoc.txtDocID.Text = SBS_AUTO_ASSIGNED
        frmDoc.FormMode = SBS_FORM_MODE_NEW
        frmDoc.CallerModuleID = SBS_MODULE_CRM_COMPANY
        ' ShowDialog is modal, so the list refresh on the next step runs only after the dialog
        ' closes, whether the user saved or cancelled.
        frmDoc.ShowDialog()

        ' Reloading the list from the contact ID shows any document the dialog added. It also
        ' drops stale entries, since the list is rebuilt rather than appended to.
        PopulateDocumentListBox(txtContactID.Text)

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdAddContactDoc_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub


    Private Sub lstContactDocument_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstContactDocument.DoubleClick
        On Error GoTo ErrHandler

        ' With nothing selected, for example when the double-click lands on empty space, the
        ' handler does nothing.
        If (lstContactDocument.SelectedItems.Count > 0) Then
            Dim item As ListViewItem = lstContactDocument.SelectedItems(0)

            ' The third column (index 2) of a document row holds the stored file path. File.Exists
            ' returns False both for a missing file and for a path the process cannot reach, and
            ' both cases show the same message.
            If (File.Exists(item.SubItems(2).Text) = True) Then
                ' Process.Start with a file path opens the file in whatever application the shell
                ' associates with its type.
                Process.Start(item.SubItems(2).Text)
            Else
                MsgBox("File doesn't exist on the storage", MsgBoxStyle.Exclamation, "File doesn't exist")
            End If
        End If

EventExit:
        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "lstContactDocument_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        On Error GoTo ErrHandler

        ' The address is trimmed only for this check. A blank or whitespace-only address stops
        ' here, before any mail program is launched.
        If (Trim(txtEMail.Text) = "") Then
            MsgBox("Cannot send e-mail with blank address", MsgBoxStyle.Information, "Blank e-mail address")
            Exit Sub
        End If

        Dim strAddress As String = "mailto:" + txtEMail.Text
        System.Diagnostics.Process.Start(strAddress)

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdSend_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub cmdRemoveContactDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveContactDoc.Click

        On Error GoTo ErrHandler

        ' A Yes/No box returns only Yes or No, so any answer other than No goes on to
        ' RemoveContactDocs, which decides which rows are affected.
        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records and its documents cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        RemoveContactDocs()

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdRemoveContactDoc_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub cmdModifyContactDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyContactDoc.Click
        On Error GoTo ErrHandler

        ' Unlike the add action, this needs an existing selection. With nothing selected, the user
        ' is told to pick a document and no dialog opens.
        If (lstContactDocument.SelectedItems.Count < 1) Then
            MsgBox("Please select the document to be viewed/edited from the list.", MsgBoxStyle.Information, "Please select a file")
            Exit Sub
        End If

        Dim frmContactDoc As New dlgDocuments

        frmContactDoc.DatabaseConnection = DatabaseConnection
        frmContactDoc.KeyFieldName1 = "COMPANY_ID"
        frmContactDoc.KeyFieldValue1 = CompanyID
        frmContactDoc.KeyFieldName2 = "CONTACT_ID"
        frmContactDoc.KeyFieldValue2 = txtContactID.Text
        frmContactDoc.CurrentUserID = CurrentUserID
        frmContactDoc.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
        ' Each list item's Tag holds the record's ID, and only the first selected item is used
        ' even if several are selected.
        frmContactDoc.ContactDocID = lstContactDocument.SelectedItems(0).Tag
        ' The dialog takes this form's own mode, so a document opened from a form in a given mode
        ' opens in that same mode.
        frmContactDoc.FormMode = FormMode
        frmContactDoc.ShowDialog()

        PopulateDocumentListBox(txtContactID.Text)

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdModifyContactDoc_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    ''' <summary>
    ''' No root-path check is made here, unlike document upload, because history entries are opened
    ''' in the dialog without any file selection step.
    ''' </summary>
    Private Sub cmdAddContactHist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddContactHist.Click

        On Error GoTo ErrHandler

        Dim frmHist As dlgHistory

        frmHist = New dlgHistory
        frmHist.DatabaseConnection = DatabaseConnection
        frmHist.CurrentUserID = CurrentUserID
        frmHist.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
        frmHist.KeyFieldName1 = "COMPANY_ID"
        frmHist.KeyFieldValue1 = CompanyID
        frmHist.KeyFieldName2 = "CONTACT_ID"
        frmHist.KeyFieldValue2 = txtContactID.Text

        ' The auto-assigned marker and forced new mode make the history dialog create a new entry
        ' for this company and contact.
        frmHist.txtHistoryID.Text = SBS_AUTO_ASSIGNED
        frmHist.FormMode = SBS_FORM_MODE_NEW
        frmHist.CallerModuleID = SBS_MODULE_CRM_COMPANY
        frmHist.ShowDialog()

        PopulateHistoryListBox(txtContactID.Text)

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdAddContactHist_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub lstContactHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstContactHistory.DoubleClick
        On Error GoTo ErrHandler

        If (lstContactHistory.SelectedItems.Count > 0) Then
            Dim frmHist As dlgHistory
            Dim item As ListViewItem = lstContactHistory.SelectedItems(0)

            frmHist = New dlgHistory
            frmHist.DatabaseConnection = DatabaseConnection
            frmHist.CurrentUserID = CurrentUserID
            frmHist.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
            frmHist.KeyFieldName1 = "COMPANY_ID"
            frmHist.KeyFieldValue1 = CompanyID
            frmHist.KeyFieldName2 = "CONTACT_ID"
            frmHist.KeyFieldValue2 = txtContactID.Text

            ' The selected row's Tag supplies the history record to open. After the modal dialog
            ' closes, the list is rebuilt so edits show up.
            frmHist.ContactHistoryID = lstContactHistory.SelectedItems(0).Tag
            frmHist.FormMode = FormMode
            frmHist.CallerModuleID = SBS_MODULE_CRM_COMPANY
            frmHist.ShowDialog()

            PopulateHistoryListBox(txtContactID.Text)
        End If

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "lstContactHistory_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub cmdRemoveContactHist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveContactHist.Click
        On Error GoTo ErrHandler

        ' Only a No answer cancels. A Yes answer hands the work to RemoveContactHistory.
        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        RemoveContactHistory()

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdRemoveContactDoc_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    ''' <summary>
    ''' This follows the same modal open-then-refresh sequence as the history add. No caller module
    ''' ID is set on this dialog.
    ''' </summary>
    Private Sub cmdAddXtraInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddXtraInfo.Click
        On Error GoTo ErrHandler

        Dim frmXtra As dlgExtraInfo

        frmXtra = New dlgExtraInfo
        frmXtra.DatabaseConnection = DatabaseConnection
        frmXtra.CurrentUserID = CurrentUserID
        frmXtra.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
        frmXtra.KeyFieldName1 = "COMPANY_ID"
        frmXtra.KeyFieldValue1 = CompanyID
        frmXtra.KeyFieldName2 = "CONTACT_ID"
        frmXtra.KeyFieldValue2 = txtContactID.Text

        ' The marker plus new mode means the dialog starts a fresh extra-info record under the
        ' company and contact keys set above.
        frmXtra.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
        frmXtra.FormMode = SBS_FORM_MODE_NEW
        frmXtra.ShowDialog()

        PopulateXtraListBox(txtContactID.Text)

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdAddXtraInfo_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub cmdRemoveXtraInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveXtraInfo.Click
        On Error GoTo ErrHandler

        If MsgBox("Are you sure that you wish to delete these record(s)? Deleted records cannot be restored.", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        RemoveXtraInfo()

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdRemoveXtraInfo_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

    Private Sub lstExtraInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExtraInfo.DoubleClick
        On Error GoTo ErrHandler

        Dim item As ListViewItem

        ' An empty selection makes the double-click do nothing, so no dialog is built.
        If (lstExtraInfo.SelectedItems.Count > 0) Then
            Dim frmXtra As dlgExtraInfo

            item = lstExtraInfo.SelectedItems(0)
            frmXtra = New dlgExtraInfo
            frmXtra.DatabaseConnection = DatabaseConnection
            frmXtra.CurrentUserID = CurrentUserID
            frmXtra.OwnerTableName = SBS_CRM_COMPANY_CONTACT_TABLE_NAME
            frmXtra.KeyFieldName1 = "COMPANY_ID"
            frmXtra.KeyFieldValue1 = CompanyID
            frmXtra.KeyFieldName2 = "CONTACT_ID"
            frmXtra.KeyFieldValue2 = txtContactID.Text

            ' The first selected row's Tag is the extra-info record ID, and the dialog inherits
            ' this form's mode for editing it.
            frmXtra.XtraInfoID = lstExtraInfo.SelectedItems(0).Tag
            frmXtra.FormMode = FormMode
            frmXtra.ShowDialog()

            PopulateXtraListBox(txtContactID.Text)
        End If

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdModifyContactHist_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

#End Region

    Private Sub cmdChangeImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeImg.Click
        On Error GoTo ErrHandler

        ' This uses the same document-root setting and the same blank or "<NULL>" test as document
        ' upload, so the name card cannot be changed until that folder is configured.
        Dim strDocumentRootPath As String = ReadSettingsInXML("Settings", "Document Root Path", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)

        If (Trim(strDocumentRootPath) = "") Or (Trim(strDocumentRootPath) = "<NULL>") Then
            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Sub
        End If


        ' ChangeNameCardImage runs only after the root folder check passes. Any error it raises is
        ' reported by this handler's error handler.
        ChangeNameCardImage()

EventExit:

        Exit Sub

ErrHandler:
        SBSErrorHandling("dlgContactsForm.vb", "cmdChangeImg_Click", Err.Number, Err.Source, Err.Description, "", "")

        Resume EventExit

    End Sub

End Class
