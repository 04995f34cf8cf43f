Imports System.Data.Odbc
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' What the CALRALIX tests share: the open database, SQL on it and the choice of a combo item.
''' </summary>
Module Pruebas

    ''' <summary>
    ''' Opens the shared ODBC connection only when it is not already open, so any test may call it.
    ''' iModoTrabajo is set to 2 first, and a failed open fails the test.
    ''' </summary>
    Public Sub Conectar()
        If odbcMysql Is Nothing OrElse odbcMysql.State <> ConnectionState.Open Then
            varibles_Publices.iModoTrabajo = 2
            Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
        End If
    End Sub

    ''' <summary>
    ''' Binds the values in order to the '?' placeholders and returns the first column of the first
    ''' row, or Nothing when there is no row.
    ''' </summary>
    Public Function Valor(ByVal sql As String, ParamArray valores() As Object) As Object
        Dim cmd As New OdbcCommand(sql, odbcMysql)
        For Each v As Object In valores
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd.ExecuteScalar()
    End Function

    Public Sub Ejecutar(ByVal sql As String, ParamArray valores() As Object)
        Dim cmd As New OdbcCommand(sql, odbcMysql)
        For Each v As Object In valores
            cmd.Parameters.AddWithValue("?", v)
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Picks the first item whose indice matches as text, so 1 and "1" both match. With no match
    ''' the test fails, naming the combo.
    ''' </summary>
    Public Sub Elegir(ByVal cb As ComboBox, ByVal indice As Object)
        For i As Integer = 0 To cb.Items.Count - 1
            If CStr(cb.Items(i).indice) = CStr(indice) Then cb.SelectedIndex = i : Exit Sub
        Next
        Assert.Fail(cb.Name & " has no item " & CStr(indice))
    End Sub

End Module
