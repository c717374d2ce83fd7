Imports MySql
Imports MySql.Data.MySqlClient

Public Class dlgReportManager
    Inherits System.Windows.Forms.Form
    'Holds reference to the database connection conn passed from calling form
    Private cnDBConnection As MySqlConnection

    'Holds the last sql command that was processed passed from calling form
    Private strLastSQLCommand As String

    'Holds the last sql query that was used
    Private strLastSQLQuery As String

    'Holds reference to the user ID passed from calling form
    Private strCurrentUserID As String

    Private strCallerModuleID As String

    'Whether this data has been changed
    Private blnHasBeenChanged As Boolean

    'Holds reference to the current dataset being used
    Private dsCurrentDataSet As DataSet

    'Holds whether the data is in insert mode
    Private blnInsertMode As Boolean


    ''' <summary>
    ''' Must be set before the form is shown, because Load fills the list from this connection.
    ''' </summary>
    Property DatabaseConnection() As MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Property CallerModuleID() As String
        Get
            CallerModuleID = strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            ' Save is disabled in the designer and is enabled only here, so every edit path must
            ' go through HasBeenChanged.
            If blnHasBeenChanged Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False
            End If

        End Set
    End Property

    Property InsertMode() As Boolean
        Get
            InsertMode = blnInsertMode
        End Get
        Set(ByVal Value As Boolean)
            blnInsertMode = Value
            ' New records get an editable ID. A loaded record's ID stays fixed.
            If blnInsertMode Then
                txtReportID.ReadOnly = False
                Me.Text = "Report Manager" & " - [NEW RECORD]"
            Else
                txtReportID.ReadOnly = True
                Me.Text = "Report Manager"
            End If
        End Set
    End Property

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Form events "

    Private Sub dlgReportManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Purpose    : Initialise some variables
        'Inputs     : None
        'Outputs    : None
        On Error GoTo UI_ErrorHandler

        InitialiseForm()
        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "dlgSearchForm_Load", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        'Purpose    : Call open file dialog to look for the path needed
        'Inputs     : None
        On Error GoTo UI_ErrorHandler

        ' Only .RPT files can be picked, and the file must exist. The path box is read-only, so
        ' this dialog is the only way for the user to set a path.
        dlgOpenReport.Filter = "Crystal Report Files (*.RPT)|*.RPT"
        dlgOpenReport.CheckFileExists = True
        dlgOpenReport.CheckPathExists = True
        dlgOpenReport.Multiselect = False
        dlgOpenReport.Title = "Please choose the path for the report template "

        If dlgOpenReport.ShowDialog() = DialogResult.OK Then
            'Once form closes assign to text box
            txtReportPath.Text = dlgOpenReport.FileName
        End If

        Exit Sub
UI_ErrorHandler:
        GenericErrorHandler("dlgSearchForm.vb", "cmdBrowse_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdAddReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddReport.Click
        'Purpose    : The PrepareNewRecord function will set it ready to insert a new record
        'Inputs     : none
        'Outputs    : none
        On Error GoTo UI_ErrorHandler

        PrepareNewRecord()

        Exit Sub
UI_ErrorHandler:
        GenericErrorHandler("dlgSearchForm.vb", "cmdAddReport_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Edits count only while a record is loaded or a new one is being entered. Typing with nothing
    ''' selected leaves Save disabled.
    ''' </summary>
    Private Sub txtReportDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportDesc.TextChanged
        'Purpose    : Enable the save button if the record is in insert mode or an existing record was selected
        'Inputs     : None
        'Outputs    : None
        If InsertMode Or lstReportIDs.SelectedIndex >= 0 Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtReportID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportID.TextChanged
        'Purpose    : Enable the save button if the record is in insert mode or record was modified
        'Inputs     : None
        'Outputs    : None
        If lstReportIDs.SelectedIndex >= 0 Or InsertMode Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtReportPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReportPath.TextChanged
        'Purpose    : Enable the save button if the record is in insert mode or record was modified
        'Inputs     : None
        'Outputs    : None
        If lstReportIDs.SelectedIndex >= 0 Or InsertMode Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Purpose    : Processes the record modification and inserts the proper settings
        'Inputs     : None
        'Outputs    : None

        On Error GoTo UI_ErrorHandler

        If InsertMode Then
            'Save this record as new
            SaveReportData(True)
        Else
            'Save changes
            SaveReportData(False)
        End If
        Exit Sub
UI_ErrorHandler:
        GenericErrorHandler("dlgSearchForm.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstReportIDs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstReportIDs.SelectedIndexChanged
        'Purpose    : This is to respond to a item selection from the listbox
        'Inputs     : None
        'Outputs    : None

        Dim blnSuccess As Boolean
        Dim strReportID As String

        On Error GoTo UI_ErrorHandler

        ' Clearing the list in LoadReportIntoListbox raises this event with index -1. Returning
        ' here keeps a reload from fetching a record.
        If lstReportIDs.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' Pending edits are offered for saving first. A save reloads the list, so the chosen ID is
        ' read before.
        strReportID = lstReportIDs.Items(lstReportIDs.SelectedIndex)
        If Not CheckForChanges() Then Exit Sub

        ' Leaving insert mode first makes the ID box read-only before the record's values are
        ' loaded into it.
        InsertMode = False
        blnSuccess = RetrieveReportDetails(strReportID)

        Exit Sub
UI_ErrorHandler:
        GenericErrorHandler("dlgSearchForm.vb", "lstReportIDs_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        'Purpose    : Close the form when cancel is pressed.
        'Inputs     : None
        'Outputs    : None

        On Error GoTo UI_ErrorHandler

        Me.Close()

        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdRemoveReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveReport.Click
        'Purpose    : Delete existing report from database
        'Inputs     : None
        'Outputs    : None
        On Error GoTo UI_ErrorHandler

        ' After a delete, the list is reloaded whether or not it succeeded. This clears the
        ' selection but leaves the deleted record's values in the fields.
        If lstReportIDs.SelectedIndex < 0 Then
            MsgBox("Please select the report you wish to delete", MsgBoxStyle.Information, "Please choose a report")
            Exit Sub
        End If

        If MsgBox("Are you sure that you wish to delete " & lstReportIDs.Items(lstReportIDs.SelectedIndex) & "?", MsgBoxStyle.YesNo, "Confirm deletion") = MsgBoxResult.No Then
            Exit Sub
        End If

        'Proceed with deletion
        If DeleteReportData(lstReportIDs.Items(lstReportIDs.SelectedIndex), DatabaseConnection) Then
            MsgBox("Report successfully deleted from DB", MsgBoxStyle.Information, "Report deleted successfully")
        Else
            MsgBox("There were some problems while deleting the report.", MsgBoxStyle.Information, "The report may not be deleted properly")
        End If

        'Refresh lst value
        LoadReportIntoListbox()

        Exit Sub
UI_ErrorHandler:
        GenericErrorHandler("dlgUserTable.vb", "cmdRemoveReport_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

#Region " User defined functions "

    Private Sub InitialiseForm()
        'Purpose    : Sets up the form before displaying to the user
        'Inputs     : None
        'Outputs    : None
        On Error GoTo UI_ErrorHandler

        'Set to latest scheme colors
        ApplyColorCustomisation(Me)

        ' This limits only what the user types. IDs loaded from the database are not cut to 35
        ' characters.
        txtReportID.MaxLength = 35

        LoadReportIntoListbox()

        'Populate cbo
        cboModule.Items.Add(SBS_MODULE_INVOICE)
        ' The combo is Sorted, so the items show alphabetically rather than in the order added.
        cboModule.Items.Add(SBS_MODULE_QUOTE)

        'Set insert mode to false
        InsertMode = False

        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PrepareNewRecord()
        'Purpose    : Sets up form before adding new item
        'Inputs     : None
        'Outputs    : None

        On Error GoTo UI_ErrorHandler

        'Check for changes
        If Not CheckForChanges() Then Exit Sub

        'Set text boxes to blank
        txtReportID.Text = ""
        ' Clearing these while a list item is still selected fires TextChanged and sets
        ' HasBeenChanged, so Save can be enabled on a blank new record. Setting Text from code
        ' works even while the ID box is still read-only.
        txtReportDesc.Text = ""
        cboModule.Text = ""
        ' Setting SelectedIndex to -1 ensures no module stays selected.
        cboModule.SelectedIndex = -1
        txtReportPath.Text = ""

        'Change insert mode to true
        InsertMode = True

        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Function CheckNewReportAgainstList(ByVal strReportID As String) As Boolean
        'Purpose    : Checks to see if new report was already existing
        'Inputs     : ReportID
        'Outputs    : True = Report exist, False = No such report exist

        Dim i As Integer

        On Error GoTo UI_ErrorHandler


        For i = 0 To lstReportIDs.Items.Count - 1
            ' The comparison ignores case, so "Inv1" counts as a duplicate of "INV1". Only IDs
            ' already in the list box are checked, so the list must be current.
            If UCase(lstReportIDs.Items(i)) = UCase(strReportID) Then
                Return True
            End If
        Next

        Return False

UI_ErrorHandler:
        GenericErrorHandler("dlgSearchForm.vb", "CheckNewReportAgainstList", Err.Number, Err.Description, "", "", "")
    End Function

    Private Function CheckForChanges() As Boolean
        'Purpose    : Checks to see if the current form had been modified and if required, it will save the changes
        'Inputs     : None
        'Outputs    : False when the user cancels

        On Error GoTo UI_ErrorHandler
        ' Cancel returns False, so that the caller stops and the edits stay.
        CheckForChanges = True
        Dim intAnswer As MsgBoxResult

        If HasBeenChanged Then
            ' No lets the caller continue without saving, so unsaved edits are dropped. A save
            ' rejected for a blank or duplicate ID also lets the caller continue.
            intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", MsgBoxStyle.YesNoCancel, "Content has been changed")
            If intAnswer = MsgBoxResult.Cancel Then Return False
            If intAnswer = MsgBoxResult.Yes Then
                If InsertMode Then
                    SaveReportData(True)
                Else
                    SaveReportData(False)
                End If
            End If
        End If

        Exit Function
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Private Sub SaveReportData(ByVal blnInsert As Boolean)
        'Purpose    : Saves the report to database depending on insert mode or updating record
        'Inputs     : blnInsert - true if saving as new record; false if updating existing
        'Outputs    : None

        On Error GoTo UI_ErrorHandler

        ' A blank or all-space ID returns before the list reload and flag reset, so the user keeps
        ' their edits and insert mode.
        If Trim(txtReportID.Text) = "" Then
            MsgBox("Cannot save with blank report ID, please enter a unique report ID", MsgBoxStyle.Information, "Blank report ID")
            Exit Sub
        End If

        ' Only inserts are checked for duplicates. In update mode the ID box is read-only, so the
        ' user cannot change the ID.
        If blnInsert Then
            'Perform checks to see if the new report already exist
            If CheckNewReportAgainstList(txtReportID.Text) Then
                MsgBox("Cannot insert duplicate report", MsgBoxStyle.Exclamation, "Report already exist")
                Exit Sub
            End If
            'Insert
            If InsertReportData(Me) Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion")
            Else
                Exit Sub
            End If

        Else
            'Update
            If UpdateReportData(Me) Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update")
            Else
                Exit Sub
            End If
        End If

        'Reload into lst
        LoadReportIntoListbox()

        'Set modified and insert mode to false
        HasBeenChanged = False
        ' The list is reloaded and both flags are cleared once the insert or update succeeded.
        InsertMode = False

        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "SaveReportData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        'Purpose    : Populates the data fields on the screen
        'Inputs     : drData = datarow with fields to populate with
        'Outputs    : Returns false if errors encountered

        On Error GoTo UI_ErrorHandler
        'Code starts here

        'Assign values
        txtReportID.Text = DBNullToString(drData.Item("REPORT_ID"), False)
        txtReportDesc.Text = DBNullToString(drData.Item("REPORT_DESC"), False)
        If Trim(DBNullToString(drData.Item("LINK_MODULE_NAME"), False)) <> "" Then
            ' The combo is a DropDownList holding only the invoice and quote modules, so a stored
            ' name shows only if it matches one of those items.
            cboModule.Text = DBNullToString(drData.Item("LINK_MODULE_NAME"), False)
        Else
            cboModule.SelectedIndex = -1
        End If
        txtReportPath.Text = DBNullToString(drData.Item("REPORT_PATH"), False)

        Exit Function
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Public Function RetrieveReportDetails(ByVal strReportID As String) As Boolean
        'Purpose    : This will retrieve the report details (that match the report ID) and populate the fields
        'Inputs     : strReportID - reportID
        'Outputs    : Returns true if no record was found

        Dim blnErrors As Boolean, dsRecordSet As DataSet, drData As DataRow
        Dim lngRecordCount As Integer, strSQL As String

        On Error GoTo UI_ErrorHandler

        strSQL = "SELECT * FROM REPORT WHERE REPORT_ID = '" & CleanUpSQLForMySQL(strReportID, False) & "' "

        'retrieve recordset
        blnErrors = RetrieveMySQLData(strSQL, DatabaseConnection, dsRecordSet, lngRecordCount, 0, "")
        ' PopulateScreen sets the text boxes, which fires their TextChanged handlers and sets
        ' HasBeenChanged because an item is selected. The reset below must stay after this call,
        ' or every freshly loaded record would look edited.
        If lngRecordCount > 0 Then
            drData = dsRecordSet.Tables(0).Rows(0)
            blnErrors = PopulateScreen(drData)
        Else
            'No record found - do not proceed further
            Return True
        End If

        'Set changed to false and disable save button
        HasBeenChanged = False
        cmdSave.Enabled = False

        Exit Function
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "RetrieveReportDetails", Err.Number, Err.Source, Err.Description, "", "")
    End Function

    Private Sub LoadReportIntoListbox()
        'Purpose    : This will load the report ID into the listbox
        'Inputs     : None
        'Outputs    : None

        Dim i As Integer, drData As DataRow, dsRecordSet As DataSet, lngRecordCount As Integer
        Dim blnErrors As Boolean

        On Error GoTo UI_ErrorHandler

        'retrieve recordset
        blnErrors = RetrieveMySQLData("SELECT * FROM REPORT ", DatabaseConnection, dsRecordSet, lngRecordCount, 0, "")
        ' The list query is kept in both properties, which callers can read.
        LastSQLCommand = "SELECT * FROM REPORT "
        LastSQLQuery = "SELECT * FROM REPORT "

        'Clear list
        lstReportIDs.Items.Clear()

        If lngRecordCount > 0 Then
            ' Rows are added in query order, but the list box is Sorted, so it shows them
            ' alphabetically.
            For i = 0 To dsRecordSet.Tables(0).Rows.Count - 1
                drData = dsRecordSet.Tables(0).Rows(i)
                lstReportIDs.Items.Add(DBNullToString(drData.Item("REPORT_ID"), False))
            Next i
        End If

        Exit Sub
UI_ErrorHandler:
        SBSErrorHandling("dlgSearchForm.vb", "LoadReportIntoListbox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region


    
End Class
