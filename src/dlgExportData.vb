''' <summary>
''' A dialog that lets the user pick which columns of the first table in a caller-supplied DataSet
''' go into a CSV file, and then passes the chosen columns and the output path to
''' ExportDataToCSVFile. The caller must set CurrentDataSet and SourceTableName before the form
''' loads, because Load puts the table name in the caption and fills the available-field list from
''' that table's columns. Fields move between the available and exported lists by button or
''' double-click, and each move takes the item out of one list as it adds it to the other. Export
''' checks the input, joins the chosen field names with commas, sizes the progress bar to the row
''' count and closes the dialog only when the export reports success. Every handler sends runtime
''' errors to SBSErrorHandling with its file and method name.
''' </summary>
Public Class dlgExportData
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private cnDBConnection As MySql.Data.MySqlClient.MySqlConnection

    ' Declare your private variables here

    Private strFormMode As String
    Private blnHasBeenChanged As Boolean

    ' Database access
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private intRowPointer As Integer            ' points to the selected entry's dataset row pointer
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String

    Private strCurrentUserID As String          ' Used to store the current logged in user's ID

    Private strCompanyType As String
    Private strTableName As String              ' The selected table's name to be exported

#End Region

#Region " Public variables Declaration "

    Public Property DatabaseConnection() As MySql.Data.MySqlClient.MySqlConnection
        Get
            Return (Me.cnDBConnection)
        End Get
        Set(ByVal cnValue As MySql.Data.MySqlClient.MySqlConnection)
            Me.cnDBConnection = cnValue
        End Set
    End Property

    ''' <summary>
    ''' PopulateFieldListBox and cmdExport_Click both read Tables(0) of this DataSet, so it must
    ''' hold at least one table before the dialog is shown.
    ''' </summary>
    Public Property CurrentDataSet() As DataSet         ' Sets or gets the current working dataset
        Get
            Return Me.dsCurrentDataSet
        End Get
        Set(ByVal dsValue As DataSet)
            Me.dsCurrentDataSet = dsValue
        End Set
    End Property

    Public Property CurrentDataRow() As DataRow         ' Sets or gets the current working datarow
        Get
            Return Me.dsCurrentDataRow
        End Get
        Set(ByVal drValue As DataRow)
            Me.dsCurrentDataRow = drValue
        End Set
    End Property

    Public Property CurrentRowPointer() As Integer      ' Sets or gets the current working datarow's pointer
        Get
            Return Me.intRowPointer
        End Get
        Set(ByVal dsValue As Integer)
            Me.intRowPointer = dsValue
        End Set
    End Property

    Public Property LastSQLCommand() As String
        Get
            Return (Me.strLastSQLCommand)
        End Get
        Set(ByVal strValue As String)
            Me.strLastSQLCommand = strValue
        End Set
    End Property

    Public Property LastSQLQuery() As String
        Get
            Return (Me.strLastSQLQuery)
        End Get
        Set(ByVal strValue As String)
            Me.strLastSQLQuery = strValue
        End Set
    End Property

    Public Property CurrentUserID() As String
        Get
            Return Me.strCurrentUserID
        End Get
        Set(ByVal strLIValue As String)
            Me.strCurrentUserID = strLIValue
        End Set
    End Property

    ''' <summary>
    ''' Appended to the caption at load time and passed unchanged to ExportDataToCSVFile as the
    ''' export's table name.
    ''' </summary>
    Public Property SourceTableName() As String
        Get
            Return Me.strTableName
        End Get
        Set(ByVal strValue As String)
            Me.strTableName = strValue
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Load runs InitialiseForm, so any property the caller sets after Show is too late for the
    ''' caption and the field list.
    ''' </summary>
    Private Sub dlgExportData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        Call InitialiseForm()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "dlgExportData_Load", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        On Error GoTo ErrorHandler

        Me.Close()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "cmdCancel_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdIncludeFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIncludeFields.Click

        On Error GoTo ErrorHandler

        ' SelectedIndex is -1 when no item is selected, which is the only case this guard catches.
        If Me.lstDBFields.SelectedIndex < 0 Then
            MsgBox("Please select a field to include in the export file", MsgBoxStyle.Information, "Please select a field")
            Exit Sub
        End If

        ' The item is added before RemoveAt, while SelectedItem still refers to it. Removing first
        ' would shift or clear the selection and add the wrong item.
        Me.lstExportedFields.Items.Add(Me.lstDBFields.SelectedItem)
        Me.lstDBFields.Items.RemoveAt(Me.lstDBFields.SelectedIndex)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "cmdIncludeFields_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    ''' <summary>
    ''' Double-clicking repeats the include button's logic exactly, so a change to one handler
    ''' should be made in the other too.
    ''' </summary>
    Private Sub lstDBFields_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDBFields.DoubleClick

        On Error GoTo ErrorHandler

        If Me.lstDBFields.SelectedIndex < 0 Then
            MsgBox("Please select a field to include in the export file", MsgBoxStyle.Information, "Please select a field")
            Exit Sub
        End If

        Me.lstExportedFields.Items.Add(Me.lstDBFields.SelectedItem)
        Me.lstDBFields.Items.RemoveAt(Me.lstDBFields.SelectedIndex)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "lstDBFields_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdExcludeFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcludeFields.Click

        On Error GoTo ErrorHandler

        If Me.lstExportedFields.SelectedIndex < 0 Then
            MsgBox("Please select a field to exclude in the export file", MsgBoxStyle.Information, "Please select a field")
            Exit Sub
        End If

        ' The excluded field goes to the end of the available list, so the table's original column
        ' order is not restored.
        Me.lstDBFields.Items.Add(Me.lstExportedFields.SelectedItem)
        Me.lstExportedFields.Items.RemoveAt(Me.lstExportedFields.SelectedIndex)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "cmdExcludeFields_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub lstExportedFields_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstExportedFields.DoubleClick

        On Error GoTo ErrorHandler

        If Me.lstExportedFields.SelectedIndex < 0 Then
            MsgBox("Please select a field to exclude in the export file", MsgBoxStyle.Information, "Please select a field")
            Exit Sub
        End If

        Me.lstDBFields.Items.Add(Me.lstExportedFields.SelectedItem)
        Me.lstExportedFields.Items.RemoveAt(Me.lstExportedFields.SelectedIndex)

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "lstExportedFields_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click

        On Error GoTo ErrorHandler

        Dim strFields As String
        Dim intCounter As Integer

        ' Checks run in order: a missing field list is reported before a missing path, and either
        ' one stops the export before any file work.
        If Me.lstExportedFields.Items.Count < 1 Then
            MsgBox("Please select at least 1 field from the available DB field list", MsgBoxStyle.Information, "No fields selected")
            Exit Sub
        ElseIf Trim(Me.txtOutputPath.Text) = "" Then
            MsgBox("Please specify the export file", MsgBoxStyle.Information, "No export file specified")
            Exit Sub
        End If

        ' Builds a comma-joined list from the text each list item shows. For example, items A, B
        ' and C give "A,B,C," before the trailing comma is trimmed.
        For intCounter = 0 To Me.lstExportedFields.Items.Count - 1
            strFields = strFields & Me.lstExportedFields.GetItemText(Me.lstExportedFields.Items(intCounter)) & ","
        Next intCounter

        ' Drops the final comma: "A,B," has length 4, so Mid(…, 1, 3) gives "A,B". The count check
        ' above ensures the string holds at least one name and a comma.
        strFields = Mid(strFields, 1, Len(strFields) - 1)

        Me.prgExport.Minimum = 0
        ' The maximum is the last row index, so a table of 50 rows gives a range from 0 to 49.
        Me.prgExport.Maximum = Me.CurrentDataSet.Tables(0).Rows.Count - 1
        Me.prgExport.Refresh()

        ' The progress bar is passed along with the data. The Boolean result decides whether the
        ' dialog closes; on False it stays open with the user's choices intact, so they can retry.
        If ExportDataToCSVFile(Me.CurrentDataSet, Me.SourceTableName, strFields, Trim(Me.txtOutputPath.Text), Me.prgExport) Then
            MsgBox("Export to " & Me.txtOutputPath.Text & " is successful", MsgBoxStyle.Information, "Export successful")
            Me.Close()
        Else
            MsgBox("Export to " & Me.txtOutputPath.Text & " failed for unknown reason", MsgBoxStyle.Exclamation, "Export failed")
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "cmdExport_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        On Error GoTo ErrorHandler

        ' The same extension constant fills both the filter description and its pattern, so the
        ' dialog shows and offers only that one file type.
        Me.sfdExportFile.Filter = "Comma Separated File (*." & SBS_CSV_FILE_EXT & ")|*." & SBS_CSV_FILE_EXT
        Me.sfdExportFile.Title = "Please specify the export filename"

        ' If the user cancels the save dialog, any path already in the text box is kept.
        If Me.sfdExportFile.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        ' A blank file name is ignored rather than written to the text box.
        If Trim(Me.sfdExportFile.FileName) = "" Then
            Exit Sub
        Else
            Me.txtOutputPath.Text = Trim(Me.sfdExportFile.FileName)
        End If

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "cmdBrowse_Click", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub InitialiseForm()

        On Error GoTo ErrorHandler

        Call ApplyColorCustomisation(Me)

        ' The table name is appended to the existing caption, so a caption "Export" with table
        ' Customers becomes "Export [Customers]".
        Me.Text = Me.Text & " [" & Me.SourceTableName & "]"

        ' Called last, so the list is filled only after the colours and caption have been set.
        Call PopulateFieldListBox()

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Private Sub PopulateFieldListBox()

        On Error GoTo ErrorHandler

        Dim intCounter As Integer
        Dim drInitDataRow As DataRow

        ' Clearing first keeps a repeated call from listing each column twice.
        Me.lstDBFields.Items.Clear()

        If Me.CurrentDataSet.Tables(0).Rows.Count > 0 Then drInitDataRow = Me.CurrentDataSet.Tables(0).Rows(0)

        ' DataColumn objects are added, not strings, so the list shows each column's text form and
        ' later handlers move the column objects themselves. The list follows the table's column
        ' order.
        For intCounter = 0 To Me.CurrentDataSet.Tables(0).Columns.Count - 1
            Me.lstDBFields.Items.Add(Me.CurrentDataSet.Tables(0).Columns(intCounter))
        Next intCounter

        Exit Sub

ErrorHandler:
        Call SBSErrorHandling("dlgExportData.vb", "PopulateFieldListBox", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
