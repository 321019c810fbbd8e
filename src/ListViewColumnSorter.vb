''' <summary>
''' Orders the rows of lstFile by one column. lstFile_ColumnClick sets SortColumn and Order, then
''' calls Sort. Cells that both read as numbers (the Size column shows "1,234") or both as dates
''' compare by value, others as text ignoring case. Descending reverses the order, None keeps it.
''' </summary>
Public Class ListViewColumnSorter
    Implements System.Collections.IComparer

    ' Starts as lstFile.Sorting does: column 0, ascending.
    Public Property SortColumn As Integer = 0
    Public Property Order As SortOrder = SortOrder.Ascending

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim A, B As String
        Dim NA, NB As Double
        Dim DA, DB As DateTime
        Dim R As Integer

        If Order = SortOrder.None Then Return 0

        A = CType(x, ListViewItem).SubItems(SortColumn).Text
        B = CType(y, ListViewItem).SubItems(SortColumn).Text

        If Double.TryParse(A, NA) And Double.TryParse(B, NB) Then
            R = NA.CompareTo(NB)
        ElseIf DateTime.TryParse(A, DA) And DateTime.TryParse(B, DB) Then
            R = DA.CompareTo(DB)
        Else
            R = String.Compare(A, B, True)
        End If

        If Order = SortOrder.Descending Then Return -R
        Return R
    End Function
End Class
