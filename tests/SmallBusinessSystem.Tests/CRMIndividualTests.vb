''' <summary>
''' The CRM individual customer module (frmCRMIndividual) as a user runs it: two customers, a
''' history note, address and title lookups are loaded before the form opens.
''' </summary>
Public Class CRMIndividualTests
    Implements IDisposable

    Private ReadOnly cn As MySqlConnection
    Private ReadOnly frm As frmCRMIndividual

    ''' <summary>
    ''' Rows go in before the form is created, so its first load reads two customers, two notes for
    ''' C1 and none for C2, two titles and two address rows. C1 sorts first, so the form opens on
    ''' Ann, record 1 of 2.
    ''' </summary>
    Public Sub New()
        cn = OpenConnection()
        ' Every table the form reads or a test writes to is emptied first, so rows left by other
        ' test classes cannot change the counts asserted here.
        EmptyTables(cn, "CUSTOMER_INDIVIDUAL", "HISTORY", "DOCUMENTS", "EXTRA_INFO", "COUNTRIES", "LOOKUP_VALUES")
        Exec(cn, "INSERT INTO CUSTOMER_INDIVIDUAL (CUSTOMER_ID, TITLE, FIRST_NAME, LAST_NAME, CITY, DOB, CREATION_DATE) VALUES " & _
             "('C1', 'Ms', 'Ann', 'Adams', 'Sydney', '1980-03-04', NOW()), ('C2', 'Mr', 'Bob', 'Brown', 'Melbourne', '1975-06-07', NOW())")
        Exec(cn, "INSERT INTO COUNTRIES VALUES ('Australia', 'NSW', 'Sydney', 'Bondi'), ('Australia', 'VIC', 'Melbourne', 'Carlton')")
        ' Both titles are stored under the CRM customer module and the combo name cboTitle, which
        ' is why cboTitle ends up with exactly two items.
        Exec(cn, "INSERT INTO LOOKUP_VALUES VALUES ('" & SBS_MODULE_CRM_CUSTOMER & "', 'cboTitle', 'Mr'), ('" & SBS_MODULE_CRM_CUSTOMER & "', 'cboTitle', 'Ms')")
        ' Both notes belong to C1 and their times differ: Called is 2024-01-15 and Visited is
        ' 2023-12-01. The column-click test relies on this to tell ascending order from
        ' descending.
        Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, HISTORY_TEXT, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1, MODIFIED_TIME) VALUES " & _
             "('H1', 'Called', 'CUSTOMER_INDIVIDUAL', 'CUSTOMER_ID', 'C1', '2024-01-15 10:00:00'), " & _
             "('H2', 'Visited', 'CUSTOMER_INDIVIDUAL', 'CUSTOMER_ID', 'C1', '2023-12-01 10:00:00')")
        ' The connection is set before Show, because opening the form already reads customers,
        ' history and lookups through it.
        frm = New frmCRMIndividual
        frm.DatabaseConnection = cn
        frm.Show()
    End Sub

    ''' <summary>
    ''' Clearing HasBeenChanged first lets a test that left edits pending close the form like any
    ''' other. A test that used mnuExit has already disposed the form, so Close is skipped for it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not frm.IsDisposed Then
            frm.HasBeenChanged = False
            frm.Close()
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' The array is declared with upper bound Count - 1, which gives it exactly Count slots. For
    ''' example, items NSW and VIC give "NSW,VIC". With no items the bound is -1, so the array is
    ''' empty and the result is "".
    ''' </summary>
    Private Function ItemsOf(ByVal cbo As ComboBox) As String
        Dim objItems(cbo.Items.Count - 1) As Object
        cbo.Items.CopyTo(objItems, 0)
        Return Join(objItems, ",")
    End Function

    <Fact>
    Public Sub OpenShowsFirstCustomerWithHistoryAndLookups()
        Assert.Equal("C1", frm.txtCustomerID.Text)
        Assert.Equal("Ann", frm.txtFirstName.Text)
        Assert.Equal(New Date(1980, 3, 4), frm.dtpDateOfBirth.Value.Date)
        ' The label is the shared stub followed by the position and total, here "1 out of 2]".
        Assert.Equal(SBS_FORM_RECORD_LABEL_STUB & "1 out of 2]", frm.lblRecordNumber.Text)
        Assert.Equal(2, frm.lstHistory.Items.Count)
        Assert.Equal(2, frm.cboTitle.Items.Count)
        Assert.Equal(2, frm.cboCity.Items.Count)
        Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
        ' In browse mode neither Save nor Add Details may be enabled.
        Assert.False(frm.cmdSave.Enabled Or frm.cmdAddDetails.Enabled)
    End Sub

    <Fact>
    Public Sub NavigationMovesWithinTheCustomersAndStopsAtTheEnds()
        frm.mnuNavNext.PerformClick()
        Assert.Equal("Bob", frm.txtFirstName.Text)
        ' A second Next on the last record stays on C2. C2 has no notes, so the history list is
        ' empty.
        frm.mnuNavNext.PerformClick()
        Assert.Equal(SBS_FORM_RECORD_LABEL_STUB & "2 out of 2]", frm.lblRecordNumber.Text)
        Assert.Equal(0, frm.lstHistory.Items.Count)
        frm.mnuNavFirst.PerformClick()
        ' Previous on the first record stays on C1 rather than wrapping round to C2.
        frm.mnuNavPrevious.PerformClick()
        Assert.Equal("C1", frm.txtCustomerID.Text)
        frm.mnuNavLast.PerformClick()
        Assert.Equal("C2", frm.txtCustomerID.Text)
    End Sub

    <Fact>
    Public Sub ToolbarButtonsActOnTheirText()
        ClickToolbar(frm.tbbNavNext)
        Assert.Equal("C2", frm.txtCustomerID.Text)
        ' Pushed is set before the click so the handler sees the button as pressed, as a real
        ' toggle press would leave it.
        frm.tbbUnlockRecord.Pushed = True
        ClickToolbar(frm.tbbUnlockRecord)
        Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
        ' Moving to another record while unlocked puts the form back into browse mode, as the next
        ' asserts show.
        ClickToolbar(frm.tbbNavFirst)
        Assert.Equal("C1", frm.txtCustomerID.Text)
        Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
        ClickToolbar(frm.tbbNewRecord)
        Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtCustomerID.Text)
        Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
    End Sub

    <Fact>
    Public Sub UnlockTracksChangesAndLockOrExitEndsEditing()
        ' An edit made while the record is locked is not tracked as a change.
        frm.txtFirstName.Text = "Anna"
        Assert.False(frm.HasBeenChanged)
        frm.mnuUnlockRecord.PerformClick()
        Assert.True(frm.mnuUnlockRecord.Checked And frm.tbbUnlockRecord.Pushed And frm.cmdAddDetails.Enabled)
        Assert.Equal("CRM Module - Individual - [UPDATE]", frm.Text)
        ' Unlocking alone leaves Save disabled; only a change enables it.
        Assert.False(frm.cmdSave.Enabled)
        frm.dtpDateOfBirth.Value = New Date(1981, 1, 1)
        Assert.True(frm.HasBeenChanged And frm.cmdSave.Enabled)
        ' The flag is reset between checks so that each control is shown to set it on its own.
        ' Here the city combo's text alone enables Save again.
        frm.HasBeenChanged = False
        frm.cboCity.Text = "Bondi"
        Assert.True(frm.cmdSave.Enabled)
        frm.HasBeenChanged = False
        ' A second click on the checked menu item locks the record again.
        frm.mnuUnlockRecord.PerformClick()
        Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
        Assert.False(frm.mnuUnlockRecord.Checked Or frm.cmdAddDetails.Enabled)
        ' Exit with no pending change disposes the form, and Dispose then skips Close.
        frm.mnuExit.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    ' Save (cmdSave, menu, toolbar) ends in a confirmation box, so the form's fields are saved
    ' here through the functions that SaveCustomerData calls.
    <Fact>
    Public Sub SaveInsertsNewCustomerAndUpdatesUnlockedOne()
        frm.mnuNewRecord.PerformClick()
        ' A new record starts with empty fields, and Save stays disabled until one of them is
        ' typed into.
        Assert.Equal("", frm.txtFirstName.Text)
        Assert.False(frm.cmdSave.Enabled)
        frm.txtFirstName.Text = "Cara"
        frm.txtLastName.Text = "Cole"
        frm.dtpDateOfBirth.Value = New Date(1990, 2, 3)
        Assert.True(frm.cmdSave.Enabled)
        Assert.True(InsertNewCustomerData(frm))
        ' The DOB column is read back as a date and formatted, so the check compares only the day
        ' 1990-02-03 and ignores how the value is stored.
        Assert.Equal("1990-02-03", CDate(Scalar(cn, "SELECT DOB FROM CUSTOMER_INDIVIDUAL WHERE FIRST_NAME = 'Cara'")).ToString("yyyy-MM-dd"))

        frm.HasBeenChanged = False
        ' Last lands on C2 here, because the update below is checked against C2. So the inserted
        ' customer is not yet among the form's loaded records.
        frm.mnuNavLast.PerformClick()
        frm.mnuUnlockRecord.PerformClick()
        frm.txtLastName.Text = "Burns"
        Assert.True(UpdateCustomerData(frm))
        Assert.Equal("Burns", Scalar(cn, "SELECT LAST_NAME FROM CUSTOMER_INDIVIDUAL WHERE CUSTOMER_ID = 'C2'"))
        ' Three rows: the two seeded customers plus Cara. The update changed C2 in place and added
        ' no row.
        Assert.Equal(3L, Scalar(cn, "SELECT COUNT(*) FROM CUSTOMER_INDIVIDUAL"))
    End Sub

    <Fact>
    Public Sub RefreshRereadsTheRecordAndLoadAllTheWholeTable()
        frm.mnuNavNext.PerformClick()
        Exec(cn, "UPDATE CUSTOMER_INDIVIDUAL SET FIRST_NAME = 'Robert' WHERE CUSTOMER_ID = 'C2'")
        ' C2 is changed and C3 added directly in the table, behind the form's back.
        Exec(cn, "INSERT INTO CUSTOMER_INDIVIDUAL (CUSTOMER_ID, FIRST_NAME, DOB) VALUES ('C3', 'Dan', '1970-01-01')")
        ' Refresh rereads both the current record and the total: the form stays on record 2, now
        ' Robert, out of 3.
        frm.mnuRefreshRecord.PerformClick()
        Assert.Equal("Robert", frm.txtFirstName.Text)
        Assert.Equal(SBS_FORM_RECORD_LABEL_STUB & "2 out of 3]", frm.lblRecordNumber.Text)
        ' C3 is dropped from the form's in-memory table only. Load All showing 3 again proves it
        ' rereads the database and returns to the first record.
        frm.CurrentDataSet.Tables(0).Rows.RemoveAt(2)
        frm.mnuLoadAllRecord.PerformClick()
        Assert.Equal("C1", frm.txtCustomerID.Text)
        Assert.Equal(SBS_FORM_RECORD_LABEL_STUB & "1 out of 3]", frm.lblRecordNumber.Text)
    End Sub

    ' Delete asks for confirmation first; DeleteRecord then runs DeleteCustomerData and reloads.
    <Fact>
    Public Sub DeleteRemovesTheCustomerWithItsDetails()
        ' H3 belongs to C2, while X1 and D1 belong to C1, the record the form is showing.
        Exec(cn, "INSERT INTO HISTORY (HISTORY_ID, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('H3', 'CUSTOMER_INDIVIDUAL', 'CUSTOMER_ID', 'C2')")
        Exec(cn, "INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('X1', 'CUSTOMER_ID', 'C1')")
        Exec(cn, "INSERT INTO DOCUMENTS (DOCUMENT_ID, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('D1', 'CUSTOMER_ID', 'C1')")
        Assert.True(DeleteCustomerData(frm))
        frm.mnuLoadAllRecord.PerformClick()
        Assert.Equal("C2", frm.txtCustomerID.Text)
        Assert.Equal(SBS_FORM_RECORD_LABEL_STUB & "1 out of 1]", frm.lblRecordNumber.Text)
        ' Only C1's notes H1 and H2 are gone. GROUP_CONCAT over the one remaining row gives just
        ' "H3".
        Assert.Equal("H3", Scalar(cn, "SELECT GROUP_CONCAT(HISTORY_ID) FROM HISTORY"))
        ' The sum of the two counts is 0 only if C1's extra-info row and document row are both
        ' gone.
        Assert.Equal(0L, Scalar(cn, "SELECT (SELECT COUNT(*) FROM EXTRA_INFO) + (SELECT COUNT(*) FROM DOCUMENTS)"))
    End Sub

    <Fact>
    Public Sub AddressPickListsFollowTheChosenCountryAndState()
        ' Choosing Australia fills the states from both country rows. Choosing VIC then narrows
        ' city and suburb to the single VIC row.
        frm.cboCountry.SelectedIndex = frm.cboCountry.Items.IndexOf("Australia")
        Assert.Equal("NSW,VIC", ItemsOf(frm.cboState))
        frm.cboState.SelectedIndex = frm.cboState.Items.IndexOf("VIC")
        Assert.Equal("Melbourne", ItemsOf(frm.cboCity))
        Assert.Equal("Carlton", ItemsOf(frm.cboSuburb))
    End Sub

    ' cmdAddDetails shows the dialogs set up as here; their Save runs these inserts.
    <Fact>
    Public Sub DetailTabsListTheAddedNoteDocumentAndExtraInfo()
        ' The record is unlocked first, since the earlier tests show Add Details is enabled only
        ' while unlocked.
        frm.mnuUnlockRecord.PerformClick()
        ' Each dialog is keyed to the customer by owner table, key field CUSTOMER_ID and the shown
        ' ID C1. This ties the note, document and extra info to the customer.
        Dim dlgNote As New dlgHistory With {.DatabaseConnection = cn, .OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME, _
            .KeyFieldName1 = "CUSTOMER_ID", .KeyFieldValue1 = frm.txtCustomerID.Text, .FormMode = SBS_FORM_MODE_NEW}
        dlgNote.txtRemarks.Text = "Sent brochure"
        Assert.True(InsertHistory(dlgNote))
        Dim dlgDoc As New dlgDocuments With {.DatabaseConnection = cn, .OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME, _
            .KeyFieldName1 = "CUSTOMER_ID", .KeyFieldValue1 = frm.txtCustomerID.Text, .FormMode = SBS_FORM_MODE_NEW}
        dlgDoc.txtDocName.Text = "Contract"
        Assert.True(InsertDocuments(dlgDoc, "/tmp/contract.pdf"))
        Dim dlgXtra As New dlgExtraInfo With {.DatabaseConnection = cn, .OwnerTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME, _
            .KeyFieldName1 = "CUSTOMER_ID", .KeyFieldValue1 = frm.txtCustomerID.Text, .FormMode = SBS_FORM_MODE_NEW}
        dlgXtra.cboFieldName.Text = "Hobby"
        dlgXtra.txtFieldValue.Text = "Sailing"
        Assert.True(InsertXtraInfo(dlgXtra))

        ' Refresh reloads the detail tabs. History now holds the two seeded notes plus the new
        ' one. The document path is in sub-item 2 and the extra-info value in sub-item 1.
        frm.mnuRefreshRecord.PerformClick()
        Assert.Equal(3, frm.lstHistory.Items.Count)
        Assert.Equal("/tmp/contract.pdf", frm.lstDocuments.Items(0).SubItems(2).Text)
        Assert.Equal("Sailing", frm.lstExtraInfo.Items(0).SubItems(1).Text)

        ' Double-clicking a note opens dlgHistory on the item's Tag.
        Dim itmNote As ListViewItem = frm.lstHistory.FindItemWithText("Sent brochure")
        ' The list item's Tag carries the note's ID. Opening the dialog in browse mode with that
        ' ID reads the remarks back.
        Dim dlgOpen As New dlgHistory With {.DatabaseConnection = cn, .ContactHistoryID = itmNote.Tag, .FormMode = SBS_FORM_MODE_BROWSE}
        dlgOpen.Show()
        Assert.Equal("Sent brochure", dlgOpen.txtRemarks.Text)
        dlgOpen.Close()
    End Sub

    <Fact>
    Public Sub HistoryColumnClickSortsByDateBothWays()
        ' OnColumnClick is protected, so it is called through reflection on the history list with
        ' column 1, as a user's header click would raise it.
        Dim ColumnClick = Sub() GetType(ListView).GetMethod("OnColumnClick", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic) _
            .Invoke(frm.lstHistory, New Object() {New ColumnClickEventArgs(1)})
        ' The first click puts the older note, Visited, first; the second reverses the order so
        ' Called, the newer one, comes first.
        ColumnClick()
        Assert.Equal("Visited", frm.lstHistory.Items(0).Text)
        ColumnClick()
        Assert.Equal("Called", frm.lstHistory.Items(0).Text)
    End Sub

End Class
