Imports MySql.Data.MySqlClient

''' <summary>
''' Administration dialog for the absence types and their accrual rates. Each type is a
''' PROGRAM_SETTINGS row named "&lt;TYPE&gt;_ABSRATE" whose value is the rate in hours per period;
''' frmPersonnel lists the types from these rows and CalculateAbsences reads the rate. The caller
''' sets only DatabaseConnection.
''' </summary>
Public Class dlgAbsenceSetup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The suffix ties a type to its setting: type "SICK" is stored as SETTINGS_NAME
    ''' "SICK_ABSRATE". Save appends it and the list strips it, so both places must use this same
    ''' constant.
    ''' </summary>
    Private Const ABSENCE_RATE_SUFFIX As String = "_ABSRATE"

    ''' <summary>
    ''' Set by the caller through DatabaseConnection before Load runs; no code here creates it.
    ''' </summary>
    Private cnDBConnection As MySqlConnection

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    ''' <summary>
    ''' Colours are applied before the list is filled, so the list shows with the custom colours
    ''' from the start.
    ''' </summary>
    Private Sub dlgAbsenceSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        ApplyColorCustomisation(Me)
        PopulateAbsenceTypes()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "dlgAbsenceSetup_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lists the same rows, under the same names, as frmPersonnel's PopulateAbsenceComboBox. Each
    ''' item's Tag keeps the full SETTINGS_NAME.
    ''' </summary>
    Private Sub PopulateAbsenceTypes()
        On Error GoTo ErrorHandler
        Dim dsSettings As DataSet
        Dim intRecordCount As Integer
        Dim blnResult As Boolean
        Dim lvwItem As ListViewItem
        Dim drData As DataRow

        ' Clearing the text boxes here means that after every save or remove the editor is blank,
        ' with no type selected.
        lvwAbsenceTypes.Items.Clear()
        txtAbsenceType.Text = ""
        txtAbsenceRate.Text = ""

        ' Ordered by SETTINGS_NAME, so the types list alphabetically by their full setting name.
        ' With no rows the list stays empty and the loop is skipped.
        blnResult = RetrieveMySQLData("SELECT * FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE '%_ABSRATE' ORDER BY SETTINGS_NAME", DatabaseConnection, dsSettings, intRecordCount, 0, "")
        If intRecordCount < 1 Then Exit Sub

        For Each drData In dsSettings.Tables(0).Rows
            ' Replace strips the suffix from the display text, for example "SICK_ABSRATE" shows as
            ' "SICK". The rate goes into the second column.
            lvwItem = lvwAbsenceTypes.Items.Add(Replace(DBNullToString(drData.Item("SETTINGS_NAME"), False), ABSENCE_RATE_SUFFIX, ""))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("SETTINGS_VALUE"), False))
            ' Selection and removal read this Tag, so neither has to rebuild the setting name from
            ' the display text.
            lvwItem.Tag = DBNullToString(drData.Item("SETTINGS_NAME"), False)
        Next
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "PopulateAbsenceTypes", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lvwAbsenceTypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAbsenceTypes.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Deselecting also raises this event with nothing selected. The guard keeps the text boxes
        ' as they were.
        If lvwAbsenceTypes.SelectedItems.Count < 1 Then Exit Sub

        txtAbsenceType.Text = lvwAbsenceTypes.SelectedItems(0).Text
        ' The rate is read again from the database by the Tag's full name, not taken from the list
        ' column, so it shows the value stored at the moment of selection.
        txtAbsenceRate.Text = GetSingleProgramSetting(lvwAbsenceTypes.SelectedItems(0).Tag, DatabaseConnection)
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "lvwAbsenceTypes_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        Dim blnResult As Boolean

        ' Trim makes a name of spaces only count as empty. The saved name is trimmed the same way.
        If Trim(txtAbsenceType.Text) = "" Then
            MsgBox("Please enter an absence type.", MsgBoxStyle.Information, "Absence type")
            Exit Sub
        End If
        ' CalculateAbsences converts the rate with CDbl.
        If Not IsNumeric(txtAbsenceRate.Text) Then
            MsgBox("The accrual rate must be a number of hours.", MsgBoxStyle.Information, "Accrual rate")
            Exit Sub
        End If

        ' Adds the type, or updates its rate when it exists already.
        blnResult = SaveSingleProgramSetting(Trim(txtAbsenceType.Text) & ABSENCE_RATE_SUFFIX, Trim(txtAbsenceRate.Text), DatabaseConnection)
        ' The reload runs whether or not the save succeeded, so the list shows what is actually
        ' stored.
        PopulateAbsenceTypes()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        On Error GoTo ErrorHandler
        Dim cmdDelete As MySqlCommand
        Dim blnWasClosed As Boolean

        If lvwAbsenceTypes.SelectedItems.Count < 1 Then
            MsgBox("Choose an absence type in the list to remove.", MsgBoxStyle.Information, "Choose a record")
            Exit Sub
        End If
        ' The prompt shows the display name, but the DELETE uses the full setting name from the
        ' Tag.
        If MsgBox("Are you sure that you wish to remove the absence type " & lvwAbsenceTypes.SelectedItems(0).Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Remove absence type") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The connection is opened here only if the caller left it closed, and then closed again.
        blnWasClosed = (DatabaseConnection.State <> ConnectionState.Open)
        ' Any state other than Open is treated as closed and opened here. That same flag decides
        ' the Close further down, so a connection that was already open stays open.
        If blnWasClosed Then DatabaseConnection.Open()
        cmdDelete = New MySqlCommand("DELETE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME = @SettingName", DatabaseConnection)
        ' The setting name goes in as a parameter, not spliced into the SQL text.
        cmdDelete.Parameters.AddWithValue("@SettingName", CStr(lvwAbsenceTypes.SelectedItems(0).Tag))
        cmdDelete.ExecuteNonQuery()
        cmdDelete.Dispose()
        If blnWasClosed Then DatabaseConnection.Close()

        PopulateAbsenceTypes()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "cmdRemove_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrorHandler
        ' No DialogResult is set, so the caller cannot tell whether anything was added or removed.
        Me.Close()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgAbsenceSetup.vb", "cmdClose_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
