' Connects the product form's toolbar, menu, button and key events to record actions: creating,
' saving, deleting, refreshing, navigating and searching. It does this by calling methods such as
' PrepareNewRecord, SaveProductData, BrowsingRecords and DoSearchRecord. Setting FormMode stores
' the mode and then calls ChangeFormMode, and setting HasBeenChanged switches the three save
' controls on or off together. Edits to the input fields set HasBeenChanged only in update or new
' mode, and closing asks CheckForChanges whether the form may go. All handlers except the
' TextChanged ones send runtime errors to SBSErrorHandling under their own name.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region "Form Level Data Variables"
    ' Private variables for printing
    Private WithEvents pdProduct As PrintDocument

    ' Properties of this form

    ' Save all of these for deleting or refresh of record view

#End Region

#Region " Windows Form Designer generated code "

#End Region

#Region "Handling of the form properties"

#Region "UI inheritance"
    ''' <summary>
    ''' Like the other plain properties down to ProductID, this only reads and writes its backing
    ''' field, with no check and no side effect, so a caller can replace the connection at any time.
    ''' </summary>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow
        Get
            Return dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is stored as given; nothing here keeps the pointer inside the row count of
    ''' CurrentDataSet, so whoever sets it must keep it in range.
    ''' </summary>
    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
        End Set
    End Property

    ''' <summary>
    ''' The last command and the last query are kept in separate fields, so setting one never
    ''' changes the other.
    ''' </summary>
    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property ProductID() As String
        Get
            Return strProductID
        End Get
        Set(ByVal Value As String)
            strProductID = Value
        End Set
    End Property

    ' For the frmProduct

    ' Form Mode is set in this particular form

    Public Property FormMode() As String
        Get
            ' Returns the stored mode string without touching the controls; only the setter
            ' changes the UI.
            Return strFormMode
        End Get
        Set(ByVal Value As String)
            Dim strCurrentFormMode As String

            ' The field is written before ChangeFormMode runs, so any read of FormMode during that
            ' call already returns the new mode. Setting the same mode again still calls
            ' ChangeFormMode.
            strFormMode = Value
            strCurrentFormMode = strFormMode

            ' Change the UI properties accordingly
            ChangeFormMode(strCurrentFormMode)

        End Set
    End Property

    ' Has the record been changed?

    Public Property HasBeenChanged() As Boolean
        Get
            ' Reports the stored flag only; it is not worked out from what the controls contain.
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            ' Both branches set the same three controls, so the save button, the toolbar save
            ' button and the save menu item always end up enabled or disabled together, matching
            ' the flag.
            If blnHasBeenChanged Then
                ' Show the save buttons
                cmdSave.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
            Else
                ' Show that no data has changed
                cmdSave.Enabled = False
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
            End If
        End Set
    End Property

#End Region

#End Region

