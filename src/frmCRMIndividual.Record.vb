Imports System.Data.DataTableReader
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient 
Imports MySql.Data.Types
Imports Microsoft.Office.Interop


Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

#Region "Mouse Click Events"
    'sub that handles when the Page Settings option
    'is chosen from the File menu, allows the user
    'to choose page settings for printing screen contents
    Private Sub mnuPageSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageSettings.Click
        ' Any runtime error jumps to the handler below, which reports it with this file's and
        ' method's names; the Exit Sub before the label keeps a normal run out of the handler.
        On Error GoTo DisplayFrmCRMIndividError
        'allow the user to choose page settings for output
        psdCRMIndiv.PageSettings = pdFrmIndividual.DefaultPageSettings
        ' The dialog opens on the print document's current settings, so Cancel leaves them as they
        ' were.
        Dim psdResult As DialogResult = psdCRMIndiv.ShowDialog()

        'set the current page settings object the one just chosen
        If psdResult = Windows.Forms.DialogResult.OK Then
            ' The settings only replace the print document's defaults on OK, so later printing
            ' uses the last settings the user confirmed.
            pdFrmIndividual.DefaultPageSettings = psdCRMIndiv.PageSettings
        End If
        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual.vb", "mnuPageSettings_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'sub that handles when the Print as Text selection
    'is chosen from the Print menu, basically acknowledges
    'the user choice
    Private Sub mnuPrintAsText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsText.Click
        ' The two print menu items work as a pair, so setting both keeps exactly one of them
        ' checked.
        mnuPrintAsText.Checked = True 'enable the user choice
        mnuPrintAsForm.Checked = False 'disable the other user choice
    End Sub

    'sub that handles when the Print as Form selection
    'is chosen from the Print menu, basically acknowledges
    'the user choice
    Private Sub mnuPrintAsForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintAsForm.Click
        ' Same pairing as Print as Text, the other way round.
        mnuPrintAsForm.Checked = True 'enable the user choice
        mnuPrintAsText.Checked = False  'disable the other user choice

    End Sub

    'sub to enable the user to export the current customer's data
    'to an external file
    Private Sub mnuExportData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportData.Click
        ' If CurrentDataSet has not been loaded, reading its first table raises an error here,
        ' which the handler reports instead of the empty-recordset message.
        On Error GoTo DisplayFrmCRMIndividError
        'only proceed with the export if there is at least some records on screen
        If CurrentDataSet.Tables(0).Rows.Count < 1 Then
            MsgBox("Cannot export an empty recordset, please make sure that you have some records on the screen before exporting", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Empty recordset")
            Exit Sub
        End If

        ' The dialog receives the whole loaded dataset, not just the current row, so every record
        ' on screen is offered for export.
        Dim dlgExportData As New dlgExportData
        dlgExportData.SourceTableName = SBS_CRM_INDIVIDUAL_TABLE_NAME
        dlgExportData.CurrentDataSet = CurrentDataSet
        ' The form owns the dialog, and ShowDialog blocks until it closes, so the form cannot
        ' change while an export is running.
        dlgExportData.Owner = Me
        dlgExportData.ShowDialog()
        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual.vb", "mnuExportData_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'enables the user to sort the column of the lstDocuments listview
    'based on the column chosen
    Private Sub lstDocuments_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstDocuments.ColumnClick
        On Error GoTo DisplayFrmCRMIndividError
        Dim intColCounter As Integer

        'remove the existing icon images from all the columns
        For intColCounter = 0 To lstDocuments.Columns.Count - 1
            ' Every header icon is removed first so that only the newly sorted column shows an
            ' arrow.
            objLvwDocumentSorter.RemoveIconFromColumnHeader(intColCounter)
        Next intColCounter

        'based on which column number was clicked, set the sort column accordingly
        Select Case e.Column
            ' Columns are matched by index, so moving the Date Sent or Date Copied columns in the
            ' designer means changing 5 and 7 here too; comparing dates as text would order them
            ' by characters rather than by date.
            Case 5 'Date Sent column, so set to sorting by date
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case 7 'Date Copied column, so set to sort by date
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case Else
                ' Every other column is compared as text.
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortString
        End Select

        'if the column being clicked on is the column that had been selected then toggle the sorting
        'otherwise, set the sort column to this new column that had been clicked on
        If e.Column = objLvwDocumentSorter.SortColumn Then
            'Toggle the sort order between Ascending and Descending

            If objLvwDocumentSorter.Order = Windows.Forms.SortOrder.Ascending Then
                ' Clicking the sorted column again flips the order; image 16 in imlCustomer is the
                ' down arrow.
                objLvwDocumentSorter.Order = Windows.Forms.SortOrder.Descending
                'reset the iconimage of this column to descending (i.e. down arrow)
                objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 16, 0)

            Else
                ' Image 17 is the up arrow, so reordering imlCustomer would show the wrong arrows
                ' here.
                objLvwDocumentSorter.Order = Windows.Forms.SortOrder.Ascending
                'reset the iconimage of this column to ascending (i.e. up arrow)
                objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 17, 0)

            End If
        Else
            'Set the sort column to the new column and sort by ascending
            objLvwDocumentSorter.SortColumn = e.Column
            ' A newly chosen column always starts in ascending order, whatever order the previous
            ' column had.
            objLvwDocumentSorter.Order = Windows.Forms.SortOrder.Ascending

            'reset the iconimage of this column to ascending (i.e. up arrow)
            objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 17, 0)

        End If

        ' Perform the sort with these new sort options.
        Me.lstDocuments.Sort()
        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual.vb", "lstDocuments_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'enables the user to sort the column of the lstHistory listview
    'based on the column chosen
    Private Sub lstHistory_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstHistory.ColumnClick
        On Error GoTo DisplayFrmCRMIndividError
        Dim intColCounter As Integer

        'remove the existing icon images from all the columns
        For intColCounter = 0 To lstHistory.Columns.Count - 1
            objLvwHistorySorter.RemoveIconFromColumnHeader(intColCounter)
        Next intColCounter

        'based on which column number was clicked, set the sort column accordingly
        Select Case e.Column
            ' As with the documents list, the date columns are matched by index, here 1 for
            ' Contacted and 3 for Last Updated.
            Case 1 'Contacted date column, so set to sorting by date
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case 3 'Last Updated column, so set to sort by date
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate
            Case Else
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortString
        End Select

        'if the column being clicked on is the column that had been selected then toggle the sorting
        'otherwise, set the sort column to this new column that had been clicked on
        If e.Column = objLvwHistorySorter.SortColumn Then
            'Toggle the sort order between Ascending and Descending

            If objLvwHistorySorter.Order = Windows.Forms.SortOrder.Ascending Then
                objLvwHistorySorter.Order = Windows.Forms.SortOrder.Descending
                'reset the iconimage of this column to descending (i.e. down arrow)
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 16, 0)

            Else
                objLvwHistorySorter.Order = Windows.Forms.SortOrder.Ascending
                'reset the iconimage of this column to ascending (i.e. up arrow)
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17, 0)

            End If
        Else
            'Set the sort column to the new column and sort by ascending
            objLvwHistorySorter.SortColumn = e.Column
            objLvwHistorySorter.Order = Windows.Forms.SortOrder.Ascending

            'reset the iconimage of this column to ascending (i.e. up arrow)
            objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17, 0)

        End If

        ' Perform the sort with these new sort options.
        Me.lstHistory.Sort()
        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmPersonnel.vb", "lvwHistory_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region

