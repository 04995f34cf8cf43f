''' <summary>
''' Main menu form that starts the application and opens each maintenance screen as a modal dialog.
''' Load captures the process bitness, sets shared values such as machine name, Windows user,
''' today's date and the letter table, saves the command line, and raises bActivateMain. The first
''' Paint after that reads the command-line parameters, opens the MySQL ODBC connection, shows the
''' user selection dialog and hides or disables buttons by user level. Most buttons keep their
''' dialog in a shared variable while it is shown and clear it afterwards. Closing the menu closes
''' the database connection and ends the process.
''' </summary>
Public Class frmMenu
    ''' <summary>
    ''' Clearing bActivateMain at the start makes this block run only on the first paint after Load;
    ''' later repaints skip it.
    ''' </summary>
    Private Sub frmMenu_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim sParametros() As String
        Dim sParametro() As String
        Dim j As Integer
        Dim NomCampoLC As String
        If bActivateMain = True Then
            bActivateMain = False
            ' Defaults used before parsing: a level of -1 falls into Case Else below, so
            ' restricted buttons stay hidden unless a level is supplied.
            iModoTrabajo = 2
            bMySqlConnection = False
            Nivel_Usuario = -1
            If Trim(LineaComandos) <> "" Then
                ' The command line holds "&"-separated NAME=value pairs, for example
                ' "SERVIDOR=D:&NIVELUSER=99". Names are upper-cased, so matching ignores case, and
                ' values are trimmed; unknown names are skipped.
                sParametros = Split(LineaComandos, "&")
                For j = 0 To UBound(sParametros)
                    sParametro = Split(sParametros(j), "=")
                    NomCampoLC = UCase(sParametro(0))
                    Select Case NomCampoLC
                        Case "SERVIDOR"
                            Unidad_Servidor = Trim(sParametro(1))
                        Case "MODOTRABAJO"
                            iModoTrabajo = Trim(sParametro(1))
                        Case "USER"
                            Nom_Usuario = Trim(sParametro(1))
                        Case "IDUSER"
                            Nid_Usuario = Trim(sParametro(1))
                        Case "NIVELUSER"
                            Nivel_Usuario = Trim(sParametro(1))
                        Case "OPCION"
                            Trim(sParametro(1))
                    End Select
                Next
                ' The connection is opened only after every parameter has been read, so SERVIDOR
                ' and the user values are already in place.
                bMySqlConnection = Abrir_BBDD_MySQL_ODBC("W", bX64)
            Else
                ' With no command line, the server drive defaults to "c:" and mode, user and level
                ' keep the defaults set above.
                Unidad_Servidor = "c:"
                bMySqlConnection = Abrir_BBDD_MySQL_ODBC("W", bX64)
            End If
            ' The modal user selection runs before the level checks, so those checks see
            ' Nivel_Usuario as it stands when the dialog closes.
            Dim frmSelUserN As New FrmSelUser
            frmSelUserN.ShowDialog()

            ' Only level 99 sees the documenters and alias buttons.
            Select Case Nivel_Usuario
                Case 99
                    btnDocumentadores.Visible = True
                    btnAlias.Visible = True
                Case Else
                    btnDocumentadores.Visible = False
                    btnAlias.Visible = False
            End Select

            CodigoDeporte = 1
            NombreDeporte = "Fútbol Masculino"

            ' This assumes the status strip has at least four items.
            StatusStripCAL.Items(0).Text = "Servidor MySQL"
            StatusStripCAL.Items(1).Text = User_MySQL
            StatusStripCAL.Items(2).Text = "Servidor"
            StatusStripCAL.Items(3).Text = Unidad_Servidor


            Cargar_Deportes()

            bAlta_Compe = True

            ' Users below level 99 also lose Otros, Temporadas and Arreglos. Level 99 keeps the
            ' designer settings for these buttons.
            Select Case Nivel_Usuario
                Case Is = 99
                Case Else
                    btnOtros.Enabled = False
                    btnTemporadas.Visible = False
                    btnArreglos.Visible = False
            End Select

        End If
    End Sub

    ''' <summary>
    ''' End stops the whole process right after the connection is closed, so any other open forms
    ''' close too.
    ''' </summary>
    Private Sub frmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Cerrar_BBDD_MySQL_ODBC()
        End
    End Sub

    Private Sub frmMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The bitness must be set here, because Paint later passes it to Abrir_BBDD_MySQL_ODBC.
        bX64 = Environment.Is64BitProcess
        Me.Top = 0
        ' Puts the form at the top of the primary screen, centered horizontally in its working
        ' area.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2

        ' CARGAR FUNCIONES VARIABLES
        frmMenuActivo = Me
        Maquina = Leer_Nombre_Maquina()
        Usuario_Win = Leer_Nombre_Usuario()
        ' FIN DE CARGAR FUNCIONES VARIABLES

        Cargar_Titulos_Fases()

        'METEMOS LA FECHA DE HOY EN FORMATO AAAAMMDD
        sFechaHoy = String.Format("{0:0000}", My.Computer.Clock.LocalTime.Year)
        ' Month and day are zero-padded to two digits, so the yyyymmdd strings sort in date order.
        sFechaHoy = sFechaHoy & String.Format("{0:00}", My.Computer.Clock.LocalTime.Month)
        sFechaHoy = sFechaHoy & String.Format("{0:00}", My.Computer.Clock.LocalTime.Day)
        ' FIN FECHA

        T_LETRAS = {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}

        ' Paint checks this flag and reads LineaComandos, so both must be set here in Load.
        bActivateMain = True
        LineaComandos = Command()

    End Sub

    ' INICIO DEL MENU
    Private Sub btnTelevisiones_Click(sender As Object, e As EventArgs) Handles btnTelevisiones.Click
        ' The shared variable holds the form only while the dialog is open; ShowDialog blocks
        ' until it closes.
        frmTeles_MDI = New frmTelevisiones
        frmTeles_MDI.ShowDialog()
        frmTeles_MDI = Nothing
    End Sub

    Private Sub btnCompeticiones_Click(sender As Object, e As EventArgs) Handles btnCompeticiones.Click
        ' ModificarRangos runs each time, before the competitions dialog is created.
        ModificarRangos()
        frmCom_MDI = New frmCompeticiones
        frmCom_MDI.ShowDialog()
        frmCom_MDI = Nothing
    End Sub

    Private Sub btnServicios_Click(sender As Object, e As EventArgs) Handles btnServicios.Click
        frmServi_MDI = New frmServicios
        frmServi_MDI.ShowDialog()
        frmServi_MDI = Nothing
    End Sub

    Private Sub btnEquipos_Click(sender As Object, e As EventArgs) Handles btnEquipos.Click
        frmEqu_MDI = New frmEquipos
        frmEqu_MDI.ShowDialog()
        frmEqu_MDI = Nothing
    End Sub

    Private Sub btnEstadios_Click(sender As Object, e As EventArgs) Handles btnEstadios.Click
        ' iProcedencia is set before the stadiums dialog is shown, so that dialog can read a value
        ' of 3.
        iProcedencia = 3
        frmEST_MDI = New frmEstadios
        frmEST_MDI.ShowDialog()
        frmEST_MDI = Nothing
    End Sub

    Private Sub btnAlias_Click(sender As Object, e As EventArgs) Handles btnAlias.Click
        Dim frmCNCfrn = New FrmCargaCNC
        frmCNCfrn.ShowDialog()
    End Sub

    Private Sub btnPresidentes_Click(sender As Object, e As EventArgs) Handles btnPresidentes.Click
        frmPre_MNTO = New frmPresidentes
        frmPre_MNTO.ShowDialog()
        frmPre_MNTO = Nothing
    End Sub

    Private Sub btnOtros_Click(sender As Object, e As EventArgs) Handles btnOtros.Click
        Dim frmMnuOtros As New frmMenuOtros
        frmMnuOtros.ShowDialog()
    End Sub

    Private Sub btnEntrenadores_Click(sender As Object, e As EventArgs) Handles btnEntrenadores.Click
        frmEnt_MNTO = New frmEntrenadores
        frmEnt_MNTO.ShowDialog()
        frmEnt_MNTO = Nothing
    End Sub

    Private Sub btnDocumentadores_Click(sender As Object, e As EventArgs) Handles btnDocumentadores.Click
        frmDoc_MNTO = New frmDocumentadores
        frmDoc_MNTO.ShowDialog()
        frmDoc_MNTO = Nothing
    End Sub

    Private Sub btnArbitros_Click(sender As Object, e As EventArgs) Handles btnArbitros.Click
        frmArb_MDI = New frmArbitros
        frmArb_MDI.ShowDialog()
        frmArb_MDI = Nothing
    End Sub

    ''' <summary>
    ''' The external program starts only when Ver_Maquinas_Arranque_de_Programas returns True.
    ''' </summary>
    Private Sub btnQuiniela_Click(sender As Object, e As EventArgs)
        If Ver_Maquinas_Arranque_de_Programas() = True Then
            Ejecutar_Programa_Externo(10, "OE_QUINIELA")
        End If
    End Sub

    Private Sub btnJugadores_Click(sender As Object, e As EventArgs) Handles btnJugadores.Click
        frmJug_MDI = New frmJugadores
        ' The value 6 is stored after the form is constructed but before it is shown.
        iProcedencia = 6
        frmJug_MDI.ShowDialog()
        frmJug_MDI = Nothing
    End Sub

    Private Sub btnSanciones_Click(sender As Object, e As EventArgs) Handles btnSanciones.Click
        Dim frmSanc As New frmSanciones
        frmSanc.ShowDialog()
    End Sub

    Private Sub btnListas_Click(sender As Object, e As EventArgs) Handles btnListas.Click
        frmLST = New frmListas
        frmLST.ShowDialog()
        frmLST = Nothing
    End Sub

    Private Sub btnTemporadas_Click(sender As Object, e As EventArgs) Handles btnTemporadas.Click
        frmTEM = New frmTemporadas
        frmTEM.ShowDialog()
        frmTEM = Nothing
    End Sub

    Private Sub btnArreglos_Click(sender As Object, e As EventArgs) Handles btnArreglos.Click
        Dim frmMnuArreglos As New frmMenuArreglos
        frmMnuArreglos.ShowDialog()
    End Sub

End Class
