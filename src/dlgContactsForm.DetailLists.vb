' Fills and trims the three detail lists of a company contact (documents, history and extra
' information), replaces the contact's name card image, and loads the address lookup combo boxes.
' Each Populate routine reads one table for rows whose TABLE_OWNER is the company contact table
' and whose two key pairs match CompanyID and txtContactID.Text. It then rebuilds its ListView
' with each row's ID in the item's Tag. Each Remove routine deletes the selected rows by that Tag
' and calls the matching Populate routine so the list matches the database again.
' ChangeNameCardImage uses UploadNameCardImages to copy the chosen file into the document store
' and keeps the stored path in pctNameCard.Tag between calls.
Imports MySql.Data.MySqlClient
Imports System.IO
Partial Public Class dlgContactsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string for Nothing; otherwise converts the value with CStr and escapes it
    ''' with MySqlHelper, so ListView Tags and text box values can sit inside the single-quoted
    ''' literals built below.
    ''' </summary>
    Private Function EscapeSQLValue(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(CStr(value))
    End Function

    ''' <summary>
    ''' Rebuilds the document list for the contact currently shown; the filter takes its values from
    ''' CompanyID and txtContactID.Text.
    ''' </summary>
    Private Sub PopulateDocumentListBox(ByVal strContactID As String)
        On Error GoTo PopulateDocumentListBox_Error

        Dim intCounter As Integer
        Dim varReturnedData As DataSet
        Dim drdRow As DataRow
        Dim MainSelectionCriteria As String
        Dim SecondarySelectionCriteria As String
        Dim lngRecordsRetrieved As Integer
        Dim lvwItem As ListViewItem

        ' Clearing first means an empty result or an error leaves the list empty rather than still
        ' showing the previous contact's documents.
        lstContactDocument.Items.Clear()

        MainSelectionCriteria = SBS_CRM_DOCUMENTS_TABLE_NAME
        ' Documents are kept generically: TABLE_OWNER names the owning table and two name/value
        ' key pairs identify the owning row, here COMPANY_ID and CONTACT_ID. Only the two values
        ' go through EscapeSQLValue; the table-name constant is inserted as it is.
        SecondarySelectionCriteria = " TABLE_OWNER = '" & SBS_CRM_COMPANY_CONTACT_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & EscapeSQLValue(CompanyID) & "' AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & EscapeSQLValue(txtContactID.Text) & "' "

        ' The call fills lngRecordsRetrieved and LastSQLQuery, which are read straight after it.
        varReturnedData = LoadMySQLTableIntoDataSet(MainSelectionCriteria, DatabaseConnection, SecondarySelectionCriteria, "", lngRecordsRetrieved, LastSQLQuery)

        LastSQLCommand = LastSQLQuery
        ' Rows are read only when the count is positive, so an empty result skips the loop
        ' entirely.
        If lngRecordsRetrieved > 0 Then

            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1
                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                ' Column order here must match the ListView headers: type as the item text, then
                ' name, path, remarks, created by, creation date, modified by, modified time.
                ' RemoveContactDocs reads the path back as SubItems(2), so a new column inserted
                ' before it would make that routine delete a different value as a file path.
                lvwItem = New ListViewItem(DBNullToString(drdRow("DOCUMENT_TYPE"), False))
                ' DOCUMENT_ID in the Tag is the key RemoveContactDocs deletes by.
                lvwItem.Tag = DBNullToString(drdRow("DOCUMENT_ID"), False)
                lvwItem.SubItems.Add(DBNullToString(drdRow("DOCUMENT_NAME"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("DOCUMENT_PATH"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("REMARKS"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("CREATED_BY"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("CREATION_DATE"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("MODIFIED_BY"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("MODIFIED_TIME"), False))

                lstContactDocument.Items.AddRange(New ListViewItem() {lvwItem})

            Next
        End If

        Exit Sub

PopulateDocumentListBox_Error:

        SBSErrorHandling("dlgContactsForm.vb", "PopulateDocumentListBox", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub RemoveContactDocs()
        On Error GoTo RemoveContactDocs_Error

        Dim SQLQuery As String
        Dim blnReturnCode As Boolean
        Dim lngCounter As Integer
        Dim lvwItem As ListViewItem

        ' Nothing is deleted unless at least one row is selected.
        If lstContactDocument.SelectedItems.Count < 1 Then

            MsgBox("Please select the document to be deleted from the list.", MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        ' Items are not removed from the ListView inside the loop, so the SelectedItems indexes
        ' stay valid until the refresh after it.
        For lngCounter = 0 To lstContactDocument.SelectedItems.Count - 1
            SQLQuery = "DELETE FROM DOCUMENTS WHERE DOCUMENT_ID = '" & EscapeSQLValue(lstContactDocument.SelectedItems(lngCounter).Tag) & "' "

            blnReturnCode = ExecuteMySQLStatement(SQLQuery, DatabaseConnection, "")
            LastSQLCommand = SQLQuery

            ' If File.Delete raises an error, control jumps to the handler, so the remaining
            ' selected items are not processed and the list is not refreshed.
            lvwItem = lstContactDocument.SelectedItems(lngCounter)

            ' find the document's storage path first then delete the document
            File.Delete(lvwItem.SubItems(2).Text)

        Next lngCounter

        ' Reloading from the database drops the deleted rows from the list.
        PopulateDocumentListBox(txtContactID.Text)

        Exit Sub

RemoveContactDocs_Error:

        SBSErrorHandling("dlgContactsForm.vb", "RemoveContactDocs", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Rebuilds the history list with the same owner and key filter as the document list.
    ''' HISTORY_TEXT is the item text, HISTORY_ID goes in the Tag, and the modified and created
    ''' columns follow in that order.
    ''' </summary>
    Private Sub PopulateHistoryListBox(ByVal strContactID As String)
        On Error GoTo PopulateHistoryListBox_Error

        Dim intCounter As Integer
        Dim varReturnedData As DataSet
        Dim drdRow As DataRow
        Dim MainSelectionCriteria As String
        Dim SecondarySelectionCriteria As String
        Dim lngRecordsRetrieved As Integer
        Dim lvwItem As ListViewItem

        ' Cleared first so an empty result shows an empty list.
        lstContactHistory.Items.Clear()

        MainSelectionCriteria = SBS_CRM_HISTORY_TABLE_NAME
        SecondarySelectionCriteria = " TABLE_OWNER = '" & SBS_CRM_COMPANY_CONTACT_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & EscapeSQLValue(CompanyID) & "' AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & EscapeSQLValue(txtContactID.Text) & "' "

        varReturnedData = LoadMySQLTableIntoDataSet(MainSelectionCriteria, DatabaseConnection, SecondarySelectionCriteria, "", lngRecordsRetrieved, LastSQLQuery)

        LastSQLCommand = LastSQLQuery
        If lngRecordsRetrieved > 0 Then

            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1
                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                lvwItem = New ListViewItem(DBNullToString(drdRow("HISTORY_TEXT"), False))
                ' RemoveContactHistory deletes by this Tag value.
                lvwItem.Tag = DBNullToString(drdRow("HISTORY_ID"), False)
                lvwItem.SubItems.Add(DBNullToString(drdRow("MODIFIED_TIME"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("MODIFIED_BY"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("CREATION_DATE"), False))
                lvwItem.SubItems.Add(DBNullToString(drdRow("CREATED_BY"), False))

                lstContactHistory.Items.AddRange(New ListViewItem() {lvwItem})
            Next
        End If

        Exit Sub

PopulateHistoryListBox_Error:

        SBSErrorHandling("dlgContactsForm.vb", "PopulateHistoryListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes every selected history row by the HISTORY_ID held in its Tag, then reloads the list;
    ''' history rows have no files attached.
    ''' </summary>
    Private Sub RemoveContactHistory()
        On Error GoTo RemoveContactHistory_Error

        Dim SQLQuery As String
        Dim blnReturnCode As Boolean
        Dim lngCounter As Integer

        If lstContactHistory.SelectedItems.Count < 1 Then

            MsgBox("Please select the history to be deleted from the list.", MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        ' The list is untouched during the loop, so each index still refers to the same selected
        ' item.
        For lngCounter = 0 To lstContactHistory.SelectedItems.Count - 1
            SQLQuery = "DELETE FROM HISTORY WHERE HISTORY_ID = '" & EscapeSQLValue(lstContactHistory.SelectedItems(lngCounter).Tag) & "' "

            blnReturnCode = ExecuteMySQLStatement(SQLQuery, DatabaseConnection, "")
            LastSQLCommand = SQLQuery
        Next lngCounter

        ' Refresh after all deletes so the list shows what remains in HISTORY.
        PopulateHistoryListBox(txtContactID.Text)

        Exit Sub

RemoveContactHistory_Error:

        SBSErrorHandling("dlgContactsForm.vb", "RemoveContactDocs", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Rebuilds the extra-information list of free name/value pairs for the contact. FIELD_NAME is
    ''' the item text, FIELD_TEXT the single sub-item, and EXTRA_INFO_ID goes in the Tag.
    ''' </summary>
    Private Sub PopulateXtraListBox(ByVal strContactID As String)
        On Error GoTo PopulateXtraListBox_Error

        Dim intCounter As Integer
        Dim varReturnedData As DataSet
        Dim drdRow As DataRow
        Dim MainSelectionCriteria As String
        Dim SecondarySelectionCriteria As String
        Dim lngRecordsRetrieved As Integer
        Dim lvwItem As ListViewItem

        lstExtraInfo.Items.Clear()

        MainSelectionCriteria = SBS_CRM_XTRA_INFO_TABLE_NAME
        SecondarySelectionCriteria = " TABLE_OWNER = '" & SBS_CRM_COMPANY_CONTACT_TABLE_NAME & "' AND KEY_FIELDNAME_1 = 'COMPANY_ID' AND KEY_FIELDVALUE_1 = '" & EscapeSQLValue(CompanyID) & "' AND KEY_FIELDNAME_2 = 'CONTACT_ID' AND KEY_FIELDVALUE_2 = '" & EscapeSQLValue(txtContactID.Text) & "' "

        varReturnedData = LoadMySQLTableIntoDataSet(MainSelectionCriteria, DatabaseConnection, SecondarySelectionCriteria, "", lngRecordsRetrieved, LastSQLQuery)

        LastSQLCommand = LastSQLQuery
        If lngRecordsRetrieved > 0 Then

            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1
                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                lvwItem = New ListViewItem(DBNullToString(drdRow("FIELD_NAME"), False))
                ' RemoveXtraInfo deletes by this Tag value.
                lvwItem.Tag = DBNullToString(drdRow("EXTRA_INFO_ID"), False)
                lvwItem.SubItems.Add(DBNullToString(drdRow("FIELD_TEXT"), False))

                lstExtraInfo.Items.AddRange(New ListViewItem() {lvwItem})

            Next
        End If

        Exit Sub

PopulateXtraListBox_Error:

        SBSErrorHandling("dlgContactsForm.vb", "PopulateXtraListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Deletes each selected extra-information row by its Tag, then reloads the list from the
    ''' database.
    ''' </summary>
    Private Sub RemoveXtraInfo()
        On Error GoTo RemoveXtraInfo_Error

        Dim SQLQuery As String
        Dim blnReturnCode As Boolean
        Dim lngCounter As Integer

        If lstExtraInfo.SelectedItems.Count < 1 Then

            MsgBox("Please select the information to be deleted from the list.", MsgBoxStyle.Information, "Please select an item")
            Exit Sub
        End If

        For lngCounter = 0 To lstExtraInfo.SelectedItems.Count - 1 Step 1
            SQLQuery = "DELETE FROM EXTRA_INFO WHERE EXTRA_INFO_ID = '" & EscapeSQLValue(lstExtraInfo.SelectedItems(lngCounter).Tag) & "' "

            blnReturnCode = ExecuteMySQLStatement(SQLQuery, DatabaseConnection, "")
            LastSQLCommand = SQLQuery
        Next lngCounter

        ' Reloading reflects whatever rows remain after the deletes.
        PopulateXtraListBox(txtContactID.Text)

        Exit Sub

RemoveXtraInfo_Error:

        SBSErrorHandling("dlgContactsForm.vb", "RemoveContactDocs", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Lets the user pick an image and previews it. On confirmation it copies the image into the
    ''' store, records the stored path on the contact row and in pctNameCard.Tag, and removes the
    ''' previous stored file. pctNameCard.Tag is expected to hold the stored image's path, or an
    ''' empty string when there is none.
    ''' </summary>
    Private Sub ChangeNameCardImage()
        On Error GoTo ChangeNameCardImage_Error

        Dim TheOpenFileDialog As OpenFileDialog = New OpenFileDialog()
        Dim strStoragePath As String

        ' The file have to exists? Yes!
        TheOpenFileDialog.CheckFileExists = True

        ' The path has to exists? Yes!
        TheOpenFileDialog.CheckPathExists = True

        ' Allows the user to choose only 1 file
        TheOpenFileDialog.Multiselect = False

        ' Filter for showing only some kind of file
        TheOpenFileDialog.Filter = "JPG (*.jpg,*.jpeg)|*.jpg;*.jpeg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|PNG (*.png)|*.png|Icon files (*.ico)|*.ico|TIFF (*.tif,*.tiff)|*.tif;*.tiff"

        ' Set the window title
        TheOpenFileDialog.Title = "Please select the path of the name card image"

        ' Show the windows!!
        TheOpenFileDialog.ShowDialog()

        ' Cancelling the dialog leaves FileName empty, so nothing changes.
        If TheOpenFileDialog.FileName = "" Then Exit Sub

        ' release the image so that a new image can be loaded without error
        If Not IsNothing(pctNameCard.Image) Then
            ' Image.FromFile keeps its file open until the image is disposed. Disposing the old
            ' image here lets a later step delete or replace that file.
            pctNameCard.Image.Dispose()
            pctNameCard.Image = Nothing
        End If

        pctNameCard.Image = Image.FromFile(TheOpenFileDialog.FileName)
        pctNameCard.Refresh()
        ' Lets the preview paint before the modal confirmation box appears.
        Application.DoEvents()


        If MsgBox("Please confirm that this is the image you would like to use", MsgBoxStyle.YesNo, "Confirm image") = MsgBoxResult.No Then

            ' restore the original image, or clear it if no original image exists
            If pctNameCard.Tag = "" Then
                pctNameCard.Image.Dispose()
                pctNameCard.Image = Nothing
            Else
                ' GetFullPath resolves a relative stored path against the current directory before
                ' the file is reopened.
                pctNameCard.Image = Image.FromFile(System.IO.Path.GetFullPath(pctNameCard.Tag))
                pctNameCard.Refresh()
                Application.DoEvents()
            End If

            Exit Sub
        End If

        ' user selected Yes... delete last image if exists. One with the chosen file's name goes
        ' first, so that the new one can take its place; any other only once the new one is stored.
        If pctNameCard.Tag <> "" AndAlso UCase(ExtractFileNameWithExtension(pctNameCard.Tag)) = UCase(ExtractFileNameWithExtension(TheOpenFileDialog.FileName)) Then
            ' delete last image
            File.Delete(pctNameCard.Tag)
        End If

        ' Example: if Tag ends in card.jpg and the chosen file is also card.jpg (case ignored),
        ' the old stored file was deleted above, because UploadNameCardImages refuses to copy onto
        ' an existing name. If the chosen file is new.png, the old file stays until the copy
        ' succeeds, and the next line then deletes it because the paths differ.
        If UploadNameCardImages(TheOpenFileDialog.FileName, strStoragePath) = True Then
            ' The comparison is exact, so a Tag equal to the new storage path is never deleted
            ' here.
            If pctNameCard.Tag <> "" AndAlso pctNameCard.Tag <> strStoragePath Then File.Delete(pctNameCard.Tag)
            ' The storage path goes through CleanUpSQLForMySQL and the key values through
            ' EscapeSQLValue before being placed in quotes.
            Dim SQLQuery As String = "UPDATE COMPANY_CONTACTS SET NAMECARD_PATH = '" & CleanUpSQLForMySQL(strStoragePath, False) & "'" & " WHERE COMPANY_ID = '" & EscapeSQLValue(CompanyID) & "' " & " AND CONTACT_ID = '" & EscapeSQLValue(txtContactID.Text) & "'"

            ' Tag moves to the new path only when the row update succeeds, so Tag follows the path
            ' saved in the database.
            If ExecuteMySQLStatement(SQLQuery, DatabaseConnection, "") Then
                ' save the current imgae's storatge path, in case it is deleted next time when new image is uploaded.
                pctNameCard.Tag = strStoragePath
            End If

            ' Enable the save button
            HasBeenChanged = True
        Else
            ' UploadNameCardImages may already have shown its own message (missing root folder or
            ' existing file) before this one.
            MsgBox("Uploading image failed, please make sure storage path and permission is correctly setup.", MsgBoxStyle.Information, "Uploading failed")
            Exit Sub
        End If

        Exit Sub

ChangeNameCardImage_Error:

        SBSErrorHandling("dlgContactsForm.vb", "ChangeNameCardImage", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    ''' <summary>
    ''' Builds the folder as root folder, SBS_FOLDER_NAME_CARD_IMG, CompanyID and contact ID,
    ''' creates it, and copies the source file there under its own file name. The target path is
    ''' returned through strStoragePath. It returns False without copying when the root setting is
    ''' blank or the text &lt;NULL&gt;, or when a file of that name already exists.
    ''' </summary>
    Private Function UploadNameCardImages(ByVal strSourceFile As String, ByRef strStoragePath As String) As Boolean
        On Error GoTo UploadNameCardImages_Error

        Dim oDicInfo As DirectoryInfo
        Dim strDocStoragePath As String
        Dim strSettingsFileName As String
        Dim strRootDocumentFolder As String

        ' Get document root path
        strSettingsFileName = "Settings"

        ' Read document path from the settings XML file
        strRootDocumentFolder = ReadSettingsInXML(strSettingsFileName, "Document Root Path", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "", False)

        ' alert user && exit function if root document path have not been setup.
        If Trim(strRootDocumentFolder) = "" Or Trim(strRootDocumentFolder) = "<NULL>" Then

            MsgBox("The root document folder has not been setup properly, please set this up before uploading documents", MsgBoxStyle.Information, "Root document folder has not been setup")

            Return False
        End If

        ' Now concatenate the document store path, create the overall path if it does not yet exist.
        strDocStoragePath = strRootDocumentFolder & SBS_FOLDER_NAME_CARD_IMG & "\" & CompanyID & "\" & txtContactID.Text
        ' CreateDirectory creates any missing levels and does nothing for an existing folder, so
        ' repeated uploads for one contact reuse it. No separator is added between the root folder
        ' and SBS_FOLDER_NAME_CARD_IMG.
        oDicInfo = Directory.CreateDirectory(strDocStoragePath)

        ' copy document to storage area.
        strStoragePath = strDocStoragePath & "\" & ExtractFileNameWithExtension(strSourceFile)

        ' if the file already exist, do not replace, save the user from overwriting their own documents
        If File.Exists(strStoragePath) Then
            ' strStoragePath is already set when this returns False, so callers must rely on the
            ' result and not on the path.
            MsgBox(strStoragePath & " already exist. This image will not be uploaded", MsgBoxStyle.Information, "File already exist")
            Return False
        End If

        ' Copy is called without overwrite, so a file created after the existence check raises an
        ' error and ends up in the handler.
        File.Copy(strSourceFile, strStoragePath)

        Return True

UploadNameCardImages_Error:

        SBSErrorHandling("dlgContactsForm.vb", "UploadImages", Err.Number, Err.Source, Err.Description, "", "")
    End Function ' UploadImages()

    ''' <summary>
    ''' Fills the country, state, city and suburb combo boxes with the distinct non-blank names from
    ''' COUNTRIES. Each column is queried on its own, so the four lists are independent, and a state
    ''' is not tied to the chosen country.
    ''' </summary>
    Private Sub InitCountryStateLookup()
        On Error GoTo InitCountryLookup_Error

        Dim varReturnedData As DataSet

        Dim drdRow As DataRow
        Dim intCounter As Integer
        Dim strSQL As String
        Dim lngRowsAffected As Integer
        Dim blnReturnCode As Boolean

        strSQL = "SELECT DISTINCT COUNTRY_NAME FROM COUNTRIES "

        ' varReturnedData and lngRowsAffected are reused for all four queries; each call refills
        ' them before they are read.
        blnReturnCode = RetrieveMySQLData(strSQL, DatabaseConnection, varReturnedData, lngRowsAffected, 0, "")


        ' country combo box
        If lngRowsAffected > 0 Then
            ' A box is cleared only when its query returns rows, so an empty result keeps the
            ' earlier entries.
            cboCountry.Items.Clear()

            ' populate the data into the combo box.
            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1

                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                ' DISTINCT is applied before trimming, so values such as ' Perth' and 'Perth' both
                ' survive and both become 'Perth' in the list; blank or null names are skipped.
                If Trim(DBNullToString(drdRow.Item("COUNTRY_NAME"), False)) <> "" Then cboCountry.Items.Add(Trim(DBNullToString(drdRow.Item("COUNTRY_NAME"), False)))

            Next intCounter
        End If

        ' state
        strSQL = "SELECT DISTINCT STATE_NAME FROM COUNTRIES "

        blnReturnCode = RetrieveMySQLData(strSQL, DatabaseConnection, varReturnedData, lngRowsAffected, 0, "")


        ' state combo box
        If lngRowsAffected > 0 Then
            ' Same rule as the country box: cleared only when states were returned.
            cboState.Items.Clear()

            ' populate the data into the combo box.
            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1

                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                ' Trimmed and blank-filtered like the country names.
                If Trim(DBNullToString(drdRow.Item("STATE_NAME"), False)) <> "" Then cboState.Items.Add(Trim(DBNullToString(drdRow.Item("STATE_NAME"), False)))

            Next intCounter
        End If

        ' city
        strSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES "

        blnReturnCode = RetrieveMySQLData(strSQL, DatabaseConnection, varReturnedData, lngRowsAffected, 0, "")


        ' city combo box
        If lngRowsAffected > 0 Then
            ' Cleared only when city names were returned.
            cboCity.Items.Clear()

            ' populate the data into the combo box.
            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1

                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                If Trim(DBNullToString(drdRow.Item("CITY_NAME"), False)) <> "" Then cboCity.Items.Add(Trim(DBNullToString(drdRow.Item("CITY_NAME"), False)))

            Next intCounter
        End If

        'suburb
        strSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES "

        blnReturnCode = RetrieveMySQLData(strSQL, DatabaseConnection, varReturnedData, lngRowsAffected, 0, "")


        ' suburb combo box
        If lngRowsAffected > 0 Then
            ' Cleared only when suburb names were returned.
            cboSuburb.Items.Clear()

            ' populate the data into the combo box.
            For intCounter = 0 To varReturnedData.Tables(0).Rows.Count - 1

                drdRow = varReturnedData.Tables(0).Rows(intCounter)

                ' Blank suburb names, including ones that were null in the table, are left out of
                ' the box.
                If Trim(DBNullToString(drdRow.Item("SUBURB_NAME"), False)) <> "" Then cboSuburb.Items.Add(Trim(DBNullToString(drdRow.Item("SUBURB_NAME"), False)))

            Next intCounter
        End If

        Exit Sub

InitCountryLookup_Error:

        SBSErrorHandling("dlgContactsForm.vb", "InitCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")
    End Sub ' InitCountryStateLookup()
End Class
