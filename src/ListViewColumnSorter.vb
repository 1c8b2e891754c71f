Imports System.Collections
Imports System.Windows.Forms

''' <summary>
''' Assign as a ListView's item sorter. With Order left at None every pair compares equal, so the
''' sort imposes no order.
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    ' Specifies the column to be sorted 
    Private ColumnToSort As Integer
    ' Specifies the order in which to sort (i.e. 'Ascending'). 
    Private OrderOfSort As SortOrder
    ' Case insensitive comparer object 
    Private ObjectCompare As CaseInsensitiveComparer

    ' Class constructor.  Initializes various elements 
    Public Sub New()
        ' Initialize the column to '0'. 
        ColumnToSort = 0

        ' Initialize the sort order to 'none'. 
        OrderOfSort = SortOrder.None

        ' Initialize the CaseInsensitiveComparer object 
        ObjectCompare = New CaseInsensitiveComparer()
    End Sub

    ' This method is inherited from the IComparer interface.  It compares the two objects passed using a case insensitive comparison. 
    ' x: First object to be compared 
    ' y: Second object to be compared 
    ' The result of the comparison. "0" if equal, negative if 'x' is less than 'y' and positive if 'x' is greater than 'y' 
    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        ' Text compares as strings, so "10" sorts before "9". SortColumn must index a subitem
        ' present in both items.
        Dim compareResult As Integer
        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem

        ' Cast the objects to be compared to ListViewItem objects 
        listviewX = CType(x, ListViewItem)
        listviewY = CType(y, ListViewItem)

        ' Compare the two items 
        compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)

        ' Calculate correct return value based on object comparison 
        If OrderOfSort = SortOrder.Ascending Then
            ' Ascending sort is selected, return normal result of compare operation 
            Return compareResult
        ElseIf OrderOfSort = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operation 
            Return (-compareResult)
        Else
            ' Return '0' to indicate they are equal 
            Return 0
        End If
    End Function

    ' Gets or sets the number of the column to which to apply the sorting operation (Defaults to '0'). 
    Public Property SortColumn() As Integer
        Set(ByVal value As Integer)
            ' Not checked against the column count; a bad index fails only when Compare runs.
            ColumnToSort = value
        End Set
        Get
            Return ColumnToSort
        End Get
    End Property

    ' Gets or sets the order of sorting to apply (for example, 'Ascending' or 'Descending'). 
    Public Property Order() As SortOrder
        Set(ByVal value As SortOrder)
            OrderOfSort = value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property

End Class

''' <summary>
''' Val turns non-numeric text into 0, and the two Double values are compared, so "1.2" sorts before
''' "1.5".
''' </summary>
Public Class ListViewItemComparerInt
    Implements IComparer
    ''' <summary>
    ''' Defaults to column 0, the item's own text.
    ''' </summary>
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(column As Integer)
        col = column
    End Sub
    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return Val(DirectCast(x, ListViewItem).SubItems(col).Text).CompareTo(Val(DirectCast(y, ListViewItem).SubItems(col).Text))

    End Function
    Private col As Integer
End Class
''' <summary>
''' Same as ListViewItemComparerInt with the operands swapped for descending order.
''' </summary>
Public Class ListViewItemComparerIntDesc
    Implements IComparer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(column As Integer)
        col = column
    End Sub
    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return Val(DirectCast(y, ListViewItem).SubItems(col).Text).CompareTo(Val(DirectCast(x, ListViewItem).SubItems(col).Text))

    End Function
    Private col As Integer
End Class
''' <summary>
''' Empty or unparseable text becomes Date.MinValue and sorts first. Parsing follows the current
''' culture.
''' </summary>
Public Class ListViewItemComparerDate
    Implements IComparer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(column As Integer)
        col = column
    End Sub
    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim dx As Date
        Dim dy As Date
        Dim sx As String
        Dim sy As String
        sx = DirectCast(x, ListViewItem).SubItems(col).Text
        sy = DirectCast(y, ListViewItem).SubItems(col).Text

        If IsDate(sx) Then
            dx = Date.Parse(sx)
        Else
            dx = Date.MinValue
        End If
        If IsDate(sy) Then
            dy = Date.Parse(sy)
        Else
            dy = Date.MinValue
        End If
        Return Date.Compare(dx, dy)

    End Function
    Private col As Integer
End Class
''' <summary>
''' Mirror of ListViewItemComparerDate; Date.Compare gets its arguments swapped, so unparseable
''' dates sort last.
''' </summary>
Public Class ListViewItemComparerDateDesc
    Implements IComparer
    Public Sub New()
        col = 0
    End Sub
    Public Sub New(column As Integer)
        col = column
    End Sub
    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim dx As Date
        Dim dy As Date
        Dim sx As String
        Dim sy As String
        sx = DirectCast(x, ListViewItem).SubItems(col).Text
        sy = DirectCast(y, ListViewItem).SubItems(col).Text

        If IsDate(sx) Then
            dx = Date.Parse(sx)
        Else
            dx = Date.MinValue
        End If
        If IsDate(sy) Then
            dy = Date.Parse(sy)
        Else
            dy = Date.MinValue
        End If
        Return Date.Compare(dy, dx)

    End Function
    Private col As Integer
End Class
