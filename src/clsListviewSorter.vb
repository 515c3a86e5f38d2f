'*****************************************************************************************
'               clsListviewSorter - Sorts the player list by a clicked column
'               Numbers compare as numbers, other text as text, in the given order
'*****************************************************************************************
Public Class clsListviewSorter
    Implements IComparer

    ''' <summary>
    ''' Index into each item's SubItems; an item with fewer subitems than this makes Compare throw.
    ''' </summary>
    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ''' <summary>
    ''' The cells are compared as numbers only when both pass IsNumeric, so "9" sorts before "10".
    ''' If either is not numeric, the text compare puts "10" before "9". Descending negates the
    ''' result.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim textX As String = CType(x, ListViewItem).SubItems(m_ColumnNumber).Text
        Dim textY As String = CType(y, ListViewItem).SubItems(m_ColumnNumber).Text
        Dim result As Integer

        If IsNumeric(textX) And IsNumeric(textY) Then
            result = CDbl(textX).CompareTo(CDbl(textY))
        Else
            result = String.Compare(textX, textY)
        End If

        If m_SortOrder = SortOrder.Descending Then result = -result
        Return result
    End Function

End Class
