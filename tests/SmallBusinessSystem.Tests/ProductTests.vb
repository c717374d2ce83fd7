''' <summary>
''' The product module (frmProduct) on two products: P1 goods, P2 services. Paths that end in a
''' MsgBox (save, delete, extra info dialogs) are driven through the functions behind them.
''' </summary>
Public Class ProductTests

    ''' <summary>
    ''' Every test starts from this fixed state: four tables emptied, GST at 10%, and two products.
    ''' P1 Widget (cost 10, selling 14, quantity 20, reorder 5) comes first in load order. P2
    ''' Consulting (cost 40, hourly rate 50, quantity 1, reorder 0) comes second.
    ''' </summary>
    Private Function Setup() As MySqlConnection
        Dim cn As MySqlConnection = OpenConnection()
        EmptyTables(cn, "PRODUCT", "EXTRA_INFO", "SYSTEM_EVENTS", "LOOKUP_VALUES")
        ' The global GST rate must be set before a form opens, since every GST-inclusive figure
        ' asserted below is the plain value times 1.1.
        sngGSTRate = 0.1F
        Dim cmd As New MySqlCommand("INSERT INTO PRODUCT (PRODUCT_ID, PRODUCT_NAME, PRODUCT_TYPE, QUANTITY, REORDER_QTY, " & _
            "COST_PRICE, RRP, SELLING_PRICE, HOURLY_RATE) VALUES " & _
            "('P1', 'Widget', 'Goods', 20, 5, 10, 15, 14, 0), ('P2', 'Consulting', 'Services', 1, 0, 40, 0, 0, 50)", cn)
        cmd.ExecuteNonQuery()
        Return cn
    End Function

    ''' <summary>
    ''' Show triggers the load. With the default empty ID the form lists every product ("1 out of
    ''' 2"); with an ID it holds only that record ("1 out of 1").
    ''' </summary>
    Private Function OpenForm(ByVal cn As MySqlConnection, Optional ByVal strProductID As String = "") As frmProduct
        Dim frm As New frmProduct
        frm.DatabaseConnection = cn
        frm.CurrentUserID = "tester"
        frm.ProductID = strProductID
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' HasBeenChanged is cleared before Close so the close runs with the form marked unchanged. The
    ''' connection is closed too, so later blocks in a test reopen one but keep the same table data.
    ''' </summary>
    Private Sub CloseAll(ByVal frm As frmProduct, ByVal cn As MySqlConnection)
        frm.HasBeenChanged = False
        frm.Close()
        frm.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Reflection reaches protected or private instance members of the given type. If no method by
    ''' that name is found, GetMethod returns Nothing and the call fails.
    ''' </summary>
    Private Sub CallNonPublic(ByVal objTarget As Object, ByVal tp As Type, ByVal strName As String, ByVal ParamArray args() As Object)
        tp.GetMethod(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objTarget, args)
    End Sub

    <Fact>
    Public Sub OpenShowsProductsWithGSTPricesAndMargins()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            ' A form opened with no explicit mode starts in browse mode.
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.Equal("P1", frm.txtProductID.Text)
            Assert.Equal("[Record No : 1 out of 2]", frm.lblRecordNumber.Text)
            ' Cost 10 with 10% GST gives 11.00; selling 14 gives 15.40 on the next line.
            Assert.Equal("11.00", frm.txtCostPricewGST.Text)
            Assert.Equal("15.40", frm.txtSellingPriceWGST.Text)
            ' The margin is selling minus cost, 14 - 10 = 4, and its percentage is taken on cost:
            ' 4 / 10 = 40.00%.
            Assert.Equal("4.00 (40.00%)", frm.txtMargin.Text)
            ' With GST, 15.40 - 11.00 = 4.40, and 4.40 / 11.00 is still 40.00%.
            Assert.Equal("4.40 (40.00%)", frm.txtMarginwGST.Text)
            Assert.False(frm.cmdSave.Enabled)
        Finally
            CloseAll(frm, cn)
        End Try

        ' Opened for one product (as dlgSystemEvents does): services margin comes from the hourly rate.
        cn = OpenConnection()
        ' No fresh Setup here; the rows inserted for the first block are still in the tables.
        frm = OpenForm(cn, "P2")
        Try
            Assert.Equal("Consulting", frm.txtProductName.Text)
            Assert.Equal("[Record No : 1 out of 1]", frm.lblRecordNumber.Text)
            ' Services show the hourly rate with GST: 50 × 1.1 = 55.00.
            Assert.Equal("55.00", frm.txtHourlyPriceWGST.Text)
            ' For services the margin uses the hourly rate instead of the selling price: 50 - 40 =
            ' 10, and 10 / 40 = 25.00%.
            Assert.Equal("10.00 (25.00%)", frm.txtMargin.Text)
        Finally
            CloseAll(frm, cn)
        End Try

        ' A product that costs nothing has no margin percentage.
        cn = OpenConnection()
        ' This sets every product's cost to zero, so the margin percentage has nothing to divide
        ' by.
        Exec(cn, "UPDATE PRODUCT SET COST_PRICE = 0")
        frm = OpenForm(cn, "P1")
        Try
            ' The whole selling price, 14 - 0 = 14, becomes the margin, and the percentage is
            ' shown as 0.00% instead of an error.
            Assert.Equal("14.00 (0.00%)", frm.txtMargin.Text)
            Assert.Equal("15.40 (0.00%)", frm.txtMarginwGST.Text)
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub MenuAndToolbarNavigateNewAndUnlock()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            frm.mnuNavLast.PerformClick()
            Assert.Equal("P2", frm.txtProductID.Text)
            frm.mnuNavPrevious.PerformClick()
            Assert.Equal("P1", frm.txtProductID.Text)
            ClickToolbar(frm.tbbNavNext)
            Assert.Equal("P2", frm.txtProductID.Text)
            Assert.Equal("[Record No : 2 out of 2]", frm.lblRecordNumber.Text)
            ClickToolbar(frm.tbbNavFirst)
            Assert.Equal("P1", frm.txtProductID.Text)

            ' Pushed is set first so the toolbar handler sees the unlock toggle as pressed, which
            ' switches the form to update mode.
            frm.tbbUnlockRecord.Pushed = True
            ClickToolbar(frm.tbbUnlockRecord)
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)
            Assert.True(frm.cmdAddXtraInfo.Enabled)

            ' A new record can be started straight from update mode. The ID shows the
            ' auto-assigned marker and delete is disabled until the record exists.
            ClickToolbar(frm.tbbNewRecord)
            Assert.Equal(SBS_FORM_MODE_NEW, frm.FormMode)
            Assert.Equal(SBS_AUTO_ASSIGNED, frm.txtProductID.Text)
            Assert.Equal("", frm.txtProductName.Text)
            Assert.False(frm.tbbDeleteRecord.Enabled)
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub NewRecordTypedAndInsertedIsSavedAndLoaded()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            frm.mnuNewRecord.PerformClick()
            ' Clearing the fields for a new record does not itself count as a change; only the
            ' typing that follows does.
            Assert.False(frm.HasBeenChanged)
            frm.txtProductName.Text = "Gadget"
            frm.cboProductType.Text = "Goods"
            frm.txtQuantity.Text = "7"
            frm.txtReorderQty.Text = "2"
            frm.txtCostPrice.Text = "3.50"
            frm.txtSellingPrice.Text = "6.00"
            frm.txtProdLitPath.Text = "/tmp/gadget.pdf"
            Assert.True(frm.HasBeenChanged)
            Assert.True(frm.cmdSave.Enabled)

            ' SaveProductData: (lookup offers off by setting) insert, then browse mode and reload.
            Assert.True(InsertNewProductData(frm))
            frm.FormMode = SBS_FORM_MODE_BROWSE
            ' MODIFIED_BY must match the CurrentUserID set in OpenForm, and the literature path
            ' must be stored as typed.
            Assert.Equal(1L, CLng(Scalar(cn, "SELECT COUNT(*) FROM PRODUCT WHERE PRODUCT_NAME = 'Gadget' AND QUANTITY = 7 " & _
                "AND COST_PRICE = 3.5 AND PROD_LIT_PATH = '/tmp/gadget.pdf' AND MODIFIED_BY = 'tester'")))

            ' Load All re-reads the table, so the new Gadget row makes three, while the first
            ' record stays current.
            frm.mnuLoadAllRecord.PerformClick()
            Assert.Equal("[Record No : 1 out of 3]", frm.lblRecordNumber.Text)

            ' File > Unlock Record works again after the save.
            Assert.True(frm.mnuUnlockRecord.Enabled)
            frm.mnuUnlockRecord.PerformClick()
            ' The caption tracks the mode, so it shows UPDATE once the record is unlocked.
            Assert.Equal("Product Module - [UPDATE]", frm.Text)
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub UnlockedUpdateAboveReorderLevelClearsLowStockEvent()
        Dim cn As MySqlConnection = Setup()
        ' Quantity 2 is below P1's reorder level of 5.
        Call New MySqlCommand("UPDATE PRODUCT SET QUANTITY = 2 WHERE PRODUCT_ID = 'P1'", cn).ExecuteNonQuery()
        ' Only P1 raises a low-stock event. P2 has quantity 1 against reorder 0, and the total
        ' count of 1 on the next lines confirms it raises none.
        CheckProductModuleEvents(cn)
        Const strEvents As String = "SELECT COUNT(*) FROM SYSTEM_EVENTS WHERE EVENT_ID = 'PRODUCT_LOW_STOCK' AND KEY_RECORD_1 = 'P1'"
        Assert.Equal(1L, CLng(Scalar(cn, strEvents)))
        Assert.Equal(1L, CLng(Scalar(cn, "SELECT COUNT(*) FROM SYSTEM_EVENTS")))
        Dim frm As frmProduct = OpenForm(cn)
        Try
            ' Writing the same name back while browsing does not mark the record as changed.
            frm.txtProductName.Text = "Widget"
            Assert.False(frm.HasBeenChanged)
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_UPDATE, frm.FormMode)

            ' At the reorder level the reminder stays; above it the update removes it.
            frm.txtQuantity.Text = "5"
            Assert.True(frm.HasBeenChanged)
            ' Quantity 5 equals the reorder level of 5, so the low-stock event is kept.
            Assert.True(UpdateProductData(frm))
            Assert.Equal(1L, CLng(Scalar(cn, strEvents)))
            frm.txtQuantity.Text = "12"
            ' At 12, above the reorder level, the update deletes P1's low-stock event.
            Assert.True(UpdateProductData(frm))
            Assert.Equal(0L, CLng(Scalar(cn, strEvents)))

            ' A second click on Unlock Record locks it again, returning to browse mode with the
            ' change flag cleared.
            frm.mnuUnlockRecord.PerformClick()
            Assert.Equal(SBS_FORM_MODE_BROWSE, frm.FormMode)
            Assert.False(frm.HasBeenChanged)
            frm.mnuNavLast.PerformClick()
            ' Refresh reloads the data but keeps the current position on P2.
            frm.mnuRefreshRecord.PerformClick()
            Assert.Equal("P2", frm.txtProductID.Text)
            frm.mnuNavFirst.PerformClick()
            ' The quantity saved as 12 is shown with two decimals after the reload.
            Assert.Equal("12.00", frm.txtQuantity.Text)
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub KeystrokeFiltersRejectLettersInQuantityAndMoney()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            Dim ctl As Control
            ' The margin box is checked too, and behaves like the money fields.
            For Each ctl In New Control() {frm.txtQuantity, frm.txtReorderQty, frm.txtCostPrice, frm.txtRRP, frm.txtSellingPrice, frm.txtHourlyRate, frm.txtMargin}
                ' New event args are made for every control so that a SuppressKeyPress value set
                ' by one handler cannot carry over to the next.
                Dim eLetter As New KeyEventArgs(Keys.A), eDigit As New KeyEventArgs(Keys.D5), ePoint As New KeyEventArgs(Keys.OemPeriod)
                ' OnKeyDown is protected, so it is called through reflection; it raises KeyDown
                ' and runs the form's key filters.
                CallNonPublic(ctl, GetType(Control), "OnKeyDown", eLetter)
                CallNonPublic(ctl, GetType(Control), "OnKeyDown", eDigit)
                CallNonPublic(ctl, GetType(Control), "OnKeyDown", ePoint)
                ' The control's name is passed as the message so a failure shows which box let the
                ' key through.
                Assert.True(eLetter.SuppressKeyPress, ctl.Name)
                Assert.False(eDigit.SuppressKeyPress, ctl.Name)
                ' Quantities take whole numbers, money fields a decimal point.
                Assert.Equal(ctl Is frm.txtQuantity Or ctl Is frm.txtReorderQty, ePoint.SuppressKeyPress)
            Next
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub ExtraInfoAddedOpenedAndRemoved()
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            ' Unlocking first mirrors the state in which the add button is enabled.
            frm.mnuUnlockRecord.PerformClick()
            ' As cmdAddXtraInfo_Click sets up the dialog; its Save calls InsertXtraInfo.
            Dim dlg As New dlgExtraInfo
            dlg.DatabaseConnection = cn
            dlg.CurrentUserID = frm.CurrentUserID
            dlg.OwnerTableName = SBS_PRODUCT_TABLE_NAME
            dlg.KeyFieldName1 = "PRODUCT_ID"
            dlg.KeyFieldValue1 = frm.txtProductID.Text
            dlg.FormMode = SBS_FORM_MODE_NEW
            dlg.cboFieldName.Text = "Colour"
            dlg.txtFieldValue.Text = "Red"
            ' InsertXtraInfo writes the EXTRA_INFO row keyed to PRODUCT_ID P1.
            Assert.True(InsertXtraInfo(dlg))
            dlg.Dispose()

            frm.mnuRefreshRecord.PerformClick()
            ' Refresh reloads the list from EXTRA_INFO, so the new row appears.
            Assert.Equal(1, frm.lstProdXtraInfo.Items.Count)
            ' SubItems(1) is the value column; the field name is the item text.
            Assert.Equal("Red", frm.lstProdXtraInfo.Items(0).SubItems(1).Text)

            ' Opened as lstProdXtraInfo_DoubleClick does, the dialog reads the row by its ID.
            dlg = New dlgExtraInfo
            dlg.DatabaseConnection = cn
            dlg.OwnerTableName = SBS_PRODUCT_TABLE_NAME
            ' Each list item's Tag carries the EXTRA_INFO row ID that the dialog loads by.
            dlg.XtraInfoID = frm.lstProdXtraInfo.Items(0).Tag
            dlg.FormMode = SBS_FORM_MODE_BROWSE
            dlg.Show()
            Assert.Equal("Colour", dlg.cboFieldName.Text)
            dlg.Close()
            dlg.Dispose()

            ' cmdRemoveXtraInfo asks first, then removes the selected entries.
            frm.tabMoreProdInfo.SelectedTab = frm.tabProdXtraInfo
            frm.lstProdXtraInfo.Items(0).Selected = True
            ' The private remover is called directly with the tab and the item selected, so no
            ' confirmation is shown. It deletes both the list item and the table row.
            CallNonPublic(frm, GetType(frmProduct), "RemoveProductXtraInfo")
            Assert.Equal(0, frm.lstProdXtraInfo.Items.Count)
            Assert.Equal(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM EXTRA_INFO")))
        Finally
            CloseAll(frm, cn)
        End Try
    End Sub

    <Fact>
    Public Sub ImageUploadedShownAndDeletedWithItsRecord()
        ' The settings file is read and kept so that Finally can restore it.
        Dim strSettings As String = SettingsFile()
        Dim strOriginal As String = IO.File.ReadAllText(strSettings)
        Dim strRoot As String = IO.Path.Combine(IO.Path.GetTempPath(), "sbs_prodimg")
        Dim strSource As String = IO.Path.Combine(IO.Path.GetTempPath(), "sbs_widget.png")
        ' The image root is removed beforehand so that the existence checks below reflect only
        ' this run.
        If IO.Directory.Exists(strRoot) Then IO.Directory.Delete(strRoot, True)
        ' An 8×8 PNG is written to serve as the image to upload.
        Using bmp As New Drawing.Bitmap(8, 8)
            bmp.Save(strSource, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim cn As MySqlConnection = Setup()
        Dim frm As frmProduct = OpenForm(cn)
        Try
            ' The replace only takes effect if the file holds the Document Root Path entry with an
            ' empty value in exactly this form; otherwise the file is unchanged.
            IO.File.WriteAllText(strSettings, strOriginal.Replace("""Document Root Path"" value=""""", """Document Root Path"" value=""" & strRoot & """"))
            ' ChangeProductImage (after its file and confirm dialogs): copy under the root, store the path.
            Dim args() As Object = {strSource, ""}
            ' The args array is passed so that the second, ByRef parameter comes back in args(1)
            ' holding the stored path.
            Assert.True(CType(GetType(frmProduct).GetMethod("UploadProductImages", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, args), Boolean))
            Dim strStored As String = CStr(args(1))
            ' The upload copies the file to the root under ProductImages, then the product ID,
            ' then the original file name.
            Assert.True(IO.File.Exists(strRoot & "/ProductImages/P1/sbs_widget.png"))
            Dim cmd As New MySqlCommand("UPDATE PRODUCT SET IMAGE_PATH = @p WHERE PRODUCT_ID = 'P1'", cn)
            cmd.Parameters.AddWithValue("@p", strStored)
            cmd.ExecuteNonQuery()
            ' This EXTRA_INFO row lets the test confirm that deleting the product removes its
            ' extra info as well.
            Call New MySqlCommand("INSERT INTO EXTRA_INFO (EXTRA_INFO_ID, TABLE_OWNER, KEY_FIELDNAME_1, KEY_FIELDVALUE_1) VALUES ('X1', 'PRODUCT', 'PRODUCT_ID', 'P1')", cn).ExecuteNonQuery()

            frm.mnuRefreshRecord.PerformClick()
            Assert.NotNull(frm.picProdImage.Image)
            ' After the refresh, the picture box holds the loaded image and keeps its stored path
            ' in Tag.
            Assert.Equal(strStored, frm.picProdImage.Tag)

            ' DeleteRecord after its confirmation.
            Assert.True(DeleteProductData(frm))
            ' The form's image is released before the product's image folder is deleted.
            frm.picProdImage.Image.Dispose()
            frm.picProdImage.Image = Nothing
            Assert.True(DeleteProductImage(frm.txtProductID.Text))
            ' The whole P1 folder is removed, not just the file.
            Assert.False(IO.Directory.Exists(strRoot & "/ProductImages/P1"))
            Assert.Equal(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM PRODUCT WHERE PRODUCT_ID = 'P1'")))
            Assert.Equal(0L, CLng(Scalar(cn, "SELECT COUNT(*) FROM EXTRA_INFO")))
            frm.mnuLoadAllRecord.PerformClick()
            ' With P1 gone, only P2 remains, and it becomes the first record.
            Assert.Equal("P2", frm.txtProductID.Text)
        Finally
            ' The original settings are written back in Finally so that other tests see an
            ' unchanged file even if an assertion fails.
            IO.File.WriteAllText(strSettings, strOriginal)
            CloseAll(frm, cn)
        End Try
    End Sub

End Class
