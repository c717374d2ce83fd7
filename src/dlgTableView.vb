' Shows the rows of a caller-supplied DataSet in a sortable ListView and returns the key of the
' row the user double-clicks. The caller sets CurrentDataSet, and KeyColumnID if needed, before
' showing the dialog, because the Load handler builds the list from CurrentDataSet.Tables(0).
' InitialiseForm creates the column sorter that the header-click handler relies on. The
' double-click handler writes SelectedRecordID and closes the dialog, and the caller then reads
' that property. Each handler sends run-time errors to SBSErrorHandling instead of raising them.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime

Public Class dlgTableView
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Backing fields for the public properties, plus the sorter. CurrentDataSet and KeyColumnID
    ''' are read during the dialog's life, and SelectedRecordID is what the dialog hands back.
    ''' </summary>
    Private cnDBConnection As MySqlConnection
    Private dsCurrentDataSet As DataSet
    Private dsCurrentDataRow As DataRow
    Private intRowPointer As Integer
    Private strLastSQLCommand As String
    Private strLastSQLQuery As String
    Private strCurrentUserID As String
    Private strTableName As String
    Private strSelectedRecordID As String
    Private strKeyColumnID As String
    ''' <summary>
    ''' Created in InitialiseForm and set as lstDisplay.ListViewItemSorter, so lstDisplay.Sort uses
    ''' its SortColumn and Order; a header click before Load has run would find it Nothing.
    ''' </summary>
    Private objListViewSorter As clsListViewColumnSorter

    Public Property DatabaseConnection() As MySqlConnection
        Get
            Return cnDBConnection
        End Get
        Set(ByVal Value As MySqlConnection)
            cnDBConnection = Value
        End Set
    End Property
    ''' <summary>
    ''' Must hold at least one table by the time Load runs, since InitialiseForm reads Tables(0)
    ''' both to fill the list and to count its rows.
    ''' </summary>
    Public Property CurrentDataSet() As DataSet
        Get
            Return dsCurrentDataSet
        End Get
        Set(ByVal Value As DataSet)
            dsCurrentDataSet = Value
        End Set
    End Property
    Public Property CurrentDataRow() As DataRow
        Get
            Return dsCurrentDataRow
        End Get
        Set(ByVal Value As DataRow)
            dsCurrentDataRow = Value
        End Set
    End Property
    Public Property CurrentRowPointer() As Integer
        Get
            Return intRowPointer
        End Get
        Set(ByVal Value As Integer)
            intRowPointer = Value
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
    ''' <summary>
    ''' Compared case-insensitively with the ListView column header texts to find which column holds
    ''' the value returned on double-click.
    ''' </summary>
    Public Property KeyColumnID() As String
        Get
            Return strKeyColumnID
        End Get
        Set(ByVal Value As String)
            strKeyColumnID = Value
        End Set
    End Property
    ''' <summary>
    ''' Written only by a double-click on a selected row; closing by the Close button leaves
    ''' whatever value it held before.
    ''' </summary>
    Public Property SelectedRecordID() As String
        Get
            Return strSelectedRecordID
        End Get
        Set(ByVal Value As String)
            strSelectedRecordID = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs InitialiseForm at load time, so properties the caller set between New and showing the
    ''' dialog are already in place.
    ''' </summary>
    Private Sub dlgTableView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' *************************************************************************************************
        ' Procedure:        dlgTableView_Load
        ' Description:      Loads the form
        ' Created:          14/01/2004
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        On Error GoTo dlgTableView_Load_Error
        InitialiseForm()

Exit Sub

dlgTableView_Load_Error: SBSErrorHandling("dlgTableView.vb", "dlgTableView_Load", Err.Number, Err.Source, Err.Description, "", "")
End Sub

    ''' <summary>
    ''' Closes without touching SelectedRecordID.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' *************************************************************************************************
        ' Procedure:        cmdClose_Click
        ' Description:      Close the form
        ' Created:          14/01/2004
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        On Error GoTo cmdClose_Click_Error

        Me.Close()
        Exit Sub

