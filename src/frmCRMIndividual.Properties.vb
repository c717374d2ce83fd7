' Code-behind for the customer form for individuals. It exposes the form's shared state as
' properties: connection, current data set, row and pointer, last SQL, user ID and mode. It also
' routes menu, toolbar, list, tab and combo box events to the record routines. Records arrive in
' CurrentDataSet, NavigateToRecordNumber picks CurrentDataRow and CurrentRowPointer from it, and
' PopulateScreen shows that row. Setting FormMode always calls ChangeFormMode, so every mode
' switch here also reconfigures the screen. Most handlers send failures through On Error to
' SBSErrorHandling with a handler name. Printing and preview capture the form as a bitmap first,
' so the PrintPage handler has an image to draw.
Imports MySql.Data.MySqlClient

Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so pdFrmIndividual_PrintPage can handle its PrintPage event; both the
    ''' print dialog and the preview dialog are pointed at this same document.
    ''' </summary>
    Dim WithEvents pdFrmIndividual As System.Drawing.Printing.PrintDocument

    ' These values are common to all the main forms in the system.

    Public Property DatabaseConnection() As MySqlConnection
        Get
            ' The same connection object is handed to the query helpers and to the document and
            ' extra-info dialogs, so they all share one connection.
            Return cnDBConnection
        End Get
        Set(ByVal value As MySqlConnection)
            cnDBConnection = value
        End Set
    End Property
    Public Property CurrentDataSet() As DataSet
        Get
            ' Replaced wholesale by the table-view handler, so navigation afterwards runs over
            ' whatever rows that load returned.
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
    Public Property CurrentRowPointer() As Integer
        Get
            ' Kept in step with CurrentDataRow; both are passed to NavigateToRecordNumber
            ' together.
            Return intRowPointer
        End Get
        Set(ByVal value As Integer)
            intRowPointer = value
        End Set
    End Property
    Public Property LastSQLQuery() As String
        Get
            ' Passed as the last argument to LoadMySQLTableIntoDataSet when the table view reloads
            ' a record.
            Return strLastSQLQuery
        End Get
        Set(ByVal value As String)
            strLastSQLQuery = value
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
    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal value As String)
            strCurrentUserID = value
        End Set
    End Property
    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal value As String)
            ' The field is assigned before ChangeFormMode runs, so code reading FormMode during
            ' the mode change already sees the new value; assigning the same mode again still
            ' re-runs ChangeFormMode.
            strFormMode = value
            ChangeFormMode(strFormMode)
        End Set
    End Property

    Private Sub cmdRemoveDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveDetails.Click

        On Error GoTo ErrorHandler

        Dim CurrentTabName As String

        ' An empty ID box or the SBS_AUTO_ASSIGNED placeholder means the customer has not been
        ' saved, so there is nothing to attach or remove details from.
        If txtCustomerID.Text = "" Or txtCustomerID.Text = SBS_AUTO_ASSIGNED Then
            ' Cannot do any updates/edits because there is no record in the screen.
            MsgBox("Cannot create contacts when company record is empty or unsaved", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' If no tab is selected, SelectedTab is Nothing, so reading Name raises an error and
        ' control jumps to ErrorHandler.
        CurrentTabName = tabCustDetails.SelectedTab.Name

        ' The selected tab decides which child list is deleted from: history, documents or extra
        ' information.
        Select Case CurrentTabName

            Case SBS_TAB_NAME_CUST_HISTORY
                DeleteHistory()

            Case SBS_TAB_NAME_CUST_DOCUMENTS
                DeleteDocuments()

            Case SBS_TAB_NAME_CUST_EXTRA_INFO
                DeleteXtraInfo()

            Case Else
                ' Any other tab only reports to the status panel; nothing is deleted.
                pnlInformation.Text = "Unrecognised tab is in focus"

        End Select

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cmdRemoveDetails_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstDocuments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDocuments.DoubleClick

        On Error GoTo ErrorHandler

        Dim UserSelection As ListViewItem

        ' Uses the command line to execute the file (Hopefully this will launch the correct application).

        If lstDocuments.SelectedItems.Count > 0 Then

            ' Only the first selected item is used, even when several are selected.
            UserSelection = lstDocuments.SelectedItems(0)

            ' Check if the file actually exists in the storage device.
            If System.IO.File.Exists(UserSelection.SubItems(2).Text) = True Then

                ' The third column of the list holds the full file path; Process.Start on a path
                ' opens it with the application the shell associates with its file type.
                System.Diagnostics.Process.Start(UserSelection.SubItems(2).Text)

            Else

                MsgBox("File doesn't exist on the storage", MsgBoxStyle.Exclamation, "File doesn't exist")

            End If

        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "lstContactDocument_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub tabCustDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCustDetails.Click

        On Error GoTo ErrorHandler

        ' The modify button applies only to documents, so it is shown only while that tab is
        ' selected.
        If tabCustDetails.SelectedTab.Name = SBS_TAB_NAME_CUST_DOCUMENTS Then
            cmdModifyDocument.Visible = True
        Else
            cmdModifyDocument.Visible = False
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "tabCustDetails_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdModifyDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModifyDocument.Click

        On Error GoTo ErrorHandler

        If lstDocuments.SelectedItems.Count < 1 Then
            ' The dialog needs a document ID taken from a selected item, so nothing opens without
            ' a selection.
            MsgBox("Please select the document to be viewed/edited from the list.", MsgBoxStyle.Information, "Please select a file")
            Exit Sub
        End If

        Dim DocumentDialog As New dlgDocuments

        With DocumentDialog
            .DatabaseConnection = DatabaseConnection
            .CurrentUserID = CurrentUserID
            .OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
            .KeyFieldName1 = "CUSTOMER_ID"
            .KeyFieldValue1 = txtCustomerID.Text
            ' Each list item's Tag holds the document's ID, which tells the dialog which stored
            ' document to load.
            .ContactDocID = lstDocuments.SelectedItems(0).Tag
            .FormMode = FormMode
            .ShowDialog()
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the user is done.
        DocumentDialog.Dispose()

        ' The list is rebuilt from the database so edits made in the dialog appear at once.
        PopulateDocumentListBox(txtCustomerID.Text)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cmdModifyDocument_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub tabCustDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tabCustDetails.KeyUp

        On Error GoTo ErrorHandler

        ' Same rule as the Click handler, so switching tabs by keyboard also updates the button;
        ' both handlers must be changed together.
        If tabCustDetails.SelectedTab.Name = SBS_TAB_NAME_CUST_DOCUMENTS Then
            cmdModifyDocument.Visible = True
        Else
            cmdModifyDocument.Visible = False
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "tabCustDetails_KeyUp", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click

        On Error GoTo ErrorHandler

        Dim EMailContact As String

        ' Launches the user's default e-mail program with the given address.

        If Trim(txtEMail.Text) = "" Then
            MsgBox("Cannot send e-mail with blank address", MsgBoxStyle.Information, "Blank e-mail address")
            Exit Sub
        End If

        ' The mailto: scheme makes Process.Start hand the address to the shell's default mail
        ' handler instead of treating it as a file.
        EMailContact = "mailto:" & Trim(txtEMail.Text)


        System.Diagnostics.Process.Start(EMailContact)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cmdSend_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstExtraInfo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstExtraInfo.DoubleClick

        On Error GoTo ErrorHandler

        Dim UserSelection As ListViewItem

        ' Double-clicking empty space leaves nothing selected, and nothing happens.
        If lstExtraInfo.SelectedItems.Count > 0 Then

            UserSelection = lstExtraInfo.SelectedItems(0)

            ' Create and initialise the dialog box with the ID that was selected.
            Dim XtraInfoDialog As New dlgExtraInfo

            With XtraInfoDialog
                .DatabaseConnection = DatabaseConnection
                .CurrentUserID = CurrentUserID
                .OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
                .KeyFieldName1 = "CUSTOMER_ID"
                .KeyFieldValue1 = txtCustomerID.Text
                ' The item's Tag carries the ID of the extra-information entry the dialog loads.
                .XtraInfoID = lstExtraInfo.SelectedItems(0).Tag
                .FormMode = FormMode
                .ShowDialog()
            End With

            ' Rebuilt after the dialog closes so changes show in the list.
            PopulateXtraListBox(txtCustomerID.Text)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "lstExtraInfo_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click

        On Error GoTo ErrorHandler

        ' The four navigation handlers differ only in the direction constant passed to
        ' BrowsingRecords.
        BrowsingRecords(SBS_RECORD_NAV_FIRST)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_NEXT)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuNavNext_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNavLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click

        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_LAST)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim SQLQuery As String
        Dim SelectDataSet As DataSet
        Dim Ctr As Integer
        Dim RowCount As Integer
        Dim CurrentRow As DataRow
        Dim rstResults As Boolean

        ' The trimmed country name goes through CleanUpSQLForMySQL before it is placed inside the
        ' quoted literal.
        SQLQuery = "SELECT DISTINCT STATE_NAME FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
        rstResults = RetrieveMySQLData(SQLQuery, DatabaseConnection, SelectDataSet, RowCount, 0, "")
        ' When the query returns no rows, the state list is not cleared and keeps its previous
        ' entries.
        If RowCount > 0 Then
            cboState.Items.Clear()
            For Ctr = 0 To SelectDataSet.Tables(0).Rows.Count - 1
                CurrentRow = SelectDataSet.Tables(0).Rows(Ctr)

                ' Blank state names are skipped, so empty rows in COUNTRIES add no empty choices.
                If Trim(CurrentRow.Item("STATE_NAME")) <> "" Then
                    cboState.Items.Add(CurrentRow.Item("STATE_NAME"))
                End If
            Next Ctr
        End If

        ' Cities are looked up by country rather than by state, so choosing a country lists every
        ' city in it until a state narrows the list.
        SQLQuery = "SELECT DISTINCT CITY_NAME FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
        rstResults = RetrieveMySQLData(SQLQuery, DatabaseConnection, SelectDataSet, RowCount, 0, "")
        If RowCount > 0 Then
            cboCity.Items.Clear()
            For Ctr = 0 To SelectDataSet.Tables(0).Rows.Count - 1
                CurrentRow = SelectDataSet.Tables(0).Rows(Ctr)

                If Trim(CurrentRow.Item("CITY_NAME")) <> "" Then
                    ' Cities are added as trimmed strings through DBNullToString, while states are
                    ' added as raw field values.
                    cboCity.Items.Add(Trim(DBNullToString(CurrentRow.Item("CITY_NAME"), False)))
                End If
            Next Ctr
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cboCountry_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim SQLQuery As String
        Dim SelectDataSet As DataSet
        Dim CurrentRow As DataRow
        Dim RowCount As Integer
        Dim Ctr As Integer
        Dim rstResults As Boolean

        ' Choosing a state narrows the city list and, through the next query, the suburb list,
        ' completing the cascade country, then state, then city, then suburb.
        SQLQuery = "SELECT DISTINCT CITY_NAME FROM COUNTRIES WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        rstResults = RetrieveMySQLData(SQLQuery, DatabaseConnection, SelectDataSet, RowCount, 0, "")

        ' As with countries, an empty result leaves the city list as it was.
        If RowCount > 0 Then
            cboCity.Items.Clear()
            For Ctr = 0 To SelectDataSet.Tables(0).Rows.Count - 1
                CurrentRow = SelectDataSet.Tables(0).Rows(Ctr)

                If Trim(CurrentRow.Item("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(CurrentRow.Item("CITY_NAME"))
                End If
            Next Ctr
        End If

        ' Suburbs are looked up by state directly, so every suburb in the state is listed before a
        ' city is chosen.
        SQLQuery = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        rstResults = RetrieveMySQLData(SQLQuery, DatabaseConnection, SelectDataSet, RowCount, 0, "")

        If RowCount > 0 Then
            cboSuburb.Items.Clear()
            For Ctr = 0 To SelectDataSet.Tables(0).Rows.Count - 1
                CurrentRow = SelectDataSet.Tables(0).Rows(Ctr)

                If Trim(CurrentRow.Item("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(CurrentRow.Item("SUBURB_NAME"))
                End If
            Next Ctr
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim SQLQuery As String
        Dim SelectDataSet As DataSet
        Dim rstResults As Boolean
        Dim CurrentRow As DataRow
        Dim RowCount As Integer
        Dim Ctr As Integer

        ' Choosing a city replaces the suburb list with that city's suburbs, unless the query
        ' finds none.
        SQLQuery = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES WHERE CITY_NAME = '" & CleanUpSQLForMySQL(Trim(cboCity.Text), False) & "'"
        rstResults = RetrieveMySQLData(SQLQuery, DatabaseConnection, SelectDataSet, RowCount, 0, "")

        If RowCount > 0 Then
            cboSuburb.Items.Clear()
            For Ctr = 0 To SelectDataSet.Tables(0).Rows.Count - 1
                CurrentRow = SelectDataSet.Tables(0).Rows(Ctr)

                If Trim(CurrentRow.Item("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(CurrentRow.Item("SUBURB_NAME"))
                End If
            Next Ctr
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "cboCity_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuNewRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click

        On Error GoTo ErrorHandler

        PrepareNewRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuSaveRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveRecord.Click

        On Error GoTo ErrorHandler

        ' The flag tells SaveCustomerData whether the form is in new-record mode or is saving an
        ' existing record.
        If FormMode = SBS_FORM_MODE_NEW Then
            SaveCustomerData(True)
        Else
            SaveCustomerData(False)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuSaveRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuDeleteRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDeleteRecord.Click

        On Error GoTo ErrorHandler

        DeleteRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuDeleteRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuUnlockRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click

        On Error GoTo ErrorHandler

        ' Enter editing mode. Nothing gets updated in the database until the data is saved.

        If mnuUnlockRecord.Checked = False Then
            FormMode = SBS_FORM_MODE_UPDATE
        Else
            mnuUnlockRecord.Checked = False
            tbbUnlockRecord.Pushed = False
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            FormMode = SBS_FORM_MODE_BROWSE
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuUnlockRecord_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuRefreshRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click

        On Error GoTo ErrorHandler

        RefreshSpecificRecord()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuRefreshRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuTableView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTableView.Click

        On Error GoTo ErrorHandler

        Dim NewDialogBox As dlgTableView
        Dim RowCount As Integer
        Dim SelectDataSet As DataSet
        Dim rstResults As Boolean

        ' The dialog gets the whole current data set and the key column, and reports the chosen
        ' row through SelectedRecordID.
        NewDialogBox = New dlgTableView

        NewDialogBox.CurrentDataSet = CurrentDataSet
        NewDialogBox.Text = "Table view of CRM Module - Individuals"
        NewDialogBox.KeyColumnID = "CUSTOMER_ID"

        NewDialogBox.ShowDialog(Me)

        If NewDialogBox.SelectedRecordID <> "" Then
            ' With KeyColumnID CUSTOMER_ID and a selected ID of 42, the filter becomes CUSTOMER_ID
            ' = '42', so only rows matching that key are reloaded.
            SelectDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_INDIVIDUAL_TABLE_NAME, DatabaseConnection, NewDialogBox.KeyColumnID & " = '" & CleanUpSQLForMySQL(NewDialogBox.SelectedRecordID, False) & "' ", "", RowCount, LastSQLQuery)
            If RowCount > 0 Then
                ' The reloaded rows replace the whole current data set, so later navigation covers
                ' only them. If nothing matched, the previous data set stays.
                CurrentDataSet = SelectDataSet
                ' The first row of the new set is made current and then displayed.
                rstResults = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
                rstResults = PopulateScreen(CurrentDataRow)
            End If
        End If

        NewDialogBox.Dispose()
        NewDialogBox = Nothing

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuTableView_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuFindRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFindRecord.Click

        On Error GoTo ErrorHandler

        ' In search mode, or when advanced search is checked, the search runs at once; otherwise
        ' PrepareSearchScreen is called first.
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
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuFindRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuAdvancedSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAdvancedSearch.Click

        On Error GoTo ErrorHandler

        ' The advanced and easy search items act as a pair, and each click leaves exactly one of
        ' them checked.
        mnuAdvancedSearch.Checked = True
        mnuEasySearch.Checked = False

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuAdvancedSearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuEasySearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEasySearch.Click

        On Error GoTo ErrorHandler

        mnuAdvancedSearch.Checked = False
        mnuEasySearch.Checked = True

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuEasySearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        ' The edit commands send the usual keyboard shortcuts to whichever control has focus.
        ' Unlike the other handlers, these have no error handler.
        System.Windows.Forms.SendKeys.Send("^Z") ' CTRL + Z
    End Sub

    Private Sub mnuRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRedo.Click
        System.Windows.Forms.SendKeys.Send("^Y") 'CTRL + Y
    End Sub

    Private Sub mnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        System.Windows.Forms.SendKeys.Send("^X") 'CTRL + X
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        System.Windows.Forms.SendKeys.Send("^C") ' CTRL + C
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        System.Windows.Forms.SendKeys.Send("^V") ' CTRL + V
    End Sub

    Private Sub mnuGoTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGoTo.Click

        ' Goes to a specific record number as indicated by the user through an input box.

        On Error GoTo ErrorHandler

        Dim UserResponse As String
        Dim rstResults As Boolean

        ' InputBox returns an empty string on Cancel, which the next check treats as a silent
        ' exit.
        UserResponse = InputBox("Please enter the record number you wish to go to..", "Go to record number")
        If Trim(UserResponse) = "" Then
            Exit Sub
        End If

        ' IsNumeric also accepts decimals, so an entry such as 2.5 passes.
        If Not IsNumeric(UserResponse) Then
            MsgBox("Invalid page number", MsgBoxStyle.Information, "Invalid number")
            Exit Sub
        End If

        ' Record numbers are 1-based, from 1 to the number of rows in the current data set.
        If Val(UserResponse) < 1 Or Val(UserResponse) > CurrentDataSet.Tables(0).Rows.Count Then
            MsgBox("Out of record boundaries", MsgBoxStyle.Information, "Out of bound")
            Exit Sub
        End If

        ' If CheckForChanges returns False, the move stops before the mode changes.
        If Not CheckForChanges() Then Exit Sub
        FormMode = SBS_FORM_MODE_BROWSE

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            ' The 1-based entry becomes a 0-based index: 3 gives index 2. For 2.5, Val gives 2.5,
            ' minus 1 is 1.5, and CInt rounds half to even, giving 2, which is the third record.
            rstResults = NavigateToRecordNumber(CInt(Val(UserResponse) - 1), CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            rstResults = PopulateScreen(CurrentDataRow)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuGoTo_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click

        On Error GoTo ErrorHandler

        Dim TextBoxSelected As TextBox
        Dim ComboBoxSelected As ComboBox

        ' TextBox and ComboBox each have their own SelectAll, so they are checked separately;
        ' other control types are ignored.
        If TypeOf Me.ActiveControl Is TextBox Then
            TextBoxSelected = Me.ActiveControl
            With TextBoxSelected
                .SelectAll()
                ' Reassigning ActiveControl keeps focus on the control whose text was just
                ' selected.
                Me.ActiveControl = TextBoxSelected
            End With
        End If

        If TypeOf Me.ActiveControl Is ComboBox Then
            ComboBoxSelected = Me.ActiveControl
            With ComboBoxSelected
                .SelectAll()
                Me.ActiveControl = ComboBoxSelected
            End With
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuSelectAll_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click

        On Error GoTo ErrorHandler

        ' Repainting first makes the captured bitmap show the form's current contents.
        Me.Refresh()

        ' Call the function GetFormBitmapImage to get an image of the form.
        bmFormIndividual = GetFormBitmapImage(Me)

        ' Instantiate the print dialog boxes.
        pdFrmIndividual.DocumentName = "CRM Company Printout - " & txtCustomerID.Text
        ' The print dialog must carry the document so the printer settings chosen there apply to
        ' it.
        prnCRMIndiv.Document = pdFrmIndividual
        ' Printing happens only when the user confirms the dialog; cancelling leaves the captured
        ' bitmap unused.
        If prnCRMIndiv.ShowDialog(Me) = DialogResult.OK Then
            ' Allows the program to perform the user's printing instruction.
            pdFrmIndividual.Print()
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuPrint_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub pdFrmIndividual_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdFrmIndividual.PrintPage

        On Error GoTo ErrorHandler

        Dim X As Integer
        Dim Y As Integer

        ' The bitmap is drawn only when the print-as-form option is checked. Otherwise
        ' HasMorePages keeps its default False, and a single page is produced with nothing drawn.
        If mnuPrintAsForm.Checked = True Then

            ' Print the control on the form.

            ' Get the origin of the control.
            X = e.MarginBounds.X
            ' Drawing starts at the top-left corner of the page margins, and the image is drawn at
            ' its own size.
            Y = e.MarginBounds.Y

            ' Print the control to the document.
            e.Graphics.DrawImage(bmFormIndividual, X, Y)

            ' Indicate that there are no more pages to print.
            e.HasMorePages = False

        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "pdFrmIndividual_PrintPage", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click

        On Error GoTo ErrorHandler

        Me.Refresh()

        ' Call the function GetFormBitmapImage to get an image of the form.
        bmFormIndividual = GetFormBitmapImage(Me)

        ' Instantiate the print dialog boxes.
        pdFrmIndividual.DocumentName = "CRM Individual Printout - " & txtCustomerID.Text
        ppdCRMIndiv.ShowInTaskbar = False
        ppdCRMIndiv.Text = "Print preview - CRM Individual Printout - " & txtCustomerID.Text
        ' Making the preview window the same size as the form gives the captured image about the
        ' same room it has on screen.
        ppdCRMIndiv.Size = Me.Size
        ppdCRMIndiv.Document = pdFrmIndividual
        ' The preview dialog renders through the same PrintPage handler, so the print-as-form
        ' option applies to the preview too.
        ppdCRMIndiv.ShowDialog(Me) ' Print out

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("frmCRMIndividual.vb", "mnuPrintPreview_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
