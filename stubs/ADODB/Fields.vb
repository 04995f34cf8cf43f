' Stand-in for ADODB.Fields and ADODB.Field (see Connection.vb): the columns of the current row of
' a Recordset. Field.Value reads or changes that row's copy; Recordset.Update writes it.

Public Class Fields

    Private rs As Recordset

    Friend Sub New(ByVal rsOrigen As Recordset)
        rs = rsOrigen
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return rs.tabla.Columns.Count
        End Get
    End Property

    ' Index is the column position (from 0) or its name.
    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            Return New Field(rs, rs.tabla.Columns(Index))
        End Get
    End Property

End Class

Public Class Field

    Private rs As Recordset
    Private col As DataColumn

    Friend Sub New(ByVal rsOrigen As Recordset, ByVal columna As DataColumn)
        rs = rsOrigen
        col = columna
    End Sub

    ' A NULL column reads as DBNull.Value; Nothing writes NULL.
    Public Property Value As Object
        Get
            Return rs.Fila(col)
        End Get
        Set(ByVal valor As Object)
            rs.Fila(col) = If(valor Is Nothing, DBNull.Value, valor)
        End Set
    End Property

    Public ReadOnly Property Type As DataTypeEnum
        Get
            Return rs.Tipos(col.Ordinal)
        End Get
    End Property

End Class
