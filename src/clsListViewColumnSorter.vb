Option Strict Off
Option Explicit On

''' <summary>
''' Sorts a ListView's items by one column, as text or as dates, and marks the sorted column's
''' header with an image of IconImageList (through ColumnHeader.ImageIndex, which needs the list
''' view's SmallImageList; AttachImlToColumnHeader sets it).
''' </summary>
Public Class clsListViewColumnSorter
    Implements IComparer

    ''' <summary>
    ''' SortDate only changes the comparison when both cell texts parse as dates. Otherwise the
    ''' texts are compared as strings, ignoring case, so a column of mixed dates and words still
    ''' sorts.
    ''' </summary>
    Public Enum SortType
        SortString = 0
        SortDate = 1
    End Enum

    ''' <summary>
    ''' Index into SubItems, where 0 is the item's own text. A column past an item's last subitem
    ''' reads as an empty string, which sorts before any non-empty text when ascending.
    ''' </summary>
    Private intSortColumn As Integer = 0
    ''' <summary>
    ''' With None, Compare returns 0 for every pair, so no pair is ordered before another.
    ''' </summary>
    Private soOrder As SortOrder = SortOrder.None
    Private stSortingType As SortType = SortType.SortString
    Private lvwTarget As ListView
    Private imlIcons As ImageList

    Public Property SortColumn() As Integer
        Get
            Return intSortColumn
        End Get
        Set(ByVal value As Integer)
            intSortColumn = value
        End Set
    End Property

    Public Property Order() As SortOrder
        Get
            Return soOrder
        End Get
        Set(ByVal value As SortOrder)
            soOrder = value
        End Set
    End Property

    Public Property SortingType() As SortType
        Get
            Return stSortingType
        End Get
        Set(ByVal value As SortType)
            stSortingType = value
        End Set
    End Property

    Public Property TargetListView() As ListView
        Get
            Return lvwTarget
        End Get
        Set(ByVal value As ListView)
            lvwTarget = value
        End Set
    End Property

    Public Property IconImageList() As ImageList
        Get
            Return imlIcons
        End Get
        Set(ByVal value As ImageList)
            imlIcons = value
        End Set
    End Property

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim strX As String = GetSortText(x)
        Dim strY As String = GetSortText(y)
        Dim intResult As Integer

        ' Example: "10/2/2024" against "9/2/2024". As dates they order by the calendar; as text
        ' "10..." sorts before "9...". IsDate follows the current culture, so what counts as a
        ' date can differ between machines.
        If stSortingType = SortType.SortDate AndAlso IsDate(strX) AndAlso IsDate(strY) Then
            intResult = Date.Compare(CDate(strX), CDate(strY))
        Else
            intResult = String.Compare(strX, strY, True)
        End If
        Select Case soOrder
            Case SortOrder.Ascending
                Return intResult
            Case SortOrder.Descending
                ' Negating the ascending result reverses the order without a second comparison.
                Return -intResult
            Case Else
                Return 0
        End Select
    End Function

    Private Function GetSortText(ByVal objItem As Object) As String
        ' CType raises if the ListView hands over anything but a ListViewItem. There is no error
        ' handler here, so the error reaches the sort's caller.
        Dim lviItem As ListViewItem = CType(objItem, ListViewItem)

        If intSortColumn < lviItem.SubItems.Count Then Return lviItem.SubItems(intSortColumn).Text
        Return ""
    End Function

    Public Sub AttachImlToColumnHeader()
        On Error GoTo ErrorHandler
        lvwTarget.SmallImageList = imlIcons
        Exit Sub
ErrorHandler:
        SBSErrorHandling("clsListViewColumnSorter.vb", "AttachImlToColumnHeader", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Public Sub PutIconToColumnHeader(ByVal intColumn As Integer, ByVal intImageIndex As Integer, Optional ByVal intX As Integer = 0)
        On Error GoTo ErrorHandler
        ' A bad column index or an unset lvwTarget goes to SBSErrorHandling instead of reaching
        ' the caller.
        lvwTarget.Columns(intColumn).ImageIndex = intImageIndex
        Exit Sub
ErrorHandler:
        SBSErrorHandling("clsListViewColumnSorter.vb", "PutIconToColumnHeader", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

    Public Sub RemoveIconFromColumnHeader(ByVal intColumn As Integer)
        On Error GoTo ErrorHandler
        ' An ImageIndex of -1 clears the header's image.
        lvwTarget.Columns(intColumn).ImageIndex = -1
        Exit Sub
ErrorHandler:
        SBSErrorHandling("clsListViewColumnSorter.vb", "RemoveIconFromColumnHeader", Err.Number, Err.Source, Err.Description, "", "")
    End Sub

End Class
