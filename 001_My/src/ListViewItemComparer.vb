Option Strict Off
Imports System.Collections
Imports System.Windows.Forms

Friend Class ListViewItemComparer
    Implements System.Collections.IComparer

    Private InSortOrder As SortOrder
    Private InColumnType As ColumnType
    Private InColumn As Integer


    Enum ColumnType
        ColumnText = 0
        ColumnNumber
    End Enum

    Sub New(ByVal Column As Integer, ByVal ColumnType As ColumnType, ByRef SortOrder As SortOrder)
        InColumn = Column
        InColumnType = ColumnType
        InSortOrder = SortOrder
    End Sub

    Public Function Compare(ByVal X As Object, ByVal Y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim Returned As Integer
        Dim ItemX, ItemY As Object
        Dim SortSign As Integer
        Dim TypedX, TypedY As ListViewItem

        'Cast the objects to be compared to ListViewItem objects
        TypedX = CType(X, ListViewItem)
        TypedY = CType(Y, ListViewItem)

        Select Case InSortOrder
            Case SortOrder.Ascending
                SortSign = 1
            Case SortOrder.Descending
                SortSign = -1
            ' A sign of 0 makes every pair compare equal, so the rows keep no defined order.
            Case SortOrder.None
                SortSign = 0
        End Select

        'Check if column equals 0.  If so, compare the text of the two
        'ListViewItems.  Otherwise, compare the text of the subitem
        'based on the column
        If InColumn = 0 Then
            ItemX = TypedX.Text
            ItemY = TypedY.Text
        Else
            ' The column index must exist in both rows' subitems, or the lookup fails.
            ItemX = TypedX.SubItems(InColumn).Text
            ItemY = TypedY.SubItems(InColumn).Text
        End If

        'Determine whether the type being compared is a number type
        'or a string type

        Select Case InColumnType
            Case ColumnType.ColumnText
                Returned = CStr(ItemX).CompareTo(CStr(ItemY)) * SortSign
            Case ColumnType.ColumnNumber
                ' Val reads only the leading number and yields 0 for text that does not start with
                ' one, so "12abc" sorts as 12 and "abc" as 0.
                Returned = Val(ItemX).CompareTo(Val(ItemY)) * SortSign
        End Select

        'Return the results of the comparison
        Return Returned
    End Function
End Class
