Imports MySql.Data.MySqlClient

''' <summary>
''' Dialog for viewing, adding or editing one COMPANY_OPPORTUNITY row. The caller sets FormMode,
''' DatabaseConnection, CompanyID and, for an existing row, OpportunityID before showing it,
''' because Load reads them.
''' </summary>
Public Class dlgCompOpportunity
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private cnDBConnection As MySqlConnection
    Private blnHasBeenChanged As Boolean

    Private strLastSQLCommand As String
    Private strCurrentUserID As String
    Private strFormMode As String
    Private strCompanyID As String
    Private strOpportunityID As String

    Private Sub dlgCompOpportunity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Call InitialiseForm()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgCompOpportunity.vb", "dlgCompOpportunity_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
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

    Public Property CompanyID() As String
        Get
            Return strCompanyID
        End Get
        Set(ByVal Value As String)
            strCompanyID = Value
        End Set
    End Property

    Public Property OpportunityID() As String
        Get
            Return strOpportunityID
        End Get
        Set(ByVal Value As String)
            strOpportunityID = Value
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

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            ' Save is enabled exactly while there are unsaved changes.
            cmdSave.Enabled = blnHasBeenChanged
        End Set
    End Property

    Private Sub Field_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTopic.TextChanged, txtSummary.TextChanged, cboContactName.TextChanged, dtpFollowupDate.ValueChanged, chkRemindUser.CheckedChanged, cboImportance.TextChanged
        ' Browse mode never enables Save, so a read-only view cannot be written back.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler

        ' New values may be offered for the lookup lists, as the other dialogs do.
        Call CheckLookupValues(cboTopic, SBS_MODULE_CRM_COMPANY_OPP_INFO, DatabaseConnection)
        Call CheckLookupValues(cboImportance, SBS_MODULE_CRM_COMPANY_OPP_INFO, DatabaseConnection)

        ' Any mode other than new takes the update path. A failed save keeps the dialog open; the
        ' company form reloads its list after the dialog closes.
        If FormMode = SBS_FORM_MODE_NEW Then
            If Not InsertCompOpportunity(Me) Then Exit Sub
        Else
            If Not UpdateCompOpportunity(Me) Then Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Call Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgCompOpportunity.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

        Call Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgCompOpportunity.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        Dim blnReadOnly As Boolean

        Call ApplyColorCustomisation(Me)

        Call PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY_OPP_INFO, cboTopic, DatabaseConnection)
        Call PopulateComboBoxWithLookup(SBS_MODULE_CRM_COMPANY_OPP_INFO, cboImportance, DatabaseConnection)
        ' The company's contacts as "Last,First [ID]", the form stored in CONTACT_NAME.
        Call PopulateComboBoxWithContacts(CompanyID, cboContactName, DatabaseConnection)

        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then Call PopulateScreen()

        ' Only new and update modes may edit the opportunity.
        blnReadOnly = Not (FormMode = SBS_FORM_MODE_NEW Or FormMode = SBS_FORM_MODE_UPDATE)
        cboTopic.Enabled = Not blnReadOnly
        txtSummary.ReadOnly = blnReadOnly
        cboContactName.Enabled = Not blnReadOnly
        dtpFollowupDate.Enabled = Not blnReadOnly
        chkRemindUser.Enabled = Not blnReadOnly
        cboImportance.Enabled = Not blnReadOnly

        Me.Text = Me.Text & " - [" & FormMode & "] "

        ' Must stay after PopulateScreen, whose filling of the fields sets the flag.
        HasBeenChanged = False

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgCompOpportunity.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Reads the row by OPPORTUNITY_ID and shows it; with no such row the fields stay empty.
    ''' </summary>
    Private Sub PopulateScreen()
        On Error GoTo ErrorHandler

        Dim daOpportunity As MySqlDataAdapter
        Dim dtOpportunity As New DataTable

        daOpportunity = New MySqlDataAdapter("SELECT * FROM COMPANY_OPPORTUNITY WHERE OPPORTUNITY_ID = @OPPORTUNITY_ID", DatabaseConnection)
        daOpportunity.SelectCommand.Parameters.AddWithValue("@OPPORTUNITY_ID", OpportunityID)
        daOpportunity.Fill(dtOpportunity)
        LastSQLCommand = daOpportunity.SelectCommand.CommandText

        If dtOpportunity.Rows.Count > 0 Then
            With dtOpportunity.Rows(0)
                cboTopic.Text = DBNullToString(.Item("TOPIC"), False)
                txtSummary.Text = DBNullToString(.Item("SUMMARY"), False)
                cboContactName.Text = DBNullToString(.Item("CONTACT_NAME"), False)
                dtpFollowupDate.Value = DBNullToDate(.Item("FOLLOW_UP_DATE"), Today)
                ' REMIND_USER holds the text "True" or "False".
                chkRemindUser.Checked = (UCase(Trim(DBNullToString(.Item("REMIND_USER"), False))) = "TRUE")
                cboImportance.Text = DBNullToString(.Item("IMPORTANCE"), False)
            End With
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgCompOpportunity.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
