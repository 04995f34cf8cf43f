' Prepares and sends e-mails for planned services and keeps copies of what was sent. On load the
' form reads the global iOpcion_Servicios. In confirm mode it works on the row iRowPla of
' frmPlan_FIN.dgvPla, attaching photos or loading a finished rich-text chronicle. In plan mode it
' builds a text listing each client's services from frmPlan_MDI.dgvPla. Picking a client in cbCli
' fires Sacar_Datos_Cliente, which looks up the recipient and fills subject and body. Sending goes
' through Enviar_Correo; in confirm mode it then copies files to the sent folder and confirms the
' service.
Imports System.IO
Imports System.IO.Directory

Public Class frmEnvios
    ''' <summary>
    ''' Thumbnail controls, indexed by the number each attachment receives in Cargar_Imagen; that
    ''' number is stored as the indice of its cbAdjuntos entry so removal can find the control.
    ''' </summary>
    Dim imgFOTO(0 To 999) As PictureBox

    ''' <summary>
    ''' Last thumbnail slot used; -1 means none yet, so the first attachment gets slot 0. It only
    ''' grows, so removed attachments leave their slot unused.
    ''' </summary>
    Dim iNroImagen As Int16 = -1
    ''' <summary>
    ''' Start position of the first thumbnail inside GroupBox_MSG; iX and iY hold the position for
    ''' the next one.
    ''' </summary>
    Dim xIni As Int16 = 14
    Dim YIni As Int16 = 416
    Dim iX As Int16 = 0
    Dim iY As Int16 = 0
    ''' <summary>
    ''' Thumbnail size and the gaps between thumbnails: each one moves the next 118 + 6 = 124 pixels
    ''' right.
    ''' </summary>
    Dim iW As Int16 = 118
    Dim iH As Int16 = 90
    Dim increX As Int16 = 6
    Dim increY As Int16 = 6

    Private Sub frmEnvios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opens the form at the same screen position as frmMenu.
        Me.Top = frmMenu.Top : Me.Left = frmMenu.Left
        iX = xIni : iY = YIni

        '================ SERVIDORES DE CORREO ===================
        cbServer.Items.Clear()
        ' Each addLista carries the server id as indice; the ids are 3, 1 and 2, not the list
        ' order.
        cbServer.Items.Add(New addLista("Servidor de GMAIL", 3, 0))
        cbServer.Items.Add(New addLista("Servidor de correo Opta", 1, 0))
        cbServer.Items.Add(New addLista("Servidor de correo Telefónica", 2, 0))
        ' Selects the entry whose id matches the stored idServidorCorreo; setting SelectedIndex
        ' fires cbServer_SelectedIndexChanged, which writes the same id back. If no id matches,
        ' nothing is selected.
        For i As Int16 = 0 To cbServer.Items.Count - 1
            If cbServer.Items.Item(i).indice = idServidorCorreo Then cbServer.SelectedIndex = i : Exit For
        Next

        Select Case iOpcion_Servicios

            Case OPC_CONFIRMAR '--- CONFIRMAR SERVICIO
                ' The grid to copy columns from and the client source both depend on the mode.
                Crear_Columnas_Datagrid_Servicios(dgvSER, frmPlan_FIN.dgvPla)
                Cargar_Clientes_Servicios_Confirmar(frmPlan_FIN.dgvPla)

                ' Confirm mode handles a single service, so client navigation is disabled.
                btn_Anterior.Enabled = False
                btn_Siguiente.Enabled = False

            Case OPC_PLANIFICAR '--- PLANIFICAR SERVICIO
                Crear_Columnas_Datagrid_Servicios(dgvSER, frmPlan_MDI.dgvPla)
                Cargar_Clientes_Servicios_Planificar(frmPlan_MDI.dgvPla)

        End Select
    End Sub

    Private Sub btn_Anterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Anterior.Click
        ' Steps through cbCli; each change fires cbCli_SelectedIndexChanged, which reloads
        ' recipient and message. The bounds checks stop at the first and last client.
        If cbCli.SelectedIndex > 0 Then cbCli.SelectedIndex = cbCli.SelectedIndex - 1
    End Sub

    Private Sub btn_Siguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Siguiente.Click
        If cbCli.SelectedIndex < cbCli.Items.Count - 1 Then cbCli.SelectedIndex = cbCli.SelectedIndex + 1
    End Sub

    Private Sub btn_Carpeta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Carpeta.Click
        Dim FILEstream As System.IO.Stream = Nothing
        Dim openFILE As New OpenFileDialog()

        ' Starts in the folder where finished chronicles are kept, the same folder
        ' Sacar_Datos_Cliente_Confirmar searches.
        openFILE.InitialDirectory = Unidad_Cronicas & "\Cronicas\Finalizadas\"
        openFILE.Filter = "Ficheros rtf (*.rtf)|*.rtf|Todos los ficheros (*.*)|*.*"
        openFILE.FilterIndex = 1
        openFILE.RestoreDirectory = True
        openFILE.Multiselect = True

        If openFILE.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try

                ' Each chosen file replaces the message content in turn, so with several files
                ' selected the last one ends up in txt_Mensaje and txt_FicheroENV.
                For Each fichero In openFILE.FileNames
                    FILEstream = openFILE.OpenFile
                    If (FILEstream IsNot Nothing) Then
                        ' Inserts the File
                        txt_Mensaje.LoadFile(fichero, RichTextBoxStreamType.RichText)
                        txt_FicheroENV.Text = fichero
                        FILEstream.Close() : FILEstream = Nothing
                    End If
                Next

            Catch Ex As Exception
                MsgBox("NO PUDE LEER LOS FICHEROS DEL DISCO. ERROR: " & Ex.Message, MsgBoxStyle.Critical)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (FILEstream IsNot Nothing) Then
                    FILEstream.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub btn_Adjuntar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Adjuntar.Click
        Dim iPosicion As Integer
        Dim FILEstream As System.IO.Stream = Nothing
        Dim openFILE As New OpenFileDialog()
        Dim iniFILE As String

        iniFILE = Unidad_Cronicas
        ' sCarpetaFotos remembers the folder of the last picked file, so the next dialog opens
        ' there.
        If sCarpetaFotos <> "" Then iniFILE = sCarpetaFotos

        openFILE.InitialDirectory = iniFILE
        openFILE.Filter = "Todos los Ficheros (*.*)|*.*"
        openFILE.FilterIndex = 1
        openFILE.RestoreDirectory = True

        If openFILE.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The stream is opened only to check the file can be read; the image itself is
                ' loaded later from the path.
                FILEstream = openFILE.OpenFile
                If (FILEstream IsNot Nothing) Then

                    Dim bKK As Boolean = False
                    ' Duplicates are detected by comparing full paths; a repeated file is
                    ' announced and not added again.
                    For i As Integer = 0 To cbAdjuntos.Items.Count - 1
                        If cbAdjuntos.Items(i).nombre = openFILE.FileName Then
                            MsgBox("ESTE FICHERO YA SE HA ADJUNTADO", MsgBoxStyle.Exclamation, "") : bKK = True
                            Exit For
                        End If
                    Next

                    If bKK = False Then
                        ' Cargar_Imagen adds the list entry and thumbnail; Cargar_Imagen_Grande
                        ' then shows the same file in the large preview.
                        Cargar_Imagen(openFILE.FileName)
                        Cargar_Imagen_Grande(openFILE.FileName)
                    End If

                    ' Keeps the path up to and including the last backslash: for C:\F\a.jpg this
                    ' gives C:\F\. It is stored even when the file was a duplicate.
                    iPosicion = InStrRev(openFILE.FileName, "\")
                    sCarpetaFotos = Mid(openFILE.FileName, 1, iPosicion)
                End If
            Catch Ex As Exception
                MsgBox("NO PUDE LEER LOS FICHEROS DEL DISCO. ERROR: " & Ex.Message, MsgBoxStyle.Critical)
            Finally
                If (FILEstream IsNot Nothing) Then
                    FILEstream.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub btn_Eliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Eliminar.Click
        ' Removal must be confirmed; No is the default button.
        SiNo = MsgBox("SE VA A ELIMINAR EL FICHERO DE LA LISTA DE ADJUNTOS" & Chr(13) & Chr(13) & " ¿ DESEAS ELIMINARLO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "")
        If SiNo = vbNo Then Exit Sub

        ' Disposing the image releases the file Image.FromFile holds open. The control stays in
        ' imgFOTO with an empty Tag, so imgFOTO_Click ignores later clicks on it.
        If imgFOTO(cbAdjuntos.SelectedItem.indice).Image IsNot Nothing Then imgFOTO(cbAdjuntos.SelectedItem.indice).Image.Dispose()
        imgFOTO(cbAdjuntos.SelectedItem.indice).Image = Nothing : imgFOTO(cbAdjuntos.SelectedItem.indice).Tag = ""
        If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose() : PicFoto.Image = Nothing
        cbAdjuntos.Items.RemoveAt(cbAdjuntos.SelectedIndex)
        MsgBox("FICHERO ELIMINADO DE ADJUNTOS", MsgBoxStyle.Information, "")
        ' Requires a selection, so the button is disabled again until
        ' cbAdjuntos_SelectedIndexChanged enables it.
        btn_Eliminar.Enabled = False : PicFoto.Visible = False : btnCerrar.Visible = False
    End Sub

    Private Sub btn_Enviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Enviar.Click
        Param_Enviar.sPara = txt_Para.Text
        Param_Enviar.sAsunto = txt_Asunto.Text
        Param_Enviar.sMensaje = txt_Mensaje.Text

        Select Case iOpcion_Servicios
            Case OPC_CONFIRMAR '--- CONFIRMAR SERVICIO
                Dim bUltimoAttach As Boolean
                Dim FicheroAnterior As String = ""

                If cbAdjuntos.Items.Count > 0 Then
                    For i As Int16 = 0 To cbAdjuntos.Items.Count - 1
                        ' One mail per attachment, each with a counter in the subject: with three
                        ' photos the second mail gets "(Foto 2 de 3)" appended.
                        Param_Enviar.sAsunto = txt_Asunto.Text & "  (Foto " & Trim(i + 1) & " de " & Trim(cbAdjuntos.Items.Count) & ")"

                        bUltimoAttach = False
                        ' The last flag is True only for the final attachment, or for the single
                        ' mail sent when there are none.
                        If i = cbAdjuntos.Items.Count - 1 Then bUltimoAttach = True
                        Enviar_Correo(False, cbAdjuntos.Items(i).nombre, idServidorCorreo, bUltimoAttach)
                    Next
                Else
                    Enviar_Correo(False, "", idServidorCorreo, True)
                End If

                ' Copying to the sent folder and confirming the service both read row iRowPla of
                ' frmPlan_FIN.dgvPla and run only in confirm mode, after the mails; the form
                ' closes afterwards.
                Mover_a_Enviados()
                Confirmar_Servicio_Planificado(frmPlan_FIN.dgvPla, True, txt_FicheroENV.Text)
                Me.Close()
            ' Any other mode with the value 0 sends one mail without attachments and leaves the
            ' form open.
            Case 0 '--- PLANIFICAR SERVICIO
                Modulos_Correo.Enviar_Correo(False, "", idServidorCorreo, True)

        End Select
    End Sub

    ''' <summary>
    ''' Saves what was sent under Unidad_Cronicas\Cronicas\Enviadas, using a year-month folder and a
    ''' name built from the service row iRowPla.
    ''' </summary>
    Public Sub Mover_a_Enviados()
        Dim SubCarpeta1 As String
        Dim SubCarpeta2 As String
        Dim sNombre As String = ""
        Dim sPrev As String = ""

        Dim SV() As String
        Dim [iS] As Int16

        '--- Vemos si es Previa o Crónica ---
        Select Case Trim(frmPlan_FIN.dgvPla.Item("TP", iRowPla).Value)
            Case "F"
                sNombre = "Fotos_"
            Case "PR"
                sPrev = "Previa_"
        End Select

        '--- Primero Creamos los directorios del Año y Mes (en "Cronicas"), para guardar las Crónicas Enviadas ---
        SubCarpeta1 = "\Cronicas\Enviadas\" & sNombre & Mid(frmPlan_FIN.dgvPla.Item("Dia", iRowPla).Value, 7, 4) & "_" & Mid(frmPlan_FIN.dgvPla.Item("Dia", iRowPla).Value, 4, 2) & "\"
        Crear_Directorios(Unidad_Cronicas, SubCarpeta1)

        '=== Montamos el nombre del fichero del Cliente ===
        SubCarpeta2 = sPrev & Trim(frmPlan_FIN.dgvPla.Item("nbLoc", iRowPla).Value) & " - " & Trim(frmPlan_FIN.dgvPla.Item("nbVis", iRowPla).Value)
        ' The client id is padded to four digits: with nbLoc A, nbVis B and id 42 the base name is
        ' "A - B_[0042]". It matches the name Sacar_Datos_Cliente_Confirmar looks for.
        SubCarpeta2 = System.IO.Path.Combine(Unidad_Cronicas & SubCarpeta1, SubCarpeta2 & "_[" & String.Format("{0:0000}", CInt(frmPlan_FIN.dgvPla.Item("idCliente", iRowPla).Value)) & "]")

        '========= Movemos el fichero a ENVIADOS =============
        Select Case Trim(frmPlan_FIN.dgvPla.Item("TP", iRowPla).Value)
            ' Each photo is copied with a two-digit sequence number and its own extension, so the
            ' first JPEG becomes "A - B_[0042]_01.jpg".
            Case "F" '-- Fotos, todas las fotos adjuntas
                For [iS] = 0 To cbAdjuntos.Items.Count - 1
                    ' Splitting on dots and taking the last piece gives the extension even when
                    ' the name has other dots: foto.v2.jpg gives jpg.
                    SV = Split(cbAdjuntos.Items([iS]).nombre, ".")
                    Dim sFichero As String = cbAdjuntos.Items([iS]).nombre

                    '== Sacamos la extension original, misma que nuevo fichero 
                    FileCopy(sFichero, SubCarpeta2 & "_" & String.Format("{0:00}", [iS] + 1) & "." & SV(UBound(SV)))
                Next

            Case "C", "R", "PR" '-- Crónicas
                '=== Borramos el fichero de ENVIADOS si ya existe porque pudiera haberse quedado de una conexión mal realizada y volvemos a enviar el fichero ===
                If My.Computer.FileSystem.FileExists(SubCarpeta2 & ".rtf") Then
                    My.Computer.FileSystem.DeleteFile(SubCarpeta2 & ".rtf")
                End If

                Me.Refresh()
                ' Saves the message as rich text, keeping formatting that Param_Enviar.sMensaje,
                ' taken from the plain Text, does not carry.
                txt_Mensaje.SaveFile(SubCarpeta2 & ".rtf", RichTextBoxStreamType.RichText)

        End Select
    End Sub

    Public Sub Cargar_Clientes_Servicios_Planificar(ByVal dgv As DataGridView)
        ' Sorting by client name puts rows of the same client together, so comparing with the
        ' previous name is enough to list each client once.
        dgv.Sort(dgv.Columns("nbCliente"), System.ComponentModel.ListSortDirection.Ascending)
        Dim sNom As String

        sNom = "" : cbCli.Items.Clear()
        For ii As Int16 = 0 To dgv.RowCount - 1
            ' Rows with a blank name are skipped and do not reset sNom.
            If Trim(dgv.Item("nbCliente", ii).Value) <> "" Then
                If sNom <> Trim(dgv.Item("nbCliente", ii).Value) Then cbCli.Items.Add(New addLista(Trim(dgv.Item("nbCliente", ii).Value), CInt(dgv.Item("idCliente", ii).Value), 0))
                sNom = Trim(dgv.Item("nbCliente", ii).Value)
            End If
        Next

        ' Assumes at least one named client; selecting index 0 fires cbCli_SelectedIndexChanged,
        ' which fills in the first client's data.
        cbCli.SelectedIndex = 0
        btn_Siguiente.Focus()
    End Sub

    Public Sub Cargar_Clientes_Servicios_Confirmar(dgv As DataGridView)
        ' Fills cbCli with all clients, then selects the one whose id matches the service row,
        ' comparing trimmed text.
        Cargar_Clientes_Combo(cbCli, False, "")

        For ii As Int16 = 0 To cbCli.Items.Count - 1
            If Trim(cbCli.Items.Item(ii).indice) = Trim(dgv.Item("idCliente", iRowPla).Value) Then cbCli.SelectedIndex = ii : Exit For
        Next
    End Sub

    ''' <summary>
    ''' Ignores the -1 index raised when the list loses its selection, for example after an entry is
    ''' removed.
    ''' </summary>
    Private Sub cbAdjuntos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAdjuntos.SelectedIndexChanged
        If cbAdjuntos.SelectedIndex < 0 Then Exit Sub

        btn_Eliminar.Enabled = True
        Cargar_Imagen_Grande(cbAdjuntos.SelectedItem.nombre)
    End Sub

    Private Sub cbCli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCli.SelectedIndexChanged
        If cbCli.SelectedIndex < 0 Then Exit Sub
        Sacar_Datos_Cliente()
    End Sub

    Public Sub Sacar_Datos_Cliente()
        '--- POR COMODIDAD SE USA EL DATATABLE QUE NO LLEVA DATOS DE SERVICIOS Y ALMACENA LOS DATOS DEL CLIENTE ---
        Dim sqlTmp As String = "SELECT * FROM Agencia_Clientes"
        ' ODBC binds ? placeholders by position, so the parameter name given below is not used for
        ' matching.
        sqlTmp = sqlTmp & " WHERE idCliente = ?"

        Dim DtTMP As System.Data.DataTable = New DataTable

        Try
            Dim dTA As System.Data.Odbc.OdbcDataAdapter = New System.Data.Odbc.OdbcDataAdapter(sqlTmp, odbcMysql)
            ' The client id comes from the selected cbCli entry's indice.
            dTA.SelectCommand.Parameters.AddWithValue("@idCliente", Trim(cbCli.SelectedItem.indice))
            dTA.Fill(DtTMP) : dTA.Dispose() : dTA = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If DtTMP.Rows.Count > 0 Then
            ' Semicolons between the client's e-mail addresses become commas.
            txt_Para.Text = Replace(Trim(DtTMP.Rows(0)("email")), ";", ",")

            ' With the recipient set, the subject and body are filled according to the mode; the
            ' value 1 does nothing more.
            Select Case iOpcion_Servicios
                Case OPC_CONFIRMAR '--- CONFIRMAR SERVICIO
                    Sacar_Datos_Cliente_Confirmar(frmPlan_FIN.dgvPla)
                Case OPC_PLANIFICAR '--- PLANIFICAR SERVICIO
                    Sacar_Datos_Cliente_Planificar()
                Case 1 '--- STOP SERVICIO
            End Select

        Else
            MsgBox("ERROR. No encuentra el Cliente con ID = " & Trim(cbCli.SelectedItem.indice), MsgBoxStyle.Exclamation, "")
        End If

        DtTMP = Nothing
    End Sub

    Public Sub Sacar_Datos_Cliente_Planificar()
        ' The Asunto, Introduccion and Pie templates mark line breaks with ###.
        txt_Asunto.Text = Replace(Asunto, "###", vbNewLine)
        txt_Mensaje.Text = Replace(Introduccion, "###", vbNewLine)
        txt_Mensaje.Text = txt_Mensaje.Text & Chr(10) & Chr(13)

        ' The services list goes between the introduction and the footer, so this call must come
        ' between the two text assignments.
        Sacar_Servicios_Cliente()

        txt_Mensaje.Text = txt_Mensaje.Text & Chr(10) & Chr(13) & Replace(Pie, "###", vbNewLine)
    End Sub

    Public Sub Sacar_Datos_Cliente_Confirmar(ByVal dgv As DataGridView)
        ' The subject is the "nbLoc - nbVis" pair of the service row.
        txt_Asunto.Text = Trim(dgv.Item("nbLoc", iRowPla).Value) & " - " & Trim(dgv.Item("nbVis", iRowPla).Value)

        Select Case Trim(dgv.Item("TP", iRowPla).Value)
            ' Photo services enable attaching images; chronicle and preview services look for a
            ' finished file instead.
            Case "F" '--- Fotos, adjuntar las fotografías
                btn_Adjuntar.Enabled = True : cbAdjuntos.Enabled = True

            Case "C", "R", "PR" '--- Buscar Crónica o Previa
                btn_Carpeta.Enabled = True

                '--- BUSCAMOS LA CRÓNICA Y LA CARGAMOS ---
                Dim Carpeta As String : Carpeta = "\Cronicas\Finalizadas\"
                Dim sFile As String = ""

                Select Case dgv.Item("TP", iRowPla).Value
                    Case "PR" : sFile = sFile & "Previa_"
                End Select

                sFile = sFile & Trim(dgv.Item("nbLoc", iRowPla).Value) & " - " & Trim(dgv.Item("nbVis", iRowPla).Value)
                ' Builds the same name Mover_a_Enviados uses, with .rtf added, in
                ' Cronicas\Finalizadas. If no such file exists the message is left unchanged, and
                ' the file can be picked with btn_Carpeta.
                sFile = System.IO.Path.Combine(Unidad_Cronicas & Carpeta, sFile & "_[" & String.Format("{0:0000}", CInt(dgv.Item("idCliente", iRowPla).Value)) & "].rtf")

                If My.Computer.FileSystem.FileExists(sFile) Then
                    txt_Mensaje.LoadFile(sFile, RichTextBoxStreamType.RichText)
                    txt_FicheroENV.Text = sFile
                End If

        End Select
    End Sub

    Public Sub Sacar_Servicios_Cliente()
        Dim NomLoc As String : NomLoc = ""
        Dim Producto As String : Producto = ""
        ' dgvSER is rebuilt for each client; it has the source grid's columns, from
        ' Crear_Columnas_Datagrid_Servicios, so cells copy by index.
        dgvSER.Rows.Clear()

        '--- CARGAMOS DATOS CLIENTE SERVICIO/PRODUCTO EN EL DATAGRID AUXILIAR OCULTO ---
        For i As Int16 = 0 To frmPlan_MDI.dgvPla.RowCount - 1
            If Trim(frmPlan_MDI.dgvPla.Item("nbCliente", i).Value) = Trim(cbCli.SelectedItem.nombre) Then
                ' Only rows of the selected client whose Excluido value is 0 are included.
                If frmPlan_MDI.dgvPla.Item("Excluido", i).Value = 0 Then
                    dgvSER.Rows.Add()
                    For ii As Int16 = 0 To frmPlan_MDI.dgvPla.ColumnCount - 1
                        dgvSER.Item(ii, dgvSER.RowCount - 1).Value = frmPlan_MDI.dgvPla.Item(ii, i).Value
                    Next
                End If
            End If
        Next

        '--- LOS ORDENAMOS POR FECHA Y LOCALIDAD PARA PASARLOS LUEGO AL TEXTO DE MENSAJES ---
        dgvSER.Sort(dgvSER.Columns("nbLoc"), System.ComponentModel.ListSortDirection.Ascending)

        '--- PASAMOS EL DATOS AL MENSAJE ---
        For ii As Int16 = 0 To dgvSER.RowCount - 1
            ' Rows are grouped by their "nbLoc - nbVis" pair. A new pair writes a tab-indented
            ' heading and its first product; later rows of the same pair add a product only when
            ' siglasProducto differs from the previous row's. Rows P1, P1, P2 of one pair give the
            ' heading, then P1 and P2.
            If NomLoc <> Trim(dgvSER.Item("nbLoc", ii).Value) & " - " & Trim(dgvSER.Item("nbVis", ii).Value) Then
                txt_Mensaje.Text = txt_Mensaje.Text & vbNewLine

                txt_Mensaje.Text = txt_Mensaje.Text & vbTab & Trim(dgvSER.Item("nbLoc", ii).Value) & " - " & Trim(dgvSER.Item("nbVis", ii).Value) & vbNewLine
                ' ncProducto is preferred; nbProducto is used when ncProducto is blank.
                If Trim(dgvSER.Item("ncProducto", ii).Value) <> "" Then
                    txt_Mensaje.Text = txt_Mensaje.Text & vbTab & vbTab & Trim(dgvSER.Item("ncProducto", ii).Value) & vbNewLine
                Else
                    txt_Mensaje.Text = txt_Mensaje.Text & vbTab & vbTab & Trim(dgvSER.Item("nbProducto", ii).Value) & vbNewLine
                End If
            Else
                If Producto <> Trim(dgvSER.Item("siglasProducto", ii).Value) Then
                    If Trim(dgvSER.Item("ncProducto", ii).Value) <> "" Then
                        txt_Mensaje.Text = txt_Mensaje.Text & vbTab & vbTab & Trim(dgvSER.Item("ncProducto", ii).Value) & vbNewLine
                    Else
                        txt_Mensaje.Text = txt_Mensaje.Text & vbTab & vbTab & Trim(dgvSER.Item("nbProducto", ii).Value) & vbNewLine
                    End If
                End If
            End If

            NomLoc = Trim(dgvSER.Item("nbLoc", ii).Value) & " - " & Trim(dgvSER.Item("nbVis", ii).Value)
            Producto = Trim(dgvSER.Item("siglasProducto", ii).Value)
        Next
    End Sub

    Private Sub cbServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbServer.SelectedIndexChanged
        If cbServer.SelectedIndex < 0 Then Exit Sub
        ' The selected server's id is stored in the global idServidorCorreo, which every
        ' Enviar_Correo call in this form passes on.
        idServidorCorreo = cbServer.SelectedItem.indice
    End Sub

    Public Sub Cargar_Imagen(ByVal sfoto As String)
        ' Loading first means a failure leaves the slot counter, list and layout unchanged.
        Dim imgNueva As System.Drawing.Image = System.Drawing.Image.FromFile(sfoto)
        iNroImagen = iNroImagen + 1

        ' The slot number becomes the entry's indice, linking the list entry to its imgFOTO
        ' control.
        cbAdjuntos.Items.Add(New addLista(sfoto, iNroImagen, 0))
        imgFOTO(iNroImagen) = New System.Windows.Forms.PictureBox
        GroupBox_MSG.Controls.Add(imgFOTO(iNroImagen))

        imgFOTO(iNroImagen).Left = iX
        imgFOTO(iNroImagen).Top = iY
        imgFOTO(iNroImagen).Width = iW
        imgFOTO(iNroImagen).Height = iH
        ' Tag keeps the path for imgFOTO_Click; btn_Eliminar_Click clears it.
        imgFOTO(iNroImagen).Tag = sfoto
        imgFOTO(iNroImagen).SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage

        AddHandler imgFOTO(iNroImagen).Click, AddressOf imgFOTO_Click
        imgFOTO(iNroImagen).Visible = True
        ' Image.FromFile keeps the file open while the image is alive. A file that is not an image
        ' throws at the start, before its list entry and thumbnail control are added, and the caller's
        ' Catch shows the message.
        imgFOTO(iNroImagen).Image = imgNueva
        imgFOTO(iNroImagen).BringToFront()

        ' Advances one slot to the right: 14, 138, 262 and so on. Past the message box's width it
        ' returns to xIni and moves one row up, 96 pixels, so rows stack upward from YIni.
        iX = iX + iW + increX
        If iX > txt_Mensaje.Width Then iX = xIni : iY = iY - iH - increY
    End Sub

    Public Sub imgFOTO_Click(sender As System.Object, e As System.EventArgs)
        Dim sFoto As String = CType(sender, System.Windows.Forms.PictureBox).Tag

        If Trim(sFoto) <> "" Then
            Cargar_Imagen_Grande(sFoto)
        End If
    End Sub

    Public Sub Cargar_Imagen_Grande(sFoto As String)
        ' The new image is loaded before the old one is disposed, so a file that fails to load
        ' leaves the previous preview in place.
        Dim imgGrande As System.Drawing.Image = System.Drawing.Image.FromFile(sFoto)
        If PicFoto.Image IsNot Nothing Then PicFoto.Image.Dispose()
        PicFoto.Image = imgGrande
        PicFoto.Visible = True : btnCerrar.Visible = True : btnCerrar.BringToFront()
    End Sub

    Private Sub btnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles btnCerrar.Click
        ' Only hides the preview; the image stays loaded until it is replaced or removed.
        PicFoto.Visible = False : btnCerrar.Visible = False
    End Sub

    '======================================================
    Public Sub Crear_Columnas_Datagrid_Servicios(dgvAuxiliar As DataGridView, ByVal dgvOrigen As DataGridView)
        If dgvAuxiliar.ColumnCount > 0 Then
            For i As Int16 = 0 To dgvAuxiliar.ColumnCount - 1
                dgvAuxiliar.Columns.Remove("c" & Trim(i))
            Next
        End If

        dgvAuxiliar.RowHeadersVisible = False
        dgvAuxiliar.AllowUserToAddRows = False
        dgvAuxiliar.AllowUserToDeleteRows = False
        dgvAuxiliar.AllowUserToOrderColumns = False
        dgvAuxiliar.ReadOnly = True

        dgvAuxiliar.ColumnCount = dgvOrigen.ColumnCount
        ' Column i of the auxiliary grid takes the name of column i of the source, so
        ' Sacar_Servicios_Cliente can read it by the same names (nbLoc, nbVis, siglasProducto) and
        ' copy cells by index.
        For i As Int16 = 0 To dgvOrigen.ColumnCount - 1
            dgvAuxiliar.Columns.Add("c" & Trim(i), "c" & Trim(i))
            dgvAuxiliar.Columns(i).Name = dgvOrigen.Columns(i).Name
        Next
    End Sub

End Class
