''' <summary>
''' Shared connection state and connection-string builders. Every reader here loads
''' C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml.
''' </summary>
Module Modulos_Connection_String_odbc

    ''' <summary>
    ''' Cerrar_BBDD_MySQL_ODBC closes odbcMysql only while this is True, and resets it to False on
    ''' every call.
    ''' </summary>
    Public bMySqlConnection As Boolean
    ''' <summary>
    ''' bdODBC and bdADO are short-lived factories. Abrir_BBDD_MySQL_ODBC creates each one, opens
    ''' connections with it and sets it back to Nothing.
    ''' </summary>
    Public bdODBC As ODBCconnection
    ''' <summary>
    ''' odbcMysql is the shared ODBC connection. bdMySQL and bdMySQLWriter are two separate ADO
    ''' connections opened with the same access type.
    ''' </summary>
    Public odbcMysql As Odbc.OdbcConnection
    Public bdMySQL As ADODB.Connection
    Public bdMySQLWriter As ADODB.Connection
    Public bdADO As ADOconnection


    ''' <summary>
    ''' Database type codes passed as iTipoConexion. The value 4 of BBDD_MYSQL is also the TIPO
    ''' attribute value that Leer_String_ConexionOdbc_XML looks for.
    ''' </summary>
    Public Const BBDD_ACCESS_2003 As Integer = 1
    Public Const BBDD_ACCESS_97 As Integer = 2
    Public Const BBDD_SQLSERVER As Integer = 3
    Public Const BBDD_MYSQL As Integer = 4
    Public Const BBDD_ACCESS_2007 As Integer = 5
    Public Const BBDD_ACCESS_ODBC As Integer = 10


    ''' <summary>
    ''' Builds a connection string for the given database type. Access types join drive, folder and
    ''' name plus .mdb, so "C:", "\Datos\", "Agenda" gives Data Source C:\Datos\Agenda.mdb. SQL
    ''' Server picks its server by working mode, and MySQL takes its string from the XML file.
    ''' BBDD_ACCESS_ODBC and any unknown code return the empty string.
    ''' </summary>
    Public Function Sacar_String_ConexionOdbc(ByVal sUnidadDisco As String, ByVal sDirectorioBD As String, ByVal sNombreBD As String, ByVal iTipoConexion As Short, ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        Dim sPassword As String
        Dim sCadenaConexion As String
        Dim Servidor As String


        sPassword = ""
        sCadenaConexion = ""

        Select Case iTipoConexion

            ' Access 2003 and 2007 share the Jet 4.0 provider, so both expect .mdb files. The
            ' database password is always empty.
            Case DORBEREL.BBDD_ACCESS_2003, DORBEREL.BBDD_ACCESS_2007
                sCadenaConexion = "Provider = Microsoft.Jet.OLEDB.4.0; Persist Security Info= False; Data Source = " & sUnidadDisco & sDirectorioBD & sNombreBD & ".mdb; Jet OLEDB:Database Password = " & sPassword & ";"
            Case DORBEREL.BBDD_ACCESS_97
                sCadenaConexion = "Provider = Microsoft.Jet.OLEDB.3.5; Persist Security Info= False; Data Source = " & sUnidadDisco & sDirectorioBD & sNombreBD & ".mdb; Jet OLEDB:Database Password = " & sPassword & ";"

            Case DORBEREL.BBDD_SQLSERVER
                Servidor = ""
                Select Case Variables_Comunes.iModoTrabajo
                    Case 1 'Local
                        Servidor = "(local)\SQLEXPRESS; "
                    Case 2 'Servidor
                        Servidor = "dbserver.example; "
                End Select
                ' Windows integrated security is used, so no user or password appears in the
                ' string.
                sCadenaConexion = "Provider=SQLOLEDB; Data Source=" & Servidor & "Initial Catalog=" & sNombreBD & "; integrated security=SSPI; persist security info=True;"

            Case DORBEREL.BBDD_MYSQL
                ' TipoAcceso and bIs64BitProcess matter only in this branch, and the drive and
                ' folder parameters are ignored here.
                sCadenaConexion = Sacar_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)
                ' Replace compares case-sensitively by default, so only an exact
                ' "rallalin_allsports" in the XML string is swapped for sNombreBD.
                sCadenaConexion = Replace(sCadenaConexion, "rallalin_allsports", sNombreBD)

        End Select

        Sacar_String_ConexionOdbc = sCadenaConexion

    End Function



    ''' <summary>
    ''' Checks that the configuration file exists before reading the MySQL string. In local mode a
    ''' missing file shows a message, and End then stops the whole application. In server mode a
    ''' missing file or a read exception shows a message and the empty string is returned. Any other
    ''' mode returns the empty string without reading.
    ''' </summary>
    Public Function Sacar_String_ConexionOdbc_XML(ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        Dim cadena As String

        cadena = ""

        Select Case Variables_Comunes.iModoTrabajo
            Case 1 'Local
                If Dir("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml") = "" Then
                    MsgBox("Sacar_String_Conexion_XML, ERR : NO EXISTE EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
                    End
                Else
                    cadena = Leer_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)
                End If
            Case 2 ' Servidor
                If My.Computer.FileSystem.FileExists("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml") Then
                    Try
                        cadena = Leer_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)
                    Catch ex As Exception
                        MsgBox("Sacar_String_Conexion_XML, ERR : " & ex.ToString)
                    End Try
                Else
                    MsgBox("Sacar_String_Conexion_XML, ERR : NO EXISTE EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
                End If
        End Select

        Sacar_String_ConexionOdbc_XML = cadena


    End Function


    ''' <summary>
    ''' Returns the STRCONEXION attribute of the first DataBase node under the current working-mode
    ''' section whose TIPO is 4, ACTIVA is "1" and TYPE equals the access type. A load failure
    ''' returns the empty string. When no node matches, a message is shown and the application ends.
    ''' </summary>
    Public Function Leer_String_ConexionOdbc_XML(ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        Dim DocXml As System.Xml.XmlDocument
        Dim ListaNodos As Xml.XmlNodeList
        Dim i As Short
        Dim SwPath As Boolean
        Dim strTipoAcceso As String

        Leer_String_ConexionOdbc_XML = ""

        ' Only exactly "R" or "W" pass through; anything else, including lowercase "w" or an empty
        ' string, is read as "R".
        If Not (TipoAcceso = "R") And Not (TipoAcceso = "W") Then
            strTipoAcceso = "R"
        Else
            strTipoAcceso = TipoAcceso
        End If

        DocXml = New System.Xml.XmlDocument
        DocXml.XmlResolver = Nothing
        Try
            DocXml.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("Leer_String_Conexion_XML, ERR : ERROR AL CARGAR EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml" & vbCr & vbCr & ex.ToString)
            Exit Function
        End Try


        ListaNodos = Nothing

        If bIs64BitProcess Then
            Select Case Variables_Comunes.iModoTrabajo
                Case 1 'Local
                    ListaNodos = DocXml.SelectNodes("Configuracion/ParametrosBBDD_Local_YYY/DataBase")
                Case 2 ' Servidor
                    ListaNodos = DocXml.SelectNodes("Configuracion/ParametrosBBDD_Servidor_YYY/DataBase")

            End Select
        Else
            Select Case Variables_Comunes.iModoTrabajo
                Case 1 'Local
                    ListaNodos = DocXml.SelectNodes("Configuracion/ParametrosBBDD_Local_YYY/DataBase")
                Case 2 ' Servidor
                    ListaNodos = DocXml.SelectNodes("Configuracion/ParametrosBBDD_Servidor_YYY/DataBase")
            End Select
        End If


        For i = 0 To ListaNodos.Count - 1
            ' TIPO must be present and numeric on every node, ACTIVA on each TIPO 4 node and TYPE
            ' on the active ones. Otherwise the lookup throws out of the loop to the caller.
            If CShort(ListaNodos.Item(i).SelectSingleNode("@TIPO").Value) = 4 Then ' BBDD_MYSQL
                If ListaNodos.Item(i).SelectSingleNode("@ACTIVA").Value = "1" Then
                    SwPath = False
                    Select Case Variables_Comunes.iModoTrabajo
                        Case 1 'Local
                            SwPath = True
                        Case 2 ' Servidor
                            SwPath = True
                    End Select
                    If SwPath AndAlso ListaNodos.Item(i).SelectSingleNode("@TYPE").Value = strTipoAcceso Then
                        Leer_String_ConexionOdbc_XML = ListaNodos.Item(i).SelectSingleNode("@STRCONEXION ").Value
                        ' Matching stops at the first hit, so the node order in the file decides
                        ' which of several active entries wins.
                        ListaNodos = Nothing
                        DocXml = Nothing
                        Exit Function
                    End If
                End If
            End If
        Next


        ListaNodos = Nothing
        DocXml = Nothing
        ' Reaching here means no entry matched. End follows the message and terminates the
        ' process, so callers never get an empty string in this case.
        MsgBox("Leer_String_Conexion_XML, ERR : NO EXISTE NINGUNA CONEXIÓN Mysqltmp ACTIVA EN EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml" & vbCrLf & ". Nodo: Configuracion/ParametrosBBDD_Servidor_MySQL_32/DataBase ó Configuracion/ParametrosBBDD_Local_MySQL_32/DataBase")
        End


    End Function


    ''' <summary>
    ''' Returns the working mode as the string "1" or "2". It defaults to "2" when the file cannot
    ''' be loaded, when MODO_TRABAJO is missing, or when its value is anything else, so "3" or
    ''' "local" both become "2".
    ''' </summary>
    Public Function Leer_ModoTrabajo_XML() As String
        Dim DocXml As System.Xml.XmlDocument
        Dim ListaNodos As Xml.XmlNodeList
        Dim iModoTrabajo As String

        iModoTrabajo = Trim(CStr(2))

        DocXml = New System.Xml.XmlDocument
        DocXml.XmlResolver = Nothing
        Try
            DocXml.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("Leer_ModoTrabajo_XML, ERR : " & ex.ToString)
            ' The jump skips all node reading, so the default "2" set above is returned.
            GoTo salir
        End Try

        ' 1= Local, 2=Servidor
        ListaNodos = Nothing
        Try
            ListaNodos = DocXml.SelectNodes("Configuracion/SERVICIO_SERVIDOR/MODO_TRABAJO")
            If ListaNodos.Count > 0 Then
                iModoTrabajo = Trim(ListaNodos(0).InnerText)

                If Not (iModoTrabajo = "1") And Not (iModoTrabajo = "2") Then
                    MsgBox("Leer_ModoTrabajo_XML: Modo de trabajo incorrecto: " & iModoTrabajo & ". Su valor ha de ser 1= Local, 2=Servidor. Se asume 2=Servidor por defecto")
                    iModoTrabajo = "2"
                End If

            Else
                MsgBox("Leer_ModoTrabajo_XML: No existe el nodo 'Configuracion/SERVICIO_SERVIDOR/MODO_TRABAJO'. Se asume 2=Servidor por defecto")
            End If
            ListaNodos = Nothing
            DocXml = Nothing
        Catch ex As Exception
            MsgBox("Leer_ModoTrabajo_XML, ERR : " & ex.ToString)
        End Try

salir:
        Leer_ModoTrabajo_XML = iModoTrabajo
    End Function

    ''' <summary>
    ''' Replaces the shared connections. Any existing ODBC connection is closed first, with errors
    ''' ignored, including when none exists yet. If the ODBC open returns Nothing, the call returns
    ''' False and the ADO connections are left as they were. Otherwise both ADO connections are
    ''' opened and True is returned, and any exception shows a message and returns False.
    ''' </summary>
    Public Function Abrir_BBDD_MySQL_ODBC(TipoAcceso As String, bIs64BitProcess As Boolean) As Boolean

        Abrir_BBDD_MySQL_ODBC = False
        Try
            odbcMysql.Close()
            odbcMysql = Nothing
        Catch ex As Exception
        End Try

        Try
            bdODBC = New ODBCconnection
            ' The name passed is the same token that Sacar_String_ConexionOdbc replaces with
            ' sNombreBD.
            odbcMysql = bdODBC.OpenDatabaseOdbc("", "", "rallalin_allsports", BBDD_MYSQL, TipoAcceso, bIs64BitProcess)
            bdODBC = Nothing
            If IsNothing(odbcMysql) Then
                Abrir_BBDD_MySQL_ODBC = False
                Exit Function
            End If
            bdADO = New ADOconnection
            bdMySQL = bdADO.OpenDatabase("", "", "rallalin_allsports", BBDD_MYSQL, TipoAcceso)
            ' A second, independent ADO connection is opened for writing, with the same access
            ' type as the reader.
            bdMySQLWriter = bdADO.OpenDatabase("", "", "rallalin_allsports", BBDD_MYSQL, TipoAcceso)
            bdADO = Nothing
            Abrir_BBDD_MySQL_ODBC = True
        Catch ex As Exception
            Abrir_BBDD_MySQL_ODBC = False
            MsgBox("Abrir_BBDD_MySQL_ODBC, ERR: " & ex.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Closes only the ODBC connection, and only when bMySqlConnection is True. Close errors are
    ''' swallowed and the flag is cleared in every case, while the ADO connections are not touched
    ''' here.
    ''' </summary>
    Public Sub Cerrar_BBDD_MySQL_ODBC()
        If bMySqlConnection Then
            Try
                odbcMysql.Close()
            Catch ex As Exception
            End Try
        End If
        bMySqlConnection = False

    End Sub

End Module
