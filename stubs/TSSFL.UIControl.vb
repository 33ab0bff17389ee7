' Stand-in for the TSSFL UI control library (namespace TSSFL.UIControl), which no registry serves.
Imports System.Collections

Namespace TSSFL.UIControl

    Public Class TListView
        Inherits ListView

        ''' <summary>An empty list finds nothing, as on Windows (Mono's ListView throws there).</summary>
        Public Overloads Function FindItemWithText(ByVal text As String, ByVal includeSubItemsInSearch As Boolean, ByVal startIndex As Integer, ByVal isPrefixSearch As Boolean) As ListViewItem
            If Items.Count = 0 Then Return Nothing
            Return MyBase.FindItemWithText(text, includeSubItemsInSearch, startIndex, isPrefixSearch)
        End Function
    End Class

    ''' <summary>Sorts list items by the text of one column, in the given order.</summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private ReadOnly _column As Integer
        Private ReadOnly _order As SortOrder

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            _column = column : _order = order
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim result As Integer = String.Compare(CellText(x), CellText(y), StringComparison.CurrentCulture)
            Return If(_order = SortOrder.Descending, -result, result)
        End Function

        Private Function CellText(ByVal item As Object) As String
            Dim lvi As ListViewItem = CType(item, ListViewItem)
            If _column < lvi.SubItems.Count Then Return lvi.SubItems(_column).Text
            Return ""
        End Function
    End Class

End Namespace
