' Fills the country, state, city and suburb combo boxes on the customer form with the distinct
' values in the COUNTRIES table. When a settings flag allows it, it also offers to store a new
' combination the user typed. CheckCountryStateLookup builds parameterised COUNT and INSERT
' statements whose clauses depend on which boxes are non-blank. CreateLookupCommand binds
' parameters by the same blank tests, so the SQL text and the parameter list stay aligned.
' CountLookupRows and InsertLookupRow open the shared DatabaseConnection only if it was closed,
' and close it again afterwards. PrepareSearchScreen clears the form into search mode, and
' HasBeenChanged keeps the save controls in step with the dirty flag.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports Statements "

Imports MySql.Data
Imports MySql.Data.MySqlClient

#End Region

Partial Public Class frmCRMIndividual
    Inherits System.Windows.Forms.Form

#Region " Public Properties "

    ''' <summary>
    ''' Assigning this property also enables or disables the save button, toolbar button and menu
    ''' item together, so it is the way to mark or clear unsaved edits rather than writing
    ''' blnHasBeenChanged directly.
    ''' </summary>
    Public Property HasBeenChanged() As Boolean
        Get
            Return blnHasBeenChanged
        End Get
        Set(ByVal bValue As Boolean)
            blnHasBeenChanged = bValue
            cmdSave.Enabled = bValue
            tbbSaveRecord.Enabled = bValue
            mnuSaveRecord.Enabled = bValue
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub InitCountryStateLookup()
        Const BLOCK_NAME As String = "InitCountryStateLookup"
        Dim DBAccess As Boolean
        Dim StrSQL As String
        Dim ResultSet As DataSet
        Dim NoOfRows As Integer
        Dim RowData As DataRow
        Dim RowNo As Integer

        On Error GoTo BLOCK_ERR

        ' Initialise country names
        StrSQL = "SELECT DISTINCT COUNTRY_NAME FROM COUNTRIES "
        ' A list is cleared only when its query returns rows, so an empty result leaves the
        ' existing items in place. Blank or whitespace-only names are skipped.
        DBAccess = RetrieveMySQLData(StrSQL, DatabaseConnection, ResultSet, NoOfRows, 0, "")
        If NoOfRows > 0 Then
            cboCountry.Items.Clear()
            For RowNo = 0 To ResultSet.Tables(0).Rows.Count - 1
                RowData = ResultSet.Tables(0).Rows.Item(RowNo)
                If Trim(CStr(RowData("COUNTRY_NAME"))) <> "" Then
                    cboCountry.Items.Add(RowData("COUNTRY_NAME"))
                End If
            Next
        End If

        ' Initialise state names
        StrSQL = "SELECT DISTINCT STATE_NAME FROM COUNTRIES "
        ' States are loaded from the whole table and are not filtered by the chosen country;
        ' cities and suburbs below follow the same pattern.
        DBAccess = RetrieveMySQLData(StrSQL, DatabaseConnection, ResultSet, NoOfRows, 0, "")
        If NoOfRows > 0 Then
            cboState.Items.Clear()
            For RowNo = 0 To ResultSet.Tables(0).Rows.Count - 1
                RowData = ResultSet.Tables(0).Rows.Item(RowNo)
                If Trim(CStr(RowData("STATE_NAME"))) <> "" Then
                    cboState.Items.Add(RowData("STATE_NAME"))
                End If
            Next
        End If

        ' Initialise city names
        StrSQL = "SELECT DISTINCT CITY_NAME FROM COUNTRIES "
        DBAccess = RetrieveMySQLData(StrSQL, DatabaseConnection, ResultSet, NoOfRows, 0, "")
        If NoOfRows > 0 Then
            cboCity.Items.Clear()
            For RowNo = 0 To ResultSet.Tables(0).Rows.Count - 1
                RowData = ResultSet.Tables(0).Rows.Item(RowNo)
                If Trim(CStr(RowData("CITY_NAME"))) <> "" Then
                    cboCity.Items.Add(RowData("CITY_NAME"))
                End If
            Next
        End If

        ' Initialise suburb names
        StrSQL = "SELECT DISTINCT SUBURB_NAME FROM COUNTRIES "
        DBAccess = RetrieveMySQLData(StrSQL, DatabaseConnection, ResultSet, NoOfRows, 0, "")
        If NoOfRows > 0 Then
            cboSuburb.Items.Clear()
            For RowNo = 0 To ResultSet.Tables(0).Rows.Count - 1
                RowData = ResultSet.Tables(0).Rows.Item(RowNo)
                If Trim(CStr(RowData("SUBURB_NAME"))) <> "" Then
                    cboSuburb.Items.Add(RowData("SUBURB_NAME"))
                End If
            Next
        End If

        Exit Sub

BLOCK_ERR:

        ' Any runtime error in the four loads jumps here, so later lists are not filled once one
        ' fails.
        SBSErrorHandling("frmCRMIndividual.vb", BLOCK_NAME, Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Runs the lookup check only when the LookupOption setting is true, and asks before inserting
    ''' anything.
    ''' </summary>
    Private Sub CheckCountryStateLookup()
        Const BLOCK_NAME As String = "CheckCountryStateLookup"
        Dim ResultSet As DataSet
        Dim NoOfRows As Integer
        Dim DBAccess As Boolean
        Dim StrSQL As String

        On Error GoTo BLOCK_ERR

        ' With all four boxes blank there is nothing to look up, so the method returns before
        ' reading settings.
        If Trim(cboCountry.Text) = "" And Trim(cboState.Text) = "" And Trim(cboCity.Text) = "" And Trim(cboSuburb.Text) = "" Then
            Exit Sub
        End If

        ' Add lookup value to country names?
        If Not CBool(ReadSettingsInXML("Settings", "LookupOption", System.Windows.Forms.Application.StartupPath & "\" & modSBS.SBS_INI_XML_FILENAME, "False", False)) Then Exit Sub
        ' Optional clauses are appended only for non-blank boxes. For example, country "A", blank
        ' state and city, and suburb "B" give WHERE COUNTRY_NAME = @CountryName AND SUBURB_NAME =
        ' @SuburbName. A blank box therefore matches any value in its column, while the country is
        ' always compared.
        StrSQL = "SELECT COUNT(*) FROM COUNTRIES WHERE COUNTRY_NAME = @CountryName "
        If Trim(cboState.Text) <> "" Then StrSQL = StrSQL & "AND STATE_NAME = @StateName "
        If Trim(cboCity.Text) <> "" Then StrSQL = StrSQL & "AND CITY_NAME = @CityName "
        If Trim(cboSuburb.Text) <> "" Then StrSQL = StrSQL & "AND SUBURB_NAME = @SuburbName "
        NoOfRows = CountLookupRows(StrSQL)
        ' A matching row already exists, so the user is not prompted.
        If NoOfRows > 0 Then Exit Sub
        If MsgBox("Do you want the entry [" & cboCountry.Text & "," & cboState.Text & "," & cboCity.Text & "," & cboSuburb.Text & "] added to the Lookup table?", MsgBoxStyle.YesNo, "Add Lookup value") = MsgBoxResult.No Then Exit Sub

        ' The column list and the VALUES placeholders use the same Trim tests, so each named
        ' column has its placeholder in the same position. Omitted columns are left to the table's
        ' own defaults.
        StrSQL = "INSERT INTO COUNTRIES (COUNTRY_NAME"
        If Trim(cboState.Text) <> "" Then StrSQL = StrSQL & ", STATE_NAME"
        If Trim(cboCity.Text) <> "" Then StrSQL = StrSQL & ", CITY_NAME"
        If Trim(cboSuburb.Text) <> "" Then StrSQL = StrSQL & ", SUBURB_NAME"
        StrSQL = StrSQL & ") VALUES ("
        StrSQL = StrSQL & "@CountryName"
        If Trim(cboState.Text) <> "" Then StrSQL = StrSQL & ", @StateName"
        If Trim(cboCity.Text) <> "" Then StrSQL = StrSQL & ", @CityName"
        If Trim(cboSuburb.Text) <> "" Then StrSQL = StrSQL & ", @SuburbName"
        StrSQL = StrSQL & ")"
        DBAccess = InsertLookupRow(StrSQL)
        ' False means InsertLookupRow caught a MySqlException. Other errors reach BLOCK_ERR
        ' instead.
        If DBAccess = True Then
            MsgBox("Lookup table updated", CType(MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, MsgBoxStyle), "Lookup value inserted")
        Else
            MsgBox("Lookup table failed", CType(MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, MsgBoxStyle), "Lookup value insertion failed")
        End If

        Exit Sub

BLOCK_ERR:

        SBSErrorHandling("frmCRMIndividual.vb", BLOCK_NAME, Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' A parameter is added only when the SQL built by CheckCountryStateLookup contains its
    ''' placeholder, because both use identical blank tests. Values are trimmed before binding.
    ''' </summary>
    Private Function CreateLookupCommand(ByVal StrSQL As String) As MySqlCommand
        Dim LookupCommand As New MySqlCommand(StrSQL, DatabaseConnection)
        LookupCommand.Parameters.AddWithValue("@CountryName", Trim(cboCountry.Text))
        If Trim(cboState.Text) <> "" Then LookupCommand.Parameters.AddWithValue("@StateName", Trim(cboState.Text))
        If Trim(cboCity.Text) <> "" Then LookupCommand.Parameters.AddWithValue("@CityName", Trim(cboCity.Text))
        If Trim(cboSuburb.Text) <> "" Then LookupCommand.Parameters.AddWithValue("@SuburbName", Trim(cboSuburb.Text))
        Return LookupCommand
    End Function

    Private Function CountLookupRows(ByVal StrSQL As String) As Integer
        ' Remembering whether the connection was closed lets a connection the caller already
        ' opened stay open afterwards.
        Dim WasClosed As Boolean = (DatabaseConnection.State <> ConnectionState.Open)
        If WasClosed Then DatabaseConnection.Open()
        Try
            Using LookupCommand As MySqlCommand = CreateLookupCommand(StrSQL)
                ' ExecuteScalar returns the COUNT(*) value as an object, which is converted to
                ' Integer. Any exception passes to the caller after Finally has run.
                Return Convert.ToInt32(LookupCommand.ExecuteScalar())
            End Using
        Finally
            If WasClosed Then DatabaseConnection.Close()
        End Try
    End Function

    Private Function InsertLookupRow(ByVal StrSQL As String) As Boolean
        Dim WasClosed As Boolean = False
        Try
            WasClosed = (DatabaseConnection.State <> ConnectionState.Open)
            If WasClosed Then DatabaseConnection.Open()
            Using LookupCommand As MySqlCommand = CreateLookupCommand(StrSQL)
                LookupCommand.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As MySqlException
            Return False
        Finally
            ' The state is checked before closing, because a failed Open may leave the connection
            ' not open.
            If WasClosed AndAlso DatabaseConnection.State <> ConnectionState.Closed Then DatabaseConnection.Close()
        End Try
    End Function

    Private Sub PrepareSearchScreen()
        Const BLOCK_NAME As String = "PrepareSearchScreen"

        On Error GoTo BLOCK_ERR

        ' Now prepare screen for Search entry
        If Not CheckForChanges() Then Exit Sub
        ' Fields that are normally read-only are made editable so they can be entered as search
        ' criteria.
        txtCustomerID.ReadOnly = False
        txtCustomerID.Text = ""
        cboRegOffice.Text = ""
        txtDateCreated.ReadOnly = False
        txtDateCreated.Text = ""
        cboTitle.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtLastName.Text = ""
        cboCustomerType.Text = ""
        cboGroupTag.Text = ""
        dtpDateOfBirth.Text = ""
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
        txtTotalSale.ReadOnly = False
        txtTotalSale.Text = ""
        txtModifiedBy.ReadOnly = False
        txtModifiedBy.Text = ""
        txtTimeModified.ReadOnly = False
        txtTimeModified.Text = ""
        ' The date-of-birth picker is disabled, so it cannot be used as a criterion in search
        ' mode.
        dtpDateOfBirth.Enabled = False
        FormMode = CStr(SBS_FORM_MODE_SEARCH)
        ' Resetting the flag through the property also disables all three save controls.
        HasBeenChanged = False
        Me.Text = SBS_CUSTOMER_FORM_DEF_TITLE & " - Easy Search Mode"
        lblRecordNumber.Text = SBS_FORM_RECORD_LABEL_STUB & "<Search> ]"
        tbbUnlockRecord.Enabled = False
        mnuUnlockRecord.Enabled = False
        lstHistory.Items.Clear()
        lstDocuments.Items.Clear()
        lstExtraInfo.Items.Clear()
        ' The details group is disabled and the history, document and extra-info lists are
        ' emptied, so nothing from the previous record remains visible while searching.
        grpDetails.Enabled = False

        Exit Sub

BLOCK_ERR:

        SBSErrorHandling("frmCRMIndividual", BLOCK_NAME, Err.Number, Err.Source, Err.Description, "", "")
    End Sub

#End Region

End Class
