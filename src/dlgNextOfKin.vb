' Shows one next-of-kin record from MySQL for browsing, editing or creation, and writes it back.
' Before the form loads, the caller sets DatabaseConnection, FormMode and, when browsing or
' updating, NextOfKinID. Loading fills the fields from the matching row, then fills the country,
' state, city and suburb lists from the COUNTRIES table and the title and relationship lists from
' their lookups, and finally clears the change flag. Edits made in update or new mode set
' HasBeenChanged, which enables Save. Save offers a new address combination to COUNTRIES, checks
' the lookup values, then passes the whole form to the insert or update writer and closes on
' success.
Imports MySql.Data.MySqlClient

Public Class dlgNextOfKin
    Inherits System.Windows.Forms.Form

#Region " Class Scope Variables "
    ' Class scope variables

    Private cnDBConnection As MySqlConnection
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strCallerModuleID As String
    Private strSQLSearchClause As String
    ''' <summary>
    ''' Only stored and returned through CurrentDataSet; the loading code here uses a local data set
    ''' instead.
    ''' </summary>
    Private dsCurrentDataSet As DataSet
    ''' <summary>
    ''' Kept in step with cmdSave.Enabled by the HasBeenChanged setter, so assign through the
    ''' property rather than this field.
    ''' </summary>
    Private blnHasBeenChanged As Boolean
    ''' <summary>
    ''' Compared with the SBS_FORM_MODE_ constants to decide whether a record is loaded, whether
    ''' edits count as changes and which save path runs.
    ''' </summary>
    Private strFormMode As String
    ''' <summary>
    ''' Key of the row that InitialiseForm loads in browse or update mode; it is not read in new
    ''' mode.
    ''' </summary>
    Private strNextOfKinID As String
    ''' <summary>
    ''' Only stored and returned here; nothing in this form reads it, so any use is by code that is
    ''' handed the form.
    ''' </summary>
    Private strPersonnelID As String

    Private objListViewSorter As clsListViewColumnSorter

#End Region

#Region " Class Properties "
    ' Class Property Procedures
    Public Property DatabaseConnection() As MySqlConnection
        Get
            DatabaseConnection = cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property
    Public Property CurrentDataSet() As DataSet
        Get
            CurrentDataSet = dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property
    Public Property LastSQLCommand() As String
        Get
            LastSQLCommand = strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property
    Public Property LastSQLQuery() As String
        Get
            LastSQLQuery = strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property
    Public Property CurrentUserID() As String
        Get
            CurrentUserID = strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property
    Public Property NextOfKinID() As String
        Get
            NextOfKinID = strNextOfKinID
        End Get
        Set(ByVal Value As String)
            strNextOfKinID = Value
        End Set
    End Property
    Public Property PersonnelID() As String
        Get
            PersonnelID = strPersonnelID
        End Get
        Set(ByVal Value As String)
            strPersonnelID = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the value also enables or disables the Save button. A True from any TextChanged
    ''' handler therefore makes Save available, and a False from InitialiseForm greys it out.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            HasBeenChanged = blnHasBeenChanged
        End Get
        Set(ByVal Value As Boolean)
            blnHasBeenChanged = Value
            If blnHasBeenChanged Then
                cmdSave.Enabled = True
            Else
                cmdSave.Enabled = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' A plain store with no side effects. The mode must be set before Load, because InitialiseForm
    ''' reads it once to choose loading and to build the caption, and it does not react to later
    ''' changes.
    ''' </summary>
    Public Property FormMode() As String
        Get
            FormMode = strFormMode
        End Get
        Set(ByVal Value As String)
            strFormMode = Value
        End Set
    End Property
#End Region

#Region " Class Methods "
    'Class methods;

    Private Sub dlgNextOfKin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' InitialiseForm reads FormMode, NextOfKinID and the connection, so all three must be set
        ' before the form is shown.
        Call InitialiseForm()

