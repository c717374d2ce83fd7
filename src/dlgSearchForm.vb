''' <summary>
''' A modal dialog that lets the user build a SQL WHERE clause one condition at a time and returns
''' it through SQLSearchClause. Before showing the dialog, the caller sets DatabaseConnection,
''' TableName and SearchableFields. On load the form reads the whole table into CurrentDataSet, so
''' the column data types are known, and fills the field combo. Each Add click passes the chosen
''' field, operator and value to ComposeSQLString, which quotes or formats the value by its column
''' type, and then joins the result to the clause with AND or OR. Search stores the finished text
''' and closes the form. Every handler sends runtime errors to SBSErrorHandling.
''' </summary>
Public Class dlgSearchForm
    Inherits System.Windows.Forms.Form

    Private cnDBConnection As MySql.Data.MySqlClient.MySqlConnection
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strCallerModuleID As String
    ''' <summary>
    ''' Comma-separated column names. Each entry is trimmed before it goes into the field combo, and
    ''' it must match a DataSet column name, ignoring case, to get type-aware quoting.
    ''' </summary>
    Private strSearchAbleFields As String
    Private strSQLSearchClause As String
    Private strTableNameToBeSearched As String
    ''' <summary>
    ''' Filled when the form loads and read by ComposeSQLString to look up each column's .NET data
    ''' type.
    ''' </summary>
    Private dsCurrentDataSet As DataSet

    Public Property DatabaseConnection() As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySql.Data.MySqlClient.MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property

    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            Return strLastSQLCommand
        End Get
        Set(ByVal Value As String)
            strLastSQLCommand = Value
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            Return strLastSQLQuery
        End Get
        Set(ByVal Value As String)
            strLastSQLQuery = Value
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            Return strCurrentUserID
        End Get
        Set(ByVal Value As String)
            strCurrentUserID = Value
        End Set
    End Property

    Public Property CallerModuleID() As String
        Get
            Return strCallerModuleID
        End Get
        Set(ByVal Value As String)
            strCallerModuleID = Value
        End Set
    End Property

    Public Property SearchableFields() As String
        Get
            Return strSearchAbleFields
        End Get
        Set(ByVal Value As String)
            strSearchAbleFields = Value
        End Set
    End Property

    Public Property SQLSearchClause() As String
        Get
            Return strSQLSearchClause
        End Get
        Set(ByVal Value As String)
            strSQLSearchClause = Value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return strTableNameToBeSearched
        End Get
        Set(ByVal Value As String)
            strTableNameToBeSearched = Value
        End Set
    End Property

    Private Sub dlgSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Call InitialiseForm()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "dlgSearchForm_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdAddClause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddClause.Click
        On Error GoTo ErrorHandler

        Dim strSQLWhereClausePart As String

        ' Each of the three inputs must be non-blank after trimming. If one is blank, the user
        ' sees a message and the existing clause stays unchanged.
        If Trim(cboFieldName.Text) = "" Then
            MsgBox("Please choose a field name", MsgBoxStyle.Information, "Field name is empty")
            Exit Sub
        End If

        If Trim(cboOperators.Text) = "" Then
            MsgBox("Please choose an operator", MsgBoxStyle.Information, "Operator is empty")
            Exit Sub
        End If

        If Trim(txtValue.Text) = "" Then
            MsgBox("Please enter a value", MsgBoxStyle.Information, "Value is empty")
            Exit Sub
        End If

        ' Raw combo and text values are passed in, and ComposeSQLString trims the field name and
        ' value itself.
        strSQLWhereClausePart = ComposeSQLString(cboFieldName.Text, cboOperators.Text, txtValue.Text, CurrentDataSet)

        ' An "ERR:" prefix means composition failed, for example on an unparsable date, and the
        ' error has already been reported. The condition is therefore dropped.
        If strSQLWhereClausePart.StartsWith("ERR:") Then
            Exit Sub
        End If

        ' The first condition is written on its own, and later ones are prefixed with AND or OR
        ' according to rbANDClause. Connectors accumulate left to right with no parentheses, so a
        ' mix such as "a AND b OR c" follows SQL precedence, where AND binds tighter than OR.
        If Trim(txtSQLClause.Text <> "") Then
            If rbANDClause.Checked = True Then
                txtSQLClause.Text += " AND " & strSQLWhereClausePart & vbNewLine
            Else
                txtSQLClause.Text += " OR " & strSQLWhereClausePart & vbNewLine
            End If
        Else
            txtSQLClause.Text = strSQLWhereClausePart & vbNewLine
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "cmdAddClause_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cboFieldName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFieldName.SelectedValueChanged
        On Error GoTo ErrorHandler

        ' Clearing the value stops text typed for one field from being carried over to a newly
        ' chosen field that may have a different type.
        txtValue.Text = ""

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "cboFieldName_SelectedValueChanged", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo ErrorHandler

        ' A blank clause keeps the dialog open. If the form closes any other way, SQLSearchClause
        ' keeps whatever value it held before.
        If Trim(txtSQLClause.Text) = "" Then
            MsgBox("Cannot do search using empty query", MsgBoxStyle.Information, "Empty query")
            Exit Sub
        End If

        ' The caller reads this property after the dialog closes, so it must be set before Close.
        Me.SQLSearchClause = txtSQLClause.Text

        Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "cmdSearch_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()
        On Error GoTo ErrorHandler

        Dim intCtr As Integer
        Dim arrCurrRecord() As String
        Dim intStartValue As Integer
        Dim intFinishValue As Integer
        Dim bolExecResult As Boolean

        Call ApplyColorCustomisation(Me)

        ' The result lands in CurrentDataSet, whose column definitions ComposeSQLString uses to
        ' decide how to quote values.
        bolExecResult = RetrieveMySQLData("SELECT * FROM " & TableName, _
                                          DatabaseConnection, _
                                          CurrentDataSet, _
                                          0, _
                                          1, _
                                          "")

        ' Both properties expose the base query, so the caller can see which statement the search
        ' clause applies to.
        Me.LastSQLCommand = "SELECT * FROM " & TableName
        Me.LastSQLQuery = "SELECT * FROM " & TableName

        'First we'll populate the Field Name combo
        arrCurrRecord = Split(Me.SearchableFields, ",")

        ' BeginUpdate and EndUpdate stop the combo repainting while items are added. With
        ' SearchableFields "name, city", the split gives "name" and " city", and the combo
        ' receives "name" and "city".
        With cboFieldName
            .BeginUpdate()

            intStartValue = LBound(arrCurrRecord)
            intFinishValue = UBound(arrCurrRecord)

            For intCtr = intStartValue To intFinishValue
                .Items.Add(Trim(arrCurrRecord(intCtr)))
            Next intCtr

            .EndUpdate()
        End With

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Function ComposeSQLString(ByVal strFieldName As String, _
                                      ByVal strOperator As String, _
                                      ByVal strValue As String, _
                                      ByVal dsExample As DataSet) As String
        On Error GoTo ErrorHandler

        Dim strClauseString As String
        Dim arrCurrRecord() As String
        Dim intCtr As Integer
        Dim strCurrCol As String
        Dim strColumnType As String

        'First we build the basic clause which looks something like this:
        '<note> field_name OPERATOR value_in_right_type </note>
        strClauseString = Trim(strFieldName) & " " & strOperator & " "

        'strColumnType contains the specific System.xxx value we'll search
        'on.
        arrCurrRecord = Split(Me.SearchableFields, ",")

        ' The field name is matched against every column ignoring case, and the first match sets
        ' strColumnType. If nothing matches, strColumnType stays Nothing, no typed Case equals it,
        ' and the value is quoted by Case Else.
        For intCtr = 0 To dsExample.Tables(0).Columns.Count - 1
            strCurrCol = dsExample.Tables(0).Columns(intCtr).ColumnName()
            If UCase(strFieldName) = UCase(strCurrCol) Then
                strColumnType = dsExample.Tables(0).Columns(intCtr).DataType.ToString
                Exit For
            End If
        Next intCtr

        'Before we start composing, we'll do some checks for invalid characters
        'inside the string values
        strValue = CleanUpSQLForMySQL(Trim(strValue), False)

        ' Strings and unknown types are wrapped in single quotes, numeric types are inserted bare,
        ' and dates are reformatted as yyyy/MM/dd inside quotes. For example, field "price",
        ' operator ">" and value "10" on a System.Decimal column give "price > 10", while field
        ' "city" on a System.String column gives "city = 'Paris'".
        Select Case strColumnType
            Case "System.String"   'its type is string
                strClauseString = strClauseString & "'" & strValue & "'"
            Case "System.Decimal", "System.Int32", "System.Int64"  'its type is decimal or integer
                strClauseString = strClauseString & strValue
            Case "System.Double"   'its type is double
                strClauseString = strClauseString & strValue
            Case "System.Single"   'its type is single
                strClauseString = strClauseString & strValue
            Case "System.DateTime"  'its type is datetime
                ' CDate raises an error on text it cannot read as a date, which sends control to
                ' the error handler instead of building the clause.
                strClauseString = strClauseString & "'" & Format(CDate(strValue), "yyyy/MM/dd") & "'"
            Case Else
                strClauseString = strClauseString & "'" & strValue & "'"
        End Select

        ComposeSQLString = strClauseString

        Exit Function

ErrorHandler:
        Call SBSErrorHandling("dlgSearchForm.vb", "ComposeSQLString", Err.Number, Err.Source, Err.Description, "", "")
        ' Returning a marked string rather than raising lets cmdAddClause_Click detect failure by
        ' checking the "ERR:" prefix.
        ComposeSQLString = "ERR:" & Err.Description
    End Function

End Class