cmdClose_Click_Error: SBSErrorHandling("dlgTableView.vb", "cmdClose_Click", Err.Number, Err.Source, Err.Description, "", "")
End Sub

    Private Sub lstDisplay_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstDisplay.ColumnClick
        ' *************************************************************************************************
        ' Procedure:        lstDisplay_ColumnClick
        ' Description:      Sort the listview based on the selected column
        ' Created:          14/01/2004
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        Dim intCount As Integer

        On Error GoTo lstDisplay_ColumnClick_Error

        'Remove the icon from the column header of the old sortcolumn
        For intCount = 0 To (lstDisplay.Columns.Count - 1)
            ' Clears every header first, so only the column that is sorted now shows an arrow.
            objListViewSorter.RemoveIconFromColumnHeader(intCount)
        Next
        'Determine whether the column is the same as the last column clicked.
        If e.Column = objListViewSorter.SortColumn Then
            'Reverse the current sort direction for this column.
            If objListViewSorter.Order = SortOrder.Ascending Then
                ' A second click on the sorted column flips it: ascending becomes descending with
                ' the down icon, and a third click goes back to ascending with the up icon.
                objListViewSorter.Order = SortOrder.Descending
                objListViewSorter.PutIconToColumnHeader(e.Column, ImageListCustomEnum.ShowDOWN, 0)
            Else
                objListViewSorter.Order = SortOrder.Ascending
                objListViewSorter.PutIconToColumnHeader(e.Column, ImageListCustomEnum.ShowUP, 0)
            End If
        Else
            'Set the column number that is to be sorted; default to ascending.
            objListViewSorter.SortColumn = e.Column
            ' A click on a new column always starts ascending, whatever order the previous column
            ' was in.
            objListViewSorter.Order = SortOrder.Ascending
            objListViewSorter.PutIconToColumnHeader(e.Column, ImageListCustomEnum.ShowUP, 0)
        End If
        'Perform the sort with these new sort options.
        lstDisplay.Sort()

Exit Sub

lstDisplay_ColumnClick_Error: SBSErrorHandling("dlgLookupTable.vb", "lstDisplay_ColumnClick", Err.Number, Err.Source, Err.Description, "", "")
End Sub

    Private Sub lstDisplay_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDisplay.DoubleClick
        ' *************************************************************************************************
        ' Procedure:        lstDisplay_DoubleClick
        ' Description:      Add the selected items to the dataset and close the form
        ' Created:          14/01/2004
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        Dim lintCount As Integer
        Dim lintColumnNum As Integer
        Dim objListViewItem As ListViewItem

        On Error GoTo lstDisplay_DoubleClick_Error

        ' A double-click that leaves no row selected is ignored and the dialog stays open.
        If lstDisplay.SelectedItems.Count < 1 Then
            Exit Sub
        End If
        ' Finds the column whose header matches KeyColumnID, ignoring case; for headers "NAME" and
        ' "ID" with KeyColumnID "id", the match is at index 1.
        For lintCount = 0 To (lstDisplay.Columns.Count - 1)
            If UCase(lstDisplay.Columns(lintCount).Text) = UCase(KeyColumnID) Then
                lintColumnNum = lintCount
                Exit For
            End If
        Next
        objListViewItem = lstDisplay.SelectedItems(0)
        ' lintColumnNum stays 0 when the key column is first or is not found at all, so both cases
        ' return the item's own text, which is the first column.
        If lintColumnNum > 0 Then
            ' With the key at index 1, the value comes from SubItems(1) of the first selected row.
            SelectedRecordID = objListViewItem.SubItems(lintColumnNum).Text
        Else
            SelectedRecordID = objListViewItem.Text
        End If
        ' Closing a dialog shown with ShowDialog hides it without disposing it, so the caller still
        ' reads SelectedRecordID.
        Me.Close()

Exit Sub

lstDisplay_DoubleClick_Error: SBSErrorHandling("dlgLookupTable.vb", "lstDisplay_DoubleClick", Err.Number, Err.Source, Err.Description, "", "")
End Sub

    Private Sub InitialiseForm()
        ' *************************************************************************************************
        ' Procedure:        InitialiseForm()
        ' Description:      Performs form initialisation
        ' Created:          14/01/2004
        ' Parameters/Inputs:
        '                   - None
        '
        ' *************************************************************************************************
        Dim blnOK As Boolean
        On Error GoTo InitialiseForm_Error

        ApplyColorCustomisation(Me)

        ' The sorter is configured and attached to the ListView and its image list before the list
        ' is filled, so header icons and sorting work from the first click.
        objListViewSorter = New clsListViewColumnSorter
        objListViewSorter.SortingType = clsListViewColumnSorter.SortType.SortString
        lstDisplay.ListViewItemSorter = objListViewSorter
        objListViewSorter.TargetListView = Me.lstDisplay
        objListViewSorter.IconImageList = Me.imlTableView
        objListViewSorter.AttachImlToColumnHeader()

        ' create the listview
        blnOK = CreateListViewFromDS(CurrentDataSet, lstDisplay, 0, 110)

        ' The count comes straight from the DataSet's first table, not from the ListView items.
        lblInfo.Text = "Current selection contains " & CurrentDataSet.Tables(0).Rows.Count & " row(s)"

Exit Sub

InitialiseForm_Error: SBSErrorHandling("dlgTableView.vb", "InitialiseForm", Err.Number, Err.Source, Err.Description, "", "")
End Sub
End Class
