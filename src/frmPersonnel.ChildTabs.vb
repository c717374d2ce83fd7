' Handles the Personnel form's child tabs: documents, next of kin, qualifications, absences and
' history. Each add or edit handler fills a modal dialog with the connection, current user,
' personnel key and a mode, calls ShowDialog, and then reloads the matching list view from the
' database. Remove handlers first refuse a blank or auto-assigned personnel ID. Column clicks
' re-sort the qualification, document and history lists through the sorter objects that
' InitialiseForm creates, so InitialiseForm must run before any header click. Every procedure
' sends runtime errors to SBSErrorHandling with its own name.
Imports MySql.Data
Imports MySql.Data.MySqlClient


Partial Public Class frmPersonnel
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region " Private Variables "

#End Region


#Region " Form Event procedures "

    Private Sub lvwDocuments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwDocuments.DoubleClick

        ' This sub will enable the application to open file when double clicked on the listview
        ' Checks to make sure the file exist in the storage, if exists it will open the file
        ' If it doesn't exist, it will show a message

        On Error GoTo ErrorHandler

        Dim objItem As ListViewItem

        ' With no selected row nothing happens. Only the first selected row is used.
        If Me.lvwDocuments.SelectedItems.Count > 0 Then

            objItem = Me.lvwDocuments.SelectedItems(0)

            ' Sub-item 2 of a document row holds the file's full path. Process.Start opens it with
            ' whatever program the shell links to that file type.
            If IO.File.Exists(objItem.SubItems(2).Text) Then
                Process.Start(objItem.SubItems(2).Text)
            Else
                ' 48 is the classic VB exclamation style value.
                MsgBox("File doesn't exist on the storage", 48, "File doesn't exist")

            End If

        End If

        ' Needed so the normal path does not fall into ErrorHandler.
        Exit Sub


