' Stand-in for ADODB.Recordset (see Connection.vb). Open reads every row of the SELECT into a
' DataTable (a static client-side copy, as a client cursor does); field changes stay in the copy
' until Update, which writes the current row to the base table with OdbcCommand: an INSERT after
' AddNew, else an UPDATE of the changed columns located by the primary key (all columns when the
' table has none). CursorType and LockType are accepted and not otherwise used.

Public Class Recordset

    ' ADODB.DataTypeEnum for each System.Data.Odbc.OdbcType value (0 unused, BigInt = 1 ... Time = 24).
    Private Shared ReadOnly TiposOdbc() As DataTypeEnum = {DataTypeEnum.adEmpty, DataTypeEnum.adBigInt,
        DataTypeEnum.adBinary, DataTypeEnum.adBoolean, DataTypeEnum.adChar, DataTypeEnum.adDBTimeStamp,
        DataTypeEnum.adNumeric, DataTypeEnum.adNumeric, DataTypeEnum.adDouble, DataTypeEnum.adLongVarBinary,
        DataTypeEnum.adInteger, DataTypeEnum.adWChar, DataTypeEnum.adLongVarWChar, DataTypeEnum.adVarWChar,
        DataTypeEnum.adSingle, DataTypeEnum.adGUID, DataTypeEnum.adDBTimeStamp, DataTypeEnum.adSmallInt,
        DataTypeEnum.adLongVarChar, DataTypeEnum.adDBTimeStamp, DataTypeEnum.adUnsignedTinyInt,
        DataTypeEnum.adVarBinary, DataTypeEnum.adVarChar, DataTypeEnum.adDBDate, DataTypeEnum.adDBTime}

    Friend tabla As DataTable
    Friend Tipos As New List(Of DataTypeEnum)
    Private pos As Integer
    Private conexion As Connection
    Private sTabla As String
    Private Claves As New List(Of String)

    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, _
                    Optional ByVal CursorType As CursorTypeEnum = -1, Optional ByVal LockType As LockTypeEnum = -1)
        Dim valores() As Object

        conexion = ActiveConnection
        tabla = New DataTable
        Using lector As OdbcDataReader = New OdbcCommand(Source, conexion.odbc).ExecuteReader(CommandBehavior.KeyInfo)
            For Each esquema As DataRow In lector.GetSchemaTable().Rows
                tabla.Columns.Add(esquema("ColumnName"), esquema("DataType"))
                Tipos.Add(TiposOdbc(esquema("ProviderType")))
                If esquema("IsKey").Equals(True) Then Claves.Add(esquema("ColumnName"))
                sTabla = esquema("BaseTableName").ToString
            Next
            ReDim valores(tabla.Columns.Count - 1)
            While lector.Read()
                lector.GetValues(valores)
                tabla.Rows.Add(valores)
            End While
        End Using
        tabla.AcceptChanges()
        pos = 0
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return pos >= tabla.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Unlike ADO, leaving a changed row does not call Update, and MoveNext past EOF raises no
    ''' error.
    ''' </summary>
    Public Sub MoveNext()
        pos = pos + 1
    End Sub

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Friend ReadOnly Property Fila As DataRow
        Get
            Return tabla.Rows(pos)
        End Get
    End Property

    ''' <summary>
    ''' ADO saves the current row's pending changes before adding a row; here those changes stay
    ''' unwritten.
    ''' </summary>
    Public Sub AddNew()
        tabla.Rows.Add(tabla.NewRow())
        pos = tabla.Rows.Count - 1
    End Sub

    Public Sub Update()
        Dim cmd As New OdbcCommand("", conexion.odbc)
        Dim sCampos As New List(Of String)
        Dim sWhere As New List(Of String)

        For Each col As DataColumn In tabla.Columns
            If Fila.RowState = DataRowState.Added Then
                If Not IsDBNull(Fila(col)) Then sCampos.Add("`" & col.ColumnName & "`") : cmd.Parameters.AddWithValue(col.ColumnName, Fila(col))
            ElseIf Fila.RowState = DataRowState.Modified AndAlso Not Fila(col).Equals(Fila(col, DataRowVersion.Original)) Then
                sCampos.Add("`" & col.ColumnName & "` = ?") : cmd.Parameters.AddWithValue(col.ColumnName, Fila(col))
            End If
        Next
        If sCampos.Count = 0 Then Fila.AcceptChanges() : Exit Sub

        If Fila.RowState = DataRowState.Added Then
            cmd.CommandText = "INSERT INTO `" & sTabla & "` (" & String.Join(", ", sCampos) & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", sCampos.Count)) & ")"
        Else
            For Each col As DataColumn In tabla.Columns
                ' Backtick quoting and the null-safe <=> are MySQL syntax, so this statement needs
                ' a MySQL-compatible server.
                If Claves.Count = 0 OrElse Claves.Contains(col.ColumnName) Then sWhere.Add("`" & col.ColumnName & "` <=> ?") : cmd.Parameters.AddWithValue(col.ColumnName, Fila(col, DataRowVersion.Original))
            Next
            cmd.CommandText = "UPDATE `" & sTabla & "` SET " & String.Join(", ", sCampos) & " WHERE " & String.Join(" AND ", sWhere)
        End If
        ' The count of affected rows goes unchecked, whereas ADO raises an error when an update
        ' finds no matching row.
        cmd.ExecuteNonQuery()
        Fila.AcceptChanges()
    End Sub

    Public Sub Close()
        tabla = Nothing
    End Sub

End Class
