' Shows one PERSONNEL_QUALIFICATION row and hands saving to InsertPersonnelQualfData or
' UpdatePersonnelQualfData, which are given the dialog itself. InitialiseForm loads the whole
' QUALIFICATION table into dtQualifications and fills the ID and type lists from it. Then, in
' browse and update modes, it reads the row for PQ_ID through ReadTable. Choosing an ID copies
' that master row's type, description, vendor and renewable flag into the fields, so the ID list
' must stay in step with dtQualifications. Field_Changed sets HasBeenChanged on edits in new and
' update modes, enabling Save, and Save closes with DialogResult.OK only when the helper returns
' True.
Imports MySql.Data.MySqlClient

''' <summary>
''' Dialog for viewing, adding or editing one qualification of a person (PERSONNEL_QUALIFICATION);
''' the caller sets DatabaseConnection, PersonnelID, FormMode and, unless new, PQ_ID before
''' showing it, because Load reads them.
''' </summary>
Public Class dlgPersonnel_Qualf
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
    Private strPersonnelID As String
    Private strPQ_ID As String

    ' QUALIFICATION rows, in the order of cboQualificationID's items
    Private dtQualifications As DataTable

    Private Sub dlgPersonnel_Qualf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo dlgPersonnel_Qualf_Load_Error

        Call InitialiseForm()

        Exit Sub

dlgPersonnel_Qualf_Load_Error:

        Call SBSErrorHandling("dlgPersonnel_Qualf.vb", "dlgPersonnel_Qualf_Load", Err.Number, Err.Source, Err.Description, "", "")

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

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get

        Set(ByVal Value As String)
            strLastSQLCommand = Value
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

    Public Property PersonnelID() As String
        Get
            Return strPersonnelID
        End Get

        Set(ByVal Value As String)
            strPersonnelID = Value
        End Set
    End Property

    Public Property PQ_ID() As String
        Get
            Return strPQ_ID
        End Get

        Set(ByVal Value As String)
            strPQ_ID = Value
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

    Private Sub Field_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQualificationID.TextChanged, cboQualfType.TextChanged, txtQualfDesc.TextChanged, dtpDateTaken.ValueChanged, dtpDateGranted.ValueChanged, dtpRenewalDate.ValueChanged, txtVendor.TextChanged, chkRenewable.CheckedChanged
        ' Only new and update modes mark the form as changed. Choosing an ID raises this handler
        ' once for the ID and again for each copied field whose value changes.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True

    End Sub

    Private Sub cboQualificationID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQualificationID.SelectedIndexChanged
        On Error GoTo cboQualificationID_SelectedIndexChanged_Error

        ' Picking a qualification copies its master details; the renewal date is left to the user.
        If cboQualificationID.SelectedIndex < 0 Or dtQualifications Is Nothing Then Exit Sub

        ' The combo index doubles as the row index, which holds because item N was added from row
        ' N in InitialiseForm; adding or reordering items in only one of the two would copy the
        ' wrong master row.
        With dtQualifications.Rows(cboQualificationID.SelectedIndex)
            cboQualfType.Text = DBNullToString(.Item("QUALF_TYPE"), False)
            txtQualfDesc.Text = DBNullToString(.Item("QUALF_DESC"), False)
            ' The master column is VENDOR_NAME, while the person's row keeps the vendor in VENDOR;
            ' both land in txtVendor.
            txtVendor.Text = DBNullToString(.Item("VENDOR_NAME"), False)
            ' The box is ticked only when the text equals CStr(True), which is "True"; any other
            ' text, or none, leaves it clear.
            chkRenewable.Checked = (DBNullToString(.Item("RENEWABLE"), False) = CStr(True))
        End With

        Exit Sub

cboQualificationID_SelectedIndexChanged_Error:

        Call SBSErrorHandling("dlgPersonnel_Qualf.vb", "cboQualificationID_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo dlgPersonnel_Qualf_cmdSave_Click_Error

        Dim blnResult As Boolean

        ' Only new mode inserts; every other mode takes the update path, with the dialog itself
        ' passed to the helper.
        If strFormMode = SBS_FORM_MODE_NEW Then
            blnResult = InsertPersonnelQualfData(Me)
        Else
            blnResult = UpdatePersonnelQualfData(Me)
        End If

        ' A False result keeps the dialog open with its edits; only a successful save gives the
        ' caller DialogResult.OK.
        If Not blnResult Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Call Me.Close()

        Exit Sub

dlgPersonnel_Qualf_cmdSave_Click_Error:

        Call SBSErrorHandling("dlgPersonnel_Qualf.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo dlgPersonnel_Qualf_cmdCancel_Click_Error

        ' Closing without setting DialogResult keeps a cancelled dialog from reading as saved.
        Call Me.Close()

        Exit Sub

dlgPersonnel_Qualf_cmdCancel_Click_Error:

        Call SBSErrorHandling("dlgPersonnel_Qualf.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo InitialiseForm_Error

        Dim dtData As DataTable

        Call ApplyColorCustomisation(Me)

        ' The ID list holds every QUALIFICATION row; the type list their distinct types.
        dtQualifications = ReadTable("SELECT * FROM QUALIFICATION ORDER BY QUALF_ID", "")
        ' The query's QUALF_ID order fixes the list order, one ID item per row, in step with
        ' dtQualifications.
        For Each drQualf As DataRow In dtQualifications.Rows
            cboQualificationID.Items.Add(DBNullToString(drQualf.Item("QUALF_ID"), False))
            ' Contains keeps each type once, in order of first appearance: rows typed A, B, A give
            ' the items A and B.
            If Not cboQualfType.Items.Contains(DBNullToString(drQualf.Item("QUALF_TYPE"), False)) Then cboQualfType.Items.Add(DBNullToString(drQualf.Item("QUALF_TYPE"), False))
        Next

        ' New mode reads no row, so the fields stay as they are until an ID is chosen.
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then
            ' PQ_ID travels as the @ID parameter; if no row matches, the fields keep what they
            ' held.
            dtData = ReadTable("SELECT * FROM PERSONNEL_QUALIFICATION WHERE PQ_ID = @ID", PQ_ID)
            If dtData.Rows.Count > 0 Then
                With dtData.Rows(0)
                    ' The ID goes first: picking it copies the master details, which the stored
                    ' values then overwrite.
                    cboQualificationID.Text = DBNullToString(.Item("QUALF_ID"), False)
                    cboQualfType.Text = DBNullToString(.Item("QUALF_TYPE"), False)
                    txtQualfDesc.Text = DBNullToString(.Item("QUALF_DESC"), False)
                    ' Each null date shows as today's date.
                    dtpDateTaken.Value = DBNullToDate(.Item("DATE_TAKEN"), Today)
                    dtpDateGranted.Value = DBNullToDate(.Item("DATE_GRANTED"), Today)
                    dtpRenewalDate.Value = DBNullToDate(.Item("RENEW_DATE"), Today)
                    txtVendor.Text = DBNullToString(.Item("VENDOR"), False)
                    ' Same rule as for a master row: only the exact text "True" ticks the box.
                    chkRenewable.Checked = (DBNullToString(.Item("RENEWABLE"), False) = CStr(True))
                End With
            End If
        End If

        ' Outside new and update modes the dialog is read-only.
        If FormMode <> SBS_FORM_MODE_NEW And FormMode <> SBS_FORM_MODE_UPDATE Then
            For Each ctlField As Control In Me.Controls
                ' Only direct children of the form are visited; a disabled container also disables
                ' what it holds. Cancel stays usable so the locked dialog can still be closed.
                If Not (TypeOf ctlField Is Label) AndAlso ctlField IsNot cmdCancel Then ctlField.Enabled = False
            Next
        End If

        ' The mode is appended to the form's caption, followed by a trailing space.
        Me.Text = Me.Text & " - [" & FormMode & "] "

        ' Must stay after the fields are filled, which raise the change events.
        HasBeenChanged = False

        Exit Sub

InitialiseForm_Error:

        ' Reaching this handler skips the remaining steps, such as loading the stored row, the
        ' read-only locking and the reset of HasBeenChanged.
        Call SBSErrorHandling("dlgPersonnel_Qualf.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the rows of strSQL, whose parameter @ID (if any) takes strID.
    ''' </summary>
    Private Function ReadTable(ByVal strSQL As String, ByVal strID As String) As DataTable
        Dim cmdRead As New MySqlCommand(strSQL, DatabaseConnection)
        Dim dtResult As New DataTable()

        ' Added every time, even for SQL without @ID such as the QUALIFICATION query, which passes
        ' an empty string.
        cmdRead.Parameters.AddWithValue("@ID", strID)
        ' The adapter opens a closed connection itself and closes it again afterwards.
        Using daRead As New MySqlDataAdapter(cmdRead)
            daRead.Fill(dtResult)
        End Using

        ' An empty table, not Nothing, comes back when no rows match, so callers can test
        ' Rows.Count at once.
        Return dtResult
    End Function

End Class
