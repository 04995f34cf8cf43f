Imports System.Data.Odbc
''' <summary>
''' Form that maintains client records in one of two modes, chosen by the shared value iProcedencia.
''' In mode 21 it edits the ClientesMaster table; in mode 22 it edits the Clientes table and its
''' delivery settings. Clicking a grid row fills the fields. The Aceptar, Modificar and Eliminar
''' buttons validate and then write through the shared ODBC connection odbcMysql, and
''' Refrescar_Formulario reloads the grid afterwards. The shared iRowItem keeps the clicked row
''' between the click and a later modification.
''' </summary>
Public Class frmServicios_CLI
    ''' <summary>
    ''' On load the form is pinned to the top-left corner and the optional delivery groups are
    ''' stacked at one position. The delivery-type combo is then filled, and the controls for the
    ''' current mode are set up.
    ''' </summary>
    Private Sub frmServicIos_CLIENTES_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        ' Dejar MISMA POSICION PARA DATOS OPCIONALES
        GroupHTTP.Top = GroupCorreo.Top
        ' The HTTP and FTP groups take the mail group's top, so the three groups overlay one slot.
        ' cbTipoEnvio_SelectedIndexChanged then shows only the group that matches the chosen
        ' delivery type.
        GroupFTP.Top = GroupCorreo.Top

        ' Emptied first so that the combo holds only what Cargar_Conceptos_Combo adds a few lines
        ' below.
        cb_idTipoEnvio.Items.Clear()

        ' The quarantine checkbox only applies in service mode (22); in master mode it stays
        ' hidden.
        Select Case iProcedencia
            Case 21
                chk_idCuarentena.Visible = False
            Case 22
                chk_idCuarentena.Visible = True
        End Select

        ' Cargar Conceptos segun variable pasada
        ' Cargar Combos
        Call Cargar_Conceptos_Combo(True, cb_idTipoEnvio, 28, "idConcepto", "", "-1")

        ' Runs after the delivery-type combo is filled. The mode-specific visibility it sets
        ' overrides the group positions set just above.
        Call Inicializar_Carga_Formulario()

    End Sub

    ''' <summary>
    ''' Switches the form between master mode and service mode. It decides which inputs are enabled,
    ''' which groups are visible, and whether the grid or the master combo is filled.
    ''' </summary>
    Sub Inicializar_Carga_Formulario()

        Select Case iProcedencia
            Case 21 ' Clientes Master

                ' In master mode no delivery type or master selection applies, so these inputs are
                ' locked and every delivery group is hidden.
                cb_idTipoEnvio.Enabled = False
                groupMaster.Enabled = False

                GroupFTP.Visible = False
                GroupHTTP.Visible = False
                GroupCorreo.Visible = False
                GroupEnvios.Visible = False
                lbl_idClienteMaster.Visible = False
                txt_idClienteMaster.Visible = False

                ' Cargar Clientes MASTER en Datagrid
                Call Cargar_Clientes_Datagrid(dgvCLI, -1, "", TIPO_CLIENTE_MASTER)
                ' The secondary grid takes over the area the four hidden groups occupied. Its top
                ' matches GroupEnvios and its height is the sum of the four group heights; for
                ' example, heights of 100, 90, 90 and 91 give 371.
                dgvCLIenv.Top = GroupEnvios.Top
                dgvCLIenv.Visible = True
                dgvCLIenv.Height = GroupEnvios.Height + GroupCorreo.Height + GroupHTTP.Height + GroupFTP.Height
                ' The remarks group is not used for master clients.
                GroupBoxOBS.Visible = False

            Case 22 ' Clientes Servicio


                ' Service mode re-enables everything master mode locked, so switching modes in
                ' either direction gives a consistent layout.
                cb_idTipoEnvio.Enabled = True
                groupMaster.Enabled = True

                GroupFTP.Visible = True
                GroupHTTP.Visible = True
                GroupCorreo.Visible = True
                GroupEnvios.Visible = True

                lbl_idClienteMaster.Visible = True
                txt_idClienteMaster.Visible = True

                ' Service mode fills the master-client combo instead of the grid. Picking a master
                ' then fills dgvCLI through cbCli_SelectedIndexChanged.
                Call Cargar_Clientes_Combo(cbCli, TIPO_CLIENTE_MASTER, 0, True)
                ' The secondary grid only lists the service clients of a master, so it has no use
                ' in this mode.
                dgvCLIenv.Visible = False
                GroupBoxOBS.Visible = True

        End Select

        ' Forces a repaint so the visibility and size changes appear at once.
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Picking a master clears the form, records the master's id and reloads dgvCLI with only the
    ''' service clients of that master.
    ''' </summary>
    Private Sub cbCli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCli.SelectedIndexChanged

        ' SelectedIndex is -1 when the combo is emptied, and SelectedItem would then have no
        ' indice to read, so nothing is done.
        If cbCli.SelectedIndex >= 0 Then

            ' Cleared first so the fields of a previously clicked client do not remain on screen
            ' next to a newly chosen master.
            Call Limpiar_Campos()

            ' indice is read late-bound from the combo item; its trimmed text becomes the master
            ' id used by later saves and searches.
            txt_idClienteMaster.Text = Trim(cbCli.SelectedItem.indice)

            Call Cargar_Clientes_Datagrid(dgvCLI, cbCli.SelectedItem.indice, "", TIPO_CLIENTE_ENVIOS)

        End If

    End Sub

    ''' <summary>
    ''' Cancelar drops the current selection: the fields are emptied and the buttons return to
    ''' new-entry mode.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub

    ''' <summary>
    ''' Deletes the selected client after a permission check and a confirmation, then removes its
    ''' dependent rows. In mode 21 these are the master's service clients; in mode 22 they are the
    ''' client's Servicios rows.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        ' Leaves when the current cell reports no data row.
        If dgvCLI.CurrentCell.RowIndex = -1 Then
            Exit Sub
        End If

        ' Only user level 99 may delete; every other level gets a message and the routine stops.
        Select Case Nivel_Usuario
            Case 99
            Case Else
                MsgBox("OPCIÓN NO PERMITIDA", MsgBoxStyle.Information, "")
                Exit Sub
        End Select

        SiNo = MsgBox("ESTE CLIENTE SE ELIMINRÁ DE LA BASE DE DATOS" & vbCr & vbCr &
                      "¿ ESTÁS SEGURO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        ' Any answer other than No goes ahead, which for a Yes/No box means Yes.
        If SiNo <> vbNo Then

            Dim sSql As String = ""

            ' The table and key column depend on the mode. In both modes the id comes from
            ' txt_idCliente, which dgvCLI_CellClick fills from the grid's idCliente column.
            Select Case iProcedencia
                Case 21
                    sSql = "DELETE FROM ClientesMaster"
                    sSql = sSql & " WHERE idClienteMaster = ?"
                Case 22
                    sSql = "DELETE FROM Clientes"
                    sSql = sSql & " WHERE idCliente = ?"
            End Select

            Try
                Dim mConsulta3 As New OdbcCommand(sSql, odbcMysql)
                ' ODBC parameters are positional, so this value binds to the single ? whatever
                ' name is given here.
                mConsulta3.Parameters.AddWithValue("idCliente", Trim(txt_idCliente.Text))
                mConsulta3.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure the SQL text and the error are shown, and the dependent rows below
                ' are not touched.
                MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

            ' Dependent rows are removed only after the main row's DELETE succeeded. Each helper
            ' shows its own errors.
            Select Case iProcedencia
                Case 21
                    ' The text of txt_idCliente is converted implicitly to the Integer the helper
                    ' expects.
                    Call Borrar_Cliente_Master(txt_idCliente.Text)
                Case 22
                    Call Borrar_Cliente_Servicios(txt_idCliente.Text)
            End Select

            ' "B" makes Refrescar_Formulario show the deletion message and reload the grid for the
            ' current mode.
            Call Refrescar_Formulario("B", "CLIENTE")

        End If

    End Sub

    ''' <summary>
    ''' Finds every Clientes row that belongs to the given master and deletes each one by id through
    ''' Borrar_Cliente_Envio.
    ''' </summary>
    Sub Borrar_Cliente_Master(iCli As Integer)

        Dim sSql As String = "SELECT * FROM Clientes "
        ' The id is an Integer, so its text is only digits and an optional sign.
        sSql = sSql & " WHERE idClienteMaster = " & Trim(iCli)

        Dim sqlTab As New DataTable
        Try
            Dim odaDat = New OdbcDataAdapter(sSql, odbcMysql)
            ' All matching rows are loaded into memory first, and the deletes then run against
            ' that snapshot.
            odaDat.Fill(sqlTab)
            odaDat.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            ' A failed lookup stops here, so none of the per-client deletes run.
            Exit Sub
        End Try

        ' With zero matches the loop body never runs; three service clients under the master
        ' produce three separate DELETE statements.
        For i = 0 To sqlTab.Rows.Count - 1
            Call Borrar_Cliente_Envio(sqlTab.Rows(i).Item("idCliente"))
        Next

        sqlTab = Nothing

    End Sub

    ''' <summary>
    ''' Deletes one Clientes row by id. On error it shows the message and returns, so the caller's
    ''' loop goes on with the next client.
    ''' </summary>
    Sub Borrar_Cliente_Envio(iCli As Integer)

        Dim sSql As String = "DELETE FROM Clientes "
        sSql = sSql & " WHERE idCliente = " & Trim(iCli)

        Try
            Dim mConsulta3 As New OdbcCommand(sSql, odbcMysql)
            mConsulta3.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Removes every Servicios row whose idCliente matches the given client; only the DELETE
    ''' statement built below is executed.
    ''' </summary>
    Sub Borrar_Cliente_Servicios(iCli As Integer)

        Dim sSql As String = "SELECT * FROM Servicios "
        sSql = sSql & " WHERE idCliente = " & Trim(iCli)

        sSql = "DELETE FROM Servicios "
        sSql = sSql & " WHERE idCliente = " & Trim(iCli)

        Try
            Dim mConsulta3 As New OdbcCommand(sSql, odbcMysql)
            mConsulta3.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Validates the form as a modification and saves it. In service mode it then carries the
    ''' client's quarantine state over to the client's Servicios rows before reloading.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        ' Holds True, so the comparison below amounts to testing that the box is ticked.
        Dim sSwcuarentena As Boolean = True

        If Comprobar_Datos_Entrada("M") = True Then

            ' The save runs before the grid is reloaded, so dgvCLI at iRowItem still holds the
            ' quarantine value from before this save. That old value is what tells whether the
            ' flag changed.
            Call Grabar_Cliente("M")

            Select Case iProcedencia
                Case 21
                Case 22 ' Si Cliente en cuarentena pasar servicios a cuarentena, sino dejarlos como estaban
                    Select Case chk_idCuarentena.Checked
                        Case True
                            ' Ticked now and not 1 before means the client has just entered
                            ' quarantine, so all of its services are updated to follow.
                            If chk_idCuarentena.Checked = sSwcuarentena AndAlso Not dgvCLI("idCuarentena", iRowItem).Value = 1 Then
                                Call Cuarentena_Cliente_Servicios(txt_idCliente.Text, "B")
                            End If
                        Case Else
                            ' Unticked now but 1 before means quarantine was just lifted, so the
                            ' services are updated too. When the flag did not change, Servicios is
                            ' not touched.
                            If dgvCLI("idCuarentena", iRowItem).Value = 1 Then
                                Call Cuarentena_Cliente_Servicios(txt_idCliente.Text, "A")
                            End If
                    End Select

            End Select
            ' Reloading happens last, after both the client row and its services have been
            ' written.
            Call Refrescar_Formulario("M", "CLIENTE")

        End If
    End Sub

    ''' <summary>
    ''' New client: validate as an addition, save, then reload the grid and show the added message.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If Comprobar_Datos_Entrada("A") = True Then

            Call Grabar_Cliente("A")

            Call Refrescar_Formulario("A", "CLIENTE")
        End If

    End Sub

    ''' <summary>
    ''' Common tail after any save or delete. It resets the selected row, tells the user what
    ''' happened, reloads dgvCLI for the current mode and clears the form.
    ''' </summary>
    Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        Dim Respuesta As Integer

        ' -1 means no row is selected until the next grid click sets iRowItem again.
        iRowItem = -1

        Select Case iProcedencia
            Case 21
            Case 22
        End Select

        ' sMovimiento "A", "M" or "B" picks the message; any other value shows none but still
        ' reloads.
        Select Case sMovimiento
            Case "A"
                Respuesta = MsgBox(sTitulo & " DADO DE ALTA", MsgBoxStyle.Information, "")
            Case "M"
                Respuesta = MsgBox(sTitulo & " MODIFICADO", MsgBoxStyle.Information, "")
            Case "B"
                Respuesta = MsgBox(sTitulo & " ELIMINADO", MsgBoxStyle.Information, "")
        End Select

        Select Case iProcedencia
            Case 21
                Call Cargar_Clientes_Datagrid(dgvCLI, -1, "", TIPO_CLIENTE_MASTER)
            Case 22
                ' Without a chosen master, every service client is listed (-1 as the master
                ' filter); otherwise only the clients of the selected master are listed.
                If cbCli.SelectedIndex < 0 Then
                    Call Cargar_Clientes_Datagrid(dgvCLI, -1, "", TIPO_CLIENTE_ENVIOS)
                Else
                    Call Cargar_Clientes_Datagrid(dgvCLI, cbCli.SelectedItem.indice, "", TIPO_CLIENTE_ENVIOS)
                End If
        End Select

        ' Clearing also puts the buttons back into new-entry mode through Limpiar_Campos.
        Call Limpiar_Campos()

    End Sub

    ''' <summary>
    ''' Empties the form's fields through Limpiar_Campos_Formulario and returns the buttons to
    ''' new-entry mode.
    ''' </summary>
    Sub Limpiar_Campos()

        Call Limpiar_Campos_Formulario(Me)

        Call Activar_Desactivar_Botones(True)

    End Sub

    ''' <summary>
    ''' True is new-entry mode: only Aceptar works and the id can be typed. False means a row is
    ''' loaded: Modificar and Eliminar work, and the id is locked so that the update and the delete
    ''' target the loaded row.
    ''' </summary>
    Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)

        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
        txt_idCliente.ReadOnly = Not bActivo

    End Sub

    ''' <summary>
    ''' Shows the one group of delivery fields that matches the selected type code. Going by the
    ''' code's own comments, the codes are 1 FTP, 4 SFTP, 2/5/6/7 HTTP and 3 mail.
    ''' </summary>
    Private Sub cbTipoEnvio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoEnvio.SelectedIndexChanged

        ' Setting SelectedIndex to -1 in code, as dgvCLI_CellClick does, also fires this handler,
        ' which then leaves the groups as they are.
        If cb_idTipoEnvio.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' All three groups are hidden first, so switching types never leaves two groups visible in
        ' the shared slot.
        GroupFTP.Visible = False
        GroupHTTP.Visible = False
        GroupCorreo.Visible = False

        Select Case cb_idTipoEnvio.SelectedItem.indice
            ' Plain FTP hides the key-file controls, which are only used for SFTP.
            Case 1 ' FTP
                GroupFTP.Visible = True
                chk_SFTP_key_file.Visible = False
                Label19.Visible = False
                txtKeyFile.Visible = False

            ' SFTP reuses the FTP group. The passive and FTPS checkboxes are hidden, and the
            ' key-file checkbox moves into the passive checkbox's place, with its label and path
            ' box lined up on the same row.
            Case 4   'SFTP
                GroupFTP.Visible = True
                chk_Envio_ftp_Passive.Visible = False
                chk_Envio_ftps.Visible = False
                chk_SFTP_key_file.Visible = True
                chk_SFTP_key_file.Left = chk_Envio_ftp_Passive.Left
                Label19.Top = chk_SFTP_key_file.Top
                txtKeyFile.Top = chk_SFTP_key_file.Top
                ' If the box was ticked, this change fires chk_SFTP_key_file_CheckedChanged, which
                ' hides the label and the path box until the user ticks it again.
                chk_SFTP_key_file.CheckState = CheckState.Unchecked
            ' These four codes share the HTTP fields (URL, user and password); the same three
            ' fields are checked and saved for each of them.
            Case 2, 6, 5, 7   'PUT/GET


                GroupHTTP.Visible = True
            Case 3
                GroupCorreo.Visible = True
        End Select

    End Sub

    ''' <summary>
    ''' Loads the clicked row into the form. In service mode it also selects the matching delivery
    ''' type, which fires cbTipoEnvio_SelectedIndexChanged to show the right group, and then fills
    ''' every delivery field from the row.
    ''' </summary>
    Private Sub dgvCLI_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCLI.CellClick

        ' Kept in the shared iRowItem so that btnModificar_Click can later read this row's
        ' quarantine flag as it was before the edit.
        iRowItem = e.RowIndex

        ' Clicks on the header row give -1 and load nothing.
        If iRowItem = -1 Then
            Exit Sub
        End If

        ' These columns are read by the names nbCliente and idCliente in both modes, so the grid
        ' filled for master mode must carry those column names too.
        txt_nbCliente.Text = Trim(dgvCLI("nbCliente", iRowItem).Value)
        txt_idCliente.Text = Trim(dgvCLI("idCliente", iRowItem).Value)


        Select Case iProcedencia
            Case 21
            Case 22
                ' Only service-client rows have a master id to show.
                txt_idClienteMaster.Text = Trim(dgvCLI("idClienteMaster", iRowItem).Value)
        End Select

        ' Contact fields are copied for both modes; Trim on a cell value turns it into text for
        ' the box.
        txt_Contacto1_Nombre.Text = Trim(dgvCLI("Contacto1_Nombre", iRowItem).Value)
        txt_Contacto2_Nombre.Text = Trim(dgvCLI("Contacto2_Nombre", iRowItem).Value)
        txt_Contacto3_Nombre.Text = Trim(dgvCLI("Contacto3_Nombre", iRowItem).Value)

        txt_Contacto1_Telefono.Text = Trim(dgvCLI("Contacto1_Telefono", iRowItem).Value)
        txt_Contacto2_Telefono.Text = Trim(dgvCLI("Contacto2_Telefono", iRowItem).Value)
        txt_Contacto3_Telefono.Text = Trim(dgvCLI("Contacto3_Telefono", iRowItem).Value)

        txt_Contacto1_email.Text = Trim(dgvCLI("Contacto1_email", iRowItem).Value)
        txt_Contacto2_email.Text = Trim(dgvCLI("Contacto2_email", iRowItem).Value)
        txt_Contacto3_email.Text = Trim(dgvCLI("Contacto3_email", iRowItem).Value)

        Select Case iProcedencia
            Case 21
                ' In master mode the clicked master's id fills the secondary grid with that
                ' master's service clients.
                Call Cargar_Clientes_Datagrid(dgvCLIenv, dgvCLI("idCliente", iRowItem).Value, "", TIPO_CLIENTE_ENVIOS)
            Case 22

                Dim i As Int16

                ' Reset first, so a row with no type or with an unknown type leaves the combo
                ' empty instead of keeping the previous row's type.
                cb_idTipoEnvio.SelectedIndex = -1

                ' Searches the combo for the item whose indice matches the row's idTipoEnvio,
                ' compared as trimmed text. A value of "0" stops at once and means no type. For
                ' example, idTipoEnvio 4 matches the item with indice 4, and selecting that item
                ' applies the SFTP layout through the change handler.
                For i = 0 To cb_idTipoEnvio.Items.Count - 1
                    If Trim(dgvCLI("idTipoEnvio", iRowItem).Value) = "0" Then
                        Exit For
                    End If
                    If Trim(cb_idTipoEnvio.Items.Item(i).indice) = Trim(dgvCLI("idTipoEnvio", iRowItem).Value) Then
                        cb_idTipoEnvio.SelectedIndex = i
                        Exit For
                    End If
                Next

                ' When no type is found, the mail group is shown and the HTTP and FTP groups move
                ' to the fixed tops 340 and 431, so they sit apart instead of overlaying the mail
                ' group.
                If cb_idTipoEnvio.SelectedIndex < 0 Then

                    GroupCorreo.Visible = True
                    GroupHTTP.Top = 340
                    GroupFTP.Top = 431

                Else

                    ' With a type selected, the groups go back to the shared slot used at load.
                    GroupHTTP.Top = GroupCorreo.Top
                    GroupFTP.Top = GroupCorreo.Top

                End If

                ' The flags are stored as numbers. CShort followed by ToBoolean makes any nonzero
                ' value true, so both 1 and -1 tick the box.
                chk_Trace.Checked = Convert.ToBoolean(CShort(dgvCLI("Trace", iRowItem).Value))
                chk_TraceEnvio.Checked = Convert.ToBoolean(CShort(dgvCLI("TraceEnvios", iRowItem).Value))
                chk_emailError.Checked = Convert.ToBoolean(CShort(dgvCLI("emailError", iRowItem).Value))
                txt_emailErrorAdd.Text = Trim(dgvCLI("emailErrorAdd", iRowItem).Value)
                txt_Prioridad.Text = Trim(dgvCLI("Prioridad", iRowItem).Value)
                txt_Envio_mail_Direccion.Text = Trim(dgvCLI("Envio_mail_Direccion", iRowItem).Value)
                chk_Envio_mail_BCC.Checked = Convert.ToBoolean(CShort(dgvCLI("Envio_mail_BCC", iRowItem).Value))

                ' SFTP rows apply the SFTP layout again here and read the key-file flag, which is
                ' stored in the Envio_ftp_ftps column.
                If cb_idTipoEnvio.SelectedIndex >= 0 AndAlso cb_idTipoEnvio.SelectedItem.indice = 4 Then   'SFTP
                    GroupFTP.Visible = True
                    chk_Envio_ftp_Passive.Visible = False
                    chk_Envio_ftps.Visible = False
                    chk_SFTP_key_file.Visible = True
                    chk_SFTP_key_file.Left = chk_Envio_ftp_Passive.Left
                    Label19.Visible = True
                    Label19.Top = chk_SFTP_key_file.Top
                    txtKeyFile.Top = chk_SFTP_key_file.Top

                    ' Starts unchecked, so the state set below depends only on this row.
                    chk_SFTP_key_file.CheckState = CheckState.Unchecked

                    txt_Envio_ftp_Host.Text = Trim(dgvCLI("Envio_ftp_Host", iRowItem).Value)
                    txt_Envio_ftp_Usuario.Text = Trim(dgvCLI("Envio_ftp_Usuario", iRowItem).Value)
                    txt_Envio_ftp_Password.Text = Trim(dgvCLI("Envio_ftp_Password", iRowItem).Value)
                    txt_Envio_ftp_Directorio.Text = Trim(dgvCLI("Envio_ftp_Directorio", iRowItem).Value)
                    txt_Envio_ftp_Puerto.Text = Trim(dgvCLI("Envio_ftp_Puerto", iRowItem).Value)
                    txt_Envio_ftp_Cuenta.Text = Trim(dgvCLI("Envio_ftp_Cuenta", iRowItem).Value)
                    ' Compared as text: "1" or "-1" counts as having a key file, and anything
                    ' else, including an empty value, leaves the box unchecked.
                    If Trim(dgvCLI("Envio_ftp_ftps", iRowItem).Value) = "1" Or Trim(dgvCLI("Envio_ftp_ftps", iRowItem).Value) = "-1" Then
                        chk_SFTP_key_file.CheckState = CheckState.Checked
                        ' ObtenerFicheroKeySFTP gets the client id as an Integer. The path box
                        ' then shows a path in a fixed folder, named after the client id with a
                        ' .ppk extension.
                        Call ObtenerFicheroKeySFTP(CInt(txt_idCliente.Text))
                        txtKeyFile.Text = "C:\drasara\keys\" & Trim(txt_idCliente.Text) & ".ppk"
                    Else
                        chk_SFTP_key_file.CheckState = CheckState.Unchecked
                    End If
                Else
                    'Envio_ftp_ftps
                    txt_Envio_ftp_Host.Text = Trim(dgvCLI("Envio_ftp_Host", iRowItem).Value)
                    txt_Envio_ftp_Usuario.Text = Trim(dgvCLI("Envio_ftp_Usuario", iRowItem).Value)
                    txt_Envio_ftp_Password.Text = Trim(dgvCLI("Envio_ftp_Password", iRowItem).Value)
                    txt_Envio_ftp_Directorio.Text = Trim(dgvCLI("Envio_ftp_Directorio", iRowItem).Value)
                    txt_Envio_ftp_Puerto.Text = Trim(dgvCLI("Envio_ftp_Puerto", iRowItem).Value)
                    txt_Envio_ftp_Cuenta.Text = Trim(dgvCLI("Envio_ftp_Cuenta", iRowItem).Value)
                    ' For every type except SFTP, the same Envio_ftp_ftps column is read as the
                    ' FTPS flag, next to the passive flag.
                    chk_Envio_ftp_Passive.Checked = Convert.ToBoolean(CShort(dgvCLI("Envio_ftp_Passive", iRowItem).Value))
                    chk_Envio_ftps.Checked = Convert.ToBoolean(CShort(dgvCLI("Envio_ftp_ftps", iRowItem).Value))
                End If

                ' The HTTP and remarks fields are filled for every type, even when their group is
                ' hidden, so a later type change already shows the stored values.
                txt_Envio_http_url.Text = Trim(dgvCLI("Envio_http_url", iRowItem).Value)
                txt_Envio_http_Usuario.Text = Trim(dgvCLI("Envio_http_Usuario", iRowItem).Value)
                txt_Envio_http_Password.Text = Trim(dgvCLI("Envio_http_Password", iRowItem).Value)

                txt_Observaciones.Text = Trim(dgvCLI("Observaciones", iRowItem).Value)

                ' Re-enabled for each row, so a lock from the previously clicked row does not
                ' carry over.
                txt_Envio_http_url.Enabled = True

                ' At any level other than 99, a row with NoPermitirCambios equal to "1" locks the
                ' URL box after a notice; level 99 can always edit it.
                Select Case Nivel_Usuario
                    Case 99
                    Case Else 'si cambias la URL te deja de funcionar el envío
                        If dgvCLI("NoPermitirCambios", iRowItem).Value = "1" Then
                            MsgBox("NO ESTÁ PERMITIDO CAMBIAR LA URL PARA ESTE CLIENTE" & vbCr & vbCr &
                                       "ES UNA URL DE MIRARIX QUE SE ENCUENTRA EN SERVIDOR02.example", MsgBoxStyle.Information, "")
                            txt_Envio_http_url.Enabled = False
                        End If
                End Select

                ' Quarantined clients are also shown with red checkbox text as a visual cue.
                chk_idCuarentena.Checked = Convert.ToBoolean(CShort(dgvCLI("idCuarentena", iRowItem).Value))
                If dgvCLI("idCuarentena", iRowItem).Value = 1 Then
                    chk_idCuarentena.ForeColor = Color.Red
                Else
                    chk_idCuarentena.ForeColor = Color.Black
                End If
        End Select

        ' A loaded row switches the buttons to edit mode and locks the id.
        Call Activar_Desactivar_Botones(False)
        txt_idCliente.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Each failed check shows its own message and
    ''' leaves with the default False. sTipo is "A" for an addition and "M" for a modification.
    ''' </summary>
    Function Comprobar_Datos_Entrada(ByVal sTipo As String) As Boolean

        Dim Respuesta As Integer

        Comprobar_Datos_Entrada = False

        ' A name is required in both modes.
        If Trim(txt_nbCliente.Text) = "" Then
            Respuesta = MsgBox("DEBE INTRODUCIR EL NOMBRE DEL CLIENTE", MsgBoxStyle.Exclamation, "")
            Exit Function
        End If

        Dim sSqlTmp As String
        Dim odaDat As OdbcDataAdapter
        Dim sqlTab As DataTable

        ' Mode 22 adds checks for the master, the delivery type and each type's fields; mode 21
        ' only needs the name and the uniqueness check.
        Select Case iProcedencia
            Case 21
            Case 22
                Select Case sTipo
                    Case "A"
                        ' A new service client needs a master chosen in cbCli whose indice is not
                        ' negative. A modification keeps the master already on the form.
                        If cbCli.SelectedIndex < 0 Then
                            Respuesta = MsgBox("DEBE ELEGIR UN CLIENTE MASTER", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        Else
                            If cbCli.SelectedItem.indice < 0 Then
                                Respuesta = MsgBox("DEBE ELEGIR UN CLIENTE MASTER", MsgBoxStyle.Exclamation, "")
                                Exit Function
                            End If
                        End If
                End Select
                If cb_idTipoEnvio.SelectedIndex < 0 Then
                    Respuesta = MsgBox("DEBE ELEGIR EL TIPO DE ENVÍO", MsgBoxStyle.Exclamation, "")
                    Exit Function
                End If
                ' When no master id was loaded from the grid, the combo's master is used. This
                ' reads cbCli.SelectedItem, which the addition check above ensures is set.
                If Trim(txt_idClienteMaster.Text) = "" Then
                    txt_idClienteMaster.Text = Trim(cbCli.SelectedItem.indice)
                End If
                ' Required fields depend on the type. Mail needs an address; FTP needs host, user
                ' and password; SFTP needs host and user plus either a key file or a password; the
                ' HTTP types need a URL.
                Select Case cb_idTipoEnvio.SelectedItem.indice
                    Case 3
                        If Trim(txt_Envio_mail_Direccion.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR EL 'email' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                    Case 1
                        If Trim(txt_Envio_ftp_Host.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'Dirección FTP' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                        If Trim(txt_Envio_ftp_Usuario.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'Usuario FTP' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                        If Trim(txt_Envio_ftp_Password.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'Password' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If

                    Case 4
                        If Trim(txt_Envio_ftp_Host.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'Dirección FTP' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                        If Trim(txt_Envio_ftp_Usuario.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'Usuario FTP' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                        ' With a key file ticked, the SFTP password may be left empty.
                        If chk_SFTP_key_file.CheckState = CheckState.Checked Then
                            ' On an addition a key path must be given and the file must exist on
                            ' this machine; an exception while checking also counts as failure.
                            If sTipo = "A" Then ' Grabar Alta Cliente

                                If Trim(txtKeyFile.Text) = "" Then
                                    Respuesta = MsgBox("DEBE INTRODUCIR EL PATH COMPLETO DEL FICHERO KEY", MsgBoxStyle.Exclamation, "")
                                    Exit Function
                                End If

                                Try
                                    If Not My.Computer.FileSystem.FileExists(Trim(txtKeyFile.Text)) Then
                                        Respuesta = MsgBox("EL FICHERO KEY INDICADO NO EXISTE", MsgBoxStyle.Exclamation, "")
                                        Exit Function
                                    End If
                                Catch ex As Exception
                                    Respuesta = MsgBox("ERROR ACCEDIENDO AL FICHERO KEY INDICADO, ERROR: " & ex.ToString, MsgBoxStyle.Exclamation, "")
                                    Exit Function
                                End Try

                            ElseIf chk_SFTP_key_file.CheckState = CheckState.Checked Then

                                ' On a modification a path is required only when
                                ' ExisteFicheroKeyCliente reports no key stored for the client;
                                ' otherwise the path box may stay empty.
                                If ExisteFicheroKeyCliente(txt_idCliente.Text) = False Then

                                    If Trim(txtKeyFile.Text) = "" Then
                                        Respuesta = MsgBox("DEBE INTRODUCIR EL PATH COMPLETO DEL FICHERO KEY", MsgBoxStyle.Exclamation, "")
                                        Exit Function
                                    End If

                                    Try
                                        If Not My.Computer.FileSystem.FileExists(Trim(txtKeyFile.Text)) Then
                                            Respuesta = MsgBox("EL FICHERO KEY INDICADO NO EXISTE", MsgBoxStyle.Exclamation, "")
                                            Exit Function
                                        End If
                                    Catch ex As Exception
                                        Respuesta = MsgBox("ERROR ACCEDIENDO AL FICHERO KEY INDICADO, ERROR: " & ex.ToString, MsgBoxStyle.Exclamation, "")
                                        Exit Function
                                    End Try


                                End If
                            End If

                        Else
                            ' Without a key file, SFTP needs a password just as FTP does.
                            If Trim(txt_Envio_ftp_Password.Text) = "" Then
                                Respuesta = MsgBox("DEBE INTRODUCIR 'Password' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                                Exit Function
                            End If
                        End If

                    Case 2, 5, 6, 7
                        If Trim(txt_Envio_http_url.Text) = "" Then
                            Respuesta = MsgBox("DEBE INTRODUCIR 'URL' DE ENVÍO DEL CLIENTE", MsgBoxStyle.Exclamation, "")
                            Exit Function
                        End If
                End Select
        End Select

        ' Uniqueness check: no other row in the mode's table may have the same name.
        sSqlTmp = ""

        Select Case iProcedencia
            Case 21
                sSqlTmp = "SELECT * FROM ClientesMaster"
                sSqlTmp = sSqlTmp & " WHERE nbClienteMaster = ?"
                ' For a modification the client's own row is excluded, so saving without renaming
                ' does not count as a duplicate.
                Select Case sTipo
                    Case "M"
                        sSqlTmp = sSqlTmp & " AND idClienteMaster <> ?"
                End Select
            Case 22
                sSqlTmp = "SELECT * FROM Clientes"
                sSqlTmp = sSqlTmp & " WHERE nbCliente = ?"
                Select Case sTipo
                    Case "M"
                        sSqlTmp = sSqlTmp & " AND idCliente <> ?"
                End Select
        End Select

        sqlTab = New DataTable

        Try
            odaDat = New OdbcDataAdapter(sSqlTmp, odbcMysql)
            ' Bound by position in ? order: the name first, then the id for "M". For example, name
            ' X and id 12 give nbCliente = 'X' AND idCliente <> 12.
            odaDat.SelectCommand.Parameters.AddWithValue("nbCliente", Trim(txt_nbCliente.Text))
            If sTipo = "M" Then
                odaDat.SelectCommand.Parameters.AddWithValue("idCliente", Trim(txt_idCliente.Text))
            End If
            odaDat.Fill(sqlTab)
            odaDat.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSqlTmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        ' Any row found means the name is already taken.
        If sqlTab.Rows.Count > 0 Then
            Respuesta = MsgBox("YA EXISTE UN CLIENTE CON EL MISMO NOMBRE", MsgBoxStyle.Exclamation, "")
            sqlTab = Nothing
            Exit Function
        Else
            sqlTab = Nothing
        End If

        ' Reached only after every check has passed.
        Comprobar_Datos_Entrada = True

    End Function

    ''' <summary>
    ''' Writes the form to the mode's table. "A" obtains a new id and "M" takes the id shown on the
    ''' form. The row is then looked up by that id, and an UPDATE or an INSERT is built depending on
    ''' whether it exists. Most values are inlined through FormatMysqlText, while the master id and
    ''' the priority go into lParametros as positional ? parameters.
    ''' </summary>
    Sub Grabar_Cliente(ByVal sMovimiento As String)

        Dim iCli As Integer, sSqlTmp As String, sSql As String, sTabla As String, sUsrMod As String
        ' Holds the values for the ? placeholders in the order they appear in the SQL text; that
        ' order is what binds each value.
        Dim lParametros As New System.Collections.Generic.List(Of String)
        Dim odaDat As OdbcDataAdapter
        Dim sqlTab As DataTable

        Select Case sMovimiento
            Case "A"

                Select Case iProcedencia
                    Case 21
                        ' Sacar_Maximo_id_Tabla supplies the id for the new row. The id is shown
                        ' on the form so later actions target that row.
                        iCli = Sacar_Maximo_id_Tabla("ClientesMaster", "idClienteMaster", "")
                    Case 22
                        iCli = Sacar_Maximo_id_Tabla("Clientes", "idCliente", "")
                End Select

                txt_idCliente.Text = Trim(iCli)

            Case "M"
                ' The text of txt_idCliente is converted implicitly to Integer.
                iCli = txt_idCliente.Text
        End Select

        sSqlTmp = ""
        sTabla = ""

        Select Case iProcedencia
            Case 21
                sSqlTmp = "SELECT * FROM ClientesMaster"
                sSqlTmp = sSqlTmp & " WHERE idClienteMaster = " & iCli.ToString
                sTabla = "ClientesMaster"
            Case 22
                sSqlTmp = "SELECT * FROM Clientes"
                sSqlTmp = sSqlTmp & " WHERE idCliente = " & iCli.ToString
                sTabla = "Clientes"
        End Select

        sqlTab = New DataTable

        ' If this lookup fails, nothing is written.
        Try
            odaDat = New OdbcDataAdapter(sSqlTmp, odbcMysql)
            odaDat.Fill(sqlTab)
            odaDat.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' An existing row leads to an UPDATE and a missing one to an INSERT. An "A" save normally
        ' takes the INSERT branch and an "M" save the UPDATE branch.
        If sqlTab.Rows.Count > 0 Then


            ' The key column is set to its own value, so every following assignment can start with
            ' a comma.
            sSql = "UPDATE " & sTabla & " SET "
            Select Case iProcedencia
                Case 21
                    sSql = sSql & "idClienteMaster=" & Trim(iCli)
                    sSql = sSql & ",nbClienteMaster='" & FormatMysqlText(Trim(txt_nbCliente.Text)) & "'"
                Case 22
                    sSql = sSql & "idCliente=" & Trim(iCli)
                    sSql = sSql & ",nbCliente='" & FormatMysqlText(Trim(txt_nbCliente.Text)) & "'"
                    ' First ? of the UPDATE, so lParametros(0) is the master id.
                    sSql = sSql & ",idClienteMaster=?"
                    lParametros.Add(Trim(txt_idClienteMaster.Text))
            End Select

            ' Contacts are only written when not empty, so clearing a contact field on the form
            ' keeps the stored value.
            If Trim(txt_Contacto1_Nombre.Text) <> "" Then
                sSql = sSql & ",Contacto1_Nombre=" & "'" & FormatMysqlText(Trim(txt_Contacto1_Nombre.Text)) & "'"
            End If
            If Trim(txt_Contacto2_Nombre.Text) <> "" Then
                sSql = sSql & ",Contacto2_Nombre=" & "'" & FormatMysqlText(Trim(txt_Contacto2_Nombre.Text)) & "'"
            End If
            If Trim(txt_Contacto3_Nombre.Text) <> "" Then
                sSql = sSql & ",Contacto3_Nombre=" & "'" & FormatMysqlText(Trim(txt_Contacto3_Nombre.Text)) & "'"
            End If

            If Trim(txt_Contacto1_Telefono.Text) <> "" Then
                sSql = sSql & ",Contacto1_Telefono=" & "'" & FormatMysqlText(Trim(txt_Contacto1_Telefono.Text)) & "'"
            End If
            If Trim(txt_Contacto2_Telefono.Text) <> "" Then
                sSql = sSql & ",Contacto2_Telefono=" & "'" & FormatMysqlText(Trim(txt_Contacto2_Telefono.Text)) & "'"
            End If
            If Trim(txt_Contacto3_Telefono.Text) <> "" Then
                sSql = sSql & ",Contacto3_Telefono=" & "'" & FormatMysqlText(Trim(txt_Contacto3_Telefono.Text)) & "'"
            End If

            If Trim(txt_Contacto1_email.Text) <> "" Then
                sSql = sSql & ",Contacto1_email=" & "'" & FormatMysqlText(Trim(txt_Contacto1_email.Text)) & "'"
            End If
            If Trim(txt_Contacto2_email.Text) <> "" Then
                sSql = sSql & ",Contacto2_email=" & "'" & FormatMysqlText(Trim(txt_Contacto2_email.Text)) & "'"
            End If
            If Trim(txt_Contacto3_email.Text) <> "" Then
                sSql = sSql & ",Contacto3_email=" & "'" & FormatMysqlText(Trim(txt_Contacto3_email.Text)) & "'"
            End If
            Select Case iProcedencia
                Case 21
                Case 22
                    ' Service mode writes the delivery type, the trace flags, the error mail and
                    ' the fields of the selected type only; the stored fields of other types keep
                    ' their values.
                    sSql = sSql & ",idTipoEnvio=" & Trim(cb_idTipoEnvio.SelectedItem.indice)
                    ' Convert.ToInt16 turns True into 1 and False into 0, so the flags are stored
                    ' as 1 or 0.
                    sSql = sSql & ",Trace=" & Trim(Convert.ToInt16(chk_Trace.Checked))
                    sSql = sSql & ",TraceEnvios=" & Trim(Convert.ToInt16(chk_TraceEnvio.Checked))
                    sSql = sSql & ",emailError=" & "'" & Trim(Convert.ToInt16(chk_emailError.Checked)) & "'"
                    sSql = sSql & ",emailErrorAdd=" & "'" & FormatMysqlText(Trim(txt_emailErrorAdd.Text)) & "'"
                    ' When given, the priority is the second ? after the master id. For example,
                    ' master "7" and priority "3" give lParametros {"7","3"}, bound in that order.
                    ' An empty priority keeps the stored value.
                    If Trim(txt_Prioridad.Text) <> "" Then
                        sSql = sSql & ",Prioridad=?"
                        lParametros.Add(Trim(txt_Prioridad.Text))
                    End If
                    Select Case cb_idTipoEnvio.SelectedItem.indice
                        Case 1 ' FTP
                            sSql = sSql & ",Envio_ftp_Host=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Host.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Password.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Directorio=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Directorio.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Puerto=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Puerto.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Cuenta=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Cuenta.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Passive=" & Trim(Convert.ToInt16(chk_Envio_ftp_Passive.Checked))
                            sSql = sSql & ",Envio_ftp_ftps=" & Trim(Convert.ToInt16(chk_Envio_ftps.Checked))
                        Case 4
                            sSql = sSql & ",Envio_ftp_Host=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Host.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Password.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Directorio=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Directorio.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Puerto=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Puerto.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Cuenta=" & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Cuenta.Text)) & "'"
                            sSql = sSql & ",Envio_ftp_Passive=" & Trim(Convert.ToInt16(chk_Envio_ftp_Passive.Checked))
                            ' For SFTP the Envio_ftp_ftps column stores the key-file flag, which
                            ' dgvCLI_CellClick reads back.
                            sSql = sSql & ",Envio_ftp_ftps=" & Trim(Convert.ToInt16(chk_SFTP_key_file.Checked))
                            If chk_SFTP_key_file.Checked = True And Trim(txtKeyFile.Text) <> "" Then
                                ' SalvarFicheroKey is called while the SQL is still being built,
                                ' before the statement is executed.
                                Call SalvarFicheroKey(iCli, Trim(txtKeyFile.Text))
                            End If

                        Case 2
                            sSql = sSql & ",Envio_http_url=" & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & ",Envio_http_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_http_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 5
                            sSql = sSql & ",Envio_http_url=" & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & ",Envio_http_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_http_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 6
                            sSql = sSql & ",Envio_http_url=" & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & ",Envio_http_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_http_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 3
                            sSql = sSql & ",Envio_mail_Direccion=" & "'" & FormatMysqlText(Trim(txt_Envio_mail_Direccion.Text)) & "'"
                            sSql = sSql & ",Envio_mail_BCC=" & "'" & Trim(Convert.ToInt16(chk_Envio_mail_BCC.Checked)) & "'"
                        Case 7
                            sSql = sSql & ",Envio_http_url=" & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & ",Envio_http_Usuario=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & ",Envio_http_Password=" & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                    End Select
                    If Trim(txt_Observaciones.Text) <> "" Then
                        sSql = sSql & ",Observaciones=" & "'" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
                    End If
                    ' Written for every service-client update, so an unticked box stores 0.
                    sSql = sSql & ",idCuarentena=" & Trim(Convert.ToInt16(chk_idCuarentena.Checked))
            End Select

            ' Audit text made of today's date, the hour and minute padded to two digits, the user
            ' id and the machine name, cut to 50 characters by Mid.
            sUsrMod = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) &
                          String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" &
                          Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

            ' The WHERE clause comes last, after every SET item.
            Select Case iProcedencia
                Case 21
                    sSql = sSql & " WHERE idClienteMaster = " & iCli.ToString
                Case 22
                    sSql = sSql & " WHERE idCliente = " & iCli.ToString
            End Select

        Else

            ' The INSERT is built in two passes, one for the column list and one for the value
            ' list. Each Select Case in the value pass must mirror the column pass, so the nth
            ' value lands in the nth column.
            sSql = "INSERT INTO " & sTabla & " ("
            Select Case iProcedencia
                Case 21
                    sSql = sSql & "idClienteMaster"
                    sSql = sSql & ",nbClienteMaster"
                Case 22
                    sSql = sSql & "idCliente"
                    sSql = sSql & ",nbCliente"
                    sSql = sSql & ",idClienteMaster"
            End Select
            ' Contacts are always inserted, with empty ones stored as ''.
            sSql = sSql & ",Contacto1_Nombre"
            sSql = sSql & ",Contacto2_Nombre"
            sSql = sSql & ",Contacto3_Nombre"
            sSql = sSql & ",Contacto1_Telefono"
            sSql = sSql & ",Contacto2_Telefono"
            sSql = sSql & ",Contacto3_Telefono"
            sSql = sSql & ",Contacto1_email"
            sSql = sSql & ",Contacto2_email"
            sSql = sSql & ",Contacto3_email"
            Select Case iProcedencia
                Case 21
                Case 22
                    sSql = sSql & ",idTipoEnvio"
                    sSql = sSql & ",Trace"
                    sSql = sSql & ",TraceEnvios"
                    sSql = sSql & ",emailError"
                    sSql = sSql & ",emailErrorAdd"
                    ' Prioridad is always listed as a column; its value is either a parameter or
                    ' 0.
                    sSql = sSql & ",Prioridad"
                    Select Case cb_idTipoEnvio.SelectedItem.indice
                        Case 1 ' FTP
                            sSql = sSql & ",Envio_ftp_Host"
                            sSql = sSql & ",Envio_ftp_Usuario"
                            sSql = sSql & ",Envio_ftp_Password"
                            sSql = sSql & ",Envio_ftp_Directorio"
                            sSql = sSql & ",Envio_ftp_Puerto"
                            sSql = sSql & ",Envio_ftp_Cuenta"
                            sSql = sSql & ",Envio_ftp_Passive"
                            sSql = sSql & ",Envio_ftp_ftps"
                        Case 4
                            sSql = sSql & ",Envio_ftp_Host"
                            sSql = sSql & ",Envio_ftp_Usuario"
                            sSql = sSql & ",Envio_ftp_Password"
                            sSql = sSql & ",Envio_ftp_Directorio"
                            sSql = sSql & ",Envio_ftp_Puerto"
                            sSql = sSql & ",Envio_ftp_Cuenta"
                            sSql = sSql & ",Envio_ftp_Passive"
                            sSql = sSql & ",Envio_ftp_ftps"
                        Case 2
                            sSql = sSql & ",Envio_http_url"
                            sSql = sSql & ",Envio_http_Usuario"
                            sSql = sSql & ",Envio_http_Password"
                        Case 5
                            sSql = sSql & ",Envio_http_url"
                            sSql = sSql & ",Envio_http_Usuario"
                            sSql = sSql & ",Envio_http_Password"
                        Case 6
                            sSql = sSql & ",Envio_http_url"
                            sSql = sSql & ",Envio_http_Usuario"
                            sSql = sSql & ",Envio_http_Password"
                        Case 3
                            sSql = sSql & ",Envio_mail_Direccion"
                            sSql = sSql & ",Envio_mail_BCC"
                        Case 7
                            sSql = sSql & ",Envio_http_url"
                            sSql = sSql & ",Envio_http_Usuario"
                            sSql = sSql & ",Envio_http_Password"
                    End Select
                    sSql = sSql & ",Observaciones"
                    sSql = sSql & ",idCuarentena"
            End Select
            ' usrAlta is the last column and gets the audit text built below.
            sSql = sSql & ",usrAlta"
            sSql = sSql & ") VALUES ("
            Select Case iProcedencia
                Case 21
                    sSql = sSql & Trim(iCli)
                    sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_nbCliente.Text)) & "'"
                Case 22
                    sSql = sSql & Trim(iCli)
                    sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_nbCliente.Text)) & "'"
                    ' The master id is the first ?, ahead of any priority parameter, which keeps
                    ' lParametros in placeholder order.
                    sSql = sSql & ",?"
                    lParametros.Add(Trim(txt_idClienteMaster.Text))
            End Select
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto1_Nombre.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto2_Nombre.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto3_Nombre.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto1_Telefono.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto2_Telefono.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto3_Telefono.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto1_email.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto2_email.Text)) & "'"
            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Contacto3_email.Text)) & "'"
            Select Case iProcedencia
                Case 21
                Case 22
                    sSql = sSql & "," & Trim(cb_idTipoEnvio.SelectedItem.indice)
                    sSql = sSql & "," & Trim(Convert.ToInt16(chk_Trace.Checked))
                    sSql = sSql & "," & Trim(Convert.ToInt16(chk_TraceEnvio.Checked))
                    sSql = sSql & "," & Trim(Convert.ToInt16(chk_emailError.Checked))
                    sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_emailErrorAdd.Text)) & "'"
                    If Trim(txt_Prioridad.Text) <> "" Then
                        sSql = sSql & ",?"
                        lParametros.Add(Trim(txt_Prioridad.Text))
                    Else
                        ' An empty priority is stored as 0, so the number of values still matches
                        ' the number of columns.
                        sSql = sSql & ",0"
                    End If
                    Select Case cb_idTipoEnvio.SelectedItem.indice
                        Case 1 ' FTP
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Host.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Password.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Directorio.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Puerto.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Cuenta.Text)) & "'"
                            sSql = sSql & "," & Trim(Convert.ToInt16(chk_Envio_ftp_Passive.Checked))
                            sSql = sSql & "," & Trim(Convert.ToInt16(chk_Envio_ftps.Checked))
                        Case 4
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Host.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Password.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Directorio.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Puerto.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_ftp_Cuenta.Text)) & "'"
                            sSql = sSql & "," & Trim(Convert.ToInt16(chk_Envio_ftp_Passive.Checked))
                            ' As in the UPDATE, the SFTP key-file flag goes into the
                            ' Envio_ftp_ftps column.
                            sSql = sSql & "," & Trim(Convert.ToInt16(chk_SFTP_key_file.Checked))
                            If chk_SFTP_key_file.Checked = True And Trim(txtKeyFile.Text) <> "" Then
                                Call SalvarFicheroKey(iCli, Trim(txtKeyFile.Text))
                            End If
                        Case 2
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 5
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 6
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                        Case 3
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_mail_Direccion.Text)) & "'"
                            sSql = sSql & "," & "'" & Trim(Convert.ToInt16(chk_Envio_mail_BCC.Checked)) & "'"
                        Case 7
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_url.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Usuario.Text)) & "'"
                            sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Envio_http_Password.Text)) & "'"
                    End Select

                    ' Remarks are always inserted, including an empty ''.
                    sSql = sSql & "," & "'" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
                    sSql = sSql & "," & Trim(Convert.ToInt16(chk_idCuarentena.Checked))
            End Select

            ' For example, date text D, time 9:05, user 4 and machine M give "D-0905-4-M", cut to
            ' 50 characters.
            sUsrMod = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) &
                          String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" &
                          Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

            sSql = sSql & "," & "'" & sUsrMod & "'"
            sSql = sSql & ")"

        End If

        sqlTab = Nothing

        ' The parameters are named p0, p1 and so on, but ODBC binds them by position, so only the
        ' list order matters.
        Try
            Dim mConsulta3 As New OdbcCommand(sSql, odbcMysql)
            For i As Integer = 0 To lParametros.Count - 1
                mConsulta3.Parameters.AddWithValue("p" & i.ToString, lParametros(i))
            Next
            mConsulta3.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the SQL text and the error are shown; the caller still goes on to refresh
            ' and show its message.
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Sets idCuarentena on every Servicios row of the client to the current state of
    ''' chk_idCuarentena, 1 if ticked and 0 if not. btnModificar_Click calls it after the client row
    ''' has been saved.
    ''' </summary>
    Sub Cuarentena_Cliente_Servicios(iCli As Integer, sMovimiento As String)

        Dim sSql As String = "UPDATE  Servicios SET idCuarentena=" & Trim(Convert.ToInt16(chk_idCuarentena.Checked))
        sSql = sSql & " WHERE idCliente = " & Trim(iCli)

        Try
            Dim mConsulta3 As New OdbcCommand(sSql, odbcMysql)
            mConsulta3.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Query by example: each non-empty field becomes an exact-match condition joined with AND, and
    ''' the resulting text is passed to Cargar_Clientes_Datagrid as its third argument.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        ' Starts empty, so when no field is filled the grid receives an empty filter.
        Dim sSql As String = ""

        ' Each value is passed to FormatMysqlText untrimmed, so leading or trailing spaces take
        ' part in the match.
        If Trim(txt_Observaciones.Text) <> "" Then
            sSql = sSql & " AND Observaciones = " & "'" & FormatMysqlText(txt_Observaciones.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Cuenta.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Cuenta = " & "'" & FormatMysqlText(txt_Envio_ftp_Cuenta.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Puerto.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Puerto = " & "'" & FormatMysqlText(txt_Envio_ftp_Puerto.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Directorio.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Directorio = " & "'" & FormatMysqlText(txt_Envio_ftp_Directorio.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Password.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Password = " & "'" & FormatMysqlText(txt_Envio_ftp_Password.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Usuario.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Usuario = " & "'" & FormatMysqlText(txt_Envio_ftp_Usuario.Text) & "'"
        End If
        If Trim(txt_Envio_ftp_Host.Text) <> "" Then
            sSql = sSql & " AND Envio_ftp_Host = " & "'" & FormatMysqlText(txt_Envio_ftp_Host.Text) & "'"
        End If

        If Trim(txt_Envio_http_Password.Text) <> "" Then
            sSql = sSql & " AND Envio_http_Password = " & "'" & FormatMysqlText(txt_Envio_http_Password.Text) & "'"
        End If
        If Trim(txt_Envio_http_Usuario.Text) <> "" Then
            sSql = sSql & " AND Envio_http_Usuario = " & "'" & FormatMysqlText(txt_Envio_http_Usuario.Text) & "'"
        End If
        If Trim(txt_Envio_http_url.Text) <> "" Then
            sSql = sSql & " AND Envio_http_url = " & "'" & FormatMysqlText(txt_Envio_http_url.Text) & "'"
        End If

        If Trim(txt_Envio_mail_Direccion.Text) <> "" Then
            sSql = sSql & " AND Envio_mail_Direccion = " & "'" & FormatMysqlText(txt_Envio_mail_Direccion.Text) & "'"
        End If

        If Trim(txt_emailErrorAdd.Text) <> "" Then
            sSql = sSql & " AND emailErrorAdd = " & "'" & FormatMysqlText(txt_emailErrorAdd.Text) & "'"
        End If

        If Trim(txt_Contacto3_Telefono.Text) <> "" Then
            sSql = sSql & " AND Contacto3_Telefono = " & "'" & FormatMysqlText(txt_Contacto3_Telefono.Text) & "'"
        End If
        If Trim(txt_Contacto3_email.Text) <> "" Then
            sSql = sSql & " AND Contacto3_email = " & "'" & FormatMysqlText(txt_Contacto3_email.Text) & "'"
        End If
        If Trim(txt_Contacto3_Nombre.Text) <> "" Then
            sSql = sSql & " AND Contacto3_Nombre = " & "'" & FormatMysqlText(txt_Contacto3_Nombre.Text) & "'"
        End If

        If Trim(txt_Contacto2_Telefono.Text) <> "" Then
            sSql = sSql & " AND Contacto2_Telefono = " & "'" & FormatMysqlText(txt_Contacto2_Telefono.Text) & "'"
        End If
        If Trim(txt_Contacto2_email.Text) <> "" Then
            sSql = sSql & " AND Contacto2_email = " & "'" & FormatMysqlText(txt_Contacto2_email.Text) & "'"
        End If
        If Trim(txt_Contacto2_Nombre.Text) <> "" Then
            sSql = sSql & " AND Contacto2_Nombre = " & "'" & FormatMysqlText(txt_Contacto2_Nombre.Text) & "'"
        End If

        If Trim(txt_Contacto1_Telefono.Text) <> "" Then
            sSql = sSql & " AND Contacto1_Telefono = " & "'" & FormatMysqlText(txt_Contacto1_Telefono.Text) & "'"
        End If
        If Trim(txt_Contacto1_email.Text) <> "" Then
            sSql = sSql & " AND Contacto1_email = " & "'" & FormatMysqlText(txt_Contacto1_email.Text) & "'"
        End If
        If Trim(txt_Contacto1_Nombre.Text) <> "" Then
            sSql = sSql & " AND Contacto1_Nombre = " & "'" & FormatMysqlText(txt_Contacto1_Nombre.Text) & "'"
        End If

        If Trim(txt_idClienteMaster.Text) <> "" Then
            sSql = sSql & " AND idClienteMaster = " & "'" & FormatMysqlText(txt_idClienteMaster.Text) & "'"
        End If

        If Trim(txt_idCliente.Text) <> "" Then
            sSql = sSql & " AND idCliente = " & "'" & FormatMysqlText(txt_idCliente.Text) & "'"
        End If
        ' The delivery-type filter uses the numeric code without quotes.
        If cb_idTipoEnvio.SelectedIndex <> -1 Then
            sSql = sSql & " AND idTipoEnvio = " & cb_idTipoEnvio.SelectedItem.indice.ToString
        End If

        If Trim(txt_nbCliente.Text) <> "" Then
            sSql = sSql & " AND nbCliente = " & "'" & FormatMysqlText(txt_nbCliente.Text) & "'"
        End If

        Select Case iProcedencia
            Case 21 ' ClientesMaster names its columns nbClienteMaster / idClienteMaster
                ' The spaces around the names keep the replacement exact. " AND nbCliente = "
                ' becomes " AND nbClienteMaster = ", while " AND idClienteMaster = " is left alone
                ' because idCliente is not followed by a space there.
                Call Cargar_Clientes_Datagrid(dgvCLI, -1, Replace(Replace(sSql, " nbCliente ", " nbClienteMaster "), " idCliente ", " idClienteMaster "), TIPO_CLIENTE_MASTER)
            Case 22
                ' The same master rule as in Refrescar_Formulario: no master chosen lists all
                ' service clients, otherwise only that master's.
                If cbCli.SelectedIndex < 0 Then
                    Call Cargar_Clientes_Datagrid(dgvCLI, -1, sSql, TIPO_CLIENTE_ENVIOS)
                Else
                    Call Cargar_Clientes_Datagrid(dgvCLI, cbCli.SelectedItem.indice, sSql, TIPO_CLIENTE_ENVIOS)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The path label and box are shown only while a key file is ticked. This also fires when code
    ''' sets CheckState, as dgvCLI_CellClick and the type handler do.
    ''' </summary>
    Private Sub chk_SFTP_key_file_CheckedChanged(sender As Object, e As EventArgs) Handles chk_SFTP_key_file.CheckedChanged
        If chk_SFTP_key_file.CheckState = CheckState.Checked Then
            Label19.Visible = True
            txtKeyFile.Visible = True
        Else
            Label19.Visible = False
            txtKeyFile.Visible = False
        End If
    End Sub

    Private Sub txtKeyFile_TextChanged(sender As Object, e As EventArgs) Handles txtKeyFile.TextChanged

    End Sub
End Class
