Imports Small_Business_System.modSBS
Imports Small_Business_System.modCommonFunctions
Imports Small_Business_System.modDatabaseFunctions
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmProduct
    Inherits System.Windows.Forms.Form

#Region " Form Methods "
    Private Sub ChangeProductImage()
        ' to change a product image
        Dim openFileImage As OpenFileDialog
        Dim strStoragePath As String
        Dim strDBQuery As String
        On Error GoTo ErrHandler

        ' The image folder is named after the product ID and the UPDATE matches on it, so a blank
        ' ID or the auto-assigned placeholder has neither a folder nor a row to update.
        If txtProductID.Text = "" Or txtProductID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot change image on an empty or unsaved record", MsgBoxStyle.Information, "Empty or unsaved record")
            Exit Sub
        End If

        ' select and prepare the image
        openFileImage = New OpenFileDialog
        With openFileImage
            .CheckFileExists = True
            .CheckPathExists = True
            .Multiselect = False
            ' filter image
            .Filter = "JPG (*.jpg,*.jpeg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|PNG (*.png)|*.png|Icon files (*.ico)|*.ico|TIFF (*.tif,*.tiff)|*.tif;*.tiff"
            .Title = "Please select the path of the product image"
            .ShowDialog()
        End With
        ' The dialog result is not checked, so an empty FileName is the only sign of a cancel.
        If openFileImage.FileName = "" Then
            Exit Sub
        End If
        ' Image.FromFile keeps its file open until the image is disposed. Disposing here releases
        ' the previous file so it can be deleted below.
        If IsNothing(picProdImage.Image) = False Then
            picProdImage.Image.Dispose()
            picProdImage.Image = Nothing
        End If
        ' This preview now holds the selected source file open until it is disposed.
        picProdImage.Image = System.Drawing.Image.FromFile(openFileImage.FileName)
        picProdImage.Refresh()
        ' Lets the preview paint before the modal message box blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        ' show the preview to user
        If MsgBox("Please confirm that this is the image you would like to use", MsgBoxStyle.YesNo, "Confirm image") = MsgBoxResult.No Then
            ' no clicked - restore the previous image stored in tag
            If picProdImage.Tag = "" Then
                ' No stored image existed before, so the preview is simply cleared.
                picProdImage.Image.Dispose()
                picProdImage.Image = Nothing
            Else
                ' Tag holds the stored path of the image last saved for this product. It is
                ' reloaded here because the earlier image object was disposed.
                picProdImage.Image = System.Drawing.Image.FromFile(System.IO.Path.GetFullPath(picProdImage.Tag))
                picProdImage.Refresh()
                System.Windows.Forms.Application.DoEvents()
            End If
        Else
            ' yes clicked - remove the previous image file stored in tag. One with the chosen
            ' file's name goes first, so that the new one can take its place; any other only once
            ' the new one is stored.
            If picProdImage.Tag <> "" AndAlso UCase(ExtractFileNameWithExtension(picProdImage.Tag)) = UCase(ExtractFileNameWithExtension(openFileImage.FileName)) Then
                ' The previous image was disposed before the preview, so its stored file is no
                ' longer held open.
                System.IO.File.Delete(picProdImage.Tag)
            End If

            ' store a new image and store the stated path to the database
            If UploadProductImages(openFileImage.FileName, strStoragePath) Then
                If picProdImage.Tag <> "" AndAlso picProdImage.Tag <> strStoragePath Then System.IO.File.Delete(picProdImage.Tag)
                strDBQuery = "UPDATE PRODUCT SET IMAGE_PATH = '" & CleanUpSQLForMySQL(strStoragePath, False) _
                    & "' WHERE PRODUCT_ID = '" & CleanUpSQLForMySQL(txtProductID.Text, False) & "' "
                If ExecuteMySQLStatement(strDBQuery, DatabaseConnection, "") Then
                    ' Tag only takes the new path when the UPDATE reports success, so it follows
                    ' the path written to IMAGE_PATH.
                    picProdImage.Tag = strStoragePath
                End If
                ' Set whenever the copy succeeded, whatever the UPDATE returned.
                HasBeenChanged = True
            Else
                MsgBox("Uploading image failed, please make sure storage path and permission is correctly setup.", MsgBoxStyle.Information, "Uploading failed")
            End If
        End If

        Exit Sub
