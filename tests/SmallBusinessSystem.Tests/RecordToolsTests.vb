''' <summary>
''' The record tools that every module form shares, driven through frmCRMCompany and the shared
''' dialogs and functions behind its menus. Modal parts (InputBox, message boxes, the print and
''' preview dialogs) are left out: their functions are called as the menu handlers call them.
''' </summary>
Public Class RecordToolsTests

    ''' <summary>Three companies: two named Acme, one on 30 days' terms.</summary>
    Private Function SeedCompanies() As MySqlConnection
        ' Only the two company tables are emptied here. The two 'Acme' names share a prefix for
        ' the easy search, and PAYMENT_TERMS gives the advanced search a numeric column.
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "COMPANY_CONTACTS", "CUSTOMER_COMPANY")
        Call New MySqlCommand("INSERT INTO CUSTOMER_COMPANY (COMPANY_ID, COMPANY_NAME, PAYMENT_TERMS) VALUES " & _
            "('C1','Acme Ltd',7),('C2','Acme Pty',14),('C3','Zenith',30)", cn).ExecuteNonQuery()
        Return cn
    End Function

    Private Function OpenCompanyForm(ByVal cn As MySqlConnection) As frmCRMCompany
        Dim frm As New frmCRMCompany
        frm.DatabaseConnection = cn
        frm.Show()
        ' DoEvents lets the messages queued by Show run before the test reads the form.
        Application.DoEvents()
        Return frm
    End Function

    Private Sub CloseForm(ByVal frm As frmCRMCompany)
        frm.HasBeenChanged = False
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' This raises a control's event by calling its non-public On... method through reflection, as
    ''' the control itself does on user input. strMethod has to name an instance method that takes
    ''' one EventArgs.
    ''' </summary>
    Private Sub Raise(ByVal ctl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ctl.GetType().GetMethod(strMethod, System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).Invoke(ctl, New Object() {e})
    End Sub

    Private Function CompanyDataSet(ByVal cn As MySqlConnection) As DataSet
        ' This loads all rows with no filter, ordered by COMPANY_ID, so row 0 is C1, row 1 is C2
        ' and row 2 is C3.
        Return LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, cn, "", "COMPANY_ID")
    End Function

    <Fact>
    Public Sub EasySearchClearsFieldsThenFindsByTaggedField()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Dim intCount As Integer
        Try
            ' Choosing Easy Search and then Find puts the form in search mode with its fields
            ' cleared.
            frm.mnuEasySearch.PerformClick()
            frm.mnuFindRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_SEARCH, frm.FormMode)
            Assert.Equal("", frm.txtCompanyName.Text)

            frm.txtCompanyName.Text = "Acme"
            ' A filled field becomes a prefix match on its column, so 'Acme' gives COMPANY_NAME
            ' LIKE 'Acme%'.
            Dim strWhere As String = BuildEasySearchWhereSQL(frm)
            Assert.Equal("COMPANY_NAME LIKE 'Acme%'", strWhere)
            ' The count output parameter confirms that the clause matches both Acme rows.
            LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, cn, strWhere, "", intCount)
            Assert.Equal(2, intCount)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedSearchQuotesClausesByColumnType()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim dlg As New dlgSearchForm
        Dim intCount As Integer
        Try
            dlg.DatabaseConnection = cn
            ' The field combo is built from this comma-separated string, with one entry per field.
            dlg.SearchableFields = "COMPANY_NAME,PAYMENT_TERMS"
            dlg.TableName = SBS_CRM_COMPANY_TABLE_NAME
            dlg.Show()
            Assert.Equal(2, dlg.cboFieldName.Items.Count)

            dlg.cboFieldName.SelectedItem = "COMPANY_NAME"
            dlg.cboOperators.SelectedItem = "="
            dlg.txtValue.Text = "Acme Ltd"
            ' Each Add Clause appends one condition. The second condition is joined with OR
            ' because that option is checked.
            dlg.cmdAddClause.PerformClick()
            dlg.rbORClause.Checked = True
            dlg.cboFieldName.SelectedItem = "PAYMENT_TERMS"
            dlg.txtValue.Text = "30"
            dlg.cmdAddClause.PerformClick()
            ' Search hides the dialog and leaves the clause in SQLSearchClause. The text value is
            ' quoted, the numeric PAYMENT_TERMS is not, and each condition ends in a line break.
            dlg.cmdSearch.PerformClick()

            Assert.Equal("COMPANY_NAME = 'Acme Ltd'" & vbNewLine & " OR PAYMENT_TERMS = 30" & vbNewLine, dlg.SQLSearchClause)
            Assert.False(dlg.Visible)
            LoadMySQLTableIntoDataSet(SBS_CRM_COMPANY_TABLE_NAME, cn, dlg.SQLSearchClause, "", intCount)
            ' C1 matches by name and C3 by terms, which gives 2 rows.
            Assert.Equal(2, intCount)
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchStyleComesFromSettingsAndMenu()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim strFile As String = SettingsFile()
        ' The current values are read first so that the Finally can write them back.
        Dim strEasy As String = ReadSettingsInXML("Settings", "EasySearch", strFile, "False")
        Dim strAdvanced As String = ReadSettingsInXML("Settings", "AdvancedSearch", strFile, "False")
        Dim frm As frmCRMCompany = Nothing
        Try
            ' With advanced search on in the settings, the form opens with that menu item checked.
            ' Picking Easy Search moves the check, so only one item is ticked.
            SaveSettingsInXML("Settings", "EasySearch", "False", strFile)
            SaveSettingsInXML("Settings", "AdvancedSearch", "True", strFile)
            frm = OpenCompanyForm(cn)
            Assert.True(frm.mnuAdvancedSearch.Checked And Not frm.mnuEasySearch.Checked)
            frm.mnuEasySearch.PerformClick()
            Assert.True(frm.mnuEasySearch.Checked And Not frm.mnuAdvancedSearch.Checked)
        Finally
            SaveSettingsInXML("Settings", "EasySearch", strEasy, strFile)
            SaveSettingsInXML("Settings", "AdvancedSearch", strAdvanced, strFile)
            If frm IsNot Nothing Then CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TableViewListsSortsAndPicksRecord()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim dlg As New dlgTableView
        Try
            dlg.CurrentDataSet = CompanyDataSet(cn)
            dlg.KeyColumnID = "COMPANY_ID"
            dlg.Show()
            ' There is one list row per data-set row, and the info label reports the same count.
            Assert.Equal(3, dlg.lstDisplay.Items.Count)
            Assert.Equal("Current selection contains 3 row(s)", dlg.lblInfo.Text)

            ' Two clicks on COMPANY_NAME: ascending, then descending with the down arrow.
            Raise(dlg.lstDisplay, "OnColumnClick", New ColumnClickEventArgs(1))
            ' Sorting descending by name puts Zenith (C3) first, ahead of both Acme rows.
            Raise(dlg.lstDisplay, "OnColumnClick", New ColumnClickEventArgs(1))
            Assert.Equal("C3", dlg.lstDisplay.Items(0).Text)
            Assert.Equal(CInt(ImageListCustomEnum.ShowDOWN), dlg.lstDisplay.Columns(1).ImageIndex)

            dlg.lstDisplay.Items(0).Selected = True
            ' Double-clicking the selected row returns its KeyColumnID value and hides the dialog.
            Raise(dlg.lstDisplay, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("C3", dlg.SelectedRecordID)
            Assert.False(dlg.Visible)
        Finally
            dlg.Dispose()
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExportWritesChosenColumnsToCsv()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim dlg As New dlgExportData
        Dim strFile As String = System.IO.Path.GetTempFileName()
        Try
            dlg.SourceTableName = SBS_CRM_COMPANY_TABLE_NAME
            dlg.CurrentDataSet = CompanyDataSet(cn)
            dlg.Show()
            ' Each include moves the chosen field from the database list to the export list, so
            ' COMPANY_ID can no longer be found in lstDBFields.
            For Each strField As String In New String() {"COMPANY_ID", "COMPANY_NAME"}
                dlg.lstDBFields.SelectedIndex = dlg.lstDBFields.FindStringExact(strField)
                dlg.cmdIncludeFields.PerformClick()
            Next
            Assert.Equal(2, dlg.lstExportedFields.Items.Count)
            Assert.Equal(-1, dlg.lstDBFields.FindStringExact("COMPANY_ID"))

            ' cmdExport's call, with the fields as the list shows them.
            Dim strFields As String = dlg.lstExportedFields.GetItemText(dlg.lstExportedFields.Items(0)) & "," & _
                                      dlg.lstExportedFields.GetItemText(dlg.lstExportedFields.Items(1))
            ' The file carries a record count on its second line. From the fourth line on come the
            ' header row and then one line per record in data-set order.
            Assert.True(ExportDataToCSVFile(dlg.CurrentDataSet, dlg.SourceTableName, strFields, strFile, dlg.prgExport))
            Dim astrLines() As String = System.IO.File.ReadAllLines(strFile)
            Assert.Equal("Record Count: 3", astrLines(1))
            Assert.Equal("COMPANY_ID,COMPANY_NAME|C1,Acme Ltd|C2,Acme Pty|C3,Zenith", String.Join("|", astrLines, 3, astrLines.Length - 3))
            ' A name with a comma and quotes stays one quoted column.
            dlg.CurrentDataSet.Tables(0).Rows(2)("COMPANY_NAME") = "Zenith, ""Z"" Co"
            ' This call leaves out the optional progress bar argument.
            Assert.True(ExportDataToCSVFile(dlg.CurrentDataSet, dlg.SourceTableName, strFields, strFile))
            ' Index 6 holds C3's row: the name is wrapped in quotes and each inner quote is
            ' doubled.
            Assert.Equal("C3,""Zenith, """"Z"""" Co""", System.IO.File.ReadAllLines(strFile)(6))

            ' A field that the data set lacks fails the export.
            Assert.False(ExportDataToCSVFile(dlg.CurrentDataSet, dlg.SourceTableName, "NO_SUCH_FIELD", strFile))

            ' Cancel disposes the dialog rather than only hiding it.
            dlg.cmdCancel.PerformClick()
            Assert.True(dlg.IsDisposed)
        Finally
            dlg.Dispose()
            System.IO.File.Delete(strFile)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintPreviewDrawsTheCapturedForm()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            frm.Refresh()
            ' GetFormBitmapImage captures the form at its outer size.
            Dim bmForm As System.Drawing.Bitmap = GetFormBitmapImage(frm)
            Assert.Equal(frm.Size, bmForm.Size)
            Dim colShades As New System.Collections.Generic.HashSet(Of Integer)
            ' Every third pixel along the diagonal is sampled. More than five distinct colours
            ' shows the capture is not one flat fill.
            For x As Integer = 0 To bmForm.Width - 1 Step 3
                colShades.Add(bmForm.GetPixel(x, x * bmForm.Height \ bmForm.Width).ToArgb())
            Next
            Assert.True(colShades.Count > 5, "the capture shows the form's controls")

            ' What mnuPrintPreview hands the preview dialog: the captured bitmap and the form's
            ' PrintDocument, whose PrintPage handler draws it on the page (no printer here, so the
            ' page is a bitmap and the event is raised as the preview controller would).
            Dim flgs As System.Reflection.BindingFlags = System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance
            ' The private bmFormCompany field is set through reflection with the capture, and the
            ' PrintDocument is read from pdFrmCompany.
            GetType(frmCRMCompany).GetField("bmFormCompany", flgs).SetValue(frm, bmForm)
            Dim pd As Object = GetType(frmCRMCompany).GetProperty("pdFrmCompany", flgs).GetValue(frm, Nothing)
            Dim bmPage As New System.Drawing.Bitmap(bmForm.Width + 100, bmForm.Height + 100)
            Dim e As System.Drawing.Printing.PrintPageEventArgs
            Using gr As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmPage)
                gr.Clear(System.Drawing.Color.White)
                ' The margin box starts at (50,50) and has the form's size, on a page 100 pixels
                ' larger each way. HasMorePages is set to true so the handler's reset to false can
                ' be seen.
                e = New System.Drawing.Printing.PrintPageEventArgs(gr, New System.Drawing.Rectangle(50, 50, bmForm.Width, bmForm.Height), New System.Drawing.Rectangle(0, 0, bmPage.Width, bmPage.Height), Nothing)
                e.HasMorePages = True
                ' OnPrintPage raises PrintPage, which runs the form's handler against this page's
                ' graphics.
                pd.GetType().GetMethod("OnPrintPage", flgs).Invoke(pd, New Object() {e})
            End Using
            Assert.False(e.HasMorePages)
            Dim intDrawn As Integer = 0
            ' Every fifth pixel inside the margin box has to match the form image shifted back by
            ' 50. The expected count is the number of samples, so a 500 x 300 form gives 100 x 60
            ' = 6000.
            For x As Integer = 50 To 50 + bmForm.Width - 1 Step 5
                For y As Integer = 50 To 50 + bmForm.Height - 1 Step 5
                    If bmPage.GetPixel(x, y).ToArgb() = bmForm.GetPixel(x - 50, y - 50).ToArgb() Then intDrawn += 1
                Next
            Next
            Assert.Equal(((bmForm.Width + 4) \ 5) * ((bmForm.Height + 4) \ 5), intDrawn)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GoToRecordNumberKeepsWithinTheSet()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim ds As DataSet = CompanyDataSet(cn)
        Dim dr As DataRow = Nothing
        Dim intPointer As Integer
        Try
            ' Index 1 lands on the second row, C2, and the pointer moves with it.
            Assert.True(NavigateToRecordNumber(1, ds, dr, intPointer))
            Assert.Equal("C2", dr.Item("COMPANY_ID"))
            ' Out-of-range indexes are clamped: -1 goes to 0, and 9 goes to the last index, 2,
            ' which is C3.
            NavigateToRecordNumber(-1, ds, dr, intPointer)
            Assert.Equal(0, intPointer)
            NavigateToRecordNumber(9, ds, dr, intPointer)
            Assert.Equal("C3", dr.Item("COMPANY_ID"))
            Assert.Equal(2, intPointer)
        Finally
            cn.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CalculatorStartsTheProgramNamedInSettings()
        Dim strFile As String = SettingsFile()
        Dim strOld As String = ReadSettingsInXML("ExternalApps", SBS_THIRDPARTYAPP_CALC & "_PATH", strFile, "")
        ' A unique temporary folder holds a shell script that touches a marker file when it runs,
        ' so the test can tell that the program was started.
        Dim strDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "sbs_calc_test_" & System.Guid.NewGuid().ToString("N"))
        Dim strScript As String = System.IO.Path.Combine(strDir, "calc.sh")
        Dim strMarker As String = System.IO.Path.Combine(strDir, "started")
        Try
            System.IO.Directory.CreateDirectory(strDir)
            System.IO.File.Delete(strMarker)
            System.IO.File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "touch '" & strMarker & "'" & vbLf)
            ' The script needs execute permission to be started directly by its path.
            System.Diagnostics.Process.Start("chmod", "+x " & strScript).WaitForExit()
            ' The calculator's path is stored under ExternalApps with the key
            ' SBS_THIRDPARTYAPP_CALC plus "_PATH", and ExecuteThirdPartyApp starts the program
            ' found there.
            SaveSettingsInXML("ExternalApps", SBS_THIRDPARTYAPP_CALC & "_PATH", strScript, strFile)

            ExecuteThirdPartyApp(SBS_THIRDPARTYAPP_CALC)
            ' The script is not waited on, so the marker is polled every 100 ms for up to 10
            ' seconds.
            Dim dtEnd As Date = Now.AddSeconds(10)
            Do While Not System.IO.File.Exists(strMarker) And Now < dtEnd
                System.Threading.Thread.Sleep(100)
            Loop
            Assert.True(System.IO.File.Exists(strMarker))
        Finally
            ' The old path is written back and the folder removed whether or not the assertions
            ' passed.
            SaveSettingsInXML("ExternalApps", SBS_THIRDPARTYAPP_CALC & "_PATH", strOld, strFile)
            System.IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub SelectAllSelectsTheFocusedField()
        Dim cn As MySqlConnection = SeedCompanies()
        Dim frm As frmCRMCompany = OpenCompanyForm(cn)
        Try
            ' Focus goes to the company name, which shows 'Acme Ltd' from C1, and Select All has
            ' to select all 8 of its characters.
            frm.ActiveControl = frm.txtCompanyName
            frm.mnuSelectAll.PerformClick()
            Assert.Equal("Acme Ltd".Length, frm.txtCompanyName.SelectionLength)
        Finally
            CloseForm(frm)
            cn.Close()
        End Try
    End Sub

End Class
