''' <summary>
''' The Administration dialogs of frmMain: report manager and viewer, lookup values,
''' qualifications and absence setup. Steps that end in a message box (the report manager's save
''' and delete, every delete confirmation) call the module function that the step runs.
''' </summary>
Public Class AdministrationTests

    ''' <summary>
    ''' Writes a real file in the temp folder, because ReportDocument.Load throws
    ''' FileNotFoundException for a path that does not exist. Only the file's presence matters; its
    ''' content is never read.
    ''' </summary>
    Private Function TemplateFile(ByVal strName As String) As String
        Dim strPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), strName)
        System.IO.File.WriteAllText(strPath, "stand-in template")
        Return strPath
    End Function

    ''' <summary>
    ''' COUNT(*) comes back as a 64-bit value, so CInt narrows it for comparison with Integer
    ''' counts.
    ''' </summary>
    Private Function ReportCount(ByVal cn As MySqlConnection) As Integer
        Return CInt(Scalar(cn, "SELECT COUNT(*) FROM REPORT"))
    End Function

    <Fact>
    Public Sub ReportManagerAddsShowsUpdatesAndDeletesReports()
        Dim cn As MySqlConnection = OpenConnection()
        ' REPORT is emptied first, so the list starts with no entries and the two inserts below
        ' leave exactly two rows.
        EmptyTables(cn, "REPORT")
        Dim dlg As New dlgReportManager
        Try
            dlg.DatabaseConnection = cn
            dlg.Show()
            Assert.Equal(0, dlg.lstReportIDs.Items.Count)
            ' The module combo is already filled when Show returns, and the loop below picks one
            ' of its two choices by report ID.
            Assert.Equal(2, dlg.cboModule.Items.Count)

            ' New, pick the template, save (SaveReportData's insert and reset), twice.
            For Each strID As String In New String() {"INV_STD", "QUO_STD"}
                dlg.cmdAddReport.PerformClick()
                ' After New the ID box is editable. For a saved report picked from the list it
                ' turns read-only, as checked further down.
                Assert.False(dlg.txtReportID.ReadOnly)
                dlg.txtReportID.Text = strID
                dlg.txtReportDesc.Text = "Standard " & strID
                dlg.cboModule.SelectedItem = If(strID = "INV_STD", SBS_MODULE_INVOICE, SBS_MODULE_QUOTE)
                dlg.txtReportPath.Text = TemplateFile(strID & ".rpt")
                Assert.True(dlg.cmdSave.Enabled)
                ' True from InsertReportData means the REPORT row was written with the ID,
                ' description, module and template path typed above.
                Assert.True(InsertReportData(dlg))
                ' Clearing the dirty flag by hand does the reset that follows a successful save,
                ' so the next New click starts from an unchanged dialog.
                dlg.HasBeenChanged = False
            Next
            Assert.Equal(2, ReportCount(cn))

            ' Reopened, the list shows both; picking one fills the fields, unchanged.
            dlg.Dispose()
            ' A fresh dialog reloads its list from the database, which shows that both rows were
            ' committed and not only added to the old dialog's list.
            dlg = New dlgReportManager
            dlg.DatabaseConnection = cn
            dlg.Show()
            Assert.Equal(2, dlg.lstReportIDs.Items.Count)
            ' Selecting by item text loads that report's fields. Loading them does not count as an
            ' edit, so the ID turns read-only and Save stays off.
            dlg.lstReportIDs.SelectedItem = "QUO_STD"
            Assert.Equal("Standard QUO_STD", dlg.txtReportDesc.Text)
            Assert.Equal(SBS_MODULE_QUOTE, dlg.cboModule.Text)
            Assert.True(dlg.txtReportID.ReadOnly And Not dlg.cmdSave.Enabled)

            ' A save that fails (a description longer than its column) leaves the edit unsaved.
            dlg.txtReportDesc.Text = New String("x"c, 256)
            dlg.cmdSave.PerformClick()
            Assert.True(dlg.HasBeenChanged)
            ' Typing a valid description keeps the dialog marked as changed, so Save stays enabled
            ' and the direct update then succeeds.
            dlg.txtReportDesc.Text = "Quote, long form"
            Assert.True(dlg.cmdSave.Enabled)
            Assert.True(UpdateReportData(dlg))
            Assert.Equal("Quote, long form", Scalar(cn, "SELECT REPORT_DESC FROM REPORT WHERE REPORT_ID = 'QUO_STD'"))

            ' DeleteReportData takes the ID and connection, not the dialog, and removes one of the
            ' two rows, leaving INV_STD.
            Assert.True(DeleteReportData("QUO_STD", cn))
            Assert.Equal(1, ReportCount(cn))

            ' Cancel closes and disposes the dialog, so the Dispose in Finally has nothing left to
            ' release.
            dlg.cmdCancel.PerformClick()
            Assert.True(dlg.IsDisposed)
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReportViewerShowsTheRecordDataThroughTheModuleTemplate()
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "REPORT")
        Dim strPath As String = TemplateFile("INV_STD.rpt")
        ' QUO_STD points at a path that does not exist, which gives the missing-template case
        ' below. The INV_STD path is the file just written.
        Call New MySqlCommand("INSERT INTO REPORT (REPORT_ID, LINK_MODULE_NAME, REPORT_PATH) VALUES " & _
            "('INV_STD','" & SBS_MODULE_INVOICE & "','" & strPath & "'),('QUO_STD','" & SBS_MODULE_QUOTE & "','/nowhere/q.rpt')", cn).ExecuteNonQuery()
        Dim cbo As New ComboBox
        Dim ds As New DataSet
        ' One table with two rows. The viewer adds one grid per table of the data set, so
        ' Controls(0) below is this table's grid.
        ds.Tables.Add("Table").Columns.Add("ITEM_DESC")
        ds.Tables(0).Rows.Add("Widget")
        ds.Tables(0).Rows.Add("Gadget")
        Dim dlg As New dlgReportViewer
        Dim dlgMissing As New dlgReportViewer
        Try
            ' The invoice form lists its module's reports and resolves the chosen one's path.
            PopulateReportComboBox(SBS_MODULE_INVOICE, cbo, cn)
            Assert.Equal(1, cbo.Items.Count)
            Assert.Equal("INV_STD", cbo.Items(0))
            ' Only reports whose LINK_MODULE_NAME is the invoice module are listed, so QUO_STD is
            ' left out and the combo holds one item.
            Assert.Equal(strPath, GetReportTemplatePath("INV_STD", cn))

            dlg.CurrentDataSet = ds
            dlg.ReportFilename = GetReportTemplatePath("INV_STD", cn)
            dlg.Show()
            Dim rep As CrystalDecisions.CrystalReports.Engine.ReportDocument = CType(dlg.crReportViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            Assert.Equal(strPath, rep.FileName)
            ' Assert.Same checks that the grid is bound to this very DataTable instance, not to a
            ' copy of it.
            Assert.Same(ds.Tables(0), CType(dlg.crReportViewer.Controls(0), DataGridView).DataSource)

            ' A template file that is gone leaves the viewer empty.
            dlgMissing.CurrentDataSet = ds
            dlgMissing.ReportFilename = GetReportTemplatePath("QUO_STD", cn)
            dlgMissing.Show()
            ' ReportDocument.Load throws for the missing file. The dialog is expected to leave
            ' ReportSource unset and let Show return normally.
            Assert.Null(dlgMissing.crReportViewer.ReportSource)
        Finally
            dlg.Dispose()
            dlgMissing.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LookupTableListsSwitchesAndSorts()
        Dim cn As MySqlConnection = OpenConnection()
        ' COUNTRIES is emptied too, so switching to the Countries section shows only the two rows
        ' inserted below.
        EmptyTables(cn, "LOOKUP_VALUES", "COUNTRIES")
        Call New MySqlCommand("INSERT INTO LOOKUP_VALUES VALUES ('CRM','cboCompanyType','Retail')," & _
            "('CRM','cboCompanyType','Agency'),('CRM','cboGroupTag','Key')", cn).ExecuteNonQuery()
        Call New MySqlCommand("INSERT INTO COUNTRIES (COUNTRY_NAME, STATE_NAME) VALUES ('Australia','NSW'),('Australia','VIC')", cn).ExecuteNonQuery()
        Dim dlg As New dlgLookupTable
        Try
            dlg.DatabaseConnection = cn
            dlg.Show()
            ' The standard section opens first and shows all three LOOKUP_VALUES rows across both
            ' lookup names.
            Assert.Equal(3, dlg.lstLookupTable.Items.Count)
            Assert.Equal("Standard lookup table contain 3 row(s)", dlg.lblInfo.Text)

            ' One click on LOOKUP_VALUE sorts ascending and puts the up arrow (19) on its header.
            dlg.lstLookupTable.GetType().GetMethod("OnColumnClick", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance) _
                .Invoke(dlg.lstLookupTable, New Object() {New ColumnClickEventArgs(2)})
            ' OnColumnClick is protected, so it is reached through reflection above and raises
            ' ColumnClick as a header click would. Column 2 holds LOOKUP_VALUE, so Agency comes
            ' before Key and Retail.
            Assert.Equal("Agency", dlg.lstLookupTable.Items(0).SubItems(2).Text)
            Assert.Equal(19, dlg.lstLookupTable.Columns(2).ImageIndex)

            ' Setting the section text switches the list to the COUNTRIES table and rebuilds its
            ' headers from that table's column names.
            dlg.cboLookupSection.Text = "Countries"
            Assert.Equal(2, dlg.lstLookupTable.Items.Count)
            Assert.Equal("COUNTRY_NAME", dlg.lstLookupTable.Columns(0).Text)
            Assert.Equal("Countries lookup table contain 2 row(s)", dlg.lblInfo.Text)

            dlg.cmdClose.PerformClick()
            Assert.True(dlg.IsDisposed)
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub QualificationsAddEditAndDelete()
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "QUALIFICATION")
        Dim dlg As New dlgQualifications
        Try
            dlg.DatabaseConnection = cn
            dlg.Show()
            ' With no qualification picked, the dialog opens in new mode.
            Assert.Equal(SBS_FORM_MODE_NEW, dlg.FormMode)

            dlg.txtQualfID.Text = "FA1"
            dlg.cboQualfType.Text = "Certificate"
            dlg.txtQualfDesc.Text = "First aid"
            dlg.cboVendor.Text = "Red Cross"
            dlg.chkRenewable.Checked = True
            ' The renewable flag and renew period are stored in RENEWABLE and RENEW_PERIOD, and
            ' read back below as True and 36.
            dlg.cboRenewPeriod.Text = "36"
            dlg.cmdSave.PerformClick()
            ' After the first insert the dialog moves to update mode on the saved row.
            Assert.Equal(SBS_FORM_MODE_UPDATE, dlg.FormMode)

            ' New clears the fields and returns to new mode, so the next Save inserts a second row
            ' instead of rewriting FA1.
            dlg.cmdNew.PerformClick()
            Assert.Equal("", dlg.txtQualfID.Text)
            dlg.txtQualfID.Text = "FORK"
            dlg.txtQualfDesc.Text = "Forklift licence"
            dlg.cmdSave.PerformClick()
            ' Both saved qualifications are listed, with FA1 at index 0, which the selection step
            ' below relies on.
            Assert.Equal(2, dlg.lvwQualifications.Items.Count)
            Assert.Equal("Red Cross|True|36", Scalar(cn, "SELECT CONCAT_WS('|', VENDOR_NAME, RENEWABLE, RENEW_PERIOD) FROM QUALIFICATION WHERE QUALF_ID = 'FA1'"))

            ' Picking a row edits it: the ID is fixed and Save updates.
            dlg.lvwQualifications.Items(0).Selected = True
            Assert.Equal("First aid", dlg.txtQualfDesc.Text)
            Assert.True(dlg.txtQualfID.ReadOnly)
            dlg.txtQualfDesc.Text = "First aid, senior"
            ' In update mode Save rewrites FA1 in place, so the row count stays at two.
            dlg.cmdSave.PerformClick()
            Assert.Equal("First aid, senior", Scalar(cn, "SELECT QUALF_DESC FROM QUALIFICATION WHERE QUALF_ID = 'FA1'"))
            Assert.Equal(2, CInt(Scalar(cn, "SELECT COUNT(*) FROM QUALIFICATION")))

            ' cmdDelete's call, after its confirmation.
            Assert.True(DeleteQualificationData(dlg.txtQualfID.Text, cn))
            Assert.Equal("FORK", Scalar(cn, "SELECT GROUP_CONCAT(QUALF_ID) FROM QUALIFICATION"))
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AbsenceSetupAddsTypesAndUpdatesRates()
        Dim cn As MySqlConnection = OpenConnection()
        ' In LIKE the underscore matches any one character, so this removes every setting whose
        ' name ends in ABSRATE after at least one character, including any ANNUAL_ABSRATE or
        ' SICK_ABSRATE left by earlier runs.
        Call New MySqlCommand("DELETE FROM PROGRAM_SETTINGS WHERE SETTINGS_NAME LIKE '%_ABSRATE'", cn).ExecuteNonQuery()
        Dim dlg As New dlgAbsenceSetup
        Try
            dlg.DatabaseConnection = cn
            dlg.Show()
            ' ANNUAL is saved twice. The second save, with rate 3, replaces 2.9 instead of adding
            ' a row, so two types remain and ANNUAL_ABSRATE reads 3.
            For Each astrType() As String In New String()() {New String() {"ANNUAL", "2.9"}, New String() {"SICK", "1.5"}, New String() {"ANNUAL", "3"}}
                dlg.txtAbsenceType.Text = astrType(0)
                dlg.txtAbsenceRate.Text = astrType(1)
                dlg.cmdSave.PerformClick()
            Next
            Assert.Equal(2, dlg.lvwAbsenceTypes.Items.Count)
            Assert.Equal("3", GetSingleProgramSetting("ANNUAL_ABSRATE", cn))

            ' SICK is the second listed type. Selecting it copies its type and rate back into the
            ' two text boxes.
            dlg.lvwAbsenceTypes.Items(1).Selected = True
            Assert.Equal("SICK", dlg.txtAbsenceType.Text)
            Assert.Equal("1.5", dlg.txtAbsenceRate.Text)
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

End Class
