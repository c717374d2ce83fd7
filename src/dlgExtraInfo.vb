' A dialog that shows, creates or edits one extra-info entry, which is a field name plus free text
' tied to an owner table. The caller sets the public properties (connection, FormMode, XtraInfoID,
' OwnerTableName and the key fields) before the form loads. On load the form reads the existing
' row in browse or update mode, fills the field-name combo from the owner table's lookup values
' and clears the change flag. User edits set HasBeenChanged, which enables Save. Save checks
' lookup values and then inserts or updates through routines that read this form directly, closing
' the form on success.
Imports MySql.Data.MySqlClient

Public Class dlgExtraInfo

    ' This dialogue form allows the user to add, edit and view extra information for an owner table
    ' This information can be anything that is relevant (usually customer specific) to an individual module
    ' and which cannot easily be integrated as a unique field in the main table
    ' e.g. credit account number, partner's name and DOB, version of office software etc


    ' Declare variables to hold DB connection & tha like
    Dim cnDBConnection As mysqlconnection
    ''' <summary>
    ''' Only change this through the HasBeenChanged property, because its setter also keeps the Save
    ''' button's enabled state in step with it.
    ''' </summary>
    Dim blnHasBeenChanged As Boolean
    Dim dsCurrentDataSet As DataSet
    Dim dsCurrentDataRow As DataRow
    ''' <summary>
    ''' Holds the value of CurrentRowPointer for the caller; nothing in this form reads it.
    ''' </summary>
    Dim intRowPointer As Integer
    Dim strLastSQLCommand As String
    Dim strLastSQLQuery As String
    Dim strCurrentUserID As String
    ''' <summary>
    ''' Compared against the SBS_FORM_MODE_* constants to choose between loading a row, flagging
    ''' edits and inserting or updating.
    ''' </summary>
    Dim strFormMode As String
    Dim strCurrentContactID As String           ' also used for storing various owner table keys
    Dim strOwnerTableName As String             ' also used for storing dataset name
    Dim strKeyFieldName1 As String
    Dim strKeyFieldValue1 As String
    Dim strKeyFieldName2 As String
    Dim strKeyFieldValue2 As String
    ''' <summary>
    ''' Key of the extra-info row to load in browse or update mode; it is ignored in new mode.
    ''' </summary>
    Dim strXtraInfoID As String
    Dim strCallerModuleID As String

    ''' <summary>
    ''' Only builds the designer controls. The data-related properties stay unset until the caller
    ''' assigns them before showing the form.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs InitialiseForm, which reads FormMode, XtraInfoID, DatabaseConnection and
    ''' OwnerTableName, so these must be set before the form is shown.
    ''' </summary>
    Private Sub dlgContactXtraInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' VB initialises all variables to either zero, an empty string or nothing at startup
        ' so you don't need to do it manually.

        InitialiseForm()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("dlgContactXtraInfo.vb", "dlgContactXtraInfo_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Public Property DatabaseConnection() As mysqlconnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As mysqlconnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow
        Get
            CurrentDataRow = dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property

    Public Property CurrentRowPointer() As Integer
        Get
            CurrentRowPointer = intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property OwnerTableName() As String
        Get
            OwnerTableName = strOwnerTableName
        End Get
        Set(ByVal Value As String)
            strOwnerTableName = Value
        End Set
    End Property

    Public Property KeyFieldName1() As String
        Get
            KeyFieldName1 = strKeyFieldName1
        End Get
        Set(ByVal Value As String)
            strKeyFieldName1 = Value
        End Set
    End Property

    Public Property KeyFieldValue1() As String
        Get
            KeyFieldValue1 = strKeyFieldValue1
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue1 = Value
        End Set
    End Property
    Public Property KeyFieldName2() As String
        Get
            KeyFieldName2 = strKeyFieldName2
        End Get
        Set(ByVal Value As String)
            strKeyFieldName2 = Value
        End Set
    End Property

    Public Property KeyFieldValue2() As String
        Get
            KeyFieldValue2 = strKeyFieldValue2
        End Get
        Set(ByVal Value As String)
            strKeyFieldValue2 = Value
        End Set
    End Property

    Public Property XtraInfoID() As String
        Get
            XtraInfoID = strXtraInfoID
        End Get
        Set(ByVal Value As String)
            strXtraInfoID = Value
        End Set
    End Property

    Public Property CallerModuleID() As String
        Get
            CallerModuleID = strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter does more than store the flag: True enables cmdSave and False disables it, so
    ''' Save is available only after an edit.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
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
            FormMode = strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
        End Set
    End Property

    Private Sub cboFieldName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFieldName.TextChanged
        ' Edits count as changes only in update or new mode. In browse mode, typing never enables
        ' Save.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFieldValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFieldValue.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler

        ' Simply save the data
        If strFormMode = SBS_FORM_MODE_NEW Then
            ' Only new mode inserts; every other mode, browse included, goes down the update path.
            SaveXtraInfoData(True)
        Else
            SaveXtraInfoData(False)
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("dlgContactXtraInfo.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        ' Simply close the form
        Close()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("dlgContactXtraInfo.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        Dim blnXtraInfoExists As Boolean
        Dim drExtraInfo As DataRow
        Dim dsExtraInfo As DataSet
        Dim intRecordCount As Integer

        ' Colorise the form
        Call ApplyColorCustomisation(Me)

        ' Only browse and update modes fetch an existing row, so new mode starts with blank
        ' controls. Backslashes are doubled first and then single quotes, so the ID stays inside
        ' the quoted MySQL literal. For example, ab'c becomes ab''c in the filter.
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then
            dsExtraInfo = LoadMySQLTableIntoDataSet(SBS_CRM_XTRA_INFO_TABLE_NAME, DatabaseConnection, "EXTRA_INFO_ID = '" & Replace(Replace(XtraInfoID, "\", "\\"), "'", "''") & "'", "", intRecordCount, "")
            ' When no row matches the ID, the controls stay blank and no message is shown.
            If intRecordCount > 0 Then
                drExtraInfo = dsExtraInfo.Tables(0).Rows(0)
                blnXtraInfoExists = PopulateScreen(drExtraInfo)
            End If
        End If

        ' Populate combo field name box
        blnXtraInfoExists = PopulateComboBoxWithLookup(OwnerTableName, cboFieldName, cnDBConnection)

        ' Appends the mode to the existing caption, so a caption "X" in update mode becomes "X -
        ' [<update constant>] ".
        Text = Text & " - [" & FormMode & "] "
        ' Filling the controls in update mode raises TextChanged and sets the flag. Resetting it
        ' here stops Save from being enabled before the user actually edits anything.
        HasBeenChanged = False


        Exit Sub

ErrorHandler:
        SBSErrorHandling("dlgExtraInfo.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Copies the ID, field name and text columns into the controls. DBNullToString turns database
    ''' nulls into strings, so a null column does not raise an error when assigned to a control.
    ''' </summary>
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        On Error GoTo ErrorHandler

        txtXtraInfoID.Text = DBNullToString(drData.Item("EXTRA_INFO_ID"), False)
        cboFieldName.Text = DBNullToString(drData.Item("FIELD_NAME"), False)
        txtFieldValue.Text = DBNullToString(drData.Item("FIELD_TEXT"), False)

        Exit Function

ErrorHandler:
        SBSErrorHandling("dlgExtraInfo.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
        Exit Function
    End Function

    ''' <summary>
    ''' blnInsert comes from cmdSave_Click and is True only in new mode.
    ''' </summary>
    Private Sub SaveXtraInfoData(ByVal blnInsert As Boolean)
        On Error GoTo ErrorHandler

        Dim blnLookupOption As Boolean

        ' Firstly establish whether the lookup option is selected
        blnLookupOption = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))

        ' Check the lookup tables, where appropriate
        Call CheckLookupValues(cboFieldName, OwnerTableName, DatabaseConnection)

        ' Insert and update read the entry from this form's properties and controls. The form
        ' closes once either path reported success, and stays open after a failure.
        If blnInsert Then
            ' Apply the record insert
            If InsertXtraInfo(Me) Then
                ' Each confirmation appears only after the insert or update routine returned True;
                ' the form then closes below.
                MsgBox("The record was successfully inserted", vbOKOnly + vbInformation, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            ' Apply the record update
            If UpdateXtraInfo(Me) Then
                MsgBox("The record was successfully updated", vbOKOnly + vbInformation, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' Close the form
        Close()

        Exit Sub

ErrorHandler:
        ' A runtime error anywhere in the save path lands here and the form stays open.
        SBSErrorHandling("dlgExtraInfo.vb", "SaveXtraInfoData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