Exit_Handler:
        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "dlgNextOfKin_Load", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        On Error GoTo ErrorHandler

        ' Every mode other than new takes the update path. In browse mode Save normally stays
        ' disabled, because edits there never set HasBeenChanged.
        If strFormMode = SBS_FORM_MODE_NEW Then
            Call SaveNextOfKinData(True)
        Else
            Call SaveNextOfKinData(False)
        End If

Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "cmdSave_Click", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo ErrorHandler

        ' Closes without saving and without a prompt, even when HasBeenChanged is True.
        Me.Close()

Exit_Handler:

        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler

    End Sub

    Private Sub cboCountry_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.TextChanged
        ' Edits only count in update or new mode, so in browse mode typing leaves Save disabled.
        ' In update mode this handler also fires while PopulateScreen fills the field;
        ' InitialiseForm clears the flag afterwards.
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboRegOffice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboState_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboSuburb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuburb.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtAddress2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtEMail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFaxNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaxNo.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtHomeNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHomeNo.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtPostCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostcode.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub cboRelationship_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRelationship.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    Private Sub txtMiddleName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleName.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both the mobile and the work number boxes.
    ''' </summary>
    Private Sub txtMobileNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.TextChanged, txtWorkNo.TextChanged
        If FormMode = SBS_FORM_MODE_UPDATE Or FormMode = SBS_FORM_MODE_NEW Then
            HasBeenChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Narrows the state and city lists to the chosen country. A list is cleared only when its
    ''' query returns rows, so a country with no rows in COUNTRIES leaves the earlier list in place.
    ''' </summary>
    Private Sub cboCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer
        Dim drData As DataRow
        Dim intCtr As Integer
        Dim blnFound As Boolean

        ' The trimmed text goes through CleanUpSQLForMySQL and is then placed between quotes in
        ' the filter.
        strSQL = "SELECT DISTINCT STATE_NAME FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCountry.Text), False) & "'"

        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboState.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                ' Blank names are skipped so the drop-down gets no empty entry. For example, rows
                ' with states "", "X" and "Y" give a list of two items.
                If Trim$(drData("STATE_NAME")) <> "" Then
                    cboState.Items.Add(Trim$(DBNullToString(drData("STATE_NAME"), False)))
                End If
            Next
        End If

        ' Cities are filtered by country alone, not by the current state, so the list holds the
        ' cities of every state in that country until a state is picked.
        strSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCountry.Text), False) & "'"

        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboCity.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim$(DBNullToString(drData("CITY_NAME"), False)))
                End If
            Next
        End If

Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "cboCountry_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler

    End Sub


    ''' <summary>
    ''' Narrows the city and suburb lists to the chosen state. The filter uses STATE_NAME alone, so
    ''' a state name that appears under two countries brings in the cities and suburbs of both.
    ''' </summary>
    Private Sub cboState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer
        Dim drData As DataRow
        Dim intCtr As Integer
        Dim blnFound As Boolean

        strSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim$(cboState.Text), False) & "'"

        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboCity.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim$(DBNullToString(drData("CITY_NAME"), False)))
                End If
            Next
        End If

        strSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES WHERE STATE_NAME = '" & CleanUpSQLForMySQL(Trim$(cboState.Text), False) & "'"

        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboSuburb.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim$(DBNullToString(drData("SUBURB_NAME"), False)))
                End If
            Next
        End If

Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "cboState_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Sub

    ''' <summary>
    ''' Narrows the suburb list to the chosen city, filtering by CITY_NAME alone; the suburb list is
    ''' kept when the city has no rows.
    ''' </summary>
    Private Sub cboCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.SelectedIndexChanged

        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer
        Dim drData As DataRow
        Dim intCtr As Integer
        Dim blnFound As Boolean

        strSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES WHERE CITY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCity.Text), False) & "'"

        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboSuburb.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim$(DBNullToString(drData("SUBURB_NAME"), False)))
                End If
            Next
        End If


Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "cboCity_SelectedIndexChanged", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Sub

    ''' <summary>
    ''' The order of steps matters. The record is shown first, the lists are filled next, and the
    ''' change flag is cleared last, so filling the fields does not leave Save enabled.
    ''' </summary>
    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        Dim blnFound As Boolean
        Dim drData As DataRow
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer

        ApplyColorCustomisation(Me)

        ' New mode loads nothing, and the fields keep whatever the designer gave them.
        If FormMode = SBS_FORM_MODE_BROWSE Or FormMode = SBS_FORM_MODE_UPDATE Then
            rsData = LoadMySQLTableIntoDataSet(SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, Me.DatabaseConnection, "NEXTOFKIN_ID = '" & CleanUpSQLForMySQL(Me.NextOfKinID, False) & "'", "", intNoOfRecords, "")
            If intNoOfRecords > 0 Then
                ' Only the first row is used if more than one row matches the ID.
                drData = rsData.Tables(0).Rows(0)
                blnFound = PopulateScreen(drData)
            End If
        End If

        ' Fills all four address lists with every distinct value in COUNTRIES, unfiltered, after
        ' the loaded record's text is already in the boxes.
        Call InitCountryStateLookup()
        ' Title and relationship both pass the next-of-kin table name and differ only in the combo
        ' box given.
        blnFound = PopulateComboBoxWithLookup(SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, cboTitle, cnDBConnection)
        blnFound = PopulateComboBoxWithLookup(SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, cboRelationship, cnDBConnection)

        ' Appends the bracketed mode to the designer's caption. This runs once per load, so a form
        ' object that is loaded again would gain a second suffix.
        Me.Text = Me.Text & " - [" & FormMode & "] "

        ' In update mode the TextChanged handlers fired during PopulateScreen and set the flag to
        ' True. Clearing it here leaves Save disabled until the user really edits something.
        Me.HasBeenChanged = False

Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Copies each column into its control, with DBNullToString turning nulls into text. If a
    ''' column is missing, the error handler takes over and the controls after it keep their earlier
    ''' text.
    ''' </summary>
    Private Function PopulateScreen(ByVal drData As DataRow) As Boolean

        On Error GoTo ErrorHandler

        cboTitle.Text = DBNullToString(drData("TITLE"), False)
        cboRelationship.Text = DBNullToString(drData("RELATIONSHIP"), False)
        txtFirstName.Text = DBNullToString(drData("FIRST_NAME"), False)
        txtMiddleName.Text = DBNullToString(drData("MIDDLE_NAME"), False)
        txtLastName.Text = DBNullToString(drData("LAST_NAME"), False)
        txtAddress1.Text = DBNullToString(drData("HOME_ADDRESS_1"), False)
        txtAddress2.Text = DBNullToString(drData("HOME_ADDRESS_2"), False)
        txtHomeNo.Text = DBNullToString(drData("HOME_NO"), False)
        txtWorkNo.Text = DBNullToString(drData("WORK_NO"), False)
        txtFaxNo.Text = DBNullToString(drData("FAX_NO"), False)
        txtMobileNo.Text = DBNullToString(drData("MOBILE_NO"), False)
        cboSuburb.Text = DBNullToString(drData("SUBURB"), False)
        cboState.Text = DBNullToString(drData("STATE"), False)
        txtPostcode.Text = DBNullToString(drData("POSTCODE"), False)
        cboCountry.Text = DBNullToString(drData("COUNTRY"), False)
        txtEmail.Text = DBNullToString(drData("E_MAIL"), False)
        txtRemarks.Text = DBNullToString(drData("REMARKS"), False)
        ' In update mode each of these assignments raises the control's TextChanged and sets
        ' HasBeenChanged; InitialiseForm resets it afterwards.
        cboCity.Text = DBNullToString(drData("CITY"), False)