ErrorHandler:
        ' The handler gets this file's name, the procedure name and the Err fields. The two
        ' trailing empty strings are passed unchanged.
        SBSErrorHandling("frmPersonnel.vb", "lvwDocuments_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdModifyDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModifyDocument.Click

        ' This event will enable users to view/edit the document selected from the list
        ' Then the program will open Documents dialog and pass the FormMode parameter + ContactDocID
        ' Then the Documents dialog will display the record of the passed ContactDocID

        On Error GoTo ErrorHandler

        ' Return before building the dialog, because SelectedItems(0) below would fail with no
        ' selection.
        If Me.lvwDocuments.SelectedItems.Count < 1 Then
            MsgBox("Please select the document to be viewed/edited from the list.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Please select a file")
            Exit Sub
        End If

        Dim dlgDocuments As New dlgDocuments

        With dlgDocuments

            .DatabaseConnection = Me.DatabaseConnection
            .CurrentUserID = Me.CurrentUserID
            .OwnerTableName = SBS_PERSONNEL_TABLE_NAME
            .KeyFieldName1 = "PERSONNEL_ID"
            .KeyFieldValue1 = Me.txtPersonnelID.Text
            ' Each document row's Tag holds its ContactDocID, which the dialog uses to load that
            ' record.
            .ContactDocID = Me.lvwDocuments.SelectedItems(0).Tag
            ' The dialog takes this form's current mode, so browse or edit here carries over to
            ' the document.
            .FormMode = Me.FormMode
            .ShowDialog()

            ' ShowDialog is modal, so this reload runs only after the dialog closes and picks up
            ' any saved changes.
            PopulateDocumentListview(Me.txtPersonnelID.Text)

        End With

        Exit Sub


ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdModifyDocument_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdAddNextOfKin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddNextOfKin.Click

        On Error GoTo ErrorHandler

        ' Unlike the double-click editor, this dialog gets Owner set and always opens in new mode,
        ' whatever mode this form is in.
        Dim dlgNextOfKin As New dlgNextOfKin

        With dlgNextOfKin

            .Owner = Me
            .DatabaseConnection = Me.DatabaseConnection
            .CurrentUserID = Me.CurrentUserID
            ' The new next-of-kin row is keyed to the personnel ID shown on screen.
            .PersonnelID() = Me.txtPersonnelID.Text
            .FormMode = SBS_FORM_MODE_NEW

            .ShowDialog()

        End With

        ' The list is reloaded whether the user saved or cancelled.
        PopulateNextOfKinListview(Me.txtPersonnelID.Text)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdAddNextOfKin_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdRemoveNextOfKin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveNextOfKin.Click

        On Error GoTo ErrorHandler

        ' An empty ID means no record is loaded. SBS_AUTO_ASSIGNED means the record has not been
        ' saved yet, so it has no child rows to delete. VB's Or evaluates both tests, which does
        ' no harm here.
        If Me.txtPersonnelID.Text = "" Or Me.txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete next-of-kin info when personnel record is empty or unsaved", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Empty or unsaved record")
            Exit Sub
        End If

        ' DeleteNextOfKin works out the rows to remove on its own. This handler only guards the
        ' record state.
        DeleteNextOfKin()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdRemoveNextOfKin_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwNextOfKin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNextOfKin.DoubleClick

        On Error GoTo ErrorHandler

        Dim objItem As ListViewItem
        Dim dlgNextOfKin As dlgNextOfKin

        ' Only the first selected row is edited. Double-clicking empty space does nothing.
        If Me.lvwNextOfKin.SelectedItems.Count > 0 Then

            objItem = Me.lvwNextOfKin.SelectedItems(0)

            dlgNextOfKin = New dlgNextOfKin()

            With dlgNextOfKin

                .DatabaseConnection = Me.DatabaseConnection
                .CurrentUserID = Me.CurrentUserID
                ' The row Tag carries the next-of-kin key the dialog loads.
                .NextOfKinID = Me.lvwNextOfKin.SelectedItems(0).Tag
                .PersonnelID() = Me.txtPersonnelID.Text
                .FormMode = Me.FormMode
                .ShowDialog()

                ' The list refreshes after the modal dialog returns, so edits show at once.
                PopulateNextOfKinListview(Me.txtPersonnelID.Text)

            End With
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwNextOfKin_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdAddQualf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddQualf.Click

        On Error GoTo ErrorHandler

        Dim dlgPersonnel_Qualf As New dlgPersonnel_Qualf

        With dlgPersonnel_Qualf

            .Owner = Me
            .DatabaseConnection = Me.DatabaseConnection
            .CurrentUserID = Me.CurrentUserID
            .PersonnelID = Me.txtPersonnelID.Text
            ' Like the other add handlers, this always uses new mode.
            .FormMode = SBS_FORM_MODE_NEW
            .ShowDialog()

        End With
        ' Reload so the new qualification appears and is re-sorted by the sorter attached in
        ' InitialiseForm.
        PopulateP_QualfListview(Me.txtPersonnelID.Text)

        Exit Sub


ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdAddQualf_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdRemoveQualf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveQualf.Click

        On Error GoTo ErrorHandler

        ' Same guard as the other remove handlers: no deletes for an empty or unsaved personnel
        ' record.
        If Me.txtPersonnelID.Text = "" Or Me.txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot delete qualification info when personnel record is empty or unsaved", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Empty or unsaved record")
            Exit Sub
        End If

        ' DeleteP_Qualf does the actual removal.
        DeleteP_Qualf()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdRemoveQualf_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwQualification_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwQualification.DoubleClick

        On Error GoTo ErrorHandler

        Dim objItem As ListViewItem
        Dim dlgPersonnel_Qualf As dlgPersonnel_Qualf

        ' Nothing happens unless a row is selected.
        If Me.lvwQualification.SelectedItems.Count > 0 Then

            objItem = Me.lvwQualification.SelectedItems(0)

            dlgPersonnel_Qualf = New dlgPersonnel_Qualf()

            With dlgPersonnel_Qualf

                .DatabaseConnection = Me.DatabaseConnection
                .CurrentUserID = Me.CurrentUserID
                ' The qualification row's Tag holds the PQ_ID key passed to the dialog.
                .PQ_ID = Me.lvwQualification.SelectedItems(0).Tag
                .PersonnelID = Me.txtPersonnelID.Text
                .FormMode = Me.FormMode
                .ShowDialog()
            End With
            ' The refresh sits inside the selection check, so it only runs when a dialog was
            ' shown.
            PopulateP_QualfListview(Me.txtPersonnelID.Text)

        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwQualification_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdAbsUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbsUpdate.Click

        ' This procedure will only be executed when Absence type is selected
        On Error GoTo ErrorHandler

        ' Both conditions must hold: the full-time option must be checked, and the absence type
        ' must be non-blank after Trim. If either test fails, the handler leaves without touching
        ' absences.
        If Me.rbFullTime.Checked = False Or Trim(Me.cboAbsenceType.Text) = "" Then
            Exit Sub
        Else
            ' UpdateAbsences does the work. Both branches exit, so nothing after the If runs.
            UpdateAbsences()
            Exit Sub
        End If

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdAbsUpdate_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwAbsences_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAbsences.DoubleClick

        On Error GoTo ErrorHandler

        Dim dlgAbsences As New dlgAbsences

        With dlgAbsences

            .Owner = Me
            .DatabaseConnection = Me.DatabaseConnection
            .CurrentUserID = Me.CurrentUserID
            .PersonnelID = Me.txtPersonnelID.Text
            ' The absence row's Tag supplies PersonnelAbsenceID. The first selected item is read
            ' directly, without the count check the other double-click handlers use.
            .PersonnelAbsenceID = Me.lvwAbsences.SelectedItems.Item(0).Tag
            .FormMode = Me.FormMode
            .ShowDialog()

        End With
        ' Reloads the absence list after the modal dialog closes.
        PopulateAbsenceListView(Me.txtPersonnelID.Text)

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwAbsences_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdAddAbsences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddAbsences.Click

        On Error GoTo ErrorHandler

        Dim dlgAbsences As New dlgAbsences

        With dlgAbsences

            .Owner = Me
            .DatabaseConnection = Me.DatabaseConnection
            .CurrentUserID = Me.CurrentUserID
            .PersonnelID = Me.txtPersonnelID.Text
            ' A new absence always opens in new mode for the personnel ID on screen.
            .FormMode = SBS_FORM_MODE_NEW
            .ShowDialog()

        End With
        PopulateAbsenceListView(Me.txtPersonnelID.Text)

        Exit Sub


ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdAddAbsences_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub cmdRemoveAbsences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRemoveAbsences.Click

        On Error GoTo ErrorHandler

        ' The guard matches the next-of-kin and qualification removes, with its own message text.
        If Me.txtPersonnelID.Text = "" Or Me.txtPersonnelID.Text = SBS_AUTO_ASSIGNED Then
            MsgBox("Cannot remove absences when personnel record is empty or unsaved", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Empty or unsaved record")
            Exit Sub
        End If

        ' DeleteAbsences performs the removal.
        DeleteAbsences()

        Exit Sub


ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "cmdRemoveAbsences_Click", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwQualification_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwQualification.ColumnClick

        On Error GoTo ErrorHandler

        ' Remove the image in column header of listview

        For x As Integer = 0 To lvwQualification.Columns.Count - 1
            ' Every header's image is cleared first, so only the clicked column shows an image
            ' afterwards.
            objLvwQualificationSorter.RemoveIconFromColumnHeader(x)
        Next

        ' Columns 2, 3 and 5 hold dates and get SortDate. Every other column falls to SortString,
        ' so a new date column needs its own Case here.
        Select Case e.Column

            Case 2            ' Start date
                objLvwQualificationSorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case 3            ' Exp date
                objLvwQualificationSorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case 5               ' Renewal date
                objLvwQualificationSorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case Else
                objLvwQualificationSorter.SortingType = clsListViewColumnSorter.SortType.SortString

        End Select

        ' The same column clicked again flips the order: Ascending becomes Descending with image
        ' index 16, otherwise Ascending with 17. A new column always starts Ascending with 17. For
        ' example, clicking column 3 twice gives ascending and then descending.
        If e.Column = objLvwQualificationSorter.SortColumn Then

            If objLvwQualificationSorter.Order = SortOrder.Ascending Then
                objLvwQualificationSorter.Order = SortOrder.Descending
                objLvwQualificationSorter.PutIconToColumnHeader(e.Column, 16, 0)
            Else
                objLvwQualificationSorter.Order = SortOrder.Ascending
                objLvwQualificationSorter.PutIconToColumnHeader(e.Column, 17, 0)
            End If

        Else
            ' SortColumn is stored so the next click can tell a repeat from a new column.
            objLvwQualificationSorter.SortColumn = e.Column
            objLvwQualificationSorter.Order = SortOrder.Ascending
            objLvwQualificationSorter.PutIconToColumnHeader(e.Column, 17, 0)
        End If

        ' Sort asks the ListView to reorder with the sorter assigned as its ListViewItemSorter.
        Me.lvwQualification.Sort()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwQualification_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwDocuments_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwDocuments.ColumnClick

        On Error GoTo ErrorHandler

        For x As Integer = 0 To lvwDocuments.Columns.Count - 1
            objLvwDocumentSorter.RemoveIconFromColumnHeader(x)
        Next

        ' Columns 5 and 7 sort as dates. Every other document column sorts as a string.
        Select Case e.Column

            Case 5            ' Date Created
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case 7            ' Date Modified
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case Else
                objLvwDocumentSorter.SortingType = clsListViewColumnSorter.SortType.SortString

        End Select

        ' The toggle is the same as for the qualification list: a repeat click reverses the order,
        ' and a new column starts ascending.
        If e.Column = objLvwDocumentSorter.SortColumn Then

            If objLvwDocumentSorter.Order = SortOrder.Ascending Then
                objLvwDocumentSorter.Order = SortOrder.Descending
                objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 16, 0)
            Else
                objLvwDocumentSorter.Order = SortOrder.Ascending
                objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 17, 0)
            End If

        Else
            objLvwDocumentSorter.SortColumn = e.Column
            objLvwDocumentSorter.Order = SortOrder.Ascending
            objLvwDocumentSorter.PutIconToColumnHeader(e.Column, 17, 0)
        End If

        ' The list reorders through objLvwDocumentSorter, set as its ListViewItemSorter in
        ' InitialiseForm.
        Me.lvwDocuments.Sort()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwDocuments_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

    Private Sub lvwHistory_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwHistory.ColumnClick
        On Error GoTo ErrorHandler


        For x As Integer = 0 To lvwHistory.Columns.Count - 1
            objLvwHistorySorter.RemoveIconFromColumnHeader(x)
        Next

        ' Columns 1 and 3 of the history list sort as dates. All others sort as strings.
        Select Case e.Column

            Case 1            ' Date
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case 3            ' Date
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortDate

            Case Else
                objLvwHistorySorter.SortingType = clsListViewColumnSorter.SortType.SortString

        End Select

        ' A repeat click on the current column flips the order. A new column resets to ascending
        ' with image index 17.
        If e.Column = objLvwHistorySorter.SortColumn Then

            If objLvwHistorySorter.Order = SortOrder.Ascending Then
                objLvwHistorySorter.Order = SortOrder.Descending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 16, 0)
            Else
                objLvwHistorySorter.Order = SortOrder.Ascending
                objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17, 0)
            End If

        Else
            objLvwHistorySorter.SortColumn = e.Column
            objLvwHistorySorter.Order = SortOrder.Ascending
            objLvwHistorySorter.PutIconToColumnHeader(e.Column, 17, 0)
        End If

        ' Applies the new settings through the history list's sorter.
        Me.lvwHistory.Sort()

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "lvwHistory_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region


