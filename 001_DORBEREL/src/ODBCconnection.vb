''' <summary>
''' The ODBC twin of ADOconnection: builds the connection string with Sacar_String_ConexionOdbc,
''' opens it and hands the open connection back. Abrir_BBDD_MySQL_ODBC tests the result with
''' IsNothing.
''' </summary>
Public Class ODBCconnection

    Public Function OpenDatabaseOdbc(ByVal sUnidadDisco As String,
                                     ByVal sDirectorioBD As String,
                                     ByVal sNombreBD As String,
                                     ByVal iTipoConexion As Short,
                                     ByVal sTipoAcceso As String,
                                     ByVal bIs64BitProcess As Boolean) As Odbc.OdbcConnection

        Dim ConnectionString As String
        Dim bdTmp As Odbc.OdbcConnection

        ConnectionString = Sacar_String_ConexionOdbc(sUnidadDisco, sDirectorioBD, sNombreBD, iTipoConexion, sTipoAcceso, bIs64BitProcess)
        If Trim(ConnectionString) = "" Then Return Nothing

        bdTmp = New Odbc.OdbcConnection(ConnectionString)
        bdTmp.Open()

        OpenDatabaseOdbc = bdTmp

    End Function

End Class
