' Shows, edits and saves one contact-history remark in a modal-style dialog backed by MySQL. The
' caller sets DatabaseConnection, FormMode, ContactHistoryID and the other properties before the
' form loads, because Load runs InitialiseForm straight away. In browse or update mode,
' InitialiseForm fetches the matching HISTORY_ID row and fills the text boxes through
' PopulateScreen. Editing the remarks in update or new mode sets HasBeenChanged, which enables
' cmdSave. Save hands the whole form to InsertHistory or UpdateHistory according to FormMode, and
' the dialog closes only when that call reports success.
Imports MySql.Data.MySqlClient

Public Class dlgHistory
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private cnDBConnection As MySqlConnection
    ''' <summary>
    ''' Written only through the HasBeenChanged property in this class, so cmdSave.Enabled always
    ''' follows its value.
    ''' </summary>
    Private blnHasBeenChanged As Boolean

    ' The current DataSet that sent to us to edit
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private intRowPointer As Integer

    ' Last SQL update command 
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strFormMode As String
    Private strCurrentContactID As String
    Private strOwnerTableName As String
    Private strKeyFieldName1, strKeyFieldValue1 As String
    Private strKeyFieldName2, strKeyFieldValue2 As String
    Private strContactHistoryID As String
    Private strCallerModuleID As String

    ''' <summary>
    ''' Runs when the form first loads, so every property that InitialiseForm reads must already be
    ''' set by the caller.
    ''' </summary>
    Private Sub dlgHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo dlgHistory_Load_Error

        Call InitialiseForm()

        Exit Sub

dlgHistory_Load_Error:

        ' Errors are reported through SBSErrorHandling and the form stays open with whatever state
        ' it reached.
        Call SBSErrorHandling("dlgHistory.vb", "dlgHistory_Load", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub

    End Sub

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

    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get

        Set(ByVal Value As Integer)
            intRowPointer = Value
        End Set
    End Property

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

    Public Property OwnerTableName() As String
        Get
            Return strOwnerTableName
        End Get
        Set(ByVal Value As String)
            strOwnerTableName = Value
        End Set
    End Property

    Public Property KeyFieldName1() As String
        Get
            Return strKeyFieldName1
        End Get
        Set(ByVal Value As String)
            strKeyFieldName1 = Value
        End Set
    End Property

    Public Property KeyFieldValue1() As String
        Get
            Return strKeyFieldValue1
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue1 = Value
        End Set
    End Property

    Public Property KeyFieldName2() As String
        Get
            Return strKeyFieldName2
        End Get
        Set(ByVal Value As String)
            strKeyFieldName2 = Value
        End Set
    End Property

    Public Property KeyFieldValue2() As String
        Get
            Return strKeyFieldValue2
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue2 = Value
        End Set
    End Property

    Public Property ContactHistoryID() As String
        Get
            Return strContactHistoryID
        End Get
        Set(ByVal Value As String)
            strContactHistoryID = Value
        End Set
    End Property

    Public Property CallerModuleID() As String
        Get
            Return strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter ties the dirty flag to the save button, so assigning False disables saving until
    ''' the next edit.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get

            Return blnHasBeenChanged
        End Get

        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value

            If blnHasBeenChanged Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False
            End If

        End Set
    End Property

    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get

        Set(ByVal Value As String)
            strFormMode = Value
        End Set
    End Property

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        ' Browse mode never marks the form dirty, so cmdSave stays disabled there. Loading a
        ' record in update mode also fires this event; InitialiseForm clears the flag afterwards.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        On Error GoTo dlgHistory_cmdSave_Click_Error

        ' Any mode other than new, including browse, takes the update path, although browse
        ' normally leaves cmdSave disabled.
        If strFormMode = SBS_FORM_MODE_NEW Then
            Call SaveContactHistData(True)
        Else
            Call SaveContactHistData(False)
        End If

        Exit Sub

dlgHistory_cmdSave_Click_Error:

        Call SBSErrorHandling("dlgHistory.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub

    End Sub

    ''' <summary>
    ''' Closes without saving, so any unsaved edits are dropped without a prompt.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo dlgHistory_cmdCancel_Click_Error

        Call Me.Close()

        Exit Sub

dlgHistory_cmdCancel_Click_Error:

        Call SBSErrorHandling("dlgHistory.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo InitialiseForm_Error

        Call ApplyColorCustomisation(Me)

        ' New mode skips the lookup and leaves the fields blank for entry.
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then
            Dim lngTotalRows As Integer
            Dim drData As DataRow
            Dim errDescr As String = ""
            Dim dsCheckData As DataSet

            ' Backslashes are doubled and single quotes doubled so the ID stays inside the quoted
            ' MySQL literal. For example, ab'c\ becomes ab''c\\ in the filter HISTORY_ID =
            ' 'ab''c\\'.
            dsCheckData = LoadMySQLTableIntoDataSet(SBS_CRM_HISTORY_TABLE_NAME, DatabaseConnection, "HISTORY_ID = '" & Replace(Replace(ContactHistoryID, "\", "\\"), "'", "''") & "'", "", lngTotalRows, errDescr)
            ' Only the first returned row is shown. A count of zero leaves the fields empty
            ' without any message.
            If lngTotalRows > 0 Then
                drData = dsCheckData.Tables(0).Rows(0)

                ' Populate the screen with the record
                Dim blnDummy As Boolean
                blnDummy = PopulateScreen(drData)
            End If
        End If
        ' Appends the current mode in brackets to the caption, so repeated calls would append it
        ' again.
        Me.Text = Me.Text & " - [" & FormMode & "] "

        ' Must come after PopulateScreen, because filling txtRemarks in update mode fires
        ' TextChanged and would otherwise leave the form marked as changed with cmdSave enabled.
        HasBeenChanged = False

        Exit Sub

InitialiseForm_Error:

        Call SBSErrorHandling("dlgHistory.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies the HISTORY_ID and HISTORY_TEXT columns into the text boxes, turning database nulls
    ''' into strings through DBNullToString. The Boolean result is never assigned here, and the
    ''' caller ignores it.
    ''' </summary>
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        On Error GoTo PopulateScreen_Error

        txtHistoryID.Text = DBNullToString(drData.Item("HISTORY_ID"), False)
        txtRemarks.Text = DBNullToString(drData.Item("HISTORY_TEXT"), False)

        Exit Function

PopulateScreen_Error:

        Call SBSErrorHandling("dlgHistory.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")

        Exit Function
    End Function

    ''' <summary>
    ''' The flag chooses between InsertHistory and UpdateHistory. Both receive the form itself and
    ''' report success as a Boolean.
    ''' </summary>
    Private Sub SaveContactHistData(ByVal blnInsert As Boolean)

        On Error GoTo dlgHistory_SaveContactHistData_Error

        If blnInsert Then   ' We are inserting a new record
            ' On failure the single-line Else exits before the close below, so no success message
            ' is shown.
            If InsertHistory(Me) Then MsgBox("The record was successfully inserted", MsgBoxStyle.Information, "Successful insertion") Else Exit Sub
        Else   ' We are updating a record
            If UpdateHistory(Me) Then MsgBox("The record was successfully updated", MsgBoxStyle.Information, "Successful update") Else Exit Sub
        End If

        ' The dialog closes once the insert or update reported success; after a failure it stays
        ' open with the user's text.
        Call Me.Close()

        Exit Sub

dlgHistory_SaveContactHistData_Error:

        ' A runtime error also skips the close, leaving the dialog open after the error is
        ' reported.
        Call SBSErrorHandling("dlgHistory.vb", "SaveContactHistData", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

End Class