#Region " Private Procedures and Functions "

    ''' <summary>
    ''' Runs the form's setup in order: colours, search menu preferences, the initial record load,
    ''' lookups, printing and list sorters. The form ends in browse mode.
    ''' </summary>
    Private Sub InitialiseForm()

        On Error GoTo ErrorHandler

        ' Filled by reference from LoadMySQLTableIntoDataSet with the number of rows loaded.
        Dim lngTotalRecordCount As Integer                  ' The total number of records found
        Dim booResult As Boolean


        ' Applies the stored colour scheme to this form.
        ApplyColorCustomisation(Me)                         ' Apply the colour schemes

        ' Checks the search box if user pref selected

        If ReadSettingsInXML("Settings", "EasySearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            ' The settings are read from the XML file in the startup folder, defaulting to False.
            ' If both EasySearch and AdvancedSearch are True, the second check runs last, so
            ' Advanced search ends up checked.
            Me.mnuEasySearch.Checked = True
            Me.mnuAdvancedSearch.Checked = False
        End If

        ' Checks the search box if user pref selected

        If ReadSettingsInXML("Settings", "AdvancedSearch", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False) = True Then
            Me.mnuAdvancedSearch.Checked = True
            Me.mnuEasySearch.Checked = False
        End If

        ' Search the DB to identify if this form is loaded because user has clicked an existing record from frmFind
        ' Checks if the PersonnelID variable is not empty, if so it will load only the record found

        If Trim(Me.PersonnelID) <> "" Then
            ' When opened for a given record, the query is filtered to that PERSONNEL_ID, escaped
            ' by MySqlHelper.EscapeString before being placed inside quotes. The SQL actually run
            ' comes back through LastSQLQuery and is copied to LastSQLCommand.
            Me.CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, Me.DatabaseConnection, "PERSONNEL_ID = '" & MySqlHelper.EscapeString(Me.PersonnelID) & "' ", "", lngTotalRecordCount, Me.LastSQLQuery)
            Me.LastSQLCommand = Me.LastSQLQuery
        Else
            ' With no ID given, the whole personnel table is loaded with no filter or order.
            Me.CurrentDataSet = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_TABLE_NAME, Me.DatabaseConnection, "", "", lngTotalRecordCount, Me.LastSQLQuery)
            Me.LastSQLCommand = Me.LastSQLQuery
        End If

        ' With zero rows, no navigation or PopulateScreen happens and the fields keep their
        ' existing contents.
        If lngTotalRecordCount > 0 Then

            ' Moves to the first row, setting CurrentDataRow and CurrentRowPointer by reference
            ' before the screen is filled from that row.
            booResult = NavigateRecord(SBS_RECORD_NAV_FIRST, Me.CurrentDataSet, Me.CurrentDataRow, Me.CurrentRowPointer)
            booResult = PopulateScreen(Me.CurrentDataRow)

        End If

        ' Sets up the country and state lookups before the other combo boxes are filled.
        InitCountryStateLookup()

        ' Populate the combo boxes

        booResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, Me.cboDepartment, cnDBConnection)
        ' Each combo is filled from the personnel module's lookup values using cnDBConnection. The
        ' Boolean results are overwritten and not checked.
        booResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, Me.cboTitle, cnDBConnection)
        booResult = PopulateComboBoxWithLookup(SBS_MODULE_PERSONNEL, Me.cboGroupTag, cnDBConnection)

        ' Populate Absence Combobox

        PopulateAbsenceComboBox()

        ' A fresh PrintDocument is created on each initialisation, with landscape as its default
        ' page setting.
        Me.pdFrmPersonnel = New Printing.PrintDocument()
        ' Set to print to landscape format
        Me.pdFrmPersonnel.DefaultPageSettings.Landscape = True

        ' New listviewcoulumn sorter object
        objLvwQualificationSorter = New clsListViewColumnSorter()
        ' A separate sorter per list keeps each list's sort column and order apart. The
        ' column-click handlers depend on these objects existing.
        objLvwDocumentSorter = New clsListViewColumnSorter()
        objLvwHistorySorter = New clsListViewColumnSorter()

        ' Assign the column sorter to the ListView
        Me.lvwQualification.ListViewItemSorter = objLvwQualificationSorter
        Me.lvwDocuments.ListViewItemSorter = objLvwDocumentSorter
        Me.lvwHistory.ListViewItemSorter = objLvwHistorySorter

        ' Set up listviews to display sort by image in column heading.
        ' Setting target ListView as lvwQualification
        objLvwQualificationSorter.TargetListView = lvwQualification
        ' TargetListView and IconImageList are assigned before AttachImlToColumnHeader is called
        ' for each sorter.
        objLvwQualificationSorter.IconImageList = imlPersonnel
        objLvwQualificationSorter.AttachImlToColumnHeader()

        ' Setting target ListView as lvwDocuments
        objLvwDocumentSorter.TargetListView = lvwDocuments
        objLvwDocumentSorter.IconImageList = imlPersonnel
        objLvwDocumentSorter.AttachImlToColumnHeader()

        ' Setting target ListView as lvwHistory
        objLvwHistorySorter.TargetListView = lvwHistory
        objLvwHistorySorter.IconImageList = imlPersonnel
        objLvwHistorySorter.AttachImlToColumnHeader()

        ' Browse mode is set after the record is shown. The edit dialogs read this value through
        ' Me.FormMode.
        Me.FormMode = SBS_FORM_MODE_BROWSE
        ' The label shows the SBS_HOURS_WORKED_IN_A_DAY constant in the form "(N hours = 1 day)".
        lblHoursAssumption.Text = "(" & SBS_HOURS_WORKED_IN_A_DAY & " hours = 1 day)"

        Exit Sub

ErrorHandler:
        SBSErrorHandling("frmPersonnel.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")

    End Sub

#End Region

End Class
