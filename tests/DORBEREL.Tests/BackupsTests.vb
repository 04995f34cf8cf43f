Imports System.IO

''' <summary>
''' FrmCopiaSegurida: Mld_Backups.BackupBase dumps the database named in the
''' settings file into c:\drasara\MySql_backups with a date-time suffix; after a change,
''' RestoreBase of that dump brings the rows back. Own row: collaborator 99010.
''' </summary>
Public Class BackupsTests

    <Fact>
    Public Sub Copia_y_restauracion_devuelven_las_filas()
        ' Server mode is set before the connection is opened, matching ArreglosTests.
        Variables_Comunes.iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        Assert.True(Abrir_BBDD_MySQL_ODBC("W", Environment.Is64BitProcess))
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99010")
        Ejecutar("INSERT INTO Agencia_Colaboradores (idColaborador, Nombre, Apellido1) VALUES (99010, 'Copia', 'Seguridad')")
        ' One second back allows for file-time rounding; only dumps written after this moment are
        ' considered.
        Dim antes As DateTime = DateTime.Now.AddSeconds(-1)

        Mld_Backups.BackupBase()

        ' The date-time suffix makes later dumps sort last by name; Last throws if no dump was
        ' written.
        Dim sCopia As String = Directory.GetFiles("c:\drasara\MySql_backups", "*.sql").
            Where(Function(f) File.GetLastWriteTime(f) >= antes).OrderBy(Function(f) f).Last()
        ' Each # matches one digit: eight for the date, six for the time.
        Assert.True(Path.GetFileName(sCopia) Like "*_########_######.sql", sCopia)
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99010")
        ' Confirms the row is gone, so the count of 1 after the restore can only come from the
        ' dump.
        Assert.Equal(0, Contar())

        Mld_Backups.RestoreBase(sCopia)

        Assert.Equal(1, Contar())
        Ejecutar("DELETE FROM Agencia_Colaboradores WHERE idColaborador = 99010")
        File.Delete(sCopia)
    End Sub

    Private Shared Function Contar() As Integer
        Return CInt(New Odbc.OdbcCommand("SELECT COUNT(*) FROM Agencia_Colaboradores WHERE idColaborador = 99010", odbcMysql).ExecuteScalar())
    End Function

    Private Shared Sub Ejecutar(sql As String)
        Dim cmd As New Odbc.OdbcCommand(sql, odbcMysql)
        cmd.ExecuteNonQuery()
    End Sub

End Class
