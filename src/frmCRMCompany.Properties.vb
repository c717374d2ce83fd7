' Exposes the form's shared state (database connection, current data set and row, row pointer,
' last SQL strings, user, company ID, mode, change flag and WHERE clause) as properties, and
' routes menu, toolbar, button and field events to form routines such as SaveCompanyData,
' BrowsingRecords, PrepareNewRecord and PopulateContactListView. Two properties have side effects:
' setting FormMode calls ChangeFormMode, and setting HasBeenChanged turns the three save controls
' on or off together. Field edits set HasBeenChanged only in update or new mode, which is what
' enables saving. Most handlers send any run-time error, with the form and handler name, to
' SBSErrorHandling and then end.
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ControlChars
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Drawing.Font

Partial Public Class frmCRMCompany
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


    ''' <summary>
    ''' Declared WithEvents so that print handlers in the class can attach to it with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents pdFrmCompany As System.Drawing.Printing.PrintDocument
    Private SBS_COMPANY_FORM_DEF_TITLE = "CRM Module - Companies"
    ''' <summary>
    ''' Holds 24 column names separated by commas with no spaces, so splitting the string on commas
    ''' gives bare column names.
    ''' </summary>
    Private COMPANY_FORM_SEARCHABLE_FIELDS = "COMPANY_ID,COMPANY_NAME,ADDRESS_1,ADDRESS_2,CITY,SUBURB,STATE,POSTCODE,COUNTRY,PHONE_NO1,PHONE_NO2,FAX_NO,E_MAIL,WEBPAGE_ADD,CREATION_DATE,JOIN_LOC,SALES_VALUE,ABN_ACN_NUMBER,PAYMENT_TERMS,REMARKS,GROUPING,COMPANY_TYPE,MODIFIED_TIME,MODIFIED_BY"

    ''' <summary>
    ''' InitializeComponent must finish before anything touches the controls. The FormMode and
    ''' HasBeenChanged setters use controls, so they should not run before construction completes.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub


#End Region

#Region "Public Declarations"

    ''' <summary>
    ''' Only stores and returns the connection reference. Nothing here opens, checks or closes it.
    ''' </summary>
    Public Property DatabaseConnection() As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal value As MySql.Data.MySqlClient.MySqlConnection)
            cnDBConnection = value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal value As DataSet)
            dsCurrentDataSet = value
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow
        Get
            Return dsCurrentDataRow
        End Get
        Set(ByVal value As DataRow)
            dsCurrentDataRow = value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is accepted. No range check is made against the rows of CurrentDataSet.
    ''' </summary>
    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get
        Set(ByVal value As Integer)
            intRowPointer = value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal value As String)
            strLastSQLCommand = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separate from LastSQLCommand, so the last query and the last command can be held at the
    ''' same time.
    ''' </summary>
    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal value As String)
            strLastSQLQuery = value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal value As String)
            strCurrentUserID = value
        End Set
    End Property

    Public Property CompanyID() As String
        Get
            Return strCompanyID
        End Get
        Set(ByVal value As String)
            strCompanyID = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the value before calling ChangeFormMode, so code reached from
    ''' ChangeFormMode that reads FormMode sees the new mode. Assigning the same mode again still
    ''' runs ChangeFormMode.
    ''' </summary>
    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal value As String)
            strFormMode = value
            ChangeFormMode(strFormMode)
        End Set
    End Property

    ''' <summary>
    ''' The flag and the three save controls (button, toolbar button and menu item) are kept in
    ''' step, so set this property rather than blnHasBeenChanged to change whether saving is
    ''' possible.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal bValue As Boolean)
            blnHasBeenChanged = bValue

            If blnHasBeenChanged = True Then
                Me.cmdSave.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True


            Else
                Me.cmdSave.Enabled = False
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False

            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored exactly as given. The setter does nothing else.
    ''' </summary>
    Public Property SQLWhereClause() As String
        Get
            Return strWhereClause
        End Get
        Set(ByVal Value As String)
            strWhereClause = Value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Reads strFormMode directly. Only SBS_FORM_MODE_NEW saves as a new record; every other mode,
    ''' including browse or search, goes down the modified-record path.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'call function to saving the data
        On Error GoTo myerrhandler

        If strFormMode = SBS_FORM_MODE_NEW Then
            SaveCompanyData(True) ' save record as a New one
        Else
            SaveCompanyData(False) ' save record as a Modified one

        End If

        Exit Sub
