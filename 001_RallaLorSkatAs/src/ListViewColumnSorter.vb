' Supplies the comparison a ListView uses to order its items by one column.
Imports System.Collections
Imports System.Windows.Forms

''' <summary>
''' Compares ListViewItems by the text in column SortColumn; index 0 is the item text itself.
''' Descending order swaps x and y. SortNumeric compares the texts as numbers (Val).
''' </summary>
Public Class ListviewColumnSorter
    Implements IComparer

    Public SortColumn As Integer
    Public SortAsc As Boolean
    ''' <summary>
    ''' Val reads only the leading number of a text, so "12 Pkt" counts as 12 and text with no
    ''' leading number counts as 0.
    ''' </summary>
    Public SortNumeric As Boolean = False
    ''' <summary>
    ''' Each compared item needs a subitem at index SortColumn.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If SortAsc Then
            If SortNumeric Then
                ' Example: "9" and "10" sort 9 before 10 here, while the string comparison below
                ' puts "10" first.
                Return Val(DirectCast(x, ListViewItem).SubItems(SortColumn).Text).CompareTo( _
                       Val(DirectCast(y, ListViewItem).SubItems(SortColumn).Text))
            Else
                Return String.Compare(DirectCast(x, ListViewItem).SubItems(SortColumn).Text, _
                                      DirectCast(y, ListViewItem).SubItems(SortColumn).Text)
            End If
        Else
            If SortNumeric Then
                Return Val(DirectCast(y, ListViewItem).SubItems(SortColumn).Text).CompareTo( _
                       Val(DirectCast(x, ListViewItem).SubItems(SortColumn).Text))
            Else
                Return String.Compare(DirectCast(y, ListViewItem).SubItems(SortColumn).Text, _
                                      DirectCast(x, ListViewItem).SubItems(SortColumn).Text)
            End If
        End If
    End Function

    ''' <summary>
    ''' SortAsc starts as False, so this constructor gives descending order.
    ''' </summary>
    Sub New(ByVal SortColumn As Integer)
        Me.SortColumn = SortColumn
    End Sub

    Sub New(ByVal SortColumn As Integer, ByVal SortAsc As Boolean)
        Me.New(SortColumn)
        Me.SortAsc = SortAsc
    End Sub
End Class
