''' <summary> This class is an implementation of the 'IComparer' interface. </summary>
Public Class ListViewColumnSorter
    Implements IComparer

    Private ColumnToSort As Integer
    Private OrderOfSort As SortOrder
    Private ObjectCompare As CaseInsensitiveComparer
    ''' <summary>Class constructor. Initializes various elements</summary>
    Public Sub New()
        ColumnToSort = 0
        OrderOfSort = SortOrder.None
        ' The default constructor compares using the current culture.
        ObjectCompare = New CaseInsensitiveComparer()
    End Sub
    ''' <summary>This method is inherited from the IComparer interface. It compares the two objects passed using a case insensitive comparison.</summary>
    ''' <param name="x">First object to be compared</param>
    ''' <param name="y">Second object to be compared</param>
    ''' <returns>The result of the comparison. "0" if equal, negative if "x" is less than "y" and positive if "x" is greater than "y"</returns>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim compareResult As Integer

        ' Anything other than a ListViewItem throws InvalidCastException, and SubItems throws when
        ' ColumnToSort lies beyond an item's sub-items. Text is compared, so "10" sorts before
        ' "9".
        Dim listviewX As ListViewItem = (CType(x, ListViewItem))
        Dim listviewY As ListViewItem = (CType(y, ListViewItem))
        ' Compare the two items
        compareResult = ObjectCompare.Compare(CObj(listviewX.SubItems(ColumnToSort).Text), CObj(listviewY.SubItems(ColumnToSort).Text))

        ' Calculate correct return value based on object comparison
        If OrderOfSort = SortOrder.Ascending Then
            Return compareResult
        ElseIf OrderOfSort = SortOrder.Descending Then
            Return (-compareResult)
        Else
            ' With SortOrder.None every pair compares equal, so no order is imposed.
            Return 0
        End If
    End Function
    ''' <summary>Gets or sets the number of the column to which to apply the sorting opered upon.</summary>
    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            ' Setting this does not re-sort. The list view must sort again.
            ColumnToSort = Value
        End Set
        Get
            Return ColumnToSort
        End Get
    End Property

    ''' <summary>Gets or sets the order of sorting to apply (example: Ascending or Descending).</summary>
    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property
End Class
