''' <summary>
''' Orders ListViewServers rows by one column's text. Where both cells start with a number (the
''' ping, the "players/max" count), the numbers are compared instead.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private ReadOnly column As Integer
    Private ReadOnly order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        Me.column = column
        Me.order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim textX As String = CellText(CType(x, ListViewItem))
        Dim textY As String = CellText(CType(y, ListViewItem))
        Dim numberX, numberY As Double
        Dim result As Integer
        If Double.TryParse(textX.Split("/"c)(0), numberX) AndAlso Double.TryParse(textY.Split("/"c)(0), numberY) Then
            result = numberX.CompareTo(numberY)
        Else
            result = String.Compare(textX, textY)
        End If
        If order = SortOrder.Descending Then result = -result
        Return result
    End Function

    ''' <summary>
    ''' A row is sorted as soon as it is added, before its other cells are; a missing cell counts as
    ''' empty text.
    ''' </summary>
    Private Function CellText(ByVal item As ListViewItem) As String
        Return If(item.SubItems.Count > column, item.SubItems(column).Text, "")
    End Function

End Class
