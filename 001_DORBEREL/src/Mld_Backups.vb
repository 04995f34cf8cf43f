Imports System.IO

Module Mld_Backups
    '***********************************************************************************
    ' COPIAS DE SEGURIDAD DE LA BASE DE DATOS MYSQL (FrmCopiaSegurida)
    ' Los datos de conexión son los del fichero de configuración que usa el programa.
    '***********************************************************************************
    Public Const DIR_MYSQL_BACKUPS As String = "c:\drasara\MySql_backups"

    '***********************************************************************************
    ' Volcado completo de la base de datos en DIR_MYSQL_BACKUPS, con sufijo fecha y hora
    '***********************************************************************************
    Public Sub BackupBase()
        Dim oConexion As Data.Common.DbConnectionStringBuilder
        Dim sFichero As String

        oConexion = Sacar_Parametros_Conexion_Backup()
        If oConexion Is Nothing Then Exit Sub

        Directory.CreateDirectory(DIR_MYSQL_BACKUPS)
        sFichero = Path.Combine(DIR_MYSQL_BACKUPS, oConexion("DATABASE") & "_" & Format(Now, "yyyyMMdd_HHmmss") & ".sql")

        Ejecutar_Cliente_MySQL("mariadb-dump", oConexion, "--single-transaction --routines --result-file=""" & sFichero & """ " & oConexion("DATABASE"), "")
    End Sub

    '***********************************************************************************
    ' Carga en la base de datos el fichero .sql elegido (sustituye las tablas que contiene)
    '***********************************************************************************
    Public Sub RestoreBase(ByVal sFichero As String)
        Dim oConexion As Data.Common.DbConnectionStringBuilder

        oConexion = Sacar_Parametros_Conexion_Backup()
        If oConexion Is Nothing Then Exit Sub

        Ejecutar_Cliente_MySQL("mariadb", oConexion, oConexion("DATABASE"), sFichero)
    End Sub

    '***********************************************************************************
    ' SERVER, PORT, DATABASE, UID y PWD de la cadena ODBC de escritura del fichero XML
    '***********************************************************************************
    Function Sacar_Parametros_Conexion_Backup() As Data.Common.DbConnectionStringBuilder
        Dim sCadena As String

        Sacar_Parametros_Conexion_Backup = Nothing
        sCadena = Sacar_String_ConexionOdbc("", "", "rallalin_allsports", BBDD_MYSQL, "W", bX64)
        If sCadena = "" Then Exit Function

        Sacar_Parametros_Conexion_Backup = New Data.Common.DbConnectionStringBuilder(True)
        Sacar_Parametros_Conexion_Backup.ConnectionString = sCadena
    End Function

    '***********************************************************************************
    ' Ejecuta mariadb / mariadb-dump con los datos de conexión; sEntrada = fichero a cargar
    '***********************************************************************************
    Sub Ejecutar_Cliente_MySQL(ByVal sPrograma As String, ByVal oConexion As Data.Common.DbConnectionStringBuilder, ByVal sArgumentos As String, ByVal sEntrada As String)
        Dim psi As ProcessStartInfo
        Dim proc As Process
        Dim sErrores As String

        psi = New ProcessStartInfo(sPrograma)
        psi.Arguments = "--host=" & oConexion("SERVER")
        If oConexion.ContainsKey("PORT") Then psi.Arguments = psi.Arguments & " --port=" & oConexion("PORT")
        psi.Arguments = psi.Arguments & " --user=" & oConexion("UID") & " " & sArgumentos
        ' La contraseña va por el entorno, no en la línea de órdenes
        If oConexion.ContainsKey("PWD") Then psi.EnvironmentVariables("MYSQL_PWD") = oConexion("PWD")
        psi.UseShellExecute = False
        psi.CreateNoWindow = True
        psi.RedirectStandardError = True
        psi.RedirectStandardInput = (sEntrada <> "")

        Try
            proc = Process.Start(psi)
            If sEntrada <> "" Then
                Using fs As New FileStream(sEntrada, FileMode.Open, FileAccess.Read)
                    fs.CopyTo(proc.StandardInput.BaseStream)
                End Using
                proc.StandardInput.Close()
            End If
            sErrores = proc.StandardError.ReadToEnd()
            proc.WaitForExit()
            If proc.ExitCode <> 0 Then
                MsgBox(sPrograma & ", ERR: " & sErrores)
            End If
        Catch ex As Exception
            MsgBox(sPrograma & ", ERR: " & ex.ToString)
        End Try
    End Sub

End Module
