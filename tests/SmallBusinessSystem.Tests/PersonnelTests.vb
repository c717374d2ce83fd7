Imports System.Reflection
Imports System.Linq

''' <summary>
''' The personnel module: frmPersonnel, dlgNextOfKin, dlgPersonnel_Qualf and dlgAbsences, driven as
''' the program joins them. Paths that end in a MsgBox (the save and delete confirmations) are run
''' through the modSBS function that they call.
''' </summary>
Public Class PersonnelTests

    ''' <summary>
    ''' Each test starts from empty personnel tables and cleared counters, with absence rates for
    ''' ANNUAL and SICK only.
    ''' </summary>
    Private Function Setup() As MySqlConnection
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "PERSONNEL", "PERSONNEL_NEXTOF_KIN", "PERSONNEL_QUALIFICATION", "QUALIFICATION", _
                    "PERSONNEL_ABSENCES", "HISTORY", "EXTRA_INFO", "DOCUMENTS", "COUNTRIES", "LOOKUP_VALUES")
        ' The ID counters start again, so the rows keep the order in which they were added.
        Call New MySqlCommand("DELETE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE '%\_ABSRATE' OR SETTINGS_NAME IN " & _
            "('PERSONNEL_ID_COUNTER', 'PERSONNEL_ABS_ID_COUNTER', 'PERSONNEL_QUALF_ID_COUNTER', 'NEXT_OF_KIN_ID_COUNTER')", cn).ExecuteNonQuery()
        ' The rates as Absence Setup keeps them: hours gained per week.
        SaveSingleProgramSetting("ANNUAL_ABSRATE", "4", cn)
        ' These two rate settings are what make ANNUAL and SICK the only absence types the forms
        ' offer.
        SaveSingleProgramSetting("SICK_ABSRATE", "2", cn)
        Return cn
    End Function

    ''' <summary>
    ''' An empty ID loads every person; a given ID loads only that person, as dlgSystemEvents opens
    ''' the form.
    ''' </summary>
    Private Function OpenForm(ByVal cn As MySqlConnection, Optional ByVal strPersonnelID As String = "") As frmPersonnel
        Dim frm As New frmPersonnel
        frm.DatabaseConnection = cn
        frm.PersonnelID = strPersonnelID
        frm.Show()
        Return frm
    End Function

    Private Sub CloseForm(ByVal frm As Form)
        ' Only frmPersonnel has its change flag cleared; other forms are closed as they are.
        If TypeOf frm Is frmPersonnel Then CType(frm, frmPersonnel).HasBeenChanged = False
        frm.Close()
        ' Disposed after Close, so a closed form is not left behind between tests.
        frm.Dispose()
    End Sub

    ''' <summary>New record, fields filled, saved as SavePersonnelData does (insert, browse, refresh).</summary>
    Private Function AddPerson(ByVal frm As frmPersonnel, ByVal strFirstName As String, ByVal rbStatus As RadioButton, _
                               Optional ByVal dtStart As Date = #1/1/2020#) As String
        ' Switches the form to new-record mode before the fields are typed.
        frm.mnuNewRecord.PerformClick()
        frm.txtFirstName.Text = strFirstName
        frm.txtLastName.Text = "Smith"
        frm.dtpStartDate.Value = dtStart
        rbStatus.Checked = True
        ' Called directly, since the save button's path ends in a message box.
        Assert.True(InsertNewPersonnelData(frm))
        frm.FormMode = SBS_FORM_MODE_BROWSE
        ' The refresh reloads the records in browse mode, so the form shows the stored row.
        frm.mnuRefreshRecord.PerformClick()
        ' The ID is looked up by first name, so each test must add people with different first
        ' names.
        Return CStr(Scalar(frm.DatabaseConnection, "SELECT PERSONNEL_ID FROM PERSONNEL WHERE FIRST_NAME = '" & strFirstName & "'"))
    End Function

    <Fact>
    Public Sub NewPersonIsSavedWithWorkStatusAndAbsenceSettingRows()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Try
            frm.mnuNewRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            ' The ID box shows the auto-assigned placeholder until the insert creates the real ID.
            Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtPersonnelID.Text)
            Assert.False(frm.mnuUnlockRecord.Enabled)

            Dim strID As String = AddPerson(frm, "Ann", frm.rbPartTime)
            Assert.Equal("PARTTIME", Scalar(cn, "SELECT WORK_STATUS FROM PERSONNEL"))
            ' The insert also writes one SETTING row per absence type with a rate, here ANNUAL and
            ' SICK.
            Assert.Equal("ANNUAL,SICK", Scalar(cn, "SELECT GROUP_CONCAT(ABSENCE_TYPE ORDER BY ABSENCE_TYPE) FROM PERSONNEL_ABSENCES " & _
                                                   "WHERE RECORD_FLAG = 'SETTING' AND PERSONNEL_ID = '" & strID & "'"))
            ' Shown as saved after the refresh, and in browse mode.
            Assert.Equal(strID, frm.txtPersonnelID.Text)
            Assert.True(frm.rbPartTime.Checked)
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.Equal("[Record No : 1 out of 1]", frm.lblRecordNumber.Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub OpenAllOrOnePersonAndNavigate()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Dim strFirst As String = AddPerson(frm, "Ann", frm.rbFullTime)
        Dim strSecond As String = AddPerson(frm, "Bob", frm.rbCasual)
        ' Closed so the next form loads both people from the database afresh.
        CloseForm(frm)

        frm = OpenForm(cn)
        Try
            Assert.Equal("Ann", frm.txtFirstName.Text)
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            frm.mnuNavNext.PerformClick()
            Assert.Equal("Bob", frm.txtFirstName.Text)
            Assert.True(frm.rbCasual.Checked)
            ' The toolbar's First button must move to the first record, as the menu does.
            ClickToolbar(frm.tbbNavFirst)
            Assert.Equal("Ann", frm.txtFirstName.Text)
            frm.mnuNavLast.PerformClick()
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
        Finally
            CloseForm(frm)
        End Try

        ' As dlgSystemEvents opens it: one person only, until Load All.
        frm = OpenForm(cn, strSecond)
        Try
            Assert.Equal("Bob", frm.txtFirstName.Text)
            Assert.Equal("[Record No : 1 out of 1]", frm.lblRecordNumber.Text)
            ' Load All replaces the single record with every person and moves to the first, Ann.
            frm.mnuLoadAllRecord.PerformClick()
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            Assert.Equal(strFirst, frm.txtPersonnelID.Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockEditUpdateAndLockAgain()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Try
            Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
            ' Locked: typing does not count as a change.
            frm.txtLastName.Text = "Jones"
            Assert.False(frm.HasBeenChanged)

            ' The toggle button is pushed in by the click.
            frm.tbbUnlockRecord.Pushed = True
            ' The click on a pushed toggle puts the form into update mode and enables the
            ' child-record buttons.
            ClickToolbar(frm.tbbUnlockRecord)
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
            Assert.True(frm.cmdAddQualf.Enabled)
            frm.txtLastName.Text = "Brown"
            frm.rbCasual.Checked = True
            Assert.True(frm.HasBeenChanged And frm.cmdSave.Enabled)
            ' Called directly, since the save button's path ends in a message box.
            Assert.True(UpdatePersonnelData(frm))
            Assert.Equal("Brown|CASUAL", Scalar(cn, "SELECT CONCAT(LAST_NAME, '|', WORK_STATUS) FROM PERSONNEL WHERE PERSONNEL_ID = '" & strID & "'"))

            ' The menu item toggles the lock back on, returning to browse mode.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.False(frm.cmdSave.Enabled Or frm.cmdAddQualf.Enabled)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteRemovesPersonWithAllChildRows()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Try
            ' Bob is kept to show that the delete touches only the current person's rows.
            Dim strKeep As String = AddPerson(frm, "Bob", frm.rbFullTime)
            Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
            ' Each person gets one row in each child table, with an ID made from a letter and the
            ' owner's ID.
            For Each strOwner As String In New String() {strID, strKeep}
                Exec(cn, "INSERT INTO PERSONNEL_NEXTOF_KIN (NEXTOFKIN_ID, PERSONNEL_ID) VALUES ('N" & strOwner & "', '" & strOwner & "')")
                Exec(cn, "INSERT INTO PERSONNEL_QUALIFICATION (PQ_ID, PERSONNEL_ID, RENEWABLE, RENEW_DATE) VALUES ('Q" & strOwner & "', '" & strOwner & "', 'False', NOW())")
                Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('H" & strOwner & "', 'PERSONNEL', 'PERSONNEL_ID', '" & strOwner & "')")
                Exec(cn, "INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('X" & strOwner & "', 'PERSONNEL', 'PERSONNEL_ID', '" & strOwner & "')")
                Exec(cn, "INSERT INTO DOCUMENTS (DOCUMENT_ID, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('D" & strOwner & "', 'PERSONNEL', 'PERSONNEL_ID', '" & strOwner & "')")
            Next
            ' Ann was added last, so Navigate Last brings her up for deletion.
            frm.mnuNavLast.PerformClick()
            Assert.Equal(strID, frm.txtPersonnelID.Text)

            Assert.True(DeletePersonnelData(frm))
            ' PERSONNEL_ABSENCES holds the SETTING rows written by the insert, so Bob still has
            ' rows there.
            For Each strTable As String In New String() {"PERSONNEL", "PERSONNEL_NEXTOF_KIN", "PERSONNEL_QUALIFICATION", "PERSONNEL_ABSENCES"}
                Assert.Equal(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM " & strTable & " WHERE PERSONNEL_ID = '" & strID & "'")))
                Assert.NotEqual(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM " & strTable & " WHERE PERSONNEL_ID = '" & strKeep & "'")))
            Next
            ' 3 is Bob's single row in each of HISTORY, EXTRA_INFO and DOCUMENTS; Ann's three are
            ' gone.
            Assert.Equal(3L, CLng(Scalar(cn, "SELECT (SELECT COUNT(*) FROM HISTORY) + (SELECT COUNT(*) FROM EXTRA_INFO) + (SELECT COUNT(*) FROM DOCUMENTS)")))
        Finally
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub AddressPickListsFollowTheChosenCountryAndState()
        Dim cn As MySqlConnection = Setup()
        ' Columns are country, state, city and suburb; two distinct countries appear.
        Exec(cn, "INSERT INTO COUNTRIES VALUES ('Australia', 'NSW', 'Sydney', 'Bondi'), ('Australia', 'VIC', 'Melbourne', 'Carlton'), ('New Zealand', 'Auckland', 'Auckland', 'Ponsonby')")
        Dim frm As frmPersonnel = OpenForm(cn)
        Dim dlg As New dlgNextOfKin
        Try
            dlg.DatabaseConnection = cn
            dlg.FormMode = SBS_FORM_MODE_NEW
            dlg.Show()
            ' The same cascade is checked on the personnel form and on the next-of-kin dialog.
            For Each cbo As ComboBox() In New ComboBox()() {New ComboBox() {frm.cboCountry, frm.cboState, frm.cboCity, frm.cboSuburb}, _
                                                             New ComboBox() {dlg.cboCountry, dlg.cboState, dlg.cboCity, dlg.cboSuburb}}
                ' Two items, because the three rows hold two distinct countries.
                Assert.Equal(2, cbo(0).Items.Count)
                cbo(0).SelectedItem = "Australia"
                Assert.Equal(New Object() {"NSW", "VIC"}, cbo(1).Items.Cast(Of Object).OrderBy(Function(o) o).ToArray())
                cbo(1).SelectedItem = "VIC"
                ' Choosing VIC leaves one city, and with it one suburb.
                Assert.Equal(New Object() {"Melbourne"}, cbo(2).Items.Cast(Of Object).ToArray())
                Assert.Equal(New Object() {"Carlton"}, cbo(3).Items.Cast(Of Object).ToArray())
            Next
        Finally
            CloseForm(dlg)
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub NextOfKinIsAddedUpdatedAndShownReadOnlyInBrowse()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
        Dim dlg As New dlgNextOfKin
        Try
            dlg.DatabaseConnection = cn
            dlg.PersonnelID = strID
            dlg.FormMode = SBS_FORM_MODE_NEW
            dlg.Show()
            ' Save stays disabled until both first name and relationship are filled.
            Assert.False(dlg.cmdSave.Enabled)
            dlg.txtFirstName.Text = "Carl"
            dlg.cboRelationship.Text = "Brother"
            Assert.True(dlg.cmdSave.Enabled)
            Assert.True(InsertNextOfKin(dlg))
            CloseForm(dlg)
            Dim strNOK As String = CStr(Scalar(cn, "SELECT NEXTOFKIN_ID FROM PERSONNEL_NEXTOF_KIN WHERE PERSONNEL_ID = '" & strID & "'"))

            dlg = New dlgNextOfKin
            dlg.DatabaseConnection = cn
            dlg.PersonnelID = strID
            dlg.NextOfKinID = strNOK
            dlg.FormMode = SBS_FORM_MODE_UPDATE
            dlg.Show()
            Assert.Equal("Carl|Brother", dlg.txtFirstName.Text & "|" & dlg.cboRelationship.Text)
            ' A freshly loaded record counts as unchanged, so Save is disabled until a field is
            ' edited.
            Assert.False(dlg.cmdSave.Enabled)
            dlg.txtWorkNo.Text = "555 1234"
            Assert.True(dlg.cmdSave.Enabled)
            Assert.True(UpdateNextOfKin(dlg))
            ' Cancel disposes the dialog; the update made just before is already stored.
            dlg.cmdCancel.PerformClick()
            Assert.True(dlg.IsDisposed)
            Assert.Equal("555 1234", Scalar(cn, "SELECT WORK_NO FROM PERSONNEL_NEXTOF_KIN"))

            dlg = New dlgNextOfKin
            dlg.DatabaseConnection = cn
            dlg.NextOfKinID = strNOK
            dlg.FormMode = SBS_FORM_MODE_BROWSE
            dlg.Show()
            dlg.txtFirstName.Text = "Changed"
            ' In browse mode an edit does not enable Save.
            Assert.False(dlg.cmdSave.Enabled)

            ' The next-of-kin tab lists the row.
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal("Carl", frm.lvwNextOfKin.Items(0).Text)
            ' The work number is shown in sub-item 5 of the next-of-kin list.
            Assert.Equal("555 1234", frm.lvwNextOfKin.Items(0).SubItems(5).Text)
        Finally
            CloseForm(dlg)
            CloseForm(frm)
        End Try
    End Sub

    ''' <summary>Adds a qualification through the dialog in NEW mode, from the QUALIFICATION row strQualfID.</summary>
    Private Sub AddQualification(ByVal cn As MySqlConnection, ByVal strPersonnelID As String, ByVal strQualfID As String, ByVal dtRenew As Date)
        Dim dlg As New dlgPersonnel_Qualf
        dlg.DatabaseConnection = cn
        dlg.PersonnelID = strPersonnelID
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.Show()
        dlg.cboQualificationID.SelectedItem = strQualfID
        dlg.dtpDateTaken.Value = #3/1/2020#
        dlg.dtpDateGranted.Value = #4/1/2020#
        dlg.dtpRenewalDate.Value = dtRenew
        ' Save in this dialog stores the row and disposes the dialog, as the next check requires.
        dlg.cmdSave.PerformClick()
        Assert.True(dlg.IsDisposed)
    End Sub

    <Fact>
    Public Sub QualificationsAreAddedEditedAndMarkedExpiredOrValid()
        Dim cn As MySqlConnection = Setup()
        ' The fifth value marks each qualification renewable.
        Exec(cn, "INSERT INTO QUALIFICATION VALUES ('FA1', 'First Aid', 'Senior first aid', 'Red Cross', 'True', 3), ('FL1', 'Forklift', 'Forklift licence', 'WorkSafe', 'True', 5)")
        Dim frm As frmPersonnel = OpenForm(cn)
        Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
        Dim dlg As dlgPersonnel_Qualf = Nothing
        Try
            ' A renewal date a year past is expected to show as EXPIRED, one a year ahead as
            ' VALID.
            AddQualification(cn, strID, "FA1", Today.AddYears(-1))
            AddQualification(cn, strID, "FL1", Today.AddYears(1))
            ' Vendor and renewable flag are copied from the QUALIFICATION row into the person's
            ' qualification.
            Assert.Equal("Red Cross|True", Scalar(cn, "SELECT CONCAT(VENDOR, '|', RENEWABLE) FROM PERSONNEL_QUALIFICATION WHERE QUALF_ID = 'FA1'"))

            frm.mnuRefreshRecord.PerformClick()
            Dim strStates As String = ""
            For Each itm As ListViewItem In frm.lvwQualification.Items
                strStates &= itm.Text & "=" & itm.SubItems(6).Text & ";"
            Next
            ' Column 6 holds the state, read in list order.
            Assert.Equal("First Aid=EXPIRED;Forklift=VALID;", strStates)

            ' Opened from the list in update mode: the stored row is shown and can be changed.
            dlg = New dlgPersonnel_Qualf
            dlg.DatabaseConnection = cn
            dlg.PersonnelID = strID
            ' Each list item's Tag holds its PQ_ID, which the dialog loads in update mode.
            dlg.PQ_ID = CStr(frm.lvwQualification.Items(0).Tag)
            dlg.FormMode = SBS_FORM_MODE_UPDATE
            dlg.Show()
            ' Dates are compared by their short form, so the time part plays no part.
            Assert.Equal("FA1|Senior first aid|" & Today.AddYears(-1).ToShortDateString(), _
                         dlg.cboQualificationID.Text & "|" & dlg.txtQualfDesc.Text & "|" & dlg.dtpRenewalDate.Value.ToShortDateString())
            Assert.False(dlg.cmdSave.Enabled)
            ' Moving the renewal two years ahead changes First Aid from EXPIRED to VALID.
            dlg.dtpRenewalDate.Value = Today.AddYears(2)
            dlg.cmdSave.PerformClick()
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal("VALID", frm.lvwQualification.Items(0).SubItems(6).Text)

            ' Browse mode: read only.
            dlg = New dlgPersonnel_Qualf
            dlg.DatabaseConnection = cn
            dlg.PQ_ID = CStr(frm.lvwQualification.Items(0).Tag)
            dlg.FormMode = SBS_FORM_MODE_BROWSE
            dlg.Show()
            Assert.Equal("FA1", dlg.cboQualificationID.Text)
            ' In browse mode both the description and Save are disabled.
            Assert.False(dlg.txtQualfDesc.Enabled Or dlg.cmdSave.Enabled)
        Finally
            If dlg IsNot Nothing Then CloseForm(dlg)
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub QualificationListSortsTheRenewDateColumnAsDates()
        Dim cn As MySqlConnection = Setup()
        Exec(cn, "INSERT INTO QUALIFICATION VALUES ('FA1', 'First Aid', '', '', 'True', 3), ('FL1', 'Forklift', '', '', 'True', 5)")
        Dim frm As frmPersonnel = OpenForm(cn)
        Try
            Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
            ' First Aid renews on 15 Jan 2031 and Forklift on 1 Dec 2030.
            AddQualification(cn, strID, "FA1", #1/15/2031#)
            AddQualification(cn, strID, "FL1", #12/1/2030#)
            frm.mnuRefreshRecord.PerformClick()
            frm.tabPersonnelDetails.SelectedTab = frm.tabQualification
            ' OnColumnClick is protected; raising it for column 5, the renew date, sorts the list.
            GetType(ListView).GetMethod("OnColumnClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
                .Invoke(frm.lvwQualification, New Object() {New ColumnClickEventArgs(5)})
            ' Sorted as dates, 1 Dec 2030 comes before 15 Jan 2031, so Forklift is first.
            Assert.Equal("Forklift", frm.lvwQualification.Items(0).Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

    ''' <summary>Adds an absence through the dialog in NEW mode.</summary>
    Private Sub AddAbsence(ByVal cn As MySqlConnection, ByVal strPersonnelID As String, ByVal strType As String, ByVal strHours As String)
        Dim dlg As New dlgAbsences
        dlg.DatabaseConnection = cn
        dlg.PersonnelID = strPersonnelID
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.Show()
        ' The absence types offered are the two with rate settings from Setup.
        Assert.Equal(New Object() {"ANNUAL", "SICK"}, dlg.cboAbsenceType.Items.Cast(Of Object).OrderBy(Function(o) o).ToArray())
        dlg.cboAbsenceType.SelectedItem = strType
        dlg.txtNoOfHours.Text = strHours
        dlg.txtReason.Text = "Leave"
        dlg.cmdSave.PerformClick()
        Assert.True(dlg.IsDisposed)
    End Sub

    <Fact>
    Public Sub AbsencesAreRecordedAndRemainingHoursCalculated()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Dim dlg As dlgAbsences = Nothing
        Try
            ' 70 days of service = 10 weeks; annual rate 4 hours a week gives 40 hours.
            Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime, Today.AddDays(-70))
            AddAbsence(cn, strID, "ANNUAL", "12")
            AddAbsence(cn, strID, "SICK", "3")
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal(2, frm.lvwAbsences.Items.Count)
            ' Hours are shown with two decimals.
            Assert.Equal("12.00", frm.lvwAbsences.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "ANNUAL").SubItems(2).Text)

            ' The absence types are still those of Absence Setup after the refresh.
            Assert.Equal(New Object() {"ANNUAL", "SICK"}, frm.cboAbsenceType.Items.Cast(Of Object).OrderBy(Function(o) o).ToArray())
            frm.tabPersonnelDetails.SelectedTab = frm.tabAbsences
            ' Choosing ANNUAL and pressing update shows the hours still owed for that type.
            frm.cboAbsenceType.SelectedItem = "ANNUAL"
            frm.cmdAbsUpdate.PerformClick()
            ' 40 hours earned less 12 taken gives 28; at 8 hours a day that is 3.50 days.
            Assert.Equal("28 (3.50 days)", frm.txtNoOfAbsHours.Text)
            ' A week not yet completed gains nothing: 74 days are still 10 weeks.
            Assert.Equal(28.0, CalculateAbsences(strID, "ANNUAL", Today.AddDays(-74), cn))

            ' Opened from the list in update mode and changed.
            dlg = New dlgAbsences
            dlg.DatabaseConnection = cn
            dlg.PersonnelID = strID
            dlg.PersonnelAbsenceID = CStr(frm.lvwAbsences.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "ANNUAL").Tag)
            dlg.FormMode = SBS_FORM_MODE_UPDATE
            dlg.Show()
            Assert.Equal("ANNUAL|12.00", dlg.cboAbsenceType.Text & "|" & dlg.txtNoOfHours.Text)
            ' With 20 hours taken, 40 less 20 leaves 20 hours, which is 2.50 days of 8 hours.
            dlg.txtNoOfHours.Text = "20"
            dlg.cmdSave.PerformClick()
            frm.cmdAbsUpdate.PerformClick()
            Assert.Equal("20 (2.50 days)", frm.txtNoOfAbsHours.Text)

            ' Not full time: nothing is calculated.
            frm.txtNoOfAbsHours.Text = ""
            ' Part time is not full time, so no remaining hours are worked out.
            frm.rbPartTime.Checked = True
            frm.cmdAbsUpdate.PerformClick()
            Assert.Equal("", frm.txtNoOfAbsHours.Text)
        Finally
            If dlg IsNot Nothing Then CloseForm(dlg)
            CloseForm(frm)
        End Try
    End Sub

    <Fact>
    Public Sub ChildTabsListHistoryExtraInfoAndDocuments()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmPersonnel = OpenForm(cn)
        Try
            Dim strID As String = AddPerson(frm, "Ann", frm.rbFullTime)
            ' One row in each child table, owned by this person through PERSONNEL_ID.
            Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, HISTORY_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('H1', 'Hired', 'PERSONNEL', 'PERSONNEL_ID', '" & strID & "')")
            Exec(cn, "INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, FIELD_NAME, FIELD_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('X1', 'Shoe size', '9', 'PERSONNEL', 'PERSONNEL_ID', '" & strID & "')")
            Exec(cn, "INSERT INTO DOCUMENTS (DOCUMENT_ID, DOCUMENT_TYPE, DOCUMENT_PATH, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('D1', 'CV', '/tmp/cv.txt', 'PERSONNEL', 'PERSONNEL_ID', '" & strID & "')")
            frm.mnuRefreshRecord.PerformClick()
            ' Each tab lists its row after the refresh; the document path is in sub-item 2.
            Assert.Equal("Hired|Shoe size|9|CV|/tmp/cv.txt", frm.lvwHistory.Items(0).Text & "|" & frm.lvwXtraInfo.Items(0).Text & "|" & _
                         frm.lvwXtraInfo.Items(0).SubItems(1).Text & "|" & frm.lvwDocuments.Items(0).Text & "|" & frm.lvwDocuments.Items(0).SubItems(2).Text)
        Finally
            CloseForm(frm)
        End Try
    End Sub

End Class
