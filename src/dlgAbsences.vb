' Shows one PERSONNEL_ABSENCES row in a form and hands saving to InsertPAbsenceData or
' UpdatePAbsenceData, which are given the dialog itself. Load calls InitialiseForm. It fills the
' absence-type list from PROGRAM_SETTINGS, reads the existing row through ReadTable in browse and
' update modes, locks the controls outside new and update modes, and then clears HasBeenChanged.
' After that, Field_Changed sets the flag on edits, which enables Save. Save closes with
' DialogResult.OK only when the helper returns True, while Cancel closes without it. The handlers
' with an On Error block report errors to SBSErrorHandling and return rather than raise them.
Imports MySql.Data.MySqlClient

''' <summary>
''' Dialog for viewing, adding or editing one absence record of a person (PERSONNEL_ABSENCES);
''' the caller sets DatabaseConnection, PersonnelID, FormMode and, unless new,
''' PersonnelAbsenceID before showing it, because Load reads them.
''' </summary>
Public Class dlgAbsences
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
    Private strPersonnelAbsenceID As String

    Private Sub dlgAbsences_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo dlgAbsences_Load_Error

        Call InitialiseForm()

        Exit Sub

dlgAbsences_Load_Error:

        Call SBSErrorHandling("dlgAbsences.vb", "dlgAbsences_Load", Err.Number, Err.Source, Err.Description, "", "")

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

    Public Property PersonnelAbsenceID() As String
        Get
            Return strPersonnelAbsenceID
        End Get

        Set(ByVal Value As String)
            strPersonnelAbsenceID = Value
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

    Private Sub Field_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAbsenceType.TextChanged, txtNoOfHours.TextChanged, dtpDateTaken.ValueChanged, txtReason.TextChanged
        ' Only new and update modes mark the form as changed; in any other mode the flag stays
        ' False and Save stays disabled, whatever happens to the fields.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True

    End Sub

    Private Sub txtNoOfHours_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoOfHours.KeyDown
        On Error GoTo ERROR_HANDLER

        ' ABSENCE_HOURS is summed and converted with CDbl, so only numbers are accepted.
        Call KeystrokeAcceptNumbersOnly(e)

        Exit Sub

ERROR_HANDLER:
        SBSErrorHandling("dlgAbsences.vb", "txtNoOfHours_KeyDown", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo dlgAbsences_cmdSave_Click_Error

        Dim blnResult As Boolean

        ' Only new mode inserts; every other mode, browse included, takes the update path. Both
        ' helpers are given the dialog itself and report success as a Boolean.
        If strFormMode = SBS_FORM_MODE_NEW Then
            blnResult = InsertPAbsenceData(Me)
        Else
            blnResult = UpdatePAbsenceData(Me)
        End If

        ' A False result leaves the dialog open with the user's edits intact for another try; only
        ' a successful save returns DialogResult.OK to the caller.
        If Not blnResult Then Exit Sub
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Call Me.Close()

        Exit Sub

dlgAbsences_cmdSave_Click_Error:

        Call SBSErrorHandling("dlgAbsences.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo dlgAbsences_cmdCancel_Click_Error

        ' DialogResult is not set to OK here, so the caller cannot mistake a cancelled dialog for
        ' a saved one.
        Call Me.Close()

        Exit Sub

dlgAbsences_cmdCancel_Click_Error:

        Call SBSErrorHandling("dlgAbsences.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo InitialiseForm_Error

        Dim dtData As DataTable

        Call ApplyColorCustomisation(Me)

        ' Same types as frmPersonnel's absence combo: PROGRAM_SETTINGS names "<TYPE>_ABSRATE".
        dtData = ReadTable("SELECT SETTINGS_NAME FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE '%_ABSRATE'", "")
        ' In the LIKE pattern the underscore matches any single character, so any name ending in
        ' ABSRATE with at least one character before it is read.
        For Each drSetting As DataRow In dtData.Rows
            ' Replace strips every "_ABSRATE" from the name, so a setting named SICK_ABSRATE
            ' becomes the item SICK.
            cboAbsenceType.Items.Add(Replace(DBNullToString(drSetting.Item("SETTINGS_NAME"), False), "_ABSRATE", ""))
        Next

        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then
            ' PersonnelAbsenceID travels as the @ID parameter; if no row matches, the fields keep
            ' what they already held.
            dtData = ReadTable("SELECT * FROM PERSONNEL_ABSENCES WHERE PERSONNEL_ABS_ID = @ID", PersonnelAbsenceID)
            If dtData.Rows.Count > 0 Then
                With dtData.Rows(0)
                    cboAbsenceType.Text = DBNullToString(.Item("ABSENCE_TYPE"), False)
                    txtNoOfHours.Text = DBNullToString(.Item("ABSENCE_HOURS"), False)
                    ' A null DATE_ABS_TAKEN shows as today's date, which then looks the same as an
                    ' absence taken today.
                    dtpDateTaken.Value = DBNullToDate(.Item("DATE_ABS_TAKEN"), Today)
                    txtReason.Text = DBNullToString(.Item("REASON"), False)
                End With
            End If
        End If

        ' Outside new and update modes the dialog is read-only.
        If FormMode <> SBS_FORM_MODE_NEW And FormMode <> SBS_FORM_MODE_UPDATE Then
            For Each ctlField As Control In Me.Controls
                ' Only direct children of the form are visited; disabling a container also
                ' disables the controls inside it. Cancel stays usable so the locked dialog can
                ' still be closed.
                If Not (TypeOf ctlField Is Label) AndAlso ctlField IsNot cmdCancel Then ctlField.Enabled = False
            Next
        End If

        ' The mode is appended to the form's caption, e.g. a caption "Absence" with a mode held as
        ' "BROWSE" reads "Absence - [BROWSE] ".
        Me.Text = Me.Text & " - [" & FormMode & "] "

        ' Must stay after the fields are filled, which raise the change events.
        HasBeenChanged = False

        Exit Sub

InitialiseForm_Error:

        ' Reaching this handler skips every remaining step, including the read-only locking and
        ' the reset of HasBeenChanged.
        Call SBSErrorHandling("dlgAbsences.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the rows of strSQL, whose parameter @ID (if any) takes strID.
    ''' </summary>
    Private Function ReadTable(ByVal strSQL As String, ByVal strID As String) As DataTable
        Dim cmdRead As New MySqlCommand(strSQL, DatabaseConnection)
        Dim dtResult As New DataTable()

        ' The parameter is added every time, even for SQL that has no @ID, such as the settings
        ' query, which passes an empty string.
        cmdRead.Parameters.AddWithValue("@ID", strID)
        ' The adapter opens a closed connection itself and closes it again afterwards.
        Using daRead As New MySqlDataAdapter(cmdRead)
            daRead.Fill(dtResult)
        End Using

        ' An empty table, not Nothing, comes back when no rows match, so callers can test
        ' Rows.Count directly.
        Return dtResult
    End Function

End Class
