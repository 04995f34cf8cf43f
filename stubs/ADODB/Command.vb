' Stand-in for ADODB.Command, ADODB.Parameters and ADODB.Parameter (see Connection.vb). Execute
' runs CommandText as an OdbcCommand on ActiveConnection, the appended parameters filling its "?"
' placeholders in order (their values go to OdbcCommand as they are).

Public Class Command

    Public Property ActiveConnection As Connection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, _
                                    ByVal Size As Integer, ByVal Value As Object) As Parameter
        Return New Parameter With {.Nombre = Name, .Valor = Value}
    End Function

    Public Sub Execute()
        Dim cmd As New OdbcCommand(CommandText, ActiveConnection.odbc)

        For Each p As Parameter In Parameters.Lista
            cmd.Parameters.AddWithValue(p.Nombre, p.Valor)
        Next
        cmd.ExecuteNonQuery()
    End Sub

End Class

Public Class Parameters

    Friend Lista As New List(Of Parameter)

    Public Sub Append(ByVal Parametro As Parameter)
        Lista.Add(Parametro)
    End Sub

End Class

Public Class Parameter
    Friend Nombre As String
    Friend Valor As Object
End Class
