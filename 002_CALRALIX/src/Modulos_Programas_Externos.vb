Imports System.IO

Module Modulos_Programas_Externos

    ''' <summary>
    ''' Sets the start globals: this machine starts the program; it is taken from the programs folder
    ''' of the server drive (Unidad_Servidor\Drasara\Programas) or, when that folder does not exist,
    ''' from this program's own folder. False when no folder exists.
    ''' </summary>
    Public Function Ver_Maquinas_Arranque_de_Programas() As Boolean
        DirApp = Application.StartupPath
        Maquina_Origen_Pgm = Maquina
        Maquina_Destino_Pgm = Unidad_Servidor
        Path_Arranque_Pgm = Unidad_Servidor & "\Drasara\Programas"
        If Not Directory.Exists(Path_Arranque_Pgm) Then
            Path_Arranque_Pgm = DirApp
        End If
        Return Directory.Exists(Path_Arranque_Pgm)
    End Function

    ''' <summary>
    ''' Starts sPrograma.exe from Path_Arranque_Pgm (else DirApp) with the command line this program
    ''' reads itself (SERVIDOR, MODOTRABAJO, USER, IDUSER, NIVELUSER, OPCION=iOpcion). False when
    ''' the file is missing or cannot be started.
    ''' </summary>
    Public Function Ejecutar_Programa_Externo(ByVal iOpcion As Short, ByVal sPrograma As String) As Boolean
        Dim sFichero As String = Path.Combine(Path_Arranque_Pgm, sPrograma & ".exe")
        Dim sArgumentos As String

        If Not File.Exists(sFichero) Then
            sFichero = Path.Combine(DirApp, sPrograma & ".exe")
            If Not File.Exists(sFichero) Then Return False
        End If

        sArgumentos = "SERVIDOR=" & Trim(Unidad_Servidor) & "&MODOTRABAJO=" & Trim(iModoTrabajo) & "&USER=" & Trim(Nom_Usuario) & _
                      "&IDUSER=" & Trim(Nid_Usuario) & "&NIVELUSER=" & Trim(Nivel_Usuario) & "&OPCION=" & Trim(iOpcion)
        Try
            Process.Start(New ProcessStartInfo(sFichero, sArgumentos) With {.UseShellExecute = False})
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

End Module
