#Region "Imports"

Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

#End Region

Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Private Local Variables"

    Private WithEvents pdFrmPersonnel As PrintDocument

#End Region

#Region "Public Accessors"

    ''' <summary>
    ''' The lookup queries run against this connection. It has to be assigned before the form loads
    ''' or a selection changes.
    ''' </summary>
    Public Property DatabaseConnection() As MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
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
        Set(ByVal strUserID As String)
            strCurrentUserID = strUserID
        End Set
    End Property

    Public Property PersonnelID() As String
        Get
            PersonnelID = strPersonnelID
        End Get
        Set(ByVal Value As String)
            strPersonnelID = Value
        End Set
    End Property

    ''' <summary>
    ''' Read and write mode through this property so the screen stays in step with the mode value.
    ''' </summary>
    Public Property FormMode() As String
        Get
            FormMode = strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
            ' Setting FormMode always calls ChangeFormMode, so writing strFormMode directly
            ' changes the mode without the screen following it. Code that must not trigger a mode
            ' switch should use the field.
            ChangeFormMode(strFormMode)
        End Set
    End Property

    Public Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            ' The save button, toolbar button and menu item are enabled or disabled together from
            ' this one flag. Writing blnHasBeenChanged directly leaves them showing the old state.
            blnHasBeenChanged = Value

            ' Enable save button and menu if has changed, otherwise disable
            If blnHasBeenChanged Then
                ' The change handlers set this only in update or new mode. Filling the fields
                ' while browsing does not mark the record as changed or enable saving.
                cmdSave.Enabled = True
                tbbSaveRecord.Enabled = True
                mnuSaveRecord.Enabled = True
            Else
                cmdSave.Enabled = False
                tbbSaveRecord.Enabled = False
                mnuSaveRecord.Enabled = False
            End If
        End Set
    End Property

#End Region

#Region "Form Control"

    Private Sub frmPersonnel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialise the form 
        On Error GoTo ErrorHandler

        InitialiseForm()

        ' Exit Sub keeps the normal path from falling through into the error handler. With On
        ' Error GoTo, any error in the body jumps straight to the handler and skips the rest of
        ' the routine.
        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "frmPersonnel_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

#Region "Form Closing"
    Private Sub frmPersonnel_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Prompt for any changes before closing
        On Error GoTo ErrorHandler

        ' Any close, including the Cancel button, comes through here, so unsaved edits are checked
        ' before the form goes.
        e.Cancel = Not CheckForChanges()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "frmPersonnel_Closing", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Save Data"
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' User cliks save command button - check form's mode & save record  
        On Error GoTo ErrorHandler

        ' New mode passes True to SavePersonnelData; every other mode, including update, passes
        ' False.
        If strFormMode = SBS_FORM_MODE_NEW Then
            SavePersonnelData(True)
        Else
            SavePersonnelData(False)
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

#Region "New Record"
    Private Sub mnuNewRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewRecord.Click
        ' Make changes ready to add a new record
        On Error GoTo ErrorHandler

        PrepareNewRecord()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel", "mnuNewRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Field Changed"
    ' Handle changing the value of the textbox
    Private Sub cboCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboGroupTag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGroupTag.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboRegOffice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboSuburb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuburb.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtAddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMail.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtFaxNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaxNo.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtHomeNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHomeNo.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboDepartment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDepartment.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub cboTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtJobTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJobTitle.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtMiddleName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleName.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtMobileNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the textbox
    Private Sub txtUsername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the date picker
    Private Sub dtpDateOfBirth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDateOfBirth.ValueChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the date picker
    Private Sub dtpStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the radio button
    Private Sub rbCasual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCasual.CheckedChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the radio button
    Private Sub rbFullTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFullTime.CheckedChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

    ' Handle changing the value of the radio button
    Private Sub rbPartTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPartTime.CheckedChanged
        ' Check for a change to the field value
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then HasBeenChanged = True
    End Sub

#End Region

#Region "Unlock Form"
    ''' <summary>
    ''' The unlock menu item works as a toggle. Its Checked state on entry decides whether the form
    ''' is being unlocked for update or locked back to browse.
    ''' </summary>
    Private Sub mnuUnlock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuUnlockRecord.Click
        ' Unlock form for amendments
        If Not mnuUnlockRecord.Checked Then
            ' Previuosly locked form, now to be unlocked
            FormMode = SBS_FORM_MODE_UPDATE

        Else
            ' Form currently unlocked, now to be locked
            mnuUnlockRecord.Checked = False
            ' In the lock branch, the menu check, toolbar push state and lock image are reset here
            ' before the mode switches back to browse.
            tbbUnlockRecord.Pushed = False
            tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
            ' Once back in browse mode, field changes no longer set HasBeenChanged.
            FormMode = SBS_FORM_MODE_BROWSE

        End If

    End Sub
#End Region

#Region "Load All"
    Private Sub mnuLoadAllRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadAllRecord.Click
        ' Load all records for browsing
        On Error GoTo ErrorHandler

        LoadAllRecords()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuLoadAllRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Refresh"
    Private Sub mnuRefreshRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefreshRecord.Click
        ' Refresh data on form
        On Error GoTo ErrorHandler

        RefreshSpecificRecord()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuRefreshRecord_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Cancel"
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Close the form - call will prompt for save if necessary
        On Error GoTo ErrorHandler

        ' Me.Close raises the Closing event, which runs CheckForChanges, so Cancel needs no prompt
        ' of its own.
        Me.Close()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Send Email"
    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        ' The underlying call will pickup and handle the email address
        On Error GoTo ErrorHandler

        ' Trim makes an address of only spaces count as blank, so the mail program is never
        ' started without an address.
        If Trim(txtEMail.Text) = "" Then
            MsgBox("Cannot send e-mail with blank address", MsgBoxStyle.Information, "Blank e-mail address")
            Exit Sub
        End If

        ' The mailto: prefix makes Process.Start open the default mail program with the trimmed
        ' address as recipient. The text is passed on with no other checks.
        Dim strMailTo As String = "mailto:" & Trim(txtEMail.Text)
        System.Diagnostics.Process.Start(strMailTo)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdSend_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region

#Region "Toolbar & Menu Navigation"
    '--------------------------
    ' NAVIGATION - TOOLBAR & MENU 
    '--------------------------

    ' GO TO FIRST RECORD IN ACTIVE DATASET
    Private Sub mnuNavFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavFirst.Click
        ' Check to ensure there are no changes, move to first row record
        On Error GoTo ErrorHandler

        ' Every navigation item delegates to BrowsingRecords, and only the direction constant
        ' differs.
        BrowsingRecords(SBS_RECORD_NAV_FIRST)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuNavFirst_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavPrevious.Click
        ' Check to ensure there are no changes, move to previous record
        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_PREVIOUS)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuNavPrevious_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavNext.Click
        ' Check to ensure there are no changes, move to next row record
        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_NEXT)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuNavNext_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub mnuNavLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNavLast.Click
        ' Check to ensure there are no changes, move to last row record
        On Error GoTo ErrorHandler

        BrowsingRecords(SBS_RECORD_NAV_LAST)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "mnuNavLast_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

#Region "Select Lookups"
    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged
        ' Retrieve lookup state & city values
        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim blnOK As Boolean
        Dim dsLookup As DataSet
        Dim rowLookup As DataRow
        Dim intRecordCount As Integer
        Dim intCount As Integer

        ' Load the states list
        strSQL = "SELECT DISTINCT STATE_NAME " & _
                 "FROM COUNTRIES WHERE COUNTRY_NAME = '" & _
                 CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
        ' The country text is passed through CleanUpSQLForMySQL before it goes inside the quoted
        ' literal. Any new lookup built the same way should do the same. DatabaseConnection must
        ' already be set, because these lookups run whenever the selection changes.
        blnOK = RetrieveMySQLData(strSQL, DatabaseConnection, dsLookup, intRecordCount, 0, "")

        ' When the query returns no rows, the state list is not cleared and keeps its previous
        ' entries. It is only replaced when at least one row comes back.
        If intRecordCount > 0 Then
            cboState.Items.Clear()

            ' The loop counts rows from the table itself, not from intRecordCount.
            For intCount = 0 To dsLookup.Tables(0).Rows.Count - 1
                rowLookup = dsLookup.Tables(0).Rows(intCount)

                ' Rows with a blank or space-only name are skipped, so the list holds only
                ' non-empty trimmed names.
                If Trim(rowLookup.Item("STATE_NAME")) = "" Then
                Else
                    cboState.Items.Add(Trim(modDatabaseFunctions.DBNullToString(rowLookup.Item("STATE_NAME"), False)))
                End If
            Next

        End If

        ' Load the cities list
        strSQL = "SELECT DISTINCT CITY_NAME " & _
                 "FROM COUNTRIES WHERE COUNTRY_NAME = '" & _
                 CleanUpSQLForMySQL(Trim(cboCountry.Text), False) & "'"
        ' dsLookup and intRecordCount are reused from the state query. The test below uses the
        ' count from this city query only.
        blnOK = RetrieveMySQLData(strSQL, DatabaseConnection, dsLookup, intRecordCount, 0, "")

        ' As with states, no matching cities leaves the previous city list in place.
        If intRecordCount > 0 Then
            ' Picking a country refills states and cities but leaves the suburb list untouched.
            ' Suburbs are refilled only when a state is picked.
            cboCity.Items.Clear()

            For intCount = 0 To dsLookup.Tables(0).Rows.Count - 1
                rowLookup = dsLookup.Tables(0).Rows(intCount)

                If Trim(rowLookup.Item("CITY_NAME")) = "" Then
                Else
                    cboCity.Items.Add(Trim(modDatabaseFunctions.DBNullToString(rowLookup.Item("CITY_NAME"), False)))
                End If
            Next

        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cboCountry_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cboState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged
        ' Retrieve lookup city & suburb values based on new state value
        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim blnOK As Boolean
        Dim dsLookup As DataSet
        Dim rowLookup As DataRow
        Dim intRecordCount As Integer
        Dim intCount As Integer

        ' Load the cities list
        strSQL = "SELECT DISTINCT CITY_NAME " & _
                 "FROM COUNTRIES WHERE STATE_NAME = '" & _
                 CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        ' The city list here is filtered by state name alone, with no country. A state name found
        ' under more than one country brings in the cities of all of them.
        blnOK = RetrieveMySQLData(strSQL, DatabaseConnection, dsLookup, intRecordCount, 0, "")

        ' Zero rows keeps the old city list, so cities loaded by an earlier country choice can
        ' remain.
        If intRecordCount > 0 Then
            cboCity.Items.Clear()

            For intCount = 0 To dsLookup.Tables(0).Rows.Count - 1
                rowLookup = dsLookup.Tables(0).Rows(intCount)

                If Trim(rowLookup.Item("CITY_NAME")) = "" Then
                Else
                    cboCity.Items.Add(Trim(modDatabaseFunctions.DBNullToString(rowLookup.Item("CITY_NAME"), False)))
                End If
            Next

        End If

        ' Load the suburbs list
        strSQL = "SELECT DISTINCT SUBURB_NAME " & _
                 "FROM COUNTRIES WHERE STATE_NAME = '" & _
                 CleanUpSQLForMySQL(Trim(cboState.Text), False) & "'"
        ' Suburbs are also matched on state name only.
        blnOK = RetrieveMySQLData(strSQL, DatabaseConnection, dsLookup, intRecordCount, 0, "")

        ' When no suburbs match, the previous suburb list stays as it was.
        If intRecordCount > 0 Then
            cboSuburb.Items.Clear()

            For intCount = 0 To dsLookup.Tables(0).Rows.Count - 1
                rowLookup = dsLookup.Tables(0).Rows(intCount)

                If Trim(rowLookup.Item("SUBURB_NAME")) = "" Then
                Else
                    cboSuburb.Items.Add(Trim(modDatabaseFunctions.DBNullToString(rowLookup.Item("SUBURB_NAME"), False)))
                End If
            Next

        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")

    End Sub
#End Region

End Class