' Any failure, including an unreadable image in FromFile, ends up here and skips the remaining
' steps.
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "ChangeProductImage", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub DoSearchRecord()
        ' this will try to search for a specific research and return any matched data
        Dim dsSearchResultSet As DataSet
        Dim fmSearchForm As dlgSearchForm   ' instance of a Search form window
        Dim intDatasetLimit, intNumOfRow As Integer
        Dim blnFound As Boolean
        Dim rowTemp As DataRow
        Dim strSearchDataSource As String   ' the target data
        Dim intLastPointer As Integer
        On Error GoTo ErrHandler

        ' initialise to the first record
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            ' CurrentDataSet may hold an earlier search result, so an empty result blocks further
            ' searching until all records are reloaded.
            MsgBox("Cannot do search on empty dataset/table/database. If you are currently displaying a previous search result, please reset it by Retrieving all record from Browse -> Load All Record", MsgBoxStyle.Information, "Empty recordset")
            Exit Sub
        End If

        ' lets store this last row pointer for use later.
        intLastPointer = CurrentRowPointer

        ' prepare the search
        If mnuAdvancedSearch.Checked Then
            ' advanced search
            fmSearchForm = New dlgSearchForm
            With fmSearchForm
                .Owner = Me
                .DatabaseConnection = DatabaseConnection
                .SearchableFields = PRODUCT_FORM_SEARCHABLE_FIELDS
                .TableName = SBS_PRODUCT_TABLE_NAME
                .ShowDialog()
                ' A blank clause means the search dialog was cancelled, and the current dataset
                ' and position stay as they were.
                If Trim(.SQLSearchClause) = "" Then
                    .Dispose()
                    Exit Sub
                Else
                    strSearchDataSource = .SQLSearchClause
                End If
            End With
            fmSearchForm.Dispose()
            fmSearchForm = Nothing
        Else
            '  easy search
            ' Easy search use wildcard match on the fields listed in the form
            strSearchDataSource = BuildEasySearchWhereSQL(Me)
        End If

        ' do the search
        dsSearchResultSet = LoadMySQLTableIntoDataSet(SBS_PRODUCT_TABLE_NAME, DatabaseConnection, strSearchDataSource, "", intNumOfRow, LastSQLQuery)
        ' Reports the row count the loader placed in intNumOfRow.
        MsgBox("Search query returned " & intNumOfRow & " row(s)", MsgBoxStyle.Information, "Search result")
        pnlInformation.Text = "Search query returned " & intNumOfRow & " row(s)"
        ' CurrentDataSet is replaced only when rows came back. Otherwise the old set is kept and
        ' the saved pointer restores the previous position.
        If intNumOfRow > 0 Then
            ' ok found something
            CurrentDataSet = dsSearchResultSet
            blnFound = NavigateToRecordNumber(0, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        Else
            ' nothing found, return to the last record
            blnFound = NavigateToRecordNumber(intLastPointer, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
        End If

        ' Runs on both paths, so the screen always shows whichever row is now current.
        blnFound = PopulateScreen(CurrentDataRow)
        ' set the form mode to browse
        FormMode = SBS_FORM_MODE_BROWSE
        Exit Sub
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "DoSearchRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub PopulateSupplierComboBox()
        ' this will populate the supplier combo box with COMPANY_NAME that has the COMPANY_TYPE as supplier
        Dim dsSupplier As DataSet
        Dim blnFound As Boolean
        Dim intNumOfRow As Integer
        Dim strSQLQuery As String
        Dim rowTemp As DataRow
        Dim intCount As Integer
        On Error GoTo ErrHandler

        ' grab the company records
        strSQLQuery = "SELECT COMPANY_NAME FROM CUSTOMER_COMPANY WHERE COMPANY_TYPE = '" & SBS_COMPANY_TYPE_SUPPLIER & "' "
        ' Only a constant is placed in this query, so no user text reaches it.
        blnFound = RetrieveMySQLData(strSQLQuery, DatabaseConnection, dsSupplier, intNumOfRow, 0, "")

        ' load the combo box
        If intNumOfRow < 1 Then
            ' none to load
            Exit Sub
        Else
            ' populate the combo box with company names
            For intCount = 0 To dsSupplier.Tables(0).Rows.Count - 1
                rowTemp = dsSupplier.Tables(0).Rows(intCount)
                ' A NULL company name is converted by DBNullToString rather than added as DBNull.
                Me.cboSuppCompName.Items.Add(DBNullToString(rowTemp("COMPANY_NAME"), False))
            Next
        End If
        Exit Sub
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "PopulateSupplierComboBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Function UploadProductImages(ByVal strSourceFile As String, ByRef strStoragePath As String) As Boolean
        ' this will copy and upload the file from the strSourceFile to sub folder
        ' created under the image document root directory (located in the SBS Settings)
        ' if this is successful, copy the file to the sub product folder and
        ' return the new directory path in strStoragePath variable
        Dim strDocumentRootPath As String
        Dim strProductFolder As String
        Dim objSubdir As DirectoryInfo
        On Error GoTo ErrHandler

        ' get the settings doc root dir path
        strDocumentRootPath = ReadSettingsInXML("Settings", "Document Root Path", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)
        ' The literal "<NULL>" counts as unset as well. Leaving here returns the default False.
        If Trim(strDocumentRootPath) = "" Or Trim(strDocumentRootPath) = "<NULL>" Then
            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.Information, "Root document folder has not been setup")
            Exit Function
        End If

        ' create the subfolder for product
        strProductFolder = strDocumentRootPath & SBS_FOLDER_PRODUCT_IMG & "\" & txtProductID.Text
        ' CreateDirectory also creates missing parent folders and does nothing if the folder
        ' already exists.
        objSubdir = Directory.CreateDirectory(strProductFolder)

        ' alway make sure the filename doesnt clash (no overwrite)
        ' there mite be name clash for files with the same name
        strStoragePath = strProductFolder & "\" & ExtractFileNameWithExtension(strSourceFile)
        ' An existing file is never replaced. The function returns False, and the caller then
        ' ignores strStoragePath.
        If File.Exists(strStoragePath) Then
            ' same file exist
            MsgBox(strStoragePath & " already exist. This image will not be uploaded", MsgBoxStyle.Information, "File already exist")
            Exit Function
        End If
        ' File.Copy without the overwrite flag throws if the target exists. The check above turns
        ' that case into a message instead.
        File.Copy(strSourceFile, strStoragePath)

        ' success
        UploadProductImages = True
        Exit Function
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "UploadProductImages", Err.Number, Err.Source, Err.Description, "", "")
        ' Any exception from directory creation or copying makes the upload report failure.
        UploadProductImages = False
    End Function
    Private Sub PrepareSearchScreen()
        ' this will prepare the form for user to enter easy search details
        On Error GoTo ErrHandler

        ' easy search screen - blank out all controls
        If Not CheckForChanges() Then Exit Sub
        ' Fields that are normally read-only are opened up so they can take search criteria.
        Me.txtProductID.Text = ""
        Me.txtProductID.ReadOnly = False
        Me.txtDateCreated.Text = ""
        Me.txtDateCreated.ReadOnly = False
        Me.cboProductType.Text = ""
        Me.cboProductGroup.Text = ""
        Me.cboQtyUnit.Text = ""
        Me.cboSuppCompName.Text = ""
        Me.txtCostPrice.Text = ""
        Me.txtCostPricewGST.Text = ""
        Me.txtMargin.Text = ""
        Me.txtMarginwGST.Text = ""
        Me.txtProdDesc.Text = ""
        Me.txtProdLitPath.Text = ""
        Me.txtProductCode.Text = ""
        Me.txtProductName.Text = ""
        Me.txtQuantity.Text = ""
        Me.txtReorderQty.Text = ""
        Me.txtHourlyRate.Text = ""
        Me.txtHourlyPriceWGST.Text = ""
        Me.txtRemarks.Text = ""
        Me.txtRRP.Text = ""
        Me.txtRRPWGST.Text = ""
        Me.txtSellingPrice.Text = ""
        Me.txtSellingPriceWGST.Text = ""
        Me.txtModifiedBy.ReadOnly = False
        Me.txtModifiedBy.Text = ""
        Me.txtTimeModified.ReadOnly = False
        Me.txtTimeModified.Text = ""
        Me.txtAmtSoldToDate.ReadOnly = False
        Me.txtAmtSoldToDate.Text = ""
        Me.txtBarcode.Text = ""
        ' Changes are checked before the controls are blanked. Clearing HasBeenChanged stops the
        ' blanked fields from counting as edits.
        FormMode = SBS_FORM_MODE_SEARCH
        HasBeenChanged = False
        ' change the form title
        Me.Text = SBS_PRODUCT_FORM_DEF_TITLE & " - Easy Search Mode"
        ' update the record number
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"
        ' disable unwanted menu
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False
        ' disable unwanted controls
        cmdChangeImage.Enabled = False
        If IsNothing(picProdImage.Image) = False Then
            picProdImage.Image.Dispose()
            picProdImage.Image = Nothing
            ' Clearing Tag stops a later image change from treating the old stored path as the
            ' image to restore or delete.
            picProdImage.Tag = ""
        End If

        ' clear the list view box
        lstProdXtraInfo.Items.Clear()

        Exit Sub
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "PrepareSearchScreen", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub PopulateProductXtraInfoListBox(ByVal strProductID As String)
        ' the sub will load the extra information taged to a product (strProductID) onto the listview box
        Dim dsExtraInfo As DataSet
        Dim blnFound As Boolean
        Dim intNumOfRow, intCount As Integer
        Dim rowTemp As DataRow
        Dim lstItem As ListViewItem
        On Error GoTo ErrHandler

        ' clear the list view box first
        lstProdXtraInfo.Items.Clear()

        ' search for any extra info in the extra info table and find all the extra info where key_fieldname_1 = strProductID
        dsExtraInfo = LoadMySQLTableIntoDataSet(SBS_CRM_XTRA_INFO_TABLE_NAME, DatabaseConnection, " TABLE_OWNER = '" & SBS_PRODUCT_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'PRODUCT_ID' AND KEY_FIELDVALUE_1 = '" & CleanUpSQLForMySQL(txtProductID.Text, False) & "' ", "", intNumOfRow, LastSQLQuery)
        ' The same query text is kept as the last command issued.
        LastSQLCommand = LastSQLQuery

        ' add to the list view box if found
        If intNumOfRow > 0 Then
            For intCount = 0 To dsExtraInfo.Tables(0).Rows.Count - 1
                rowTemp = dsExtraInfo.Tables(0).Rows(intCount)
                ' assign the list box entry
                lstItem = New ListViewItem(DBNullToString(rowTemp("FIELD_NAME"), False))
                ' Tag holds EXTRA_INFO_ID, which RemoveProductXtraInfo uses as the delete key.
                lstItem.Tag = DBNullToString(rowTemp("EXTRA_INFO_ID"), False)
                ' Second column shows FIELD_TEXT beside the FIELD_NAME caption.
                lstItem.SubItems.Add(DBNullToString(rowTemp("FIELD_TEXT"), False))
                ' add to list
                lstProdXtraInfo.Items.AddRange(New ListViewItem() {lstItem})
            Next
        End If
        Exit Sub
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "PopulateProductXtraInfoListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
    Private Sub RemoveProductXtraInfo()
        ' the sub will remove the selected extra information from the listview box
        Dim intCount As Integer
        Dim blnSuccess As Boolean
        Dim strSQLDelete As String
        On Error GoTo ErrHandler

        ' no item selected, nothing to delete
        If lstProdXtraInfo.SelectedItems.Count < 1 Then
            MsgBox("Please select the information to be deleted from the list.", MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        ' removing the extra info from the list box
        For intCount = 0 To lstProdXtraInfo.SelectedItems.Count - 1
            ' The list is not altered inside the loop, so the SelectedItems indices stay valid for
            ' every pass.
            strSQLDelete = "DELETE FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & CleanUpSQLForMySQL(CStr(lstProdXtraInfo.SelectedItems(intCount).Tag), False) & "' "
            ' A failed delete does not stop the loop, and blnSuccess only keeps the last result.
            blnSuccess = ExecuteMySQLStatement(strSQLDelete, DatabaseConnection, "")
            LastSQLCommand = strSQLDelete
        Next intCount

        ' reload the list view box
        PopulateProductXtraInfoListBox(txtProductID.Text)

        Exit Sub
ErrHandler:
        SBSErrorHandling("frmProduct.vb", "RemoveProductXtraInfo", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region
End Class
