''' <summary>
''' Pairs a ListViewItem with a column index so that wrappers can be sorted by that column's subitem
''' text. The nested comparer casts both arguments to SortWrapper and compares the two texts with
''' String.CompareTo. It flips the sign when built with asc False. Ordering is textual, so "10"
''' sorts before "9". Each item must have a subitem at its column index.
''' </summary>
Public Class SortWrapper
    ' holds the SubItem being sorted
    Friend sortItem As ListViewItem
    ' holds the column number being sorted
    Friend sortColumn As Integer

    Public Sub New(ByVal Item As ListViewItem, ByVal iColumn As Integer)
        Me.sortItem = Item
        Me.sortColumn = iColumn
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return sortItem.SubItems(sortColumn).Text
        End Get
    End Property

    ' implementation of IComparer
    Public Class SortComparer
        Implements IComparer

        private ascending As Boolean

        Public Sub New(ByVal asc As Boolean)
            Me.ascending = asc
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
            Implements IComparer.Compare

            Dim xValue As SortWrapper = CType(x, SortWrapper)
            Dim yValue As SortWrapper = CType(y, SortWrapper)

            Dim xString As String = xValue.sortItem.SubItems(xValue.sortColumn).Text
            Dim yString As String = yValue.sortItem.SubItems(yValue.sortColumn).Text

            Return xString.CompareTo(yString)*IIf(ascending, 1, -1)
        End Function
    End Class

End Class
