Imports MySql.Data.MySqlClient

''' <summary>
''' Administration dialog for the QUALIFICATION master list. The caller sets only
''' DatabaseConnection; the dialog keeps its own new/update mode: a row clicked in the list is
''' edited (update mode), New clears the fields for a new row.
''' </summary>
Public Class dlgQualifications
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load calls InitialiseForm, which fills the list view and the type and vendor combos from
    ''' QUALIFICATION and then starts with empty fields in new mode. Selecting a list row copies its
    ''' six columns into the fields and switches to update mode. Save checks the ID and renew
    ''' period, inserts or updates through the shared helpers, then refills the list and reselects
    ''' the saved row. Delete confirms, deletes, refills and goes back to new mode. The list view
    ''' serves as the in-memory copy of the table for the duplicate check and for filling the
    ''' fields, and every mode change passes through the FormMode setter.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private cnDBConnection As MySqlConnection
    Private strLastSQLCommand As String
    Private strFormMode As String

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    ' Set by InsertQualificationData / UpdateQualificationData
    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    ''' <summary>
    ''' SBS_FORM_MODE_NEW or SBS_FORM_MODE_UPDATE. The ID is the key of the UPDATE, so it can be
    ''' typed only for a new row.
    ''' </summary>
    Public Property FormMode() As String
        Get
            Return strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
            ' The ID box is read-only in every mode except new.
            txtQualfID.ReadOnly = (Value <> SBS_FORM_MODE_NEW)
            ' The title is replaced rather than appended to, so switching modes repeatedly still
            ' shows a single mode tag.
            Me.Text = "Qualifications - [" & Value & "] "
        End Set
    End Property

    Private Sub dlgQualifications_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        InitialiseForm()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "dlgQualifications_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler
        ApplyColorCustomisation(Me)
        PopulateQualfList()
        ' Dialog opens ready for a new row, with no list row selected.
        PrepareNewRecord()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Refills the list from QUALIFICATION and offers the types and vendors found there in the
    ''' two combos.
    ''' </summary>
    Private Sub PopulateQualfList()
        On Error GoTo ErrorHandler
        Dim dsData As DataSet
        Dim intRecordCount As Integer
        Dim blnResult As Boolean
        Dim lvwItem As ListViewItem
        Dim drData As DataRow

        ' The list and both combos are cleared first, so the refill replaces their contents
        ' instead of appending to them.
        lvwQualifications.Items.Clear()
        cboQualfType.Items.Clear()
        cboVendor.Items.Clear()

        blnResult = RetrieveMySQLData("SELECT * FROM QUALIFICATION ORDER BY QUALF_ID", DatabaseConnection, dsData, intRecordCount, 0, "")
        ' With no rows, the method leaves before touching dsData, so the list and combos stay
        ' empty.
        If intRecordCount < 1 Then Exit Sub

        For Each drData In dsData.Tables(0).Rows
            ' Column order is ID, type, description, vendor, renewable, renew period; the
            ' selection handler reads the sub-items by these indexes.
            lvwItem = lvwQualifications.Items.Add(DBNullToString(drData.Item("QUALF_ID"), False))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("QUALF_TYPE"), False))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("QUALF_DESC"), False))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("VENDOR_NAME"), False))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("RENEWABLE"), False))
            lvwItem.SubItems.Add(DBNullToString(drData.Item("RENEW_PERIOD"), False))
            ' Blank values are skipped, and only a value's first occurrence is added. For example,
            ' types A, B, A in QUALF_ID order give the combo A then B.
            If lvwItem.SubItems(1).Text <> "" And Not cboQualfType.Items.Contains(lvwItem.SubItems(1).Text) Then cboQualfType.Items.Add(lvwItem.SubItems(1).Text)
            If lvwItem.SubItems(3).Text <> "" And Not cboVendor.Items.Contains(lvwItem.SubItems(3).Text) Then cboVendor.Items.Add(lvwItem.SubItems(3).Text)
        Next
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "PopulateQualfList", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PrepareNewRecord()
        On Error GoTo ErrorHandler
        ' Clearing the selection raises SelectedIndexChanged, which exits at once when no item is
        ' selected, so the mode is not switched to update here.
        lvwQualifications.SelectedItems.Clear()
        txtQualfID.Text = ""
        cboQualfType.Text = ""
        txtQualfDesc.Text = ""
        cboVendor.Text = ""
        chkRenewable.Checked = False
        cboRenewPeriod.Text = ""
        ' Set after the fields are cleared, so the setter makes the ID box writable again and
        ' retitles the dialog.
        FormMode = SBS_FORM_MODE_NEW
        txtQualfID.Focus()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lvwQualifications_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwQualifications.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Also reached when selection moves from one row to another, since the old row is
        ' deselected first; the fields then keep their values until the new row arrives.
        If lvwQualifications.SelectedItems.Count < 1 Then Exit Sub

        With lvwQualifications.SelectedItems(0)
            txtQualfID.Text = .Text
            cboQualfType.Text = .SubItems(1).Text
            txtQualfDesc.Text = .SubItems(2).Text
            cboVendor.Text = .SubItems(3).Text
            ' Renewable is ticked only for text equal to TRUE in any letter case; any other text,
            ' such as 1, leaves it unticked.
            chkRenewable.Checked = (UCase(.SubItems(4).Text) = "TRUE")
            cboRenewPeriod.Text = .SubItems(5).Text
        End With
        ' Update mode locks the ID box, so the ID sent to the update is the one from the selected
        ' row.
        FormMode = SBS_FORM_MODE_UPDATE
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "lvwQualifications_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        On Error GoTo ErrorHandler
        PrepareNewRecord()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "cmdNew_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        Dim blnResult As Boolean
        Dim lvwItem As ListViewItem
        Dim strQualfID As String

        ' An ID made up only of spaces also counts as missing.
        If Trim(txtQualfID.Text) = "" Then
            MsgBox("Please enter a qualification ID.", MsgBoxStyle.Information, "Qualification ID")
            Exit Sub
        End If
        ' RENEW_PERIOD is written unquoted, so only a number (or nothing) can go there.
        If Trim(cboRenewPeriod.Text) <> "" And Not IsNumeric(cboRenewPeriod.Text) Then
            MsgBox("The renew period must be a number of months.", MsgBoxStyle.Information, "Renew period")
            Exit Sub
        End If

        If FormMode = SBS_FORM_MODE_NEW Then
            For Each lvwItem In lvwQualifications.Items
                ' Comparison is trimmed and case-insensitive against the list as last refilled, so
                ' typing " abc " is rejected when ABC already exists.
                If UCase(lvwItem.Text) = UCase(Trim(txtQualfID.Text)) Then
                    MsgBox("The qualification ID " & lvwItem.Text & " already exists.", MsgBoxStyle.Information, "Duplicate ID")
                    Exit Sub
                End If
            Next
            ' The trimmed ID is written back to the box so that the insert and the reselect below
            ' use the same text.
            txtQualfID.Text = Trim(txtQualfID.Text)
            blnResult = InsertQualificationData(Me)
        Else
            blnResult = UpdateQualificationData(Me)
        End If

        ' Reselect the saved row: it fills the fields again and turns on update mode. A row that
        ' did not reach the table leaves the fields and the mode as they are.
        strQualfID = txtQualfID.Text
        PopulateQualfList()
        For Each lvwItem In lvwQualifications.Items
            ' Exact, case-sensitive match. For a new row this matches because the ID was trimmed
            ' before the insert.
            If lvwItem.Text = strQualfID Then
                lvwItem.Selected = True
                lvwItem.EnsureVisible()
            End If
        Next
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        On Error GoTo ErrorHandler
        Dim blnResult As Boolean

        ' In new mode no list row is loaded, so there is no row to delete.
        If FormMode = SBS_FORM_MODE_NEW Then
            MsgBox("Choose a qualification in the list to delete.", MsgBoxStyle.Information, "Choose a record")
            Exit Sub
        End If
        If MsgBox("Are you sure that you wish to delete the qualification " & txtQualfID.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        blnResult = DeleteQualificationData(txtQualfID.Text, DatabaseConnection)
        ' The refill drops the deleted row from the list, and the reset empties the fields and
        ' returns to new mode.
        PopulateQualfList()
        PrepareNewRecord()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "cmdDelete_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        On Error GoTo ErrorHandler
        Me.Close()
        Exit Sub
ErrorHandler:
        SBSErrorHandling("dlgQualifications.vb", "cmdClose_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
