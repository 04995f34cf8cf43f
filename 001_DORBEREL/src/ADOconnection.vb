' Opens an ADODB connection whose string comes from Sacar_String_ConexionOdbc, fed with the five
' arguments plus bX64, and returns it.
Imports ADODB

Public Class ADOconnection

    Dim bdTmp As ADODB.Connection

    Public Function OpenDatabase(ByVal sUnidadDisco As String, _
                                 ByVal sDirectorioBD As String, _
                                 ByVal sNombreBD As String, _
                                 ByVal iTipoConexion As Short, _
                                 ByVal sTipoAcceso As String) As ADODB.Connection

        Dim ConnectionString As String

        'Open The Connection
        bdTmp = New ADODB.Connection
        ConnectionString = Sacar_String_ConexionOdbc(sUnidadDisco, sDirectorioBD, sNombreBD, iTipoConexion, sTipoAcceso, bX64)
        ' If Open fails, its exception propagates; on success the caller owns the returned
        ' connection and must close it.
        bdTmp.Open(ConnectionString)

        OpenDatabase = bdTmp

    End Function

End Class
