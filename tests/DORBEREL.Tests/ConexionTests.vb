''' <summary>
''' Start-up connection: the shipped settings file (C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml in
''' the current folder, laid out by ./test.sh) and the shipped schema in MariaDB.
''' </summary>
Public Class ConexionTests

    <Fact>
    Public Sub Leer_String_ConexionOdbc_XML_da_la_cadena_del_fichero()
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        Dim sCadena As String = Leer_String_ConexionOdbc_XML("W", Environment.Is64BitProcess)
        Assert.StartsWith("DRIVER={MariaDB Unicode};", sCadena)
        Assert.Contains("DATABASE=rallalin_allsports;", sCadena)
    End Sub

    <Fact>
    Public Sub Abrir_BBDD_MySQL_ODBC_abre_el_esquema()
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
        Dim cmd As New Odbc.OdbcCommand("SELECT COUNT(*) FROM Documentadores WHERE NivelAcceso = 99", odbcMysql)
        Assert.True(CInt(cmd.ExecuteScalar()) > 0)
    End Sub

End Class
