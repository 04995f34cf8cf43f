''' <summary>
''' Main menu form that runs a one-time startup sequence and then opens each work area as a modal
''' dialog. Load fills shared lookup tables, today's date and machine data, and then sets
''' bActivateMain. The first Paint after that opens the MySQL connection over ODBC and shows the
''' user selection dialog. It then fills the status strip, reads the date range, sports and mail
''' texts, and shows the admin group only for level 99. Closing the form closes the database only if
''' it was opened, then ends the whole process.
''' </summary>
Public Class frmMenu

    Private Sub frmMenu_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' Paint fires on every redraw, so the flag set at the end of Load lets this setup run on
        ' the first paint only; every later paint exits here.
        If bActivateMain Then
            bActivateMain = False
        Else
            Exit Sub
        End If

        '----------------------------------------------------------------------------------------------------------------
        '   MODO EXPLOTACION

        iModoTrabajo = MODO_TRABAJO_EN_SERVIDOR
        '----------------------------------------------------------------------------------------------------------------

        bMySqlConnection = False
        ' Reset to -1 before the user selection dialog, so the admin group below becomes visible
        ' only if the level ends up as 99.
        Nivel_Usuario = -1

        Dim frm As FrmSelUser

        Dim Titulo_Aplicacion As String = "MENU"

        LineaComandos = Command()

        Unidad_Servidor = "c:"
        ' The result is kept so that FormClosing only tries to close a connection that was
        ' actually opened.
        bMySqlConnection = Abrir_BBDD_MySQL_ODBC("W", bX64)

        frm = New FrmSelUser
        frm.ShowDialog()
        frm = Nothing

        StatusStripCAL.Items(0).Text = "Servidor MySQL"
        StatusStripCAL.Items(1).Text = User_MySQL

        StatusStripCAL.Items(2).Text = "Servidor "
        StatusStripCAL.Items(3).Text = Unidad_Servidor
        ' UCase makes the test case-insensitive, so both "c:" and "C:" are shown as Local, and the
        ' version text is appended either way.
        If UCase(Unidad_Servidor) = "C:" Then StatusStripCAL.Items(3).Text = "Local"
        StatusStripCAL.Items(3).Text = StatusStripCAL.Items(3).Text + "      versión 2023-02-20"

        Obtener_Fechas_Desde_Hasta()

        Select Case Nivel_Usuario
            Case 99
                GroupBox3.Visible = True
            Case Else
                GroupBox3.Visible = False
        End Select

        Cargar_Deportes()

        idServidorCorreo = 1 ' Servidor de correo por defecto (ParametrosMail)
        Correo_Leer_TextosCorreo()

    End Sub

    Private Sub frmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Errors while closing are swallowed so the End below always runs, which terminates the
        ' process together with any other open forms.
        If bMySqlConnection Then
            Try
                Cerrar_BBDD_MySQL_ODBC()
            Catch ex As Exception
            End Try
        End If

        End

    End Sub
    Private Sub frmMenu_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Stored here and passed to Abrir_BBDD_MySQL_ODBC during the first Paint.
        bX64 = Environment.Is64BitProcess

        Unidad_Cronicas = ""


        Me.Top = 0
        ' Pins the form to the top edge and centres it horizontally in the primary screen's
        ' working area.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2

        Maquina = Leer_Nombre_Maquina()

        Usuario_Win = Leer_Nombre_Usuario()

        Cargar_Titulos_Fases()

        '---- FECHA DE HOY
        sFechaHoy = String.Format("{0:0000}", My.Computer.Clock.LocalTime.Year)
        ' Each part is zero-padded, so a month of 3 and a day of 7 become "03" and "07", and the
        ' string is always eight digits in yyyyMMdd order.
        sFechaHoy = sFechaHoy & String.Format("{0:00}", My.Computer.Clock.LocalTime.Month)
        sFechaHoy = sFechaHoy & String.Format("{0:00}", My.Computer.Clock.LocalTime.Day)


        ' Index 0 is empty so index n gives the nth label: 1 is "A", 26 is "Z", 27 is "AA" and 52
        ' is "AZ", the last entry.
        T_LETRAS = {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T",
                    "U", "V", "W", "X", "Y", "Z", "AA", "AB", "AC", "AD", "AE", "AF", "AG", "AH", "AI", "AJ", "AK", "AL", "AM",
                    "AN", "AO", "AP", "AQ", "AR", "AS", "AT", "AU", "AV", "AW", "AX", "AY", "AZ"}

        ' Index 0 is empty so a month number from 1 to 12 picks its Spanish name directly, for
        ' example 3 gives Marzo.
        T_MESES = {"", "Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}

        Rellenar_Codigos_BIC()

        ' Set last so the first Paint starts the rest of the startup only after everything above
        ' has been filled.
        bActivateMain = True

    End Sub

    Private Sub btn_Servicios_Click(sender As Object, e As EventArgs) Handles btn_Servicios.Click
        ' Every button uses this pattern: create the dialog, show it modally so the menu waits,
        ' then clear the reference once it closes.
        frmServi_MDI = New frmServicios()
        frmServi_MDI.ShowDialog()
        frmServi_MDI = Nothing

    End Sub

    Private Sub btn_Colaboradores_Click(sender As Object, e As EventArgs) Handles btn_Colaboradores.Click
        frmCOL = New frmColaboradores
        frmCOL.ShowDialog()
        frmCOL = Nothing
    End Sub


    Private Sub btn_Planificar_Click(sender As Object, e As EventArgs) Handles btn_Planificar.Click
        frmPlan_MDI = New frmPlanificar
        frmPlan_MDI.ShowDialog()
        frmPlan_MDI = Nothing

    End Sub

    Private Sub btn_Redactores_Click(sender As Object, e As EventArgs) Handles btn_Redactores.Click
        frmPlan_RED = New frmPlanificar_Redactores
        frmPlan_RED.ShowDialog()
        frmPlan_RED = Nothing
    End Sub

    Private Sub btn_Confirmar_Click(sender As Object, e As EventArgs) Handles btn_Confirmar.Click
        frmPlan_FIN = New frmPlanificar_Confirmar
        frmPlan_FIN.ShowDialog()
        frmPlan_FIN = Nothing

    End Sub

    Private Sub btn_Facturacion_Click(sender As Object, e As EventArgs) Handles btn_Facturacion.Click
        frmFAC = New frmFacturacion
        frmFAC.ShowDialog()
        frmFAC = Nothing
    End Sub

    Private Sub btn_Incidencias_Click(sender As Object, e As EventArgs) Handles btn_Incidencias.Click
        frmINC = New frmPagosCobros
        frmINC.ShowDialog()
        frmINC = Nothing
    End Sub

    Private Sub btn_Excluir_Click(sender As Object, e As EventArgs) Handles btn_Excluir.Click
        frmEXC = New frmExcluir
        frmEXC.ShowDialog()
        frmEXC = Nothing

    End Sub

    Private Sub btn_Arreglos_Click(sender As Object, e As EventArgs) Handles btn_Arreglos.Click
        Dim frm As New frmArreglos

        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Test send: fills the shared param_Enviar recipient, subject and body before calling
        ' Enviar_Correo with a fixed attachment path.
        param_Enviar.sPara = "usuario@correo.example"
        param_Enviar.sAsunto = "Prueba de envio de correo desde agencia"
        param_Enviar.sMensaje = "Hola!" & vbCrLf & " Es una prueba de envio " & vbCrLf & "Un saludo."


        Enviar_Correo(True, "c:\kk\prueba.docx", 1, True)


    End Sub

    Private Sub Btn_His_Click(sender As Object, e As EventArgs) Handles Btn_His.Click
        Dim frm As Form

        frm = New FrmBkp
        frm.ShowDialog()
        frm = Nothing

    End Sub

    Private Sub Btn_Copias_Click(sender As Object, e As EventArgs) Handles Btn_Copias.Click
        Dim frm As Form

        frm = New FrmCopiaSegurida
        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim frm As New FrmUsuarios

        frm.ShowDialog()
        frm = Nothing
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim frm As FrmBkp

        ' Opens the same FrmBkp dialog that Btn_His opens.
        frm = New FrmBkp
        frm.ShowDialog()
        frm = Nothing
    End Sub
End Class