#Region "Handles main toolbar click"

    ''' <summary>
    ''' Toolbar clicks are told apart by the button's caption text, not by index or reference, so a
    ''' caption that no longer equals one of the SBS_ constants falls through to Case Else.
    ''' </summary>
    Private Sub tlbProduct_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbProduct.ButtonClick
        On Error GoTo ERROR_HANDLER

        Dim btnPressed As String = e.Button.Text

        ' Act on which button is pushed
        Select Case btnPressed
            Case SBS_NEW_BUTTON_TEXT
                ' Perform function in private subroutine overriding the inherited method for new record
                PrepareNewRecord()
                Exit Sub
            ' Every save entry point chooses its argument the same way: True only when FormMode
            ' equals SBS_FORM_MODE_NEW, so a form in browse, update or search mode passes False.
            Case SBS_SAVE_BUTTON_TEXT
                ' Perform function in private subroutine overriding the inherited method to save record
                ' Do first the saving of the new record if so

                If FormMode = SBS_FORM_MODE_NEW Then
                    SaveProductData(True)
                Else
                    SaveProductData(False)
                End If
                Exit Sub
            ' The unlock button acts as a toggle read from its Pushed state: pushed in gives
            ' update mode, popped out gives browse mode, both set through the FormMode setter and
            ' so through ChangeFormMode.
            Case SBS_UNLOCK_BUTTON_TEXT
                ' Toggles whether the form is in update mode
                ' Perform function in private subroutine to set form into update mode
                If e.Button.Pushed Then
                    ' Set form into update mode
                    Me.FormMode = SBS_FORM_MODE_UPDATE
                Else
                    ' Else set form into browse mode
                    Me.FormMode = SBS_FORM_MODE_BROWSE
                End If
                Exit Sub
            ' The four navigation cases pass on the same constant they match, so BrowsingRecords
            ' receives the caption constant itself as its direction.
            Case SBS_RECORD_NAV_FIRST
                ' Load the first record
                ' Perform function in private subroutine to browse the record
                BrowsingRecords(SBS_RECORD_NAV_FIRST)
                Exit Sub
            Case SBS_RECORD_NAV_LAST
                ' Load the last record
                ' Perform function in private subroutine to browse the record
                BrowsingRecords(SBS_RECORD_NAV_LAST)
                Exit Sub
            Case SBS_RECORD_NAV_NEXT
                ' Load the next record
                ' Perform function in private subroutine to browse the record
                BrowsingRecords(SBS_RECORD_NAV_NEXT)
                Exit Sub
            Case SBS_RECORD_NAV_PREVIOUS
                ' Load the previous record
                ' Perform function in private subroutine to browse the record
                BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)
                Exit Sub
            ' Any confirmation before deleting is up to DeleteRecord; this handler asks nothing
            ' itself.
            Case SBS_DELETE_BUTTON_TEXT
                ' Perform function in private subroutine overriding the inherited method to delete record
                ' Call the private function DeleteRecord
                DeleteRecord()
                Exit Sub
            Case SBS_REFRESH_BUTTON_TEXT
                ' Perform function in private subroutine overriding the inherited method refresh screen
                RefreshSpecificRecord()
                Exit Sub
            Case SBS_CALC_BUTTON_TEXT
                ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)
                Exit Sub
            ' Search works as a two-step toggle. Example: in browse mode with Advanced Search
            ' unchecked, a click calls PrepareSearchScreen; if the form is then in
            ' SBS_FORM_MODE_SEARCH, the next click calls DoSearchRecord. With Advanced Search
            ' checked, the first click already calls DoSearchRecord.
            Case SBS_SEARCH_BUTTON_TEXT
                ' Perform calling of search form if search mode
                ' Perform function in private subroutine to Search record if applicable
                ' Search button acts as a toggle
                If FormMode = SBS_FORM_MODE_SEARCH Then
                    ' Do the search
                    Call DoSearchRecord()

                Else
                    If mnuAdvancedSearch.Checked Then
                        ' User wants advanced search - default
                        ' Do the search
                        Call DoSearchRecord()
                    Else
                        ' Display the search screen
                        Call PrepareSearchScreen()
                    End If

                End If
                Exit Sub
            ' Reached only when the caption matches none of the cases above; it informs the user
            ' and returns without changing any form state.
            Case Else
                ' Oops...there is a missing case statement here
                MsgBox("Unknown button was clicked", vbOKOnly + vbInformation, "unknown button")

        End Select

        ' Keeps the normal path from running into the error handler below.
        Exit Sub

