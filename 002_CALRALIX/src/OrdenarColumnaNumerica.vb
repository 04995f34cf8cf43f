''' <summary>
''' Row comparer for DataGridView.Sort (unbound grids): compares the cells of one column as
''' numbers; an empty or non-numeric cell counts as 0.
''' </summary>
Public Class OrdenarColumnaNumerica
    Implements IComparer

    Private iOrden As Integer
    Private iColumna As Integer

    Public Sub New(ByVal Orden As SortOrder, ByVal iCol As Integer)
        iOrden = If(Orden = SortOrder.Descending, -1, 1)
        iColumna = iCol
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim dX As Double = 0
        Dim dY As Double = 0

        Double.TryParse(Trim(CType(x, DataGridViewRow).Cells(iColumna).Value & ""), dX)
        Double.TryParse(Trim(CType(y, DataGridViewRow).Cells(iColumna).Value & ""), dY)
        Return iOrden * dX.CompareTo(dY)
    End Function

End Class
