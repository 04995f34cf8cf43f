' Produces database connection strings and opens the shared MySQL connections.
' Sacar_String_ConexionOdbc builds Jet or SQL Server provider strings from its arguments. For
' MySQL it hands off to Sacar_String_ConexionOdbc_XML, which checks that the configuration file
' exists and calls Leer_String_ConexionOdbc_XML to pick a stored string from the node set chosen
' by iModoTrabajo. Abrir_BBDD_MySQL_ODBC replaces the module-level odbcMysql and fills bdMySQL and
' bdMySQLWriter. Leer_ModoTrabajo_XML reads the 1/2 work mode from the same file, and
' Cerrar_BBDD_MySQL_ODBC closes odbcMysql only while bMySqlConnection is set.
Imports System.Data.Common
Imports System.Data.Odbc

Module Modulos_Connection_String_odbc

    ''' <summary>
    ''' Codes passed as iTipoConexion; BBDD_MYSQL (4) is also the value matched against each node's
    ''' TIPO attribute in the configuration file.
    ''' </summary>
    Public Const BBDD_ACCESS_2003 = 1
    Public Const BBDD_ACCESS_97 = 2
    Public Const BBDD_SQLSERVER = 3
    Public Const BBDD_MYSQL = 4
    Public Const BBDD_ACCESS_2007 = 5
    Public Const BBDD_ACCESS_ODBC = 10


    ''' <summary>
    ''' Gates Cerrar_BBDD_MySQL_ODBC: odbcMysql is closed there only while this is True, and the
    ''' flag is cleared afterwards.
    ''' </summary>
    Public bMySqlConnection As Boolean
    Public bdODBC As ODBCconnection
    ''' <summary>
    ''' Current ODBC connection; each Abrir_BBDD_MySQL_ODBC call closes it and then replaces it.
    ''' </summary>
    Public odbcMysql As Odbc.OdbcConnection
    ''' <summary>
    ''' Abrir_BBDD_MySQL_ODBC opens both ADODB connections with identical arguments, giving two
    ''' separate connections to the same database.
    ''' </summary>
    Public bdMySQL As ADODB.Connection
    Public bdMySQLWriter As ADODB.Connection
    Public bdADO As ADOconnection

  
    ' ************************************************************************************************
    '
    '   sUnidadDisco: unidad local en donde está instalada la base de datos solo dados de conexión local
    '
    ' ************************************************************************************************
    Public Function Sacar_String_ConexionOdbc(ByVal sUnidadDisco As String, ByVal sDirectorioBD As String, ByVal sNombreBD As String, _
                                            ByVal iTipoConexion As Short, ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        ' An iTipoConexion that matches no case, such as BBDD_ACCESS_ODBC, returns an empty
        ' string. The path parts are joined with no separator added, so sDirectorioBD must carry
        ' its own slashes: C: plus \Datos\ plus Liga gives C:\Datos\Liga.mdb.
        Dim sConexion As String = ""
        Dim sPassWord As String = ""
        Dim sTemp As String = ""
        Dim sNombreServer As String


        Select Case iTipoConexion
            ' ************************************************************************************************
            ' BASE DE DATOS ACCESS 2003
            ' ************************************************************************************************
            Case BBDD_ACCESS_2003, BBDD_ACCESS_2007
                ' Access 2003 and 2007 share this branch: both use the Jet 4.0 provider and the
                ' .mdb extension.
                sConexion = "Provider = Microsoft.Jet.OLEDB.4.0; " & _
                 "Persist Security Info= False; " & _
                 "Data Source = " & sUnidadDisco & sDirectorioBD & sNombreBD & ".mdb; " & _
                 "Jet OLEDB:Database Password = " & sPassWord & ";"


                ' ************************************************************************************************
                ' BASE DE DATOS ACCESS 97
                ' ************************************************************************************************
            Case BBDD_ACCESS_97
                sConexion = "Provider = Microsoft.Jet.OLEDB.3.5; " & _
                   "Persist Security Info= False; " & _
                   "Data Source = " & sUnidadDisco & sDirectorioBD & sNombreBD & ".mdb; " & _
                   "Jet OLEDB:Database Password = " & sPassWord & ";"

                ' ************************************************************************************************
                ' BASE DE DATOS SQLSERVER
                ' ************************************************************************************************
            Case BBDD_SQLSERVER
                ' Stays empty if iModoTrabajo is neither 1 nor 2, which leaves Data Source blank.
                ' Each server value ends in "; " because Initial Catalog is appended right after
                ' it.
                sNombreServer = ""

                Select Case iModoTrabajo
                    Case 1
                        sNombreServer = "(local)\SQLEXPRESS; "
                    Case 2
                        sNombreServer = "DBSERVER.example; "
                End Select

                ' SSPI uses the Windows identity of the running process, so no user or password
                ' goes into the string.
                sConexion = "Provider=SQLOLEDB; " _
                                    & "Data Source=" & sNombreServer _
                                    & "Initial Catalog=" & sNombreBD & "; " _
                                    & "integrated security=SSPI; " _
                                    & "persist security info=True;"

                ' ************************************************************************************************
                ' BASE DE DATOS MySQL SIN ODBC
                ' ************************************************************************************************
            Case BBDD_MYSQL
                ' The stored MySQL string names rallalin_allsports, and that text is swapped for
                ' sNombreBD.
                sConexion = Sacar_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)

                ' Replace compares case-sensitively by default, so the stored text must match the
                ' name exactly.
                sConexion = Replace(sConexion, "rallalin_allsports", sNombreBD) 'sNombreBD

        End Select

        Return sConexion

    End Function

    '********************************************************************************************
    ' Sacar_String_Conexion_XML()
    '********************************************************************************************
    Public Function Sacar_String_ConexionOdbc_XML(ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        ' The outcome depends on iModoTrabajo. In mode 1 a missing file shows a message and End
        ' stops the whole application. In mode 2 a missing file or a read exception only shows a
        ' message, and an empty string is returned. Any other mode returns an empty string without
        ' reading the file.
        Dim sConexion As String = ""


        Select Case iModoTrabajo
            Case 1
                ' Dir returns an empty string when no file matches the path.
                If Dir("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml") = "" Then
                    MsgBox("Sacar_String_Conexion_XML, ERR : NO EXISTE EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & _
                         "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
                    End
                Else
                    sConexion = Leer_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)
                End If
            Case 2
                If My.Computer.FileSystem.FileExists("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml") Then
                    Try
                        sConexion = Leer_String_ConexionOdbc_XML(TipoAcceso, bIs64BitProcess)
                    Catch ex As Exception
                        MsgBox("Sacar_String_Conexion_XML, ERR : " & ex.ToString)
                    End Try
                Else
                    MsgBox("Sacar_String_Conexion_XML, ERR : NO EXISTE EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & _
                        "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")

                End If
        End Select

        Return sConexion

    End Function

    Public Function Leer_String_ConexionOdbc_XML(ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As String
        ' Any TipoAcceso other than R or W falls back to R, so an empty or unknown value selects
        ' the entries whose TYPE is R.
        Dim sConexion As String = ""
        Dim oXmlDocument As Xml.XmlDocument
        Dim oListaNodos As Xml.XmlNodeList
        Dim i As Short
        Dim bContinuar As Boolean
        Dim sAccesoMysql As String

        ' *********************************************************************************************************************
        ' Comprobación y asignacion del tipo de acceso
        If TipoAcceso <> "R" And TipoAcceso <> "W" Then
            sAccesoMysql = "R"
        Else
            sAccesoMysql = TipoAcceso
        End If
        ' *********************************************************************************************************************

        oXmlDocument = New Xml.XmlDocument

        Try
            ' A load failure shows the exception and returns an empty string, and the callers
            ' carry on with that value.
            oXmlDocument.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("Leer_String_Conexion_XML, ERR : ERROR AL CARGAR EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & _
                             "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml" & vbCr & vbCr & ex.ToString)
            Return ""
        End Try


        oListaNodos = Nothing

        ' Both branches select the same paths: mode 1 reads the local node set and mode 2 the
        ' server one. iModoTrabajo must be 1 or 2 here; otherwise oListaNodos is still Nothing
        ' when the loop reads Count.
        If bIs64BitProcess Then
            ' Es un proceso de 64 bits.

            Select Case iModoTrabajo
                Case 1
                    oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosBBDD_Local_YYY/DataBase")
                Case 2
                    oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosBBDD_Servidor_YYY/DataBase")
            End Select

        Else
            ' Es un proceso de 32 bits. Se usa la conexion mysql configurada

            Select Case iModoTrabajo
                Case 1
                    oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosBBDD_Local_YYY/DataBase")
                Case 2
                    oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosBBDD_Servidor_YYY/DataBase")
            End Select

        End If


        ' The first DataBase node with TIPO 4, ACTIVA 1 and TYPE equal to the access letter wins,
        ' and later matches are ignored. Every node must carry a numeric TIPO attribute, because
        ' CShort runs on it before the other tests. Example: nodes (4,1,W) then (4,1,R) with
        ' access R return the second node's string.
        For i = 0 To oListaNodos.Count - 1

            If CShort(oListaNodos.Item(i).SelectSingleNode("@TIPO").Value) = BBDD_MYSQL Then
                If oListaNodos.Item(i).SelectSingleNode("@ACTIVA").Value = "1" Then
                    bContinuar = False

                    Select Case iModoTrabajo
                        Case 1
                            bContinuar = True
                        Case 2
                            bContinuar = True
                    End Select

                    If bContinuar Then
                        If oListaNodos.Item(i).SelectSingleNode("@TYPE").Value = sAccesoMysql Then
                            ' This is the string
                            sConexion = oListaNodos.Item(i).SelectSingleNode("@STRCONEXION ").Value

                            oListaNodos = Nothing
                            oXmlDocument = Nothing

                            ' Assigning to the function name and then leaving is how the found
                            ' string is returned.
                            Leer_String_ConexionOdbc_XML = sConexion
                            Exit Function

                        End If
                    End If
                End If
            End If

        Next
        oListaNodos = Nothing
        oXmlDocument = Nothing

        ' With no matching node the message is shown and End terminates the application, so a
        ' missing entry never reaches the caller.
        MsgBox("Leer_String_Conexion_XML, ERR : NO EXISTE NINGUNA CONEXIÓN Mysqltmp ACTIVA EN EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & _
             "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml" & vbCrLf & ". Nodo: " & _
             "Configuracion/ParametrosBBDD_Servidor_MySQL_32/DataBase ó Configuracion/ParametrosBBDD_Local_MySQL_32/DataBase" _
             )
        End

    End Function

    Public Function Leer_ModoTrabajo_XML() As String
        ' Trim(2) turns the integer into the string "2", the server mode. That default is returned
        ' when the file cannot be loaded, when the node is absent, or when its value is not 1 or
        ' 2.
        Dim sModo As String = Trim(2)
        Dim oXmlDocument As Xml.XmlDocument
        Dim oListaNodos As Xml.XmlNodeList


        oXmlDocument = New Xml.XmlDocument


        Try
            oXmlDocument.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("Leer_ModoTrabajo_XML, ERR : " & ex.ToString)
            Return sModo
        End Try


        oListaNodos = Nothing

        Try
            oListaNodos = oXmlDocument.SelectNodes("Configuracion/SERVICIO_SERVIDOR/MODO_TRABAJO")
            If oListaNodos.Count > 0 Then
                ' Only the first MODO_TRABAJO node counts, and surrounding spaces are removed, so
                ' " 1 " is accepted as 1 while "3" is reported and replaced by 2.
                sModo = Trim(oListaNodos.Item(0).InnerText)
                If sModo <> "1" And sModo <> "2" Then
                    MsgBox("Leer_ModoTrabajo_XML: Modo de trabajo incorrecto: " & sModo & _
                            ". Su valor ha de ser 1= Local, 2=Servidor. Se asume 2=Servidor por defecto")
                    sModo = "2"
                End If
            Else
                MsgBox("Leer_ModoTrabajo_XML: No existe el nodo 'Configuracion/SERVICIO_SERVIDOR/MODO_TRABAJO'. Se asume 2=Servidor por defecto")
            End If
            oListaNodos = Nothing
            oXmlDocument = Nothing

        Catch ex As Exception
            ' An exception here keeps whatever value sModo held when it was raised.
            MsgBox("Leer_ModoTrabajo_XML, ERR : " & ex.ToString)
        End Try

        Return sModo
    End Function

    Public Function Abrir_BBDD_MySQL_ODBC(ByVal TipoAcceso As String, ByVal bIs64BitProcess As Boolean) As Boolean

        ' Returns True only when the ODBC open yields a connection, and the two ADODB connections
        ' are opened only after that. Any exception shows a message and returns False.
        Abrir_BBDD_MySQL_ODBC = False

        Try
            ' The previous connection is closed first. When odbcMysql is still Nothing the
            ' resulting exception is swallowed, so a first call goes straight to opening.
            odbcMysql.Close()
            odbcMysql = Nothing

        Catch ex As Exception
        End Try


        Try

            bdODBC = New ODBCconnection
            odbcMysql = bdODBC.OpenDatabaseOdbc("", "", "rallalin_allsports", BBDD_MYSQL, TipoAcceso, bIs64BitProcess)
            ' The helper objects are dropped right after use; only the connections they return are
            ' kept.
            bdODBC = Nothing

            If IsNothing(odbcMysql) Then
                Abrir_BBDD_MySQL_ODBC = False
            Else
                bdADO = New ADOconnection
                ' The two separate opens give distinct connections; TipoAcceso is not passed to
                ' them.
                bdMySQL = bdADO.OpenDatabase("", "", "rallalin_allsports", BBDD_MYSQL)
                bdMySQLWriter = bdADO.OpenDatabase("", "", "rallalin_allsports", BBDD_MYSQL)
                bdADO = Nothing
                Abrir_BBDD_MySQL_ODBC = True
            End If
        Catch ex As Exception
            Abrir_BBDD_MySQL_ODBC = False
            MsgBox("Abrir_BBDD_MySQL_ODBC, ERR: " & ex.ToString)
        End Try

    End Function

    Public Sub Cerrar_BBDD_MySQL_ODBC()


        ' Close errors are ignored and the flag is cleared either way, so repeated calls do no
        ' harm. odbcMysql keeps its reference until the next Abrir_BBDD_MySQL_ODBC call.
        If bMySqlConnection Then
            Try
                odbcMysql.Close()
            Catch ex As Exception
            End Try
        End If

        bMySqlConnection = False

    End Sub


End Module
