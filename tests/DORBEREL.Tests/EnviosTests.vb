Imports System.IO

''' <summary>
''' The send / confirm screen (frmPlanificar_Confirmar). A service is confirmed without
''' sending and put back; the finished crónica (Cronicas\Finalizadas) or the photos are mailed to the
''' client through frmEnvios (iOpcion_Servicios 2), archived in Cronicas\Enviadas and the service is
''' confirmed (Confirmar_Servicio_Planificado). Rows of DatosPlanificar, crónica and photos planned;
''' Unidad Crónicas "c:". The crónica goes into the Finalizadas folder as ASIGNAR REDACTORES creates it
''' (Crear_Directorios; under Mono the folder "c:\Cronicas\Finalizadas\" of the run folder).
''' </summary>
Public Class EnviosTests
    Implements IDisposable

    Shared ReadOnly FINALIZADA As String = Path.Combine("c:\Cronicas\Finalizadas\", "Local B - Visitante B_[9941].rtf")
    Shared ReadOnly ENVIADA As String = Path.Combine("c:\Cronicas\Enviadas\2030_02\", "Local B - Visitante B_[9941].rtf")

    Public Sub New()
        Crear(True)
        Unidad_Cronicas = ""
        frmPlan_FIN = New frmPlanificar_Confirmar()
        frmPlan_FIN.Show()
        frmPlan_FIN.cbMaquinas.SelectedIndex = 0   ' Unidad Crónicas "C:"
        Crear_Directorios(Unidad_Cronicas, "\Cronicas\Finalizadas\")
        Dim rtf As New RichTextBox With {.Text = "Crónica de Local B - Visitante B" & vbLf & "Árbitro: Pérez"}
        rtf.SaveFile(FINALIZADA, RichTextBoxStreamType.RichText)
        frmPlan_FIN.txt_FechaDesde.Text = DIA
        frmPlan_FIN.txt_FechaHasta.Text = DIA
        frmPlan_FIN.btnBuscar.PerformClick()
    End Sub

    Private Function Estado(sSiglas As String) As DataRow
        Return Leer("SELECT idEstado, usrEnvio FROM Agencia_Planificacion WHERE idCompe = 9941 AND SiglasProducto = ?", sSiglas).Rows(0)
    End Function

    ''' <summary>The planned services with the name of their crónica file; the Finalizadas watch marks the finished one FIN.</summary>
    <Fact>
    Public Sub Lista_servicios_con_el_fichero_de_su_cronica()
        Dim dgv As DataGridView = frmPlan_FIN.dgvPla
        Assert.Equal("Local B - Visitante B_[9941].rtf", dgv("FicheroRTF", Fila(dgv, 9941, "C")).Value)
        Assert.Equal("", dgv("FicheroRTF", Fila(dgv, 9941, "F")).Value)
        Caja_Visible(frmPlan_FIN.txt_FechaDesde, 80) : Caja_Visible(frmPlan_FIN.txt_FechaHasta, 80)
        frmPlan_FIN.cb_Refresh.SelectedIndex = 1   ' watch every minute: scans the folder at once
        Assert.Equal({"FIN", ""}, {dgv("CronicaRefresh", Fila(dgv, 9941, "C")).Value, dgv("CronicaRefresh", Fila(dgv, 9941, "F")).Value})
    End Sub

    ''' <summary>Confirmed without sending (idEstado 7), then back to planned; the criteria follow the state.</summary>
    <Fact>
    Public Sub Confirmar_sin_enviar_y_volver_a_planificado()
        Dim dgv As DataGridView = frmPlan_FIN.dgvPla
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            Clic_Celda(dgv, Fila(dgv, 9941, "F"), "btnConfirmar")
            Assert.Equal({"7", ""}, {CStr(Estado("T4F")(0)), Estado("T4F")(1)})
            For Each v As Object() In {New Object() {"Confirmados", False, True}, New Object() {"Sin Confirmar", True, False}}
                frmPlan_FIN.cbCriterios.SelectedIndex = frmPlan_FIN.cbCriterios.FindStringExact(v(0))
                frmPlan_FIN.btnBuscar.PerformClick()
                Assert.Equal({v(1), v(2)}, {dgv.Rows(Fila(dgv, 9941, "C")).Visible, dgv.Rows(Fila(dgv, 9941, "F")).Visible})
            Next
            frmPlan_FIN.cbCriterios.SelectedIndex = 0
            frmPlan_FIN.btnBuscar.PerformClick()
            Clic_Celda(dgv, Fila(dgv, 9941, "F"), "btnConfirmar")
            Assert.Equal({" ¿ DESEA CONFIRMAR ESTE SERVICIO SIN ENVIAR ?", "SERVICIO REALIZADO" & vbCr & vbCr & " ¿ DESEA CAMBIARLO A ESTADO PLANIFICADO (amarillo) ?"}, c.Textos)
        End Using
        Assert.Equal(1, CInt(Estado("T4F")(0)))
    End Sub

    ''' <summary>Opens frmEnvios from the row's Enviar button; Preparar fills it as the user would, then Enviar.</summary>
    Private Function Enviar(sTP As String, Preparar As Action(Of frmEnvios)) As List(Of String)
        Dim dgv As DataGridView = frmPlan_FIN.dgvPla
        Using c As New Contestador
            c.Paso = Sub(frm)
                         If TypeOf frm Is frmEnvios AndAlso frm.Tag Is Nothing Then
                             frm.Tag = "hecho"
                             Preparar(frm)
                             frm.BeginInvoke(New Action(AddressOf CType(frm, frmEnvios).btn_Enviar.PerformClick))
                         End If
                     End Sub
            Clic_Celda(dgv, Fila(dgv, 9941, sTP), "btnEnviar")
            Return c.Textos
        End Using
    End Function

    ''' <summary>The finished crónica is mailed as the body, archived in Enviadas and the service confirmed as sent.</summary>
    <Fact>
    Public Sub Enviar_cronica_confirma_el_servicio()
        Dim lInicio As Long = New FileInfo(CorreoTests.BUZON).Length
        Dim sTexto As String = ""
        If File.Exists(ENVIADA) Then File.Delete(ENVIADA)
        Assert.Equal({"Correo enviado."}, Enviar("C", Sub(env) sTexto = env.txt_Mensaje.Text))

        Assert.StartsWith("Crónica de Local B - Visitante B" & vbLf & "Árbitro: Pérez", sTexto)
        Dim sBuzon As String = CorreoTests.Nuevos_Mensajes(lInicio, "Subject: Local B - Visitante B")
        Assert.Contains("To: cliente9941@correo.example, copia9941@correo.example", sBuzon)
        Assert.StartsWith(sTexto, Cuerpo(sBuzon, "Local B - Visitante B"))
        Assert.Equal(7, CInt(Estado("T4C")(0)))
        Assert.StartsWith("20300101-", Estado("T4C")(1))
        Assert.False(File.Exists(FINALIZADA))
        Dim rtf As New RichTextBox
        rtf.LoadFile(ENVIADA, RichTextBoxStreamType.RichText)
        Assert.StartsWith(sTexto, rtf.Text)
        Assert.Equal("@", frmPlan_FIN.dgvPla("Enviado", Fila(frmPlan_FIN.dgvPla, 9941, "C")).Value)
    End Sub

    ''' <summary>With photos: one mail per photo, each with its file attached, copies numbered in Enviadas\Fotos_yyyy_mm.</summary>
    <Fact>
    Public Sub Enviar_fotos_confirma_el_servicio()
        Dim lInicio As Long = New FileInfo(CorreoTests.BUZON).Length
        Dim sFotos As String() = {Path.GetFullPath("foto9941a.png"), Path.GetFullPath("foto9941b.png")}
        For Each s As String In sFotos
            Using bmp As New Bitmap(8, 6)
                bmp.Save(s, Imaging.ImageFormat.Png)
            End Using
        Next
        ' btn_Adjuntar hands each file chosen in its OpenFileDialog to Cargar_Imagen / Cargar_Imagen_Grande
        Assert.Equal({"Correo enviado."}, Enviar("F", Sub(env) Array.ForEach(sFotos, AddressOf env.Cargar_Imagen)))

        Dim sBuzon As String = CorreoTests.Nuevos_Mensajes(lInicio, "Subject: Local B - Visitante B  (Foto 2 de 2)")
        Assert.Contains("Subject: Local B - Visitante B  (Foto 1 de 2)", sBuzon)
        Assert.Contains("content-disposition: attachment; filename=foto9941a.png", sBuzon)
        Assert.Contains("content-disposition: attachment; filename=foto9941b.png", sBuzon)
        Assert.Equal(7, CInt(Estado("T4F")(0)))
        Assert.NotEqual("", Estado("T4F")(1))
        Assert.True(File.Exists(Path.Combine("c:\Cronicas\Enviadas\Fotos_2030_02\", "Local B - Visitante B_[9941]_02.png")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frmPlan_FIN.TimerFIN.Enabled = False
        frmPlan_FIN.Dispose()
        frmPlan_FIN = Nothing
        If File.Exists(FINALIZADA) Then File.Delete(FINALIZADA)
        Borrar()
    End Sub

End Class
