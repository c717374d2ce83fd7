' Manages the product form's record lifecycle: loading the product table into the shared
' CurrentDataSet, moving to a row, copying that row into the controls, clearing the controls for a
' new record and deleting the shown record. CurrentDataSet, CurrentDataRow, CurrentRowPointer,
' FormMode, HasBeenChanged and LastSQLCommand are shared by all these methods, so each loader sets
' them before PopulateScreen reads them. The reload paths and PrepareNewRecord first call
' CheckForChanges, then load or clear data, then refill the lookup combo boxes. Any runtime error
' jumps to the local ErrorHandler label, which reports through SBSErrorHandling.
Imports MySql.Data.MySqlClient

Imports System.Drawing.Printing

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region "Standard features common to all V3 Forms"

    ''' <summary>
    ''' Blanks every editable field and puts the SBS_AUTO_ASSIGNED marker in the ID and creation
    ''' date; DeleteRecord looks for that marker to refuse deleting an unsaved record.
    ''' </summary>
    Private Sub PrepareNewRecord()

        On Error GoTo ErrorHandler

        ' When CheckForChanges returns False the method leaves at once, so the current field
        ' values stay on screen.
        If Not CheckForChanges() Then Exit Sub

        txtProductID.Text = SBS_AUTO_ASSIGNED
        txtDateCreated.Text = SBS_AUTO_ASSIGNED
        cboProductType.Text = ""
        cboProductGroup.Text = ""
        cboQtyUnit.Text = ""
        cboSuppCompName.Text = ""

        txtCostPrice.Text = ""
        txtCostPricewGST.Text = ""
        txtMargin.Text = ""
        txtMarginwGST.Text = ""

        txtModifiedBy.Text = ""
        txtProdDesc.Text = ""
        txtProdLitPath.Text = ""
        txtProductCode.Text = ""
        txtProductName.Text = ""
        txtQuantity.Text = ""
        txtReorderQty.Text = ""

        txtHourlyRate.Text = ""
        txtHourlyPriceWGST.Text = ""

        txtRemarks.Text = ""

        txtRRP.Text = ""
        txtRRPWGST.Text = ""

        txtSellingPrice.Text = ""
        txtSellingPriceWGST.Text = ""

        txtTimeModified.Text = ""

        txtAmtSoldToDate.Text = ""
        txtBarcode.Text = ""


        ' HasBeenChanged is reset only after all fields are cleared, so a fresh blank record
        ' starts out as unchanged.
        FormMode = SBS_FORM_MODE_NEW
        HasBeenChanged = False

        Me.Text = SBS_PRODUCT_FORM_DEF_TITLE & " - New Record "
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"

        ' A new record has no stored row yet, so both unlock commands are turned off.
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False

        cmdChangeImage.Enabled = False
        ' The bitmap is disposed before its reference is dropped so its resources, including the
        ' file Image.FromFile holds open, are released; the Tag is emptied because PopulateScreen
        ' keeps the image path there.
        If Not IsNothing(picProdImage.Image) Then
            picProdImage.Image.Dispose()
            picProdImage.Image = Nothing
            picProdImage.Tag = ""

        End If

        ' The extra-info list belongs to the previous product ID, so it is emptied too.
        lstProdXtraInfo.Items.Clear()


        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reloads the whole table and returns to the same row index in CurrentRowPointer, not the same
    ''' product ID, so a row added or removed elsewhere can put a different product at that
    ''' position.
    ''' </summary>
    Private Sub RefreshSpecificRecord()
        Dim RecordCount As Integer
        Dim RecNum As Integer
        Dim retval As Boolean

        On Error GoTo ErrorHandler

        If Not CheckForChanges() Then Exit Sub

        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, "", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        ' With an empty table the controls keep their old values, but the combo boxes are still
        ' refilled and the form goes back to browse mode.
        If CurrentDataSet.Tables(0).Rows.Count > 0 Then
            RecNum = CurrentRowPointer
            retval = NavigateToRecordNumber(RecNum, CurrentDataSet, CurrentDataRow, CurrentRowPointer)

            retval = PopulateScreen(CurrentDataRow)

        End If

        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductGroup, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductType, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboQtyUnit, cnDBConnection)

        ' The supplier list is loaded only when SBS_CRM_COMPANY_I equals 1.
        If SBS_CRM_COMPANY_I = 1 Then Call PopulateSupplierComboBox()

        FormMode = SBS_FORM_MODE_BROWSE
        HasBeenChanged = False

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "RefreshSpecificRecord", Err.Number, Err.Source, Err.Description, "", "")
        Exit Sub

    End Sub

    'This procedure should be common to all screen forms
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        ' Copies one DataRow into the controls, derives the GST-inclusive prices and the margins,
        ' loads the product image and extra info, and returns False if any step raises an error.
        Dim sngProductMarginAmt As Single
        Dim sngProductMarginPerc As Single
        Dim sngProductMarginPercwGST As Single
        Dim sngProductMarginAmtwGST As Single

        On Error GoTo ErrorHandler

        cboProductGroup.Text = DBNullToString(drData("PRODUCT_GROUP"), False)
        cboProductType.Text = DBNullToString(drData("PRODUCT_TYPE"), False)
        cboQtyUnit.Text = DBNullToString(drData("QUANTITY_UNIT"), False)
        cboSuppCompName.Text = DBNullToString(drData("SUPPLIER_COMP"), False)

        ' Each price is formatted first and then parsed back from its text box, so every GST value
        ' is built from the displayed figure; with sngGSTRate 0.1, a cost of 20 gives 22.
        txtCostPrice.Text = Format(DBNullToSingle(drData("COST_PRICE"), 0.0F), SBS_DEF_MONEY_FORMAT)

        txtCostPricewGST.Text = Format(CType(txtCostPrice.Text, Single) * (1 + sngGSTRate), SBS_DEF_MONEY_FORMAT)

        txtDateCreated.Text = Format(DBNullToDate(drData("CREATION_DATE"), Nothing), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        txtHourlyRate.Text = Format(DBNullToSingle(drData("HOURLY_RATE"), 0.0F), SBS_DEF_MONEY_FORMAT)

        txtHourlyPriceWGST.Text = Format(CType(txtHourlyRate.Text, Single) * (1 + sngGSTRate), SBS_DEF_MONEY_FORMAT)

        txtModifiedBy.Text = DBNullToString(drData("MODIFIED_BY"), False)
        txtProdDesc.Text = DBNullToString(drData("PRODUCT_DESC"), False)
        txtProdLitPath.Text = DBNullToString(drData("PROD_LIT_PATH"), False)
        txtProductCode.Text = DBNullToString(drData("PRODUCT_CODE"), False)
        txtProductID.Text = DBNullToString(drData("PRODUCT_ID"), False)
        txtProductName.Text = DBNullToString(drData("PRODUCT_NAME"), False)
        txtQuantity.Text = DBNullToString(drData("QUANTITY"), False)
        txtRemarks.Text = DBNullToString(drData("REMARKS"), False)
        txtReorderQty.Text = DBNullToString(drData("REORDER_QTY"), False)

        txtRRP.Text = Format(DBNullToSingle(drData("RRP"), 0.0F), SBS_DEF_MONEY_FORMAT)

        txtRRPWGST.Text = Format(CType(txtRRP.Text, Single) * (1 + sngGSTRate), SBS_DEF_MONEY_FORMAT)

        txtSellingPrice.Text = Format(DBNullToSingle(drData("SELLING_PRICE"), 0.0F), SBS_DEF_MONEY_FORMAT)

        txtSellingPriceWGST.Text = Format(CType(txtSellingPrice.Text, Single) * (1 + sngGSTRate), SBS_DEF_MONEY_FORMAT)


        txtAmtSoldToDate.Text = DBNullToString(drData("AMT_SOLD_TODATE"), False)
        txtBarcode.Text = DBNullToString(drData("BARCODE"), False)

        ' Services measure the margin against the hourly rate, other types against the selling
        ' price; e.g. rate 50 and cost 40 give margin 10 (25%), and with GST 0.1 give 11 on 44,
        ' again 25%.
        If UCase(Trim(cboProductType.Text)) = SBS_PRODUCT_TYPE_SERVICES Then

            sngProductMarginAmt = CType(txtHourlyRate.Text, Single) - CType(txtCostPrice.Text, Single)

            sngProductMarginAmtwGST = sngProductMarginAmt * (1 + sngGSTRate)

            ' With a zero cost the division is skipped and the percentage keeps its default 0, so
            ' the field shows 0%.
            If CType(txtCostPrice.Text, Single) <> 0 Then sngProductMarginPerc = sngProductMarginAmt / CType(txtCostPrice.Text, Single) * 100

            If CType(txtCostPrice.Text, Single) <> 0 Then sngProductMarginPercwGST = sngProductMarginAmtwGST / (CType(txtCostPrice.Text, Single) * (1 + sngGSTRate)) * 100


            txtMargin.Text = Format(sngProductMarginAmt, SBS_DEF_MONEY_FORMAT) & " (" & Format(sngProductMarginPerc, SBS_DEF_NUMERIC_FORMAT) & "%)"
            txtMarginwGST.Text = Format(sngProductMarginAmtwGST, SBS_DEF_MONEY_FORMAT) & " (" & Format(sngProductMarginPercwGST, SBS_DEF_NUMERIC_FORMAT) & "%)"

            txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME"), Nothing), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        Else

            sngProductMarginAmt = CType(txtSellingPrice.Text, Single) - CType(txtCostPrice.Text, Single)

            sngProductMarginAmtwGST = sngProductMarginAmt * (1 + sngGSTRate)

            ' Here the plain percentage divides by the stored cost, while the GST percentage
            ' divides by the cost parsed from the formatted text box.
            If DBNullToSingle(drData("COST_PRICE"), 0.0F) <> 0 Then sngProductMarginPerc = sngProductMarginAmt / DBNullToSingle(drData("COST_PRICE"), 0.0F) * 100

            If CType(txtCostPrice.Text, Single) <> 0 Then sngProductMarginPercwGST = sngProductMarginAmtwGST / (CType(txtCostPrice.Text, Single) * (1 + sngGSTRate)) * 100

            txtMargin.Text = Format(sngProductMarginAmt, SBS_DEF_MONEY_FORMAT) & " (" & Format(sngProductMarginPerc, SBS_DEF_NUMERIC_FORMAT) & "%)"
            txtMarginwGST.Text = Format(sngProductMarginAmtwGST, SBS_DEF_MONEY_FORMAT) & " (" & Format(sngProductMarginPercwGST, SBS_DEF_NUMERIC_FORMAT) & "%)"


            txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME"), Nothing), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)

        End If

        ' CurrentRowPointer is zero-based, so row 0 of 12 is shown as 1 out of 12.
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & CStr(CurrentRowPointer + 1) & " out of " & CStr(CurrentDataSet.Tables(0).Rows.Count) & "]"

        ' The Tag keeps the stored image path; an empty path means no picture is loaded.
        picProdImage.Tag = DBNullToString(drData("IMAGE_PATH"), False)


        ' The previous picture is disposed first so its file is released before another is opened.
        If Not IsNothing(picProdImage.Image) Then
            picProdImage.Image.Dispose()
            picProdImage.Image = Nothing
        End If
        ' If Image.FromFile fails, control jumps to ErrorHandler, the function returns False and
        ' the extra-info list is not refilled.
        If Not picProdImage.Tag = "" Then
            ' GetFullPath gives the path in the form of the running system (System.Drawing opens it as is).
            picProdImage.Image = Image.FromFile(System.IO.Path.GetFullPath(DBNullToString(drData("IMAGE_PATH"), False)))

            ' Refresh and DoEvents make the new picture paint at once instead of waiting for the
            ' message loop.
            picProdImage.Refresh()
            Application.DoEvents()
        End If

        ' The list is keyed by the product ID text set just above.
        PopulateProductXtraInfoListBox(txtProductID.Text)
        PopulateScreen = True

        Exit Function
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")

        PopulateScreen = False
        Exit Function
    End Function
    ''' <summary>
    ''' Applies colours, restores the search-mode menu ticks from the XML settings file, loads
    ''' products, shows the first one, fills the lookups and prepares a landscape print document.
    ''' </summary>
    Private Sub InitialiseForm()
        Dim RecordCount As Integer
        Dim retval As Boolean

        On Error GoTo ErrorHandler


        ApplyColorCustomisation(Me)

        If CBool(ReadSettingsInXML("Settings", "EasySearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)) Then
            mnuEasySearch.Checked = True
            mnuAdvancedSearch.Checked = False
        End If

        ' AdvancedSearch is read second, so when both settings are True it wins.
        If CBool(ReadSettingsInXML("Settings", "AdvancedSearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)) Then
            mnuAdvancedSearch.Checked = True
            mnuEasySearch.Checked = False
        End If

        ' A non-blank ProductID limits the load to that one product; the value is escaped with
        ' MySqlHelper.EscapeString before being quoted into the filter.
        If Trim(ProductID) <> "" Then
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, "PRODUCT_ID = '" & MySqlHelper.EscapeString(ProductID) & "' ", "", RecordCount, LastSQLQuery)

            LastSQLCommand = LastSQLQuery
        Else
            CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, "", "", RecordCount, LastSQLQuery)
            LastSQLCommand = LastSQLQuery
        End If

        ' Uses the RecordCount returned by the loader instead of the table's row count.
        If RecordCount > 0 Then

            retval = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            retval = PopulateScreen(CurrentDataRow)

        End If

        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductGroup, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductType, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboQtyUnit, cnDBConnection)
        If SBS_CRM_COMPANY_I = 1 Then Call PopulateSupplierComboBox()

        pdProduct = New PrintDocument
        pdProduct.DefaultPageSettings.Landscape = True

        FormMode = SBS_FORM_MODE_BROWSE

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the shown product after confirmation, then its image file, and finally reloads all
    ''' records whatever the outcome.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim retval As Boolean
        On Error GoTo ErrorHandler

        ' A blank ID or the auto-assigned marker means there is no stored row to delete.
        If txtProductID.Text = "" Or txtProductID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete an empty or unsaved record", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If
        If MsgBox("Are you sure that you wish to delete this record? " & _
                  "Deleted records and its documents cannot be restored.", _
                  MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Delete Record") = MsgBoxResult.No Then
            Exit Sub
        End If

        retval = DeleteProductData(Me)

        ' The image file is deleted only if the data deletion succeeded and a picture is shown;
        ' the picture is disposed first so its file is no longer held open.
        If retval AndAlso Not IsNothing(picProdImage.Image) Then
            picProdImage.Image.Dispose()
            picProdImage.Image = Nothing
            retval = DeleteProductImage(txtProductID.Text)
        End If

        If retval = True Then
            MsgBox("Record was deleted", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Record deleted")
        Else
            MsgBox("Record was not deleted due to unknown error", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Record was not deleted")
        End If
        ' After the reload the form shows the first record, not a neighbour of the deleted one.
        LoadAllRecords()

        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "DeleteRecord", Err.Number, Err.Source, Err.Description, "", "")
        Exit Sub
    End Sub

    'This procedure should be common to all screen forms
    Private Sub LoadAllRecords()
        ' Same reload as RefreshSpecificRecord, except it always moves to the first row and leaves
        ' FormMode and HasBeenChanged unchanged.
        Dim RecordCount As Integer
        Dim retval As Boolean

        On Error GoTo ErrorHandler

        If Not CheckForChanges() Then Exit Sub

        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, "", "", RecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        If CurrentDataSet.Tables(0).Rows.Count > 0 Then

            retval = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            retval = PopulateScreen(CurrentDataRow)

        End If
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductGroup, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboProductType, cnDBConnection)
        retval = PopulateComboBoxWithLookup(SBS_MODULE_PRODUCT, cboQtyUnit, cnDBConnection)
        If SBS_CRM_COMPANY_I = 1 Then Call PopulateSupplierComboBox()


        Exit Sub
ErrorHandler:
        SBSErrorHandling("frmProduct.vb", "LoadAllRecords", Err.Number, Err.Source, Err.Description, "", "")
        Exit Sub
    End Sub


#End Region


End Class