Exit_Handler:
        Exit Function
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "PopulateScreen", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Function

    ''' <summary>
    ''' blnInsert selects between inserting a new record and updating the existing one. The address
    ''' is offered to the COUNTRIES lookup, and title and relationship are checked against their
    ''' lookup values, before the record is written. The whole
    ''' form is passed on, so the writer reads the values from these controls and properties.
    ''' </summary>
    Private Sub SaveNextOfKinData(ByVal blnInsert As Boolean)

        On Error GoTo ErrorHandler

        Dim blnFound As Boolean

        blnFound = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))
        ' May ask the user whether to add the address to COUNTRIES. Its answer, and any failure
        ' there, does not stop the record being saved below.
        Call CheckCountryStateLookup()

        ' Title and relationship go through CheckLookupValues before the write, using the same
        ' table name as when their lists were filled.
        Call CheckLookupValues(cboTitle, SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, DatabaseConnection)
        Call CheckLookupValues(cboRelationship, SBS_PERSONNEL_NEXTOF_KIN_TABLE_NAME, DatabaseConnection)

        If blnInsert = True Then
            ' The writer receives the form itself and reads the field values from it. A False
            ' result leaves the dialog open with the user's input intact.
            If InsertNextOfKin(Me) = True Then
                MsgBox("The record was successfully inserted", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Successful insertion")
            Else
                Exit Sub
            End If
        Else
            If UpdateNextOfKin(Me) = True Then
                MsgBox("The record was successfully updated", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Successful update")
            Else
                Exit Sub
            End If
        End If

        ' The dialog closes once the insert or update reported success. After a failure, or an
        ' error raised before this line, the dialog stays open.
        Me.Close()

Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "SaveNextOfKinData", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler

    End Sub

    ''' <summary>
    ''' Each query reuses rsData and intNoOfRecords. A list is replaced only when its query returns
    ''' at least one row; otherwise the existing items stay.
    ''' </summary>
    Private Sub InitCountryStateLookup()

        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer
        Dim drData As DataRow
        Dim intCtr As Integer
        Dim blnFound As Boolean

        ' The query has no filter, so every distinct country in COUNTRIES is listed.
        strSQL = "SELECT DISTINCT COUNTRY_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboCountry.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("COUNTRY_NAME")) <> "" Then
                    cboCountry.Items.Add(Trim$(DBNullToString(drData("COUNTRY_NAME"), False)))
                End If
            Next
        End If

        strSQL = "SELECT DISTINCT STATE_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboState.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("STATE_NAME")) <> "" Then
                    cboState.Items.Add(Trim$(DBNullToString(drData("STATE_NAME"), False)))
                End If
            Next
        End If

        strSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboCity.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("CITY_NAME")) <> "" Then
                    cboCity.Items.Add(Trim$(DBNullToString(drData("CITY_NAME"), False)))
                End If
            Next
        End If

        strSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES "
        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        If intNoOfRecords > 0 Then
            cboSuburb.Items.Clear()
            For intCtr = 0 To rsData.Tables(0).Rows.Count - 1
                drData = rsData.Tables(0).Rows(intCtr)
                If Trim$(drData("SUBURB_NAME")) <> "" Then
                    cboSuburb.Items.Add(Trim$(DBNullToString(drData("SUBURB_NAME"), False)))
                End If
            Next
        End If


Exit_Handler:
        Exit Sub
ErrorHandler:
        Call SBSErrorHandling("dlgNextOfKin.vb", "InitCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Sub

    Private Sub CheckCountryStateLookup()

        On Error GoTo ErrorHandler

        Dim strSQL As String
        Dim rsData As DataSet
        Dim intNoOfRecords As Integer
        Dim intChoice As VariantType
        Dim blnFound As Boolean

        ' If all 4 of the country, state, city and suburb are blank, then there is no point in updating the lookup
        ' table in when they have not selected a country, state or city
        If Trim$(cboCountry.Text) = "" And Trim$(cboState.Text) = "" And _
            Trim$(cboCity.Text) = "" And Trim$(cboSuburb.Text) = "" Then
            Exit Sub
        End If

        ' Reads LookupOption from the settings XML in the application folder, defaulting to
        ' "False". Only when it is True is the user offered the new combination.
        blnFound = CBool(ReadSettingsInXML("Settings", "LookupOption", Application.StartupPath & "\" & SBS_INI_XML_FILENAME, "False", False))
        If blnFound = False Then
            Exit Sub
        End If

        ' The country test is always present, even when the country box is blank; state, city and
        ' suburb are added only when filled. For example, country "A", blank state, city "C" and
        ' blank suburb give WHERE COUNTRY_NAME = 'A' AND CITY_NAME = 'C'.
        strSQL = "SELECT * FROM COUNTRIES WHERE COUNTRY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCountry.Text), False) & "' "
        If Trim$(cboState.Text) <> "" Then
            strSQL = strSQL & "AND STATE_NAME = '" & CleanUpSQLForMySQL(Trim$(cboState.Text), False) & "' "
        End If
        If Trim$(cboCity.Text) <> "" Then
            strSQL = strSQL & "AND CITY_NAME = '" & CleanUpSQLForMySQL(Trim$(cboCity.Text), False) & "' "
        End If
        If Trim$(cboSuburb.Text) <> "" Then
            strSQL = strSQL & "AND SUBURB_NAME = '" & CleanUpSQLForMySQL(Trim$(cboSuburb.Text), False) & "' "
        End If
        blnFound = RetrieveMySQLData(strSQL, Me.DatabaseConnection, rsData, intNoOfRecords, 0, "")
        ' Any existing row that matches means the combination is already known, and nothing is
        ' asked.
        If intNoOfRecords <= 0 Then
            intChoice = MsgBox("Do you want the entry [" & cboCountry.Text & "," & cboState.Text & "," & _
                                cboCity.Text & "," & cboSuburb.Text & "] added to the Lookup table?", _
                                MsgBoxStyle.YesNo, "Add Lookup value")

            ' Answering No skips the lookup insert, but SaveNextOfKinData still goes on to write
            ' the record.
            If intChoice = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The column list and the value list are built with the same tests in the same order,
            ' so they always line up. With the example above this gives (COUNTRY_NAME, CITY_NAME)
            ' VALUES ('A', 'C').
            strSQL = "INSERT INTO COUNTRIES (COUNTRY_NAME"
            If Trim$(cboState.Text) <> "" Then
                strSQL = strSQL & ", STATE_NAME"
            End If
            If Trim$(cboCity.Text) <> "" Then
                strSQL = strSQL & ", CITY_NAME"
            End If
            If Trim$(cboSuburb.Text) <> "" Then
                strSQL = strSQL & ", SUBURB_NAME"
            End If
            strSQL = strSQL & ") VALUES ('"
            strSQL = strSQL & CleanUpSQLForMySQL(Trim$(cboCountry.Text), False) & "'"
            If Trim$(cboState.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim$(cboState.Text), False) & "'"
            End If
            If Trim$(cboCity.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim$(cboCity.Text), False) & "'"
            End If
            If Trim$(cboSuburb.Text) <> "" Then
                strSQL = strSQL & ", '" & CleanUpSQLForMySQL(Trim$(cboSuburb.Text), False) & "'"
            End If
            strSQL = strSQL & ")"

            ' The outcome is only reported to the user and is not returned, so the next-of-kin
            ' save goes ahead either way.
            blnFound = ExecuteMySQLStatement(strSQL, Me.DatabaseConnection, "")
            If blnFound = True Then
                MsgBox("Lookup table updated", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Lookup value inserted")
            Else
                MsgBox("Lookup table failed", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Lookup value insertion failed")
            End If
        End If

Exit_Handler:
        Exit Sub
ErrorHandler:
        ' Because the error is handled here, the caller carries on with the lookup checks and the
        ' record write.
        Call SBSErrorHandling("dlgNextOfKin.vb", "CheckCountryStateLookup", Err.Number, Err.Source, Err.Description, "", "")
        GoTo Exit_Handler


    End Sub

#End Region

End Class
