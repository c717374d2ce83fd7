' Drives the personnel form's record lifecycle: switching between new, update, browse and search
' modes, blanking the screen for a new record, filling it from a DataRow, and moving through or
' reloading the personnel table. PrepareNewRecord, BrowsingRecords, LoadAllRecords and
' RefreshSpecificRecord all call CheckForChanges first and stop when it returns False. Loaded rows
' are held in CurrentDataSet, with CurrentDataRow and CurrentRowPointer marking the row on screen.
' PopulateScreen reads that row and then fills the child list views keyed by the personnel ID.
' HasBeenChanged is cleared after each known mode switch, a blanked screen and a refresh.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

Partial Public Class frmPersonnel
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Sets which fields are read-only and which toolbar, menu and detail buttons are enabled for
	''' the given mode, then sets the title and lock state. An unrecognised mode matches no case and
	''' changes nothing, but the colour customisation below still runs.
	''' </summary>
	Private Sub ChangeFormMode(ByVal strMode As String)
		
		On Error GoTo ErrHandler
        
        Select Case strMode
			
            ' New mode turns off delete, refresh, search and every add/remove detail button. The
            ' title and unlock controls are left alone here; PrepareNewRecord sets those.
            Case SBS_FORM_MODE_NEW
                
                txtPersonnelID.ReadOnly = True
				txtDateCreated.ReadOnly = True
				txtModifiedBy.ReadOnly = True
				txtTimeModified.ReadOnly = True
								
				tbbDeleteRecord.Enabled = False
				mnuDeleteRecord.Enabled = False
				tbbRefresh.Enabled = False
				mnuRefreshRecord.Enabled = False
				tbbSaveRecord.Enabled = True
				mnuSaveRecord.Enabled = True
				tbbNewRecord.Enabled = True
				mnuNewRecord.Enabled = True
				mnuSearch.Enabled = False
				tbbSearch.Enabled = False
				
				cmdAddXtraInfo.Enabled = False
				cmdRemoveXtraInfo.Enabled = False
				
				cmdAddDocs.Enabled = False
				cmdRemoveDocs.Enabled = False
				
				cmdAddNextOfKin.Enabled = False
				cmdRemoveNextOfKin.Enabled = False
				
				cmdAddHistory.Enabled = False
				cmdRemoveHistory.Enabled = False
				
				cmdAddAbsences.Enabled = False
				cmdRemoveAbsences.Enabled = False
				
				cmdAddQualf.Enabled = False
				cmdRemoveQualf.Enabled = False
				
				HasBeenChanged = False
                
			' Update mode is the only one that enables the detail add/remove buttons.
			Case SBS_FORM_MODE_UPDATE
                
                txtPersonnelID.ReadOnly = True
				txtDateCreated.ReadOnly = True
				txtDateCreated.ReadOnly = True
				txtModifiedBy.ReadOnly = True
				txtTimeModified.ReadOnly = True
				
				tbbDeleteRecord.Enabled = True
				mnuDeleteRecord.Enabled = True
				tbbRefresh.Enabled = True
				mnuRefreshRecord.Enabled = True
				tbbSaveRecord.Enabled = True
				mnuSaveRecord.Enabled = True
				tbbNewRecord.Enabled = True
				mnuNewRecord.Enabled = True
				mnuSearch.Enabled = True
				tbbSearch.Enabled = True
				
				cmdAddXtraInfo.Enabled = True
				cmdRemoveXtraInfo.Enabled = True
				
				cmdAddDocs.Enabled = True
				cmdRemoveDocs.Enabled = True
				
				cmdAddNextOfKin.Enabled = True
				cmdRemoveNextOfKin.Enabled = True
				
				cmdAddHistory.Enabled = True
				cmdRemoveHistory.Enabled = True
				
				cmdAddAbsences.Enabled = True
				cmdRemoveAbsences.Enabled = True
				
				cmdAddQualf.Enabled = True
				cmdRemoveQualf.Enabled = True
				
                ' UnlockOrLockRecord sets its own " - Update" title. The next line runs after it,
                ' so the title that includes FormMode is the one that stays.
                UnlockOrLockRecord(False)
				
				Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE & " - [" & FormMode & "]"
				
				HasBeenChanged = False
                
			' Browse mode allows navigation, delete and refresh but not save. The record is shown
			' locked until the user unlocks it.
			Case SBS_FORM_MODE_BROWSE
                
                txtPersonnelID.ReadOnly = True
				txtDateCreated.ReadOnly = True
				txtDateCreated.ReadOnly = True
				txtModifiedBy.ReadOnly = True
				txtTimeModified.ReadOnly = True
				
				tbbDeleteRecord.Enabled = True
				mnuDeleteRecord.Enabled = True
				tbbRefresh.Enabled = True
				mnuRefreshRecord.Enabled = True
				tbbSaveRecord.Enabled = False
				mnuSaveRecord.Enabled = False
				tbbNewRecord.Enabled = True
				mnuNewRecord.Enabled = True
				mnuSearch.Enabled = True
				tbbSearch.Enabled = True
				
				cmdAddXtraInfo.Enabled = False
				cmdRemoveXtraInfo.Enabled = False
				
				cmdAddDocs.Enabled = False
				cmdRemoveDocs.Enabled = False
				
				cmdAddNextOfKin.Enabled = False
				cmdRemoveNextOfKin.Enabled = False
				
				cmdAddHistory.Enabled = False
				cmdRemoveHistory.Enabled = False
				
				cmdAddAbsences.Enabled = False
				cmdRemoveAbsences.Enabled = False
				
				cmdAddQualf.Enabled = False
				cmdRemoveQualf.Enabled = False

                mnuUnlockRecord.Enabled = True

                UnlockOrLockRecord(True)
				
				Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE
				
				HasBeenChanged = False
                
			' Search mode does not change the ReadOnly state of the audit text boxes; it keeps
			' whatever the previous mode set.
			Case SBS_FORM_MODE_SEARCH
                
                tbbDeleteRecord.Enabled = False
				mnuDeleteRecord.Enabled = False
				tbbRefresh.Enabled = True
				mnuRefreshRecord.Enabled = True
				tbbSaveRecord.Enabled = False
				mnuSaveRecord.Enabled = False
				tbbNewRecord.Enabled = True
				mnuNewRecord.Enabled = True
				mnuSearch.Enabled = True
				tbbSearch.Enabled = True
				
				cmdAddXtraInfo.Enabled = False
				cmdRemoveXtraInfo.Enabled = False
				
				cmdAddDocs.Enabled = False
				cmdRemoveDocs.Enabled = False
				
				cmdAddNextOfKin.Enabled = False
				cmdRemoveNextOfKin.Enabled = False
				
				cmdAddHistory.Enabled = False
				cmdRemoveHistory.Enabled = False
				
				cmdAddAbsences.Enabled = False
				cmdRemoveAbsences.Enabled = False
				
				cmdAddQualf.Enabled = False
				cmdRemoveQualf.Enabled = False

                mnuUnlockRecord.Enabled = True

                UnlockOrLockRecord(True)
				
				' Replaces the plain title that UnlockOrLockRecord just set.
				Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE & " - Easy Search Mode"
				
				HasBeenChanged = False
                
            Case Else
                
        End Select
		
		' Runs for every mode, including an unmatched one, so colours are reapplied after the
		' enabled states change.
		Call ApplyColorCustomisation(Me)
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Both branches leave the unlock toolbar button enabled. The lock state only picks its image,
	''' its pushed state, the menu check mark and the title suffix. Callers in ChangeFormMode may
	''' overwrite the title afterwards.
	''' </summary>
	Private Sub UnlockOrLockRecord(ByVal blnLockState As Boolean)
		
		On Error GoTo ErrHandler
		
		If blnLockState = True Then

            'Data is locked
            tbbUnlockRecord.Enabled = True
			tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_LOCKED
			mnuUnlockRecord.Checked = False
			tbbUnlockRecord.Pushed = False
			
			Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE
		
        Else
			
			'Data is unlocked
			tbbUnlockRecord.Enabled = True
			tbbUnlockRecord.ImageIndex = SBS_IMG_INDEX_UNLOCK
			mnuUnlockRecord.Checked = True
			tbbUnlockRecord.Pushed = True
			
			Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE & " - Update"
			
		End If
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "UnlockOrLockRecord", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Blanks the screen for a new record once any pending edits have been saved or discarded
	''' through CheckForChanges. If the user cancels, the current record stays untouched.
	''' </summary>
	Private Sub PrepareNewRecord()
		
		On Error GoTo ErrHandler
		
		If Not CheckForChanges() Then Exit Sub
		
		'Personnel details
		txtPersonnelID.Text = SBS_AUTO_ASSIGNED
		txtDateCreated.Text = SBS_AUTO_ASSIGNED
		
		cboGroupTag.Text = ""
		cboTitle.Text = ""
		txtFirstName.Text = ""
		txtMiddleName.Text = ""
		txtLastName.Text = ""
		txtJobTitle.Text = ""
		cboDepartment.Text = ""
		
		'Home details
		txtAddress1.Text = ""
		txtAddress2.Text = ""
		cboSuburb.Text = ""
		cboState.Text = ""
		txtPostCode.Text = ""
		cboCountry.Text = ""
		txtEMail.Text = ""
		txtRemarks.Text = ""
		
		cboCity.Text = ""
		
		txtModifiedBy.Text = ""
		txtTimeModified.Text = ""
		
		cboDepartment.Text = ""
		
		txtUsername.Text = ""
		
		txtHomeNo.Text = ""
		txtFaxNo.Text = ""
		txtMobileNo.Text = ""
		
		' Date pickers cannot be blank, so both dates start at the current date and time.
		dtpDateOfBirth.Value = Now
		dtpStartDate.Value = Now
		
		txtNoOfAbsHours.Text = ""
		cboAbsenceType.Text = ""
		
		' Clears the child lists so that details from the previously shown person do not carry
		' over.
		lvwNextOfKin.Items.Clear()
		lvwDocuments.Items.Clear()
		lvwHistory.Items.Clear()
		lvwXtraInfo.Items.Clear()
		lvwAbsences.Items.Clear()
		
		FormMode = SBS_FORM_MODE_NEW
		
		' Cleared after all the fields are reset, so the blank screen itself does not count as an
		' unsaved change.
		HasBeenChanged = False
		
		Me.Text = SBS_PERSONNEL_FORM_DEF_TITLE & " - New Record "
		lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"
		
		'Disable the unlocking
		tbbUnlockRecord.Enabled = False
		mnuUnlockRecord.Enabled = False
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Copies one personnel row into the controls and then loads its child lists. It returns True
	''' on success and False after the error handler runs.
	''' </summary>
	Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
		
		On Error GoTo ErrHandler
		
		'Personnel details
		txtPersonnelID.Text = DBNullToString(drData("PERSONNEL_ID"), False)
		cboGroupTag.Text = DBNullToString(drData("GROUPING"), False)
		cboTitle.Text = DBNullToString(drData("TITLE"), False)
		txtFirstName.Text = DBNullToString(drData("FIRST_NAME"), False)
		txtMiddleName.Text = DBNullToString(drData("MIDDLE_NAME"), False)
		txtLastName.Text = DBNullToString(drData("LAST_NAME"), False)
		txtJobTitle.Text = DBNullToString(drData("JOB_TITLE"), False)
		cboDepartment.Text = DBNullToString(drData("DEPARTMENT"), False)
		
		'Home details
		txtAddress1.Text = DBNullToString(drData("HOME_ADDRESS_1"), False)
		txtAddress2.Text = DBNullToString(drData("HOME_ADDRESS_2"), False)
		txtHomeNo.Text = DBNullToString(drData("HOME_NO"), False)
		txtFaxNo.Text = DBNullToString(drData("FAX_NO"), False)
		txtMobileNo.Text = DBNullToString(drData("MOBILE_NO"), False)
		cboSuburb.Text = DBNullToString(drData("SUBURB"), False)
		cboState.Text = DBNullToString(drData("STATE"), False)
		txtPostCode.Text = DBNullToString(drData("POSTCODE"), False)
		cboCountry.Text = DBNullToString(drData("COUNTRY"), False)
        txtEMail.Text = DBNullToString(drData("E_MAIL"), False)
		
        txtRemarks.Text = DBNullToString(drData("REMARKS"), False)
		
        ' A null CREATION_DATE falls back to midnight on the default date. This is shown through
        ' the short date format, two spaces, and the long time AM/PM format.
        txtDateCreated.Text = Format(DBNullToDate(drData("CREATION_DATE"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        txtModifiedBy.Text = DBNullToString(drData("MODIFIED_BY"), False)
        txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
		
        cboCity.Text = DBNullToString(drData("CITY"), False)
		
        cboDepartment.Text = DBNullToString(drData("DEPARTMENT"), False)
		' A null date of birth or start date falls back to the current date and time.
		dtpDateOfBirth.Value = DBNullToDate(drData("DOB"), Now)
		dtpStartDate.Value = DBNullToDate(drData("START_DATE"), Now)
		
		txtUsername.Text = DBNullToString(drData("USERNAME"), False)
		
		' Any WORK_STATUS that matches none of the three constants, including null, selects Full
		' Time.
		Select Case DBNullToString(drData("WORK_STATUS"), False)
			
			Case SBS_PERSONNEL_FULLTIME
				
				rbFullTime.Checked = True
				
			Case SBS_PERSONNEL_PARTTIME
				
				rbPartTime.Checked = True
				
            Case SBS_PERSONNEL_CASUAL
				
				rbCasual.Checked = True
				
            Case Else

                rbFullTime.Checked = True
				
        End Select

        ' CurrentRowPointer is zero-based, so pointer 0 in a 12-row table shows as record 1 out of
        ' 12.
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & (CurrentRowPointer + 1) & " out of " & CurrentDataSet.Tables(0).Rows.Count & "]"
		
		'Populate the notes
		PopulateHistoryListview(txtPersonnelID.Text)
		
		'Populate the xtra info
		PopulateXtraInfoListview(txtPersonnelID.Text)
		
		'Populate the documents
		PopulateDocumentListview(txtPersonnelID.Text)
		
		'Populate the next of kin
		PopulateNextOfKinListview(txtPersonnelID.Text)
		
		'Populate the prof qulfn
		PopulateP_QualfListview(txtPersonnelID.Text)
		
		'Populate the absences
		PopulateAbsenceListView(txtPersonnelID.Text)
		
		' Clears the absence entry fields so that input typed for the previous person is not kept.
		cboAbsenceType.Text = ""
		txtNoOfAbsHours.Text = ""
		
		' Return here keeps the success path from falling through into the error handler.
		Return True
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
		Return False
		
	End Function
	
	''' <summary>
	''' Moves in the given direction within the loaded data set and redisplays. FormMode is switched
	''' to browse even when the table has no rows.
	''' </summary>
	Private Sub BrowsingRecords(ByVal strDirection As String)
		
		On Error GoTo ErrHandler
		
		Dim blnNav As Boolean
		
		If Not CheckForChanges() Then Exit Sub
		
		FormMode = SBS_FORM_MODE_BROWSE
		
		If CurrentDataSet.Tables(0).Rows.Count > 0 Then
			
			' PopulateScreen reads CurrentDataRow after NavigateRecord has been given the data
			' set, row and pointer, so navigation must run first.
			blnNav = NavigateRecord(strDirection, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
			
			blnNav = PopulateScreen(CurrentDataRow)
			
		End If
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "BrowsingRecords", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Reloads the personnel table and shows its first row when there is one. The lookup lists for
	''' country/state, group, title, department and absence type are refilled whether or not any
	''' rows came back.
	''' </summary>
	Private Sub LoadAllRecords()
		
		Dim intRecordPointer As Integer
		
		On Error GoTo ErrHandler
		
		Dim blnResult As Boolean
		
		If Not CheckForChanges() Then Exit Sub
		
		CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, DatabaseConnection, "", "", intRecordPointer, LastSQLQuery)
		
		' After the load, the query held in LastSQLQuery is copied into LastSQLCommand.
		LastSQLCommand = LastSQLQuery
		
		If CurrentDataSet.Tables(0).Rows.Count > 0 Then
			
			blnResult = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
			
			blnResult = PopulateScreen(CurrentDataRow)
			
		End If

        'Get the lookups and the contents of the drop downs
        Call InitCountryStateLookup()
		
		blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboGroupTag, cnDBConnection)
		blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboTitle, cnDBConnection)
		blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboDepartment, cnDBConnection)
		PopulateAbsenceComboBox()
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "LoadAllRecords", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Reloads the table and returns to the row index that was showing before. It restores the
	''' position, not the personnel ID, so a change in row order or count can show a different
	''' person.
	''' </summary>
	Private Sub RefreshSpecificRecord()
		
		Dim intRecordPointer As Integer
		
		On Error GoTo ErrHandler
		
		Dim intPos As Integer
		Dim blnResult As Boolean
		
		If Not CheckForChanges() Then Exit Sub
		
		CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, DatabaseConnection, "", "", intRecordPointer, LastSQLQuery)
		
		LastSQLCommand = LastSQLQuery
		
		If CurrentDataSet.Tables(0).Rows.Count > 0 Then
			
			'Store the current record
			intPos = CurrentRowPointer
			
			blnResult = NavigateToRecordNumber(intPos, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
			
			blnResult = PopulateScreen(CurrentDataRow)
			
		End If

        'Get the lookups and the contents of the drop downs
        Call InitCountryStateLookup()

        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboGroupTag, cnDBConnection)
		blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboTitle, cnDBConnection)
		blnResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, cboDepartment, cnDBConnection)
		PopulateAbsenceComboBox()
		
		FormMode = SBS_FORM_MODE_BROWSE
		
		' Cleared after the screen is refilled, so the freshly loaded values count as unchanged.
		HasBeenChanged = False
		
		Exit Sub
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description, "", "")
		
	End Sub
	
	''' <summary>
	''' Only Yes saves. No returns without saving and the caller carries on; Cancel stops it.
	''' </summary>
	Private Function CheckForChanges() As Boolean
		
		On Error GoTo ErrHandler
		' Cancel returns False, so that the caller stops and the edits stay.
		CheckForChanges = True
		' When nothing has changed, no prompt is shown and the function returns True.
		Dim intAnswer As MsgBoxResult
		
		If HasBeenChanged = True Then
			
			intAnswer = MsgBox("The content of this screen has been changed, do you wish to save first before continuing?", MsgBoxStyle.YesNoCancel, "Content has been changed")
			If intAnswer = MsgBoxResult.Cancel Then Return False
			If intAnswer = MsgBoxResult.Yes Then
				
				' SavePersonnelData gets True only when the screen holds a new record and False
				' for an existing one. After Yes or No the function returns True so the caller
				' carries on.
				If FormMode = SBS_FORM_MODE_NEW Then
					
					SavePersonnelData(True)
					
				Else
					
					SavePersonnelData(False)
					
				End If
				
			End If
			
		End If
		
		Exit Function
		
ErrHandler: 
		SBSErrorHandling("frmPersonnel.vb", "CheckForChanges", Err.Number, Err.Source, Err.Description, "", "")
		
	End Function
End Class
