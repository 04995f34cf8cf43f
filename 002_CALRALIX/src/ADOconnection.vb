Imports System.Windows.Forms
Public Class ADOconnection
    Dim bdTmp As ADODB.Connection

    ''' <summary>
    ''' Each call creates, opens and returns a new connection, replacing the previous one in bdTmp;
    ''' the caller must close it. A failed Open throws.
    ''' </summary>
    Public Function OpenDatabase _
     (ByVal sUnidadDisco As String, _
     ByVal sDirectorioBD As String, _
     ByVal sNombreBD As String, _
     ByVal iTipoConexion As Short) As ADODB.Connection

        Dim StringConexion As String


        bdTmp = New ADODB.Connection

        ' Sacamos la cadena de conexion a la base de datos 

        StringConexion = Modulos_Connection_String_odbc.Sacar_String_ConexionOdbc _
                          (sUnidadDisco, sDirectorioBD, sNombreBD, iTipoConexion, "W", bX64)

        ' Abrimos la base de datos 
        bdTmp.Open(StringConexion)
        ' Devolvemos la conexion a la base de datos abierta 

        OpenDatabase = bdTmp
        Exit Function


    End Function
End Class
