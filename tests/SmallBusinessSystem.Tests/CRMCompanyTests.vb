Imports System.IO
Imports System.Reflection

''' <summary>
''' The CRM company module (frmCRMCompany), its contact and opportunity dialogs, and the history,
''' extra-info and document dialogs, driven as the company form drives them. Save and delete paths
''' that end in a message box are run through the modSBS function that the form calls there.
''' </summary>
Public Class CRMCompanyTests

    ''' <summary>Two companies (C1, C2), one contact of C1 and one child row of each kind.</summary>
    Private Shared Function SeedCompanies() As MySqlConnection
        ' Every table the tests touch is emptied first, so the counts and GROUP_CONCAT results
        ' below depend only on these seed rows.
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "CUSTOMER_COMPANY", "COMPANY_CONTACTS", "COMPANY_OPPORTUNITY", "HISTORY", "DOCUMENTS", "EXTRA_INFO", "COUNTRIES", "LOOKUP_VALUES")
        ' C1 and C2 differ in name, city and country, so navigation can be checked on any of these
        ' fields. Only C1 gets contacts and child rows.
        Exec(cn, "INSERT INTO CUSTOMER_COMPANY (COMPANY_ID, COMPANY_NAME, ADDRESS_1, CITY, COUNTRY, PHONE_NO1, PAYMENT_TERMS) VALUES " &
                 "('C1','Acme Pty','1 Main St','Melbourne','Australia','03 1111',30), ('C2','Birch Ltd','2 High St','Auckland','New Zealand','09 2222',14)")
        ' Ann Lee and Zed Adams fall in opposite orders by first name and by last name, so sorting
        ' on either name column visibly reorders the list.
        Exec(cn, "INSERT INTO COMPANY_CONTACTS (COMPANY_ID, CONTACT_ID, FIRST_NAME, LAST_NAME, DOB) VALUES ('C1','K1','Ann','Lee','1980-05-06'), ('C1','K2','Zed','Adams','1970-01-02')")
        ' History, extra info and documents link to their owner through TABLE_OWNER plus a key
        ' name and value, here CUSTOMER_COMPANY, COMPANY_ID and C1, rather than through a company
        ' column.
        Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, HISTORY_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('H1','Phoned','CUSTOMER_COMPANY','COMPANY_ID','C1')")
        Exec(cn, "INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, FIELD_NAME, FIELD_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('X1','Account','A-7','CUSTOMER_COMPANY','COMPANY_ID','C1')")
        Exec(cn, "INSERT INTO DOCUMENTS (DOCUMENT_ID, DOCUMENT_TYPE, DOCUMENT_NAME, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('D1','Contract','Deal','CUSTOMER_COMPANY','COMPANY_ID','C1')")
        Exec(cn, "INSERT INTO COMPANY_OPPORTUNITY (OPPORTUNITY_ID, COMPANY_ID, TOPIC, SUMMARY) VALUES ('O1','C1','Renewal','Two more seats')")
        Return cn
    End Function

    ''' <summary>
    ''' An empty CompanyID loads every company; a given ID loads only that one. The properties are
    ''' set before Show because the assertions expect the record to be loaded once Show returns.
    ''' </summary>
    Private Shared Function OpenCompanyForm(ByVal cn As MySqlConnection, Optional ByVal strCompanyID As String = "") As frmCRMCompany
        Dim frm As New frmCRMCompany
        frm.DatabaseConnection = cn
        frm.CompanyID = strCompanyID
        frm.Show()
        Return frm
    End Function

    ''' <summary>Clears the dirty flag so that closing never reaches the save prompt.</summary>
    Private Shared Sub CloseForm(ByVal frm As Object)
        ' frm is typed Object, so these member calls bind late and the same helper serves
        ' frmCRMCompany and each child dialog.
        frm.HasBeenChanged = False
        frm.Close()
        frm.Dispose()
    End Sub

    Private Shared Function ItemTexts(ByVal lvw As ListView) As String
        ' Each item's text is followed by a semicolon. For example, Ann and Zed give Ann;Zed; and
        ' an empty list gives an empty string.
        Dim strTexts As String = ""
        For Each itm As ListViewItem In lvw.Items
            strTexts &= itm.Text & ";"
        Next
        Return strTexts
    End Function

    <Fact>
    Public Sub OpenShowsCompaniesWithTheirTabsAndNavigates()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' The form opens on C1 as record 1 of 2, in browse mode.
            Assert.Equal("C1", frm.txtCompanyID.Text)
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            ' Each child list shows C1's seeded rows: contacts by first name, history by text,
            ' opportunities by topic, documents by type and extra info by field name.
            Assert.Equal("Ann;Zed;", ItemTexts(frm.lstContacts))
            Assert.Equal("Phoned;", ItemTexts(frm.lvwCRMCompHistory))
            Assert.Equal("Renewal;", ItemTexts(frm.lvwOpportunities))
            Assert.Equal("Contract;", ItemTexts(frm.lvwDocuments))
            Assert.Equal("Account;", ItemTexts(frm.lvwCompXtraInfo))

            frm.mnuNavNext.PerformClick()
            Assert.Equal("Birch Ltd", frm.txtCompanyName.Text)
            ' C2 has no contacts, so moving to it reloads the child lists and empties them.
            Assert.Equal(0, frm.lstContacts.Items.Count)
            frm.mnuNavPrevious.PerformClick()
            Assert.Equal("C1", frm.txtCompanyID.Text)
            frm.mnuNavLast.PerformClick()
            Assert.Equal("C2", frm.txtCompanyID.Text)
            frm.mnuNavFirst.PerformClick()
            Assert.Equal("C1", frm.txtCompanyID.Text)
            ' The toolbar acts on the button's text.
            ClickToolbar(frm.tbbNavLast)
            ' The toolbar's Last button lands on record 2 of 2, the same as the menu item does.
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
            ClickToolbar(frm.tbbNavPrevious)
            Assert.Equal("C1", frm.txtCompanyID.Text)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpenOneCompanyByIDThenLoadAllAndRefresh()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn, "C2")
        Try
            Assert.Equal("Birch Ltd", frm.txtCompanyName.Text)
            ' Opened by ID, the record set holds C2 alone, and Refresh keeps it that way.
            Assert.Equal("[Record No : 1 out of 1]", frm.lblRecordNumber.Text)
            ClickToolbar(frm.tbbRefresh)
            Assert.Equal("Birch Ltd", frm.txtCompanyName.Text)

            ' Load All replaces the single-company set with every company and starts again at
            ' record 1.
            frm.mnuLoadAllRecord.PerformClick()
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            frm.mnuNavNext.PerformClick()

            ' The row is changed directly in the database to show that Refresh rereads it while
            ' staying on the current record, 2 of 2.
            Exec(cn, "UPDATE CUSTOMER_COMPANY SET COMPANY_NAME = 'Birch Group' WHERE COMPANY_ID = 'C2'")
            ClickToolbar(frm.tbbRefresh)
            Assert.Equal("Birch Group", frm.txtCompanyName.Text)
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewCompanyIsClearedTrackedAndInserted()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' New record mode clears every field and child list. The ID box holds the
            ' auto-assigned marker until the insert supplies a real ID.
            ClickToolbar(frm.tbbNewRecord)
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtCompanyID.Text)
            Assert.Equal("", frm.txtCompanyName.Text)
            Assert.Equal(0, frm.lstContacts.Items.Count)
            ' Save stays off until a field changes, and unlocking does not apply to a record that
            ' has not been saved.
            Assert.False(frm.cmdSave.Enabled Or frm.mnuUnlockRecord.Enabled)

            frm.txtCompanyName.Text = "Cedar & Co"
            frm.cboPayTerms.Text = "45"
            ' Typing into a field marks the form as changed and enables Save on both the button
            ' and the menu.
            Assert.True(frm.cmdSave.Enabled And frm.mnuSaveRecord.Enabled)

            ' What SaveCompanyData does in new mode before its success message.
            Assert.True(InsertNewCompanyData(frm))
            ' The insert writes the generated ID back into txtCompanyID, which is how the row is
            ' found below.
            Dim strID As String = frm.txtCompanyID.Text
            Assert.NotEqual(SBS_AUTO_ASSIGNED, strID)
            ' Payment terms typed as 45 read back through CONCAT as 45, giving Cedar & Co|45.
            Assert.Equal("Cedar & Co|45", Scalar(cn, "SELECT CONCAT(COMPANY_NAME, '|', PAYMENT_TERMS) FROM CUSTOMER_COMPANY WHERE COMPANY_ID = '" & strID & "'"))
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UnlockEditUpdateAndLockCompany()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' Browsing: edits are not tracked and the child buttons are off.
            frm.txtRemarks.Text = "typed while locked"
            Assert.False(frm.cmdSave.Enabled Or frm.cmdAddCompHist.Enabled Or frm.cmdAddContact.Enabled)

            ' Unlock switches to update mode, checks the menu item, pushes the toolbar button and
            ' turns on the child add buttons. Save still waits for an edit.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
            Assert.True(frm.mnuUnlockRecord.Checked And frm.tbbUnlockRecord.Pushed)
            Assert.True(frm.cmdAddCompHist.Enabled And frm.cmdAddOpp.Enabled And frm.cmdAddContact.Enabled)
            Assert.False(frm.cmdSave.Enabled)

            frm.txtCompanyName.Text = "Acme Holdings"
            Assert.True(frm.HasBeenChanged And frm.cmdSave.Enabled)
            ' What SaveCompanyData does outside new mode before its success message.
            Assert.True(UpdateCompanyData(frm))
            ' The update wrote the form's fields over the row keyed by the displayed company ID,
            ' C1.
            Assert.Equal("Acme Holdings", Scalar(cn, "SELECT COMPANY_NAME FROM CUSTOMER_COMPANY WHERE COMPANY_ID = 'C1'"))

            ' The flag is cleared first, so locking again does not stop at the unsaved-changes
            ' prompt.
            frm.HasBeenChanged = False
            ' A second Unlock click toggles back to browse mode and turns the child add buttons
            ' off.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.False(frm.mnuUnlockRecord.Checked Or frm.cmdAddCompHist.Enabled)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DeleteCompanyRemovesItsContactsAndChildRows()
        Dim cn As MySqlConnection = SeedCompanies()
        ' H2 belongs to C2, so the delete can be seen to remove only C1's own history.
        Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, HISTORY_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('H2','Other','CUSTOMER_COMPANY','COMPANY_ID','C2')")
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' What DeleteRecord does once the user has confirmed.
            Assert.True(DeleteCompanyData(frm))
            Assert.Equal("C2", Scalar(cn, "SELECT GROUP_CONCAT(COMPANY_ID) FROM CUSTOMER_COMPANY"))
            ' The summed counts come back as Long, hence 0L. C1 owned every seeded contact,
            ' document and extra-info row, so all three totals drop to zero.
            Assert.Equal(0L, Scalar(cn, "SELECT (SELECT COUNT(*) FROM COMPANY_CONTACTS) + (SELECT COUNT(*) FROM DOCUMENTS) + (SELECT COUNT(*) FROM EXTRA_INFO)"))
            Assert.Equal("H2", Scalar(cn, "SELECT GROUP_CONCAT(HISTORY_ID) FROM HISTORY"))
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddressAndLookupListsComeFromTheirTables()
        Dim cn As MySqlConnection = SeedCompanies()
        ' One row per country, each with a state, city and suburb, feeds the cascading address
        ' combos.
        Exec(cn, "INSERT INTO COUNTRIES (COUNTRY_NAME, STATE_NAME, CITY_NAME, SUBURB_NAME) VALUES " &
                 "('Australia','Victoria','Melbourne','Carlton'), ('New Zealand','Auckland Region','Auckland','Ponsonby')")
        ' Lookup rows are matched by module name CRM_COMPANY and by the combo's own control name.
        Exec(cn, "INSERT INTO LOOKUP_VALUES (MODULE_NAME, LOOKUP_NAME, LOOKUP_VALUE) VALUES ('CRM_COMPANY','cboCompanyType','Wholesale'), ('CRM_COMPANY','cboPayTerms','30')")
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            Assert.Equal(2, frm.cboCountry.Items.Count)
            ' Before a country is chosen, the suburb combo holds both rows' suburbs.
            Assert.Equal(2, frm.cboSuburb.Items.Count)
            Assert.Equal("Wholesale", frm.cboCompanyType.Items(0))
            Assert.Equal("30", frm.cboPayTerms.Items(0))

            ' Choosing New Zealand narrows the state list to Auckland Region alone and the city
            ' list to Auckland.
            frm.cboCountry.SelectedIndex = frm.cboCountry.Items.IndexOf("New Zealand")
            Assert.Equal("Auckland Region", frm.cboState.Items(0))
            Assert.Equal(1, frm.cboState.Items.Count)
            Assert.Equal("Auckland", frm.cboCity.Items(0))
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ContactsSortByColumnAndRemoveWithNothingSelectedKeepsEveryRow()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' ListView.OnColumnClick is protected, so reflection raises the ColumnClick event the
            ' form sorts on. A second click on the same column reverses the first click's order.
            Dim miColumnClick As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
            miColumnClick.Invoke(frm.lstContacts, New Object() {New ColumnClickEventArgs(1)})
            Assert.Equal("Zed;Ann;", ItemTexts(frm.lstContacts))
            miColumnClick.Invoke(frm.lstContacts, New Object() {New ColumnClickEventArgs(1)})
            Assert.Equal("Ann;Zed;", ItemTexts(frm.lstContacts))

            frm.mnuUnlockRecord.PerformClick()
            ' With no row selected in any list, each Remove button deletes nothing.
            frm.cmdRemoveContact.PerformClick()
            frm.cmdRemoveCompHist.PerformClick()
            frm.cmdRemoveOpp.PerformClick()
            frm.cmdRemoveXtraInfo.PerformClick()
            Assert.Equal(2, frm.lstContacts.Items.Count)
            ' 5 is the seed's 2 contacts plus 1 history, 1 opportunity and 1 extra-info row, all
            ' still present.
            Assert.Equal(5L, Scalar(cn, "SELECT (SELECT COUNT(*) FROM COMPANY_CONTACTS) + (SELECT COUNT(*) FROM HISTORY) + (SELECT COUNT(*) FROM COMPANY_OPPORTUNITY) + (SELECT COUNT(*) FROM EXTRA_INFO)"))
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewContactCopiesCompanyAddressAndIsInserted()
        Dim cn As MySqlConnection = SeedCompanies()
        ' As cmdAddContact_Click sets it up.
        Dim dlg As New dlgContactsForm
        ' CompanyID ties the new contact to C1 and is the company the same-address copy reads
        ' from. The marker in txtContactID waits for the insert to assign a real ID.
        dlg.CompanyID = "C1"
        dlg.DatabaseConnection = cn
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.txtContactID.Text = SBS_AUTO_ASSIGNED
        dlg.Show()
        Try
            ' A new contact has no key yet, so its history, document and extra-info buttons stay
            ' off.
            Assert.False(dlg.cmdAddContactHist.Enabled Or dlg.cmdAddContactDoc.Enabled Or dlg.cmdAddXtraInfo.Enabled)
            dlg.txtFirstName.Text = "Bea"
            dlg.txtLastName.Text = "Kent"
            Assert.True(dlg.cmdSave.Enabled)
            ' Checking the box copies C1's seeded address and phone into the contact, giving 1
            ' Main St and 03 1111.
            dlg.chkSameAddressAsCompany.Checked = True
            Assert.Equal("1 Main St", dlg.txtAddress1.Text)
            Assert.Equal("03 1111", dlg.txtWorkNo.Text)
            ' VB date literals are month/day/year, so this is 4 March 1990, stored as DOB
            ' 1990-03-04.
            dlg.dtpDateOfBirth.Value = #3/4/1990#

            ' What SaveContactData does in new mode before its success message.
            Assert.True(InsertNewContactData(dlg))
            Assert.Equal("Kent|1 Main St|1990-03-04", Scalar(cn, "SELECT CONCAT(LAST_NAME, '|', ADDRESS_1, '|', DOB) FROM COMPANY_CONTACTS WHERE FIRST_NAME = 'Bea' AND COMPANY_ID = 'C1'"))
        Finally
            CloseForm(dlg)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ContactOpensWithItsListsAndIsUpdated()
        Dim cn As MySqlConnection = SeedCompanies()
        ' Contact-owned rows use two key pairs, COMPANY_ID C1 and CONTACT_ID K1, under the owner
        ' COMPANY_CONTACTS.
        Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, HISTORY_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1, KEY_FIELDNAME_2, KEY_FIELDVALUE_2) VALUES ('H2','Met Ann','COMPANY_CONTACTS','COMPANY_ID','C1','CONTACT_ID','K1')")
        Exec(cn, "INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, FIELD_NAME, FIELD_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1, KEY_FIELDNAME_2, KEY_FIELDVALUE_2) VALUES ('X2','Pet','Cat','COMPANY_CONTACTS','COMPANY_ID','C1','CONTACT_ID','K1')")
        Exec(cn, "INSERT INTO DOCUMENTS (DOCUMENT_ID, DOCUMENT_TYPE, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1, KEY_FIELDNAME_2, KEY_FIELDVALUE_2) VALUES ('D2','CV','COMPANY_CONTACTS','COMPANY_ID','C1','CONTACT_ID','K1')")
        ' As lstContacts_DoubleClick sets it up on an unlocked company.
        Dim dlg As New dlgContactsForm
        dlg.FormMode = SBS_FORM_MODE_UPDATE
        dlg.DatabaseConnection = cn
        dlg.CompanyID = "C1"
        ' CurrentContactID picks K1, whose fields and three child lists load on Show.
        dlg.CurrentContactID = "K1"
        dlg.Show()
        Try
            Assert.Equal("Ann", dlg.txtFirstName.Text)
            ' #5/6/1980# is 6 May 1980, the seeded DOB. Date drops any time part the picker holds.
            Assert.Equal(#5/6/1980#, dlg.dtpDateOfBirth.Value.Date)
            Assert.Equal("Met Ann;", ItemTexts(dlg.lstContactHistory))
            Assert.Equal("Pet;", ItemTexts(dlg.lstExtraInfo))
            Assert.Equal("CV;", ItemTexts(dlg.lstContactDocument))
            Assert.True(dlg.cmdAddContactHist.Enabled And dlg.cmdAddXtraInfo.Enabled)
            ' Loading the record is not an edit, so Save stays off until a field changes.
            Assert.False(dlg.cmdSave.Enabled)

            dlg.txtLastName.Text = "Lee-Ross"
            Assert.True(dlg.cmdSave.Enabled)
            ' What SaveContactData does outside new mode before its success message.
            Assert.True(UpdateContactData(dlg))
            ' The untouched DOB is written back unchanged alongside the new last name.
            Assert.Equal("Lee-Ross|1980-05-06", Scalar(cn, "SELECT CONCAT(LAST_NAME, '|', DOB) FROM COMPANY_CONTACTS WHERE CONTACT_ID = 'K1'"))
        Finally
            CloseForm(dlg)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OpportunityIsSavedNewThenShownReadOnlyAndUpdated()
        Dim cn As MySqlConnection = SeedCompanies()
        ' As cmdAddOpp_Click sets it up.
        Dim dlg As New dlgCompOpportunity
        ' No OpportunityID is set, so the dialog starts empty and Save inserts a new row.
        dlg.DatabaseConnection = cn
        dlg.CompanyID = "C1"
        dlg.FormMode = SBS_FORM_MODE_NEW
        dlg.Show()
        ' The contact combo lists C1's two contacts, in the Last,First [ID] form typed below.
        Assert.Equal(2, dlg.cboContactName.Items.Count)
        dlg.cboTopic.Text = "Upgrade"
        dlg.txtSummary.Text = "Move to gold plan"
        dlg.cboContactName.Text = "Lee,Ann [K1]"
        dlg.dtpFollowupDate.Value = #7/8/2030#
        dlg.chkRemindUser.Checked = True
        dlg.cboImportance.Text = "High"
        ' The dialog closes itself after saving, which is why IsDisposed is then True.
        dlg.cmdSave.PerformClick()
        Assert.True(dlg.IsDisposed)
        ' The generated ID is found by topic, which only this row has.
        Dim strID As String = Scalar(cn, "SELECT OPPORTUNITY_ID FROM COMPANY_OPPORTUNITY WHERE TOPIC = 'Upgrade'")
        ' Company, contact text, follow-up date as yyyy-MM-dd, reminder flag and importance all
        ' reach the row.
        Assert.Equal("C1|Lee,Ann [K1]|2030-07-08|True|High", Scalar(cn, "SELECT CONCAT(COMPANY_ID, '|', CONTACT_NAME, '|', FOLLOW_UP_DATE, '|', REMIND_USER, '|', IMPORTANCE) FROM COMPANY_OPPORTUNITY WHERE OPPORTUNITY_ID = '" & strID & "'"))

        ' As lvwOpportunities_DoubleClick sets it up on a locked company: read-only.
        dlg = New dlgCompOpportunity
        dlg.DatabaseConnection = cn
        dlg.CompanyID = "C1"
        dlg.OpportunityID = strID
        dlg.FormMode = SBS_FORM_MODE_BROWSE
        dlg.Show()
        Assert.Equal("Move to gold plan", dlg.txtSummary.Text)
        Assert.True(dlg.chkRemindUser.Checked)
        ' The saved summary and reminder show, but the summary box is read-only, and the topic
        ' combo and Save are disabled.
        Assert.True(dlg.txtSummary.ReadOnly)
        Assert.False(dlg.cboTopic.Enabled Or dlg.cmdSave.Enabled)
        CloseForm(dlg)

        dlg = New dlgCompOpportunity
        dlg.DatabaseConnection = cn
        dlg.CompanyID = "C1"
        dlg.OpportunityID = strID
        ' Update mode edits the same row. Save writes the new summary and keeps the topic as it
        ' was.
        dlg.FormMode = SBS_FORM_MODE_UPDATE
        dlg.Show()
        dlg.txtSummary.Text = "Move to platinum"
        dlg.cmdSave.PerformClick()
        Assert.Equal("Move to platinum|Upgrade", Scalar(cn, "SELECT CONCAT(SUMMARY, '|', TOPIC) FROM COMPANY_OPPORTUNITY WHERE OPPORTUNITY_ID = '" & strID & "'"))
        cn.Close()
    End Sub

    ''' <summary>Sets up a child dialog for company C1 as the company form's add and open handlers do.</summary>
    Private Shared Sub SetOwner(ByVal dlg As Object, ByVal cn As MySqlConnection, ByVal strMode As String)
        ' CurrentUserID becomes the row's creator, matched later as CREATED_BY tester. The owner
        ' fields give the same CUSTOMER_COMPANY, COMPANY_ID, C1 link as the seed rows.
        dlg.DatabaseConnection = cn
        dlg.CurrentUserID = "tester"
        dlg.OwnerTableName = SBS_CRM_COMPANY_TABLE_NAME
        dlg.KeyFieldName1 = "COMPANY_ID"
        dlg.KeyFieldValue1 = "C1"
        dlg.FormMode = strMode
    End Sub

    <Fact>
    Public Sub HistoryNoteIsInsertedShownAndUpdated()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim dlg As New dlgHistory
        SetOwner(dlg, cn, SBS_FORM_MODE_NEW)
        ' The ID box gets the auto-assigned marker before Show, as for the other new records.
        dlg.txtHistoryID.Text = SBS_AUTO_ASSIGNED
        dlg.Show()
        dlg.txtRemarks.Text = "Sent quote"
        Assert.True(dlg.cmdSave.Enabled)
        ' What SaveContactHistData does in new mode before its success message.
        Assert.True(InsertHistory(dlg))
        CloseForm(dlg)
        ' The new row is found by its text, its owner link and the creator taken from
        ' CurrentUserID.
        Dim strID As String = Scalar(cn, "SELECT HISTORY_ID FROM HISTORY WHERE HISTORY_TEXT = 'Sent quote' AND TABLE_OWNER = 'CUSTOMER_COMPANY' AND KEY_FIELDVALUE_1 = 'C1' AND CREATED_BY = 'tester'")

        dlg = New dlgHistory
        SetOwner(dlg, cn, SBS_FORM_MODE_BROWSE)
        dlg.ContactHistoryID = strID
        dlg.Show()
        Assert.Equal("Sent quote", dlg.txtRemarks.Text)
        ' In browse mode typing does not enable Save, and Cancel then closes and disposes the
        ' dialog.
        dlg.txtRemarks.Text = "typed while browsing"
        Assert.False(dlg.cmdSave.Enabled)
        dlg.cmdCancel.PerformClick()
        Assert.True(dlg.IsDisposed)

        dlg = New dlgHistory
        SetOwner(dlg, cn, SBS_FORM_MODE_UPDATE)
        dlg.ContactHistoryID = strID
        dlg.Show()
        ' Update mode loads the note without marking it changed. The direct UpdateHistory call
        ' below then rewrites HISTORY_TEXT.
        Assert.False(dlg.cmdSave.Enabled)
        dlg.txtRemarks.Text = "Sent revised quote"
        Assert.True(UpdateHistory(dlg))
        CloseForm(dlg)
        Assert.Equal("Sent revised quote", Scalar(cn, "SELECT HISTORY_TEXT FROM HISTORY WHERE HISTORY_ID = '" & strID & "'"))
        cn.Close()
    End Sub

    <Fact>
    Public Sub ExtraInfoFieldIsInsertedShownAndUpdated()
        Dim cn As MySqlConnection = SeedCompanies()
        ' The field-name combo is filled from lookup rows stored under the owner table's name and
        ' the lookup name cboFieldName.
        Exec(cn, "INSERT INTO LOOKUP_VALUES (MODULE_NAME, LOOKUP_NAME, LOOKUP_VALUE) VALUES ('CUSTOMER_COMPANY','cboFieldName','Credit limit')")
        Dim dlg As New dlgExtraInfo
        SetOwner(dlg, cn, SBS_FORM_MODE_NEW)
        dlg.txtXtraInfoID.Text = SBS_AUTO_ASSIGNED
        dlg.Show()
        Assert.Equal("Credit limit", dlg.cboFieldName.Items(0))
        dlg.cboFieldName.Text = "Credit limit"
        dlg.txtFieldValue.Text = "5000"
        Assert.True(dlg.cmdSave.Enabled)
        ' What SaveXtraInfoData does in new mode before its success message.
        Assert.True(InsertXtraInfo(dlg))
        CloseForm(dlg)
        Dim strID As String = Scalar(cn, "SELECT EXTRA_INFO_ID FROM EXTRA_INFO WHERE FIELD_NAME = 'Credit limit' AND FIELD_TEXT = '5000' AND KEY_FIELDVALUE_1 = 'C1'")

        dlg = New dlgExtraInfo
        SetOwner(dlg, cn, SBS_FORM_MODE_UPDATE)
        dlg.XtraInfoID = strID
        dlg.Show()
        Assert.Equal("5000", dlg.txtFieldValue.Text)
        Assert.False(dlg.cmdSave.Enabled)
        dlg.txtFieldValue.Text = "8000"
        Assert.True(UpdateXtraInfo(dlg))
        ' Cancel after the direct update does not undo it; the row already holds 8000.
        dlg.cmdCancel.PerformClick()
        Assert.True(dlg.IsDisposed)
        Assert.Equal("8000", Scalar(cn, "SELECT FIELD_TEXT FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & strID & "'"))
        cn.Close()
    End Sub

    <Fact>
    Public Sub DocumentIsCopiedOrMovedUnderItsOwnerFolderAndRecorded()
        Dim cn As MySqlConnection = SeedCompanies()
        ' The document root setting is pointed at a new temp folder for this test, and the old
        ' value is restored in Finally.
        Dim strSettings As String = SettingsFile()
        Dim strOldRoot As String = ReadSettingsInXML("Settings", "Document Root Path", strSettings, "", False)
        Dim strRoot As String = Path.Combine(Path.GetTempPath(), "sbs-docs-" & Guid.NewGuid().ToString("N"))
        Dim strSource As String = Path.Combine(Path.GetTempPath(), "offer-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(strSource, "offer")
        SaveSettingsInXML("Settings", "Document Root Path", strRoot, strSettings)
        Try
            ' UploadDocuments is private, so reflection calls it. Its second argument is ByRef,
            ' and Invoke writes the destination path back into that slot of the argument array.
            Dim miUpload As MethodInfo = GetType(dlgDocuments).GetMethod("UploadDocuments", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Files land under the root, then the documents folder, then the owner table, then
            ' KEY_FIELDNAME_1-KEY_FIELDVALUE_1, here CUSTOMER_COMPANY\COMPANY_ID-C1\.
            Dim strFolder As String = strRoot & SBS_FOLDER_DOCUMENTS & "\CUSTOMER_COMPANY\COMPANY_ID-C1\"
            ' As cmdAddDocs_Click sets it up; cmdSave uploads, then inserts the row.
            Dim dlg As New dlgDocuments
            SetOwner(dlg, cn, SBS_FORM_MODE_NEW)
            dlg.txtDocID.Text = SBS_AUTO_ASSIGNED
            dlg.Show()
            dlg.rbCopyFile.Checked = True
            dlg.txtDocPath.Text = strSource
            dlg.cboDocType.Text = "Offer"
            dlg.txtDocName.Text = "Spring offer"
            Dim args As Object() = {strSource, ""}
            ' With Copy chosen, the file is copied into the owner folder under its own name and
            ' the source file stays.
            Assert.True(miUpload.Invoke(dlg, args))
            Assert.Equal(strFolder & Path.GetFileName(strSource), args(1))
            Assert.True(File.Exists(args(1)) And File.Exists(strSource))
            ' InsertDocuments is given the uploaded path, not the original, so the row points at
            ' the copy in the owner folder.
            Assert.True(InsertDocuments(dlg, args(1)))
            CloseForm(dlg)
            Dim strID As String = Scalar(cn, "SELECT DOCUMENT_ID FROM DOCUMENTS WHERE DOCUMENT_NAME = 'Spring offer' AND TABLE_OWNER = 'CUSTOMER_COMPANY' AND KEY_FIELDVALUE_1 = 'C1'")

            ' Move takes the source away.
            dlg = New dlgDocuments
            SetOwner(dlg, cn, SBS_FORM_MODE_NEW)
            dlg.Show()
            dlg.rbMoveFile.Checked = True
            ' The second source has a different name, so its move does not land on the copy
            ' already in the folder.
            Dim strMoved As String = strSource & ".moved"
            File.WriteAllText(strMoved, "moved")
            args = New Object() {strMoved, ""}
            Assert.True(miUpload.Invoke(dlg, args))
            Assert.True(File.Exists(args(1)) And Not File.Exists(strMoved))
            CloseForm(dlg)

            ' As cmdModifyDocument_Click sets it up on an unlocked company.
            dlg = New dlgDocuments
            SetOwner(dlg, cn, SBS_FORM_MODE_UPDATE)
            dlg.ContactDocID = strID
            dlg.Show()
            Assert.Equal("Spring offer", dlg.txtDocName.Text)
            ' In update mode the file path cannot be changed, and Save waits for an edit such as
            ' the remarks.
            Assert.False(dlg.cmdBrowsePath.Enabled Or dlg.cmdSave.Enabled)
            dlg.txtRemarks.Text = "signed"
            Assert.True(dlg.cmdSave.Enabled)
            Assert.True(UpdateDocuments(dlg))
            CloseForm(dlg)
            Assert.Equal("signed", Scalar(cn, "SELECT REMARKS FROM DOCUMENTS WHERE DOCUMENT_ID = '" & strID & "'"))
        Finally
            ' The setting is restored and the temp source and document tree are removed even when
            ' an assertion has failed.
            SaveSettingsInXML("Settings", "Document Root Path", strOldRoot, strSettings)
            If File.Exists(strSource) Then File.Delete(strSource)
            If Directory.Exists(strRoot) Then Directory.Delete(strRoot, True)
            cn.Close()
        End Try
    End Sub

End Class