' An error is reported to SBSErrorHandling and the click ends without a save being retried.
myerrhandler:
        SBSErrorHandling("frmCRMCompany", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Uses the same PrepareNewRecord routine as the toolbar's New button, so both entry points
    ''' behave the same.
    ''' </summary>
    Private Sub mnuNewRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click
        'new customer dialog box
        On Error GoTo myErrHandler


        PrepareNewRecord()

        Exit Sub


myErrHandler:
        SBSErrorHandling("frmCRMCompany", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub


    ' ****************************************************************
    ' the following lines of code detect if any changes in the data 
    ' happens on the form. So if a field changes the cmdSave button
    ' enables itself so the user can save the data.
    ' ****************************************************************
    Private Sub cboCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If

    End Sub


    ''' <summary>
    ''' Like every field handler below, this counts an edit only in update or new mode. Text written
    ''' into the controls in browse or search mode leaves the save controls disabled.
    ''' </summary>
    Private Sub cboGroupTag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupTag.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboRegOffice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRegOffice.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboCompanyType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCompanyType.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboSuburb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuburb.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtAddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtCompanyName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMail.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFaxNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaxNumber.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtPhNumber1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhNumber1.TextChanged

        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtPhNumber2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhNumber2.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    ''' <summary>
    ''' A field that should enable saving when edited needs a TextChanged handler with this same
    ''' mode check.
    ''' </summary>
    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtWebPage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebPage.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub txtABNACNNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtABNACNNo.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    Private Sub cboPayTerms_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPayTerms.TextChanged
        ' if the data in the form has been changed
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            ' then allow saving
            HasBeenChanged = True

        End If
    End Sub

    ''' <summary>
    ''' When unchecked, this only switches to update mode. When checked, the menu check, the toolbar
    ''' push state and the locked image are reset first, and only then does the mode change to
    ''' browse.
    ''' </summary>
    Private Sub mnuUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click

        If mnuUnlockRecord.Checked = False Then
            FormMode = SBS_FORM_MODE_UPDATE
        Else
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            FormMode = SBS_FORM_MODE_BROWSE
        End If
    End Sub

    ''' <summary>
    ''' Dispatch is done on the clicked button's caption text. Each caption must match one of the
    ''' SBS_*_TEXT or SBS_RECORD_NAV_* constants; a caption that matches none reaches the Case Else
    ''' message.
    ''' </summary>
    Private Sub tlbCustCompany_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbCustCompany.ButtonClick
        On Error GoTo ERROR_HANDLER

        Select Case e.Button.Text
            Case SBS_NEW_BUTTON_TEXT
                PrepareNewRecord()

            ' Uses the same new-versus-modified choice as cmdSave_Click, but based on the FormMode
            ' property.
            Case SBS_SAVE_BUTTON_TEXT
                If FormMode = SBS_FORM_MODE_NEW Then
                    SaveCompanyData(True)
                Else
                    SaveCompanyData(False)
                End If


            ' The button's Pushed state decides the mode: pushed unlocks into update mode,
            ' released returns to browse mode.
            Case SBS_UNLOCK_BUTTON_TEXT
                'lock or unlock the form
                If e.Button.Pushed = True Then
                    FormMode = SBS_FORM_MODE_UPDATE
                Else
                    FormMode = SBS_FORM_MODE_BROWSE
                End If

            ' Each navigation case passes its matching caption constant straight through to
            ' BrowsingRecords as the direction.
            Case SBS_RECORD_NAV_FIRST
                BrowsingRecords(SBS_RECORD_NAV_FIRST)

            Case SBS_RECORD_NAV_LAST
                BrowsingRecords(SBS_RECORD_NAV_LAST)


            Case SBS_RECORD_NAV_NEXT
                BrowsingRecords(SBS_RECORD_NAV_NEXT)

            Case SBS_RECORD_NAV_PREVIOUS
                BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

            Case SBS_DELETE_BUTTON_TEXT
                DeleteRecord()


            Case SBS_REFRESH_BUTTON_TEXT
                'fill dataset with list of specified records and displays first record
                RefreshSpecificRecord()

            Case SBS_CALC_BUTTON_TEXT
                ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)

            ' The first click outside search mode prepares the search screen, and a second click,
            ' now in search mode, runs DoSearchRecord. With Advanced Search checked, the first
            ' click runs the search at once.
            Case SBS_SEARCH_BUTTON_TEXT

                If FormMode = SBS_FORM_MODE_SEARCH Then
                    'if searh operation has already been done, search
                    DoSearchRecord()

                Else

                    If mnuAdvancedSearch.Checked = True Then
                        DoSearchRecord()

                    Else
                        'prepare search screen
                        PrepareSearchScreen()
                    End If


                End If


            Case Else
                MsgBox("Unknown button was clicked", MsgBoxStyle.Information, "unknown button")

        End Select

        Exit Sub

' The error is logged and the click ends. It is not raised again to the caller.
ERROR_HANDLER:
        SBSErrorHandling("frmCRMCompany", "tlbCustCompany_ButtonClick", Err.Number, Err.Source, Err.Description, _
             "", "")
        Exit Sub
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        On Error GoTo myerrhandler

        ' Me.Close raises the Closing event, so the unsaved-changes check in frmCRMCompany_Closing
        ' still runs and can keep the form open.
        Me.Close()

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuExit_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub txtWebPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebPage.Enter

        On Error GoTo myerrhandler

        If Trim(txtWebPage.Text) = "" Then
            txtWebPage.Text = "http://"
            SendKeys.Send("{END}")

        End If

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "txtWebPage_Enter", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    ''' <summary>
    ''' If InitialiseForm fails, the error is logged and the form still loads.
    ''' </summary>
    Private Sub frmCRMCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo myerrhandler

        InitialiseForm()

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "frmCRMCompany_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Both mnuExit_Click and cmdCancel_Click end up here through Me.Close, so every close path
    ''' goes through CheckForChanges.
    ''' </summary>
    Private Sub frmCRMCompany_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        On Error GoTo myerrhandler

        ' Runs while the form closes. Cancel in the prompt keeps the form open; an error here is
        ' logged and does not cancel the close.
        e.Cancel = Not CheckForChanges()
        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "frmCRMCompany_Closing", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Errors from LoadAllRecords are logged and the current display is left as it is.
    ''' </summary>
    Private Sub mnuLoadAllRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
        On Error GoTo myerrhandler


        LoadAllRecords()


        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, _
            "", "")
        Exit Sub


    End Sub

    ''' <summary>
    ''' Shares RefreshSpecificRecord with the toolbar's refresh button.
    ''' </summary>
    Private Sub mnuRefreshRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click
        On Error GoTo myerrhandler


        RefreshSpecificRecord()


        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "mnuRefreshRecord_Click", Err.Number, Err.Source, Err.Description, _
            "", "")
        Exit Sub

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo myerrhandler

        Me.Close()

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    ''' <summary>
    ''' An empty ID, or the auto-assigned placeholder shown before the first save, means no stored
    ''' company exists for contacts to attach to. Only an exactly empty string counts as empty here.
    ''' </summary>
    Private Sub cmdAddContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddContact.Click
        On Error GoTo myerrhandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot create contacts when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' The dialog is fully set up before ShowDialog, which blocks until it closes. It is then
        ' disposed, and the contact list is reloaded from the company ID.
        Dim dlgContacts As New dlgContactsForm

        dlgContacts.Owner = Me

        dlgContacts.MasterTable = SBS_CRM_COMPANY_TABLE_NAME

        dlgContacts.CompanyID = txtCompanyID.Text
        dlgContacts.DatabaseConnection = DatabaseConnection
        dlgContacts.FormMode = SBS_FORM_MODE_NEW

        ' The new contact starts with the same auto-assigned placeholder ID that new company
        ' records use.
        dlgContacts.txtContactID.Text = SBS_AUTO_ASSIGNED

        dlgContacts.Text = "Contact for " & txtCompanyName.Text _
     & " - New contact"

        dlgContacts.ShowDialog()
        dlgContacts.Dispose()

        ' The list is reloaded however the dialog was closed, so it shows whatever the dialog
        ' wrote.
        PopulateContactListView(txtCompanyID.Text)


        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdAddContact_Click", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    ''' <summary>
    ''' Double-clicking with nothing selected does nothing. Otherwise the first selected item's Tag
    ''' is passed to the dialog as the contact ID.
    ''' </summary>
    Private Sub lstContacts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstContacts.DoubleClick
        On Error GoTo myerrhandler


        If lstContacts.SelectedItems.Count > 0 Then

            Dim dlgContacts As New dlgContactsForm

            dlgContacts.Owner = Me

            ' The dialog gets this form's current mode, so a contact opened while the company is
            ' in browse mode receives the browse mode value.
            dlgContacts.FormMode = FormMode
            dlgContacts.DatabaseConnection = DatabaseConnection

            dlgContacts.CurrentUserID = CurrentUserID
            dlgContacts.CompanyID = txtCompanyID.Text
            dlgContacts.CurrentContactID = lstContacts.SelectedItems(0).Tag

            dlgContacts.Text = "Contact for " & txtCompanyName.Text _
             & " - "

            dlgContacts.ShowDialog()
            dlgContacts.Dispose()

            PopulateContactListView(txtCompanyID.Text)

        End If

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "lstContacts_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    Private Sub cmdViewPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewPage.Click

        On Error GoTo myerrhandler

        If Trim(txtWebPage.Text) = "" Then
            MsgBox("Cannot view a blank web address", MsgBoxStyle.Information, "Blank URL")
            Exit Sub
        End If

        ' Process.Start hands the text to the shell, which opens it with whatever program is
        ' registered for it.
        System.Diagnostics.Process.Start(txtWebPage.Text)

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdViewPage_Click", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim strhml As String

        On Error GoTo myerrhandler

        If Trim(txtEMail.Text) = "" Then
            MsgBox("Cannot send e-mail with blank address", MsgBoxStyle.Information, "Blank e-mail address")
            Exit Sub
        End If

        ' Surrounding spaces are trimmed before the "mailto:" prefix is added, and the result is
        ' opened by the shell like the web address.
        strhml = "mailto:" & Trim(txtEMail.Text)
        System.Diagnostics.Process.Start(strhml)


        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdSend_Click", Err.Number, Err.Source, Err.Description, "", "")


    End Sub

    ''' <summary>
    ''' Uses the same empty-or-unsaved guard as cmdAddContact_Click before DeletingContact runs.
    ''' </summary>
    Private Sub cmdRemoveContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveContact.Click
        On Error GoTo myerrhandler

        If txtCompanyID.Text = "" Or txtCompanyID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete contacts when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        DeletingContact()

        Exit Sub

myerrhandler:
        SBSErrorHandling("frmCRMCompany.vb", "cmdRemoveContact_Click", Err.Number, Err.Source, Err.Description, "", "")


    End Sub


End Class