' Any runtime error from the cases above lands here and is reported with this file and method
' name; the handler then returns, so the form stays open in whatever state the failing call
' reached.
ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "tlbProduct_ButtonClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    '++ Form Closing

    Private Sub frmProduct_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs for every way the form closes, including mnuExit and cmdCancel, which only call
        ' Me.Close. Closing is cancelled exactly when CheckForChanges returns False.
        On Error GoTo ERROR_HANDLER

        ' Warn user of unsaved changes
        e.Cancel = Not CheckForChanges()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "frmProduct_Closing", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "Toolbar events handling to enable savebutton"

    ''' <summary>
    ''' Each TextChanged handler below follows this pattern: in update or new mode any change,
    ''' whether typed or set in code, marks the record changed and enables saving; in browse, search
    ''' or any other mode the flag is left as it is. None of them ever sets it back to False.
    ''' </summary>
    Private Sub cboProductGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProductGroup.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub

    Private Sub cboProductType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProductType.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub

    Private Sub cboQtyUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQtyUnit.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub

    Private Sub cboSuppCompName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuppCompName.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    ''' <summary>
    ''' The flag follows any text change, not a real difference in value: deleting a digit from
    ''' 10.00 and typing it back still leaves HasBeenChanged True.
    ''' </summary>
    Private Sub txtCostPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCostPrice.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtHourlyRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHourlyRate.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtMargin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargin.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtProdDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProdDesc.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtProdLitPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProdLitPath.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtProductName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductName.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtQuantity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuantity.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtReorderQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReorderQty.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtRRP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRRP.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtSellingPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSellingPrice.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtProductCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductCode.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
    Private Sub txtBarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBarcode.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            Me.HasBeenChanged = True
        End If
    End Sub
#End Region

#Region "Save this record"

    ' This one overrides because of special case of new record
    ' Click on button to save
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Decides new versus update the same way as the toolbar and menu, but reads the backing
        ' field strFormMode directly, which holds the same value the FormMode getter returns.
        On Error GoTo ERROR_HANDLER

        If strFormMode = SBS_FORM_MODE_NEW Then
            SaveProductData(True)
        Else
            SaveProductData(False)
        End If

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Exit this form"
    ' Clicked on exit button
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Me.Close raises Closing, so the unsaved-changes check in frmProduct_Closing applies to
        ' this path too.
        On Error GoTo ERROR_HANDLER

        Me.Close()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuExit_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ERROR_HANDLER

        ' As with the exit menu, the Closing handler decides whether the form actually closes.
        Me.Close()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "Form Cosmetics"

    Private Sub frmProduct_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before the form is first shown, and InitialiseForm is the only setup step
        ' here, so whatever state the other handlers rely on has to be in place when it returns.
        On Error GoTo ERROR_HANDLER

        ' Perform initialisation for the form here, particularly in creating the dataset, etc
        InitialiseForm()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "frmProduct_Load", Err.Number, Err.Source, Err.Description, "", "")

    End Sub


#End Region

#Region "Navigation Menu events"

    Private Sub mnuLoadAllRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
        On Error GoTo ERROR_HANDLER

        ' Loading all records is offered only from this menu item; the toolbar's Select Case has
        ' no case for it.
        LoadAllRecords()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click
        On Error GoTo ERROR_HANDLER

        ' The menu navigation items pass the same constants as the toolbar buttons, so both paths
        ' reach BrowsingRecords with identical arguments.
        BrowsingRecords(SBS_RECORD_NAV_FIRST)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click
        On Error GoTo ERROR_HANDLER

        BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click
        On Error GoTo ERROR_HANDLER

        BrowsingRecords(SBS_RECORD_NAV_NEXT)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuNavNext_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click
        On Error GoTo ERROR_HANDLER

        BrowsingRecords(SBS_RECORD_NAV_LAST)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "Picture box click to change the photo of the product taken"
    Private Sub cmdChangeImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeImage.Click
        On Error GoTo ERROR_HANDLER

        Dim strDocRootPath As String
        Dim strRoot As String = "Settings"
        Dim strTagName As String = "Document Root Path"
        ' The settings file is looked up in the application's startup folder, not the current
        ' working directory, so its location does not depend on how the program was launched.
        Dim strXMLFileName As String = Application.StartupPath & "\" & SBS_INI_XML_FILENAME


        strDocRootPath = ReadSettingsInXML(strRoot, strTagName, strXMLFileName, "", False)

        ' After trimming, both a blank value and the literal text "<NULL>" count as not
        ' configured; for example "  <NULL>  " is rejected too, and ChangeProductImage is then
        ' never reached.
        If Trim(strDocRootPath) = "" Or Trim(strDocRootPath) = "<NULL>" Then
            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Sub
        End If

        ' User selects an image to place in the database
        ChangeProductImage()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "cmdChangeImage_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "Click event to launch application for Product Literature"
    Private Sub cmdViewProdLit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewProdLit.Click
        On Error GoTo ERROR_HANDLER

        ' A path made only of spaces counts as empty, but the untrimmed text is what gets passed
        ' to Process.Start.
        If Trim(txtProdLitPath.Text) <> "" Then
            ' Process.Start with a file path opens it through the shell with the application
            ' associated with its type, or runs it if it is a program; a path that cannot be
            ' opened raises an error that goes to the handler below.
            Process.Start(txtProdLitPath.Text)
        Else
            MsgBox("Cannot launch document with empty path", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Blank document path")
        End If

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "cmdViewProdLit_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Browse for prod lit"
    Private Sub cmdBrowseProdLit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseProdLit.Click
        On Error GoTo ERROR_HANDLER

        Dim dlgOpenFile As OpenFileDialog

        dlgOpenFile = New OpenFileDialog
        ' With both checks on, the dialog refuses names of files or folders that do not exist, so
        ' the chosen path pointed at an existing file when it was picked.
        dlgOpenFile.CheckFileExists = True
        dlgOpenFile.CheckPathExists = True
        dlgOpenFile.Filter = "All files (*.*)|*.*"
        dlgOpenFile.Title = "Attach a product literature"
        dlgOpenFile.Multiselect = False
        ' Cancelling leaves txtProdLitPath unchanged, so the record is not marked changed.
        If dlgOpenFile.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Assigning Text raises txtProdLitPath_TextChanged, which marks the record changed when
        ' the form is in update or new mode.
        txtProdLitPath.Text = dlgOpenFile.FileName

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "cmdBrowseProdLit_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "Allow user to input only numbers for insert to definite values"
    ''' <summary>
    ''' Quantity fields hand each key event to KeystrokeAcceptNumbersOnly; KeyDown fires before the
    ''' key reaches the text box, so the helper receives e first.
    ''' </summary>
    Private Sub txtQuantity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuantity.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptNumbersOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtQuantity_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub txtReorderQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReorderQty.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptNumbersOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtReorderQty_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Allow user to input only currency for insert to definite values"
    ''' <summary>
    ''' Cost price, RRP, selling price, hourly rate and margin all share KeystrokeAcceptCurrencyOnly
    ''' rather than the numbers-only helper, so a change to that helper affects all five fields.
    ''' </summary>
    Private Sub txtCostPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCostPrice.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptCurrencyOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtCostPrice_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub txtRRP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRRP.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptCurrencyOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtRRP_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub txtSellingPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSellingPrice.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptCurrencyOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtSellingPrice_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub txtHourlyRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHourlyRate.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptCurrencyOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtHourlyRate_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Margin is filtered with the currency helper like the price fields, not with the quantity
    ''' one.
    ''' </summary>
    Private Sub txtMargin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMargin.KeyDown
        On Error GoTo ERROR_HANDLER

        Call KeystrokeAcceptCurrencyOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "txtMargin_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

#Region "New Record Menu item clicked"
    ''' <summary>
    ''' Same action as the toolbar's new button; both call PrepareNewRecord.
    ''' </summary>
    Private Sub mnuNewRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click
        On Error GoTo ERROR_HANDLER

        ' Perform function in private subroutine overriding the inherited method for new record
        PrepareNewRecord()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Save Record Menu item clicked"
    ' This one overrides because of special case of new record
    ' Click on menu to save
    Private Sub mnuSaveRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveRecord.Click
        ' Same new-versus-update choice as the toolbar and cmdSave; this menu item is switched on
        ' and off by the HasBeenChanged setter.
        On Error GoTo ERROR_HANDLER

        If FormMode = SBS_FORM_MODE_NEW Then
            ' Save the record
            SaveProductData(True)
        Else
            ' Update the record
            SaveProductData(False)
        End If

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Delete Record Menu item clicked"
    ''' <summary>
    ''' Calls the same DeleteRecord as the toolbar's delete button, so deleting behaves alike from
    ''' both.
    ''' </summary>
    Private Sub mnuDeleteRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteRecord.Click
        On Error GoTo ERROR_HANDLER

        ' Perform function in private subroutine to delete record
        Call DeleteRecord()

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("frmProduct.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region

End Class