#Region "Class Level Functions & Subroutines"
    'sub that processes the saving of the customer form data
    Private Sub SaveCustomerData(ByVal blnInsert As Boolean)
        'a dummy variable that is needed to call the function to 
        'insert a record, not used here!
        Dim strCustomerID As String

        ' The lookup checks run before the record is written, so the values in the combo boxes are
        ' checked against their lookup tables before the insert or update.
        On Error GoTo DisplayFrmCRMIndividError

        'make sure the lookup table does contain any for 
        'the country and state
        CheckCountryStateLookup()

        'check cboCustomerType exists in the table
        CheckLookupValues(cboCustomerType, SBS_MODULE_CRM_CUSTOMER, DatabaseConnection)

        'check cboGroupTag exists in the table
        CheckLookupValues(cboGroupTag, SBS_MODULE_CRM_CUSTOMER, DatabaseConnection)

        'check cboRegOffice exists in the table
        CheckLookupValues(cboRegOffice, SBS_MODULE_CRM_CUSTOMER, DatabaseConnection)

        'check cboTitle exists in the table
        CheckLookupValues(cboTitle, SBS_MODULE_CRM_CUSTOMER, DatabaseConnection)


        ' blnInsert chooses between insert and update. A confirmation only appears on a True
        ' result, and only then does the form return to browse mode below.
        If blnInsert Then
            If InsertNewCustomerData(Me, strCustomerID) Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Successful insertion")
            Else
                Exit Sub
            End If
        Else ' update the record
            If UpdateCustomerData(Me) Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Successful update")
            Else
                Exit Sub
            End If
        End If

        'set the form mode back to browse mode
        FormMode = SBS_FORM_MODE_BROWSE
        'haschanged to false
        HasBeenChanged = False
        'now update the current datarow in the dataset to reflect the changes
        RefreshSpecificRecord()
        ' Browse mode shows the plain default title, which replaces any " - New Record " or mode
        ' suffix.
        Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE

        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual", "SaveCustomerData", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'sub to clear all the data on the screen to prepare
    'for a new record to be entered
    Private Sub PrepareNewRecord()

        ' Any errors from the clearing steps are reported under PrepareNewRecord.
        On Error GoTo DisplayFrmCRMIndividError

        'check if there are any changes to be saved first
        If Not CheckForChanges() Then Exit Sub

        'clear all the data
        txtCustomerID.Text = SBS_AUTO_ASSIGNED  'can leave this one now
        cboRegOffice.Text = "" 'leaving blank would automatically take default value
        txtDateCreated.Text = SBS_AUTO_ASSIGNED 'can leave this one now
        cboTitle.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtLastName.Text = ""
        cboCustomerType.Text = ""
        cboGroupTag.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtHomeNo.Text = ""
        txtWorkNo.Text = ""
        txtMobileNo.Text = ""
        txtFaxNo.Text = ""
        cboSuburb.Text = ""
        cboState.Text = ""
        txtPostCode.Text = ""
        cboCountry.Text = ""
        txtEMail.Text = ""
        txtRemarks.Text = ""
        cboCity.Text = ""
        txtTotalSale.Text = ""
        txtModifiedBy.Text = ""
        txtTimeModified.Text = ""
        ' A DateTimePicker cannot be left empty, so a new record's date of birth starts at the
        ' current date and time.
        dtpDateOfBirth.Value = Now

        'set the form mode to new record
        FormMode = SBS_FORM_MODE_NEW

        'haschanged to false
        HasBeenChanged = False

        'set the form title to be a new record
        Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE & " - New Record "

        'clear all values in the record pointer label on the navigation bar 
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<New Record> ]"

        'disable the unlock/lock recordset until user saves or modifies an existing record
        tbbUnlockRecord.Enabled = False
        ' The menu item and the toolbar button are disabled together, so there is no way to unlock
        ' a record that has not been saved yet.
        mnuUnlockRecord.Enabled = False

        'clear the history and documents listview
        lstHistory.Items.Clear()
        lstDocuments.Items.Clear()
        ' The extra-info list is cleared as well, because it still holds the previous customer's
        ' entries.
        lstExtraInfo.Items.Clear()

        'disable the add/modify/remove buttons
        grpDetails.Enabled = False

        Exit Sub
DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual", "PrepareNewRecord", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'sub to populate the screen with data based on an incoming data row
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean
        ' Returns True once every field and the three related lists are filled; on any error it
        ' reports it and returns False.
        On Error GoTo DisplayFrmCRMIndividError

        ' The customer ID is written first, because the history, document and extra-info lists
        ' below are loaded from this text box, not from the row.
        txtCustomerID.Text = DBNullToString(drData("CUSTOMER_ID"), False)
        cboRegOffice.Text = DBNullToString(drData("JOIN_LOC"), False)
        cboCustomerType.Text = DBNullToString(drData("CUSTOMER_TYPE"), False)
        cboGroupTag.Text = DBNullToString(drData("GROUPING"), False)
        txtFirstName.Text = DBNullToString(drData("FIRST_NAME"), False)
        txtMiddleName.Text = DBNullToString(drData("MIDDLE_NAME"), False)
        txtLastName.Text = DBNullToString(drData("LAST_NAME"), False)
        txtAddress1.Text = DBNullToString(drData("ADDRESS_1"), False)
        txtAddress2.Text = DBNullToString(drData("ADDRESS_2"), False)
        txtHomeNo.Text = DBNullToString(drData("HOME_NO"), False)
        txtWorkNo.Text = DBNullToString(drData("WORK_NO"), False)
        txtMobileNo.Text = DBNullToString(drData("MOBILE_NO"), False)
        txtFaxNo.Text = DBNullToString(drData("FAX_NO"), False)
        cboSuburb.Text = DBNullToString(drData("SUBURB"), False)
        cboState.Text = DBNullToString(drData("STATE"), False)
        txtPostCode.Text = DBNullToString(drData("POSTCODE"), False)
        cboCountry.Text = DBNullToString(drData("COUNTRY"), False)
        txtEMail.Text = DBNullToString(drData("E_MAIL"), False)
        ' A null date of birth falls back to the picker's own minimum date, which it can always
        ' show.
        dtpDateOfBirth.Value = DBNullToDate(drData("DOB"), dtpDateOfBirth.MinDate)
        ' A null sales value shows as zero in the money format.
        txtTotalSale.Text = Format(DBNullToSingle(drData("SALES_VALUE"), 0), SBS_DEF_MONEY_FORMAT)
        txtRemarks.Text = DBNullToString(drData("REMARKS"), False)
        ' A null creation time uses the same midnight fallback before it is formatted.
        txtDateCreated.Text = Format(DBNullToDate(drData("CREATION_DATE"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        txtModifiedBy.Text = DBNullToString(drData("MODIFIED_BY"), False)
        txtTimeModified.Text = Format(DBNullToDate(drData("MODIFIED_TIME"), #12:00:00 AM#), SBS_DEF_SHORT_DATE_FORMAT & "  " & SBS_DEF_LONG_TIME_AMPM_FORMAT)
        cboCity.Text = DBNullToString(drData("CITY"), False)
        ' The record label that follows shows CurrentRowPointer + 1 because the pointer is
        ' zero-based, e.g. pointer 0 of 12 rows reads "1 out of 12".
        cboTitle.Text = DBNullToString(drData("TITLE"), False)

        'display the current record number being edited
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & CStr(CurrentRowPointer + 1) & " out of " & CStr(CurrentDataSet.Tables(0).Rows.Count) & "]"

        'populate all the related tables for this customer record such as
        'history, attachments/documents, contacts to display

        'populate the history listview
        PopulateHistoryListBox(txtCustomerID.Text)

        'populate the list of documents attached to this customer
        PopulateDocumentListBox(txtCustomerID.Text)

        'populate the list of additional informations
        PopulateXtraListBox(txtCustomerID.Text)

        ' Returning here keeps a successful call out of the handler, so False only ever comes from
        ' an error.
        Return True


DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
        Return False
    End Function

    'subroutine to initialise the customer screen
    Private Sub InitialiseForm()
        On Error GoTo DisplayFrmCRMIndividError

        Dim lngRecordCount As Integer 'holds number of records returned
        Dim blnResult As Boolean 'boolean var to hold the result of operations

        'apply any colour customisation that may have been set before
        ApplyColorCustomisation(Me)

        'read the user selection for search
        'either easy search or advance search
        If CBool(ReadSettingsInXML("Settings", "EasySearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)) = True Then
            ' Both settings are read in turn, so if both are True the advanced search check set
            ' below wins; if neither is, the menu checks keep their designer state.
            mnuEasySearch.Checked = True
            mnuAdvancedSearch.Checked = False
        End If
        If CBool(ReadSettingsInXML("Settings", "AdvancedSearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False)) = True Then
            mnuAdvancedSearch.Checked = True
            mnuEasySearch.Checked = False
        End If


        'populate the current dataset
        CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_CRM_INDIVIDUAL_TABLE_NAME, DatabaseConnection, "", "", lngRecordCount, LastSQLQuery)
        LastSQLCommand = LastSQLQuery

        'check to make sure dataset is not empty
        If lngRecordCount > 0 Then
            'dataset has data in it
            'display the FIRST record in the dataset on the form as default
            blnResult = NavigateRecord(SBS_RECORD_NAV_FIRST, CurrentDataSet, CurrentDataRow, CurrentRowPointer)
            ' PopulateScreen only runs when the load returned rows, so an empty table leaves the
            ' fields in their designer state with no current row shown.
            blnResult = PopulateScreen(CurrentDataRow)
        End If

        'dont show the modify document button
        cmdModifyDocument.Visible = False

        'initialise the country/state lookup tables
        InitCountryStateLookup()

        'initialise the combo-boxes on the form with the lookup tables
        'cboCustomerType
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboCustomerType, cnDBConnection)

        'cboGroupTag
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboGroupTag, cnDBConnection)

        'cboRegOffice
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboRegOffice, cnDBConnection)

        'cboTitle
        blnResult = PopulateComboBoxWithLookup(SBS_MODULE_CRM_CUSTOMER, cboTitle, cnDBConnection)

        'instantiate the variable which will handle the print document
        pdFrmIndividual = New System.Drawing.Printing.PrintDocument
        'setting the print document to landscape mode
        pdFrmIndividual.DefaultPageSettings.Landscape = True

        ' The sorters must exist before they are attached to the lists and given their image list
        ' below.
        objLvwDocumentSorter = New clsListViewColumnSorter()
        objLvwHistorySorter = New clsListViewColumnSorter()

        ' Set the ListViewItemSorter property to a new ListViewColumnSorter object.
        lstDocuments.ListViewItemSorter = objLvwDocumentSorter
        ' The list view compares items through this object whenever Sort is called from the
        ' column-click handlers.
        lstHistory.ListViewItemSorter = objLvwHistorySorter

        'set the listviewcolumnsorter to the equivalent listview on the form
        objLvwDocumentSorter.TargetListView = Me.lstDocuments
        objLvwHistorySorter.TargetListView = Me.lstHistory

        'set the column sorter imagelist to that of the imagelist assigned to the
        'customer-form when instantiated
        objLvwDocumentSorter.IconImageList = Me.imlCustomer
        ' Both sorters share imlCustomer, which is why the arrow indexes 16 and 17 are the same
        ' for both lists.
        objLvwHistorySorter.IconImageList = Me.imlCustomer

        'apply the iconimagelist to the columnheader of the lvwdocument listview
        objLvwDocumentSorter.AttachImlToColumnHeader()
        ' The image list has to be attached to the headers before the click handlers put any arrow
        ' icon on them.
        objLvwHistorySorter.AttachImlToColumnHeader()

        'set the customer form to display in BROWSE MODE by default
        FormMode = SBS_FORM_MODE_BROWSE
        Exit Sub

DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    'sub that handles changeing the labels and titles on the form when the form
    'transitions between various modes
    Private Sub ChangeFormMode(ByVal strMode As String)
        On Error GoTo DisplayFrmCRMIndividError

        ' A mode that matches none of the cases changes no control; only the colour profile is
        ' reapplied.
        Select Case strMode
            Case SBS_FORM_MODE_NEW 'handles when form mode switches to new record
                txtCustomerID.ReadOnly = True 'set to read only but grayed out
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                dtpDateOfBirth.Enabled = True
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
                HasBeenChanged = False
                ' The details group stays disabled for a new record while its ID still shows the
                ' auto-assigned text, since the related lists are keyed by that ID.
                grpDetails.Enabled = False

            Case SBS_FORM_MODE_UPDATE 'handles when form mode switches to update existing record
                txtCustomerID.ReadOnly = True 'set to read only but grayed out
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                dtpDateOfBirth.Enabled = True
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

                'call function to unlock record from modification
                UnlockOrLockRecord(False) 'unlock the record

                Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE & " - [" & FormMode & "]" 'set form title to show the current mode
                HasBeenChanged = False
                grpDetails.Enabled = True 'enable the add/modify/remove section when user updates record
                cmdAddDetails.Enabled = True
                cmdRemoveDetails.Enabled = True
                cmdModifyDocument.Enabled = True


            Case SBS_FORM_MODE_BROWSE 'handles when form mode switches to display/browse mode
                txtCustomerID.ReadOnly = True 'set to read only but grayed out
                txtDateCreated.ReadOnly = True
                txtTotalSale.ReadOnly = True
                txtModifiedBy.ReadOnly = True
                txtTimeModified.ReadOnly = True
                dtpDateOfBirth.Enabled = True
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
                mnuUnlockRecord.Enabled = True

                'call function to lock record when viewing record in browse only mode
                UnlockOrLockRecord(True)

                Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE 'set form title to the default title
                HasBeenChanged = False
                ' The group itself stays enabled; only its three buttons are disabled in browse
                ' mode.
                grpDetails.Enabled = True  'disable the add/remove/modify button in this mode
                cmdAddDetails.Enabled = False
                cmdRemoveDetails.Enabled = False
                cmdModifyDocument.Enabled = False

            ' Search mode leaves the read-only and date-of-birth states as the previous mode set
            ' them.
            Case SBS_FORM_MODE_SEARCH 'handles when form mode switches to search/query mode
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
                mnuUnlockRecord.Enabled = True

                'call function to lock record when viewing record in browse only mode
                UnlockOrLockRecord(True)

                Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE & " - Easy Search Mode"
                HasBeenChanged = False
                grpDetails.Enabled = False  'disable the add/remove/modify button in this mode
                cmdAddDetails.Enabled = False
                cmdRemoveDetails.Enabled = False
                cmdModifyDocument.Enabled = False

        End Select

        'apply settings made in current color profile
        ApplyColorCustomisation(Me)

        Exit Sub

DisplayFrmCRMIndividError:
        SBSErrorHandling("frmCRMIndividual.vb", "ChangeFormMode", Err.Number, Err.Source, Err.Description, "", "")
    End Sub
#End Region

End Class
