Imports System.Data.Odbc
Public Class frmEntrenadores
    ''' <summary>
    ''' Places the form at frmMenu's position and sets up the layout. It then loads the sport grid,
    ''' the trainers of the current sport (shared CodigoDeporte, with an empty extra filter), the
    ''' country combo and the trainer-type combo. NombreDeporte and CodigoDeporte are shared with
    ''' the rest of the program, so the form opens on whatever sport was last selected.
    ''' </summary>
    Private Sub frmEntrenadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        '
        dgvDep.Top = ToolStrip.Top + ToolStrip.Height + 5
        dgvDep.Left = ToolStrip.Left + 10
        ' The province combo takes the text box's left and width, so it sits in the same spot.
        ' cb_Pais_SelectedIndexChanged can then show one or the other by toggling Visible.
        cb_Provincia.Left = txt_Provincia.Left
        cb_Provincia.Width = txt_Provincia.Width
        '
        txtDep.Text = NombreDeporte
        Call Cargar_Deportes_DataGrid(dgvDep, "", True)
        Call Cargar_Entrenadores_Datagrid(dgvMnto, CodigoDeporte, "")
        Call Cargar_Paises_Combo(cb_Pais)
        Call Cargar_Conceptos_Combo(True, cb_idTipoEntrenador, 25, "idConcepto", "", "-1")
    End Sub
    ''' <summary>
    ''' BringToFront runs before the toggle so that, when shown, the sport grid draws over the
    ''' trainer list and the edit fields.
    ''' </summary>
    Private Sub menuCbDep_Click(sender As Object, e As EventArgs) Handles menuCbDep.Click
        dgvDep.BringToFront()
        If dgvDep.Visible = True Then
            dgvDep.Visible = False
        Else
            dgvDep.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' e.RowIndex is -1 for a header click, so only data rows switch sport. The row index is kept
    ''' in the shared iRowDep.
    ''' </summary>
    Private Sub dgvDep_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellClick
        iRowDep = e.RowIndex
        Cursor = Cursors.WaitCursor
        If iRowDep >= 0 Then
            Call Cambiar_Deporte(iRowDep)
        End If
        Cursor = Cursors.Default
    End Sub
    Private Sub dgvDep_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellContentClick
    End Sub
    ''' <summary>
    ''' The sport grid holds the code in column 1 and the name in column 0. The form is cleared
    ''' first, so a trainer from the previous sport can't stay loaded in edit mode. The trainer list
    ''' is then reloaded for the new code. The parameter shadows the shared iRowDep.
    ''' </summary>
    Sub Cambiar_Deporte(ByVal iRowDep As Int16)
        Call Limpiar_Campos()
        dgvDep.Visible = False
        '
        CodigoDeporte = dgvDep(1, iRowDep).Value
        NombreDeporte = dgvDep(0, iRowDep).Value
        txtDep.Text = NombreDeporte
        '
        Call Cargar_Entrenadores_Datagrid(dgvMnto, CodigoDeporte, "")
    End Sub
    ''' <summary>
    ''' Add is validate, then save, then refresh. Each step stops the chain when it returns False,
    ''' and each failure has already shown its own message.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Chequear_Campos("A") Then
            If Grabar_Entrenador("A") Then
                Call Refrescar_Formulario("A", "ENTRENADOR")
            End If
        End If
    End Sub
    ''' <summary>
    ''' "A", "M" or "B" picks the confirmation text. Any other code shows no message but still
    ''' clears and reloads. iRowItem is reset to -1, so no grid row counts as selected afterwards.
    ''' </summary>
    Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        iRowItem = -1
        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADO DE ALTA", MsgBoxStyle.Information, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADO", MsgBoxStyle.Information, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADO", MsgBoxStyle.Information, "")
        End Select
        Call Limpiar_Campos()
        Call Cargar_Entrenadores_Datagrid(dgvMnto, CodigoDeporte, "")
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub
    ''' <summary>
    ''' Turns every non-blank field into a condition of the form " AND column = 'value'" and reloads
    ''' the current sport's trainers with that fragment. A "*" typed by the user is changed to "%"
    ''' and written back into the box. A text field containing "%" uses LIKE, others use equality.
    ''' For example, "Gar*" becomes "Gar%" and adds " AND nbEntrenador LIKE 'Gar%'".
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        txt_nbEntrenador.Text = Replace(txt_nbEntrenador.Text, "*", "%")
        txt_ncEntrenador.Text = Replace(txt_ncEntrenador.Text, "*", "%")
        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_Provincia.Text = Replace(txt_Provincia.Text, "*", "%")
        '
        Dim sFiltro As String = ""

        ' Id Entrenador
        If Trim(txt_idEntrenador.Text) <> "" Then
            sFiltro = sFiltro & " AND idEntrenador = '" & FormatMysqlText(Trim(txt_idEntrenador.Text)) & "'"
        End If
        ' Id Opta
        If Trim(txt_idEntrenadorOpta.Text) <> "" Then
            sFiltro = sFiltro & " AND idEntrenadorOpta = '" & FormatMysqlText(Trim(txt_idEntrenadorOpta.Text)) & "'"
        End If
        ' Nombre
        If Trim(txt_nbEntrenador.Text) <> "" Then
            If InStr(txt_nbEntrenador.Text, "%") > 0 Then
                sFiltro = sFiltro & " AND nbEntrenador LIKE '" & FormatMysqlText(txt_nbEntrenador.Text) & "'"
            Else
                sFiltro = sFiltro & " AND nbEntrenador = '" & FormatMysqlText(txt_nbEntrenador.Text) & "'"
            End If
        End If
        ' Nombre completo
        If Trim(txt_ncEntrenador.Text) <> "" Then
            If InStr(txt_ncEntrenador.Text, "%") > 0 Then
                sFiltro = sFiltro & " AND ncEntrenador LIKE '" & FormatMysqlText(txt_ncEntrenador.Text) & "'"
            Else
                sFiltro = sFiltro & " AND ncEntrenador = '" & FormatMysqlText(txt_ncEntrenador.Text) & "'"
            End If
        End If
        ' Id Tipo de Entrenador
        If Trim(txt_idTipoEntrenador.Text) <> "" Then
            ' The ids, the type and the country always compare with equality, even when the text
            ' contains "%".
            sFiltro = sFiltro & " AND idTipoEntrenador = '" & FormatMysqlText(Trim(txt_idTipoEntrenador.Text)) & "'"
        End If
        ' Pais
        If Trim(txt_Pais.Text) <> "" Then
            sFiltro = sFiltro & " AND Pais = '" & FormatMysqlText(txt_Pais.Text) & "'"
        End If
        ' Localidad
        If Trim(txt_Localidad.Text) <> "" Then
            If InStr(txt_Localidad.Text, "%") > 0 Then
                sFiltro = sFiltro & " AND Localidad LIKE '" & FormatMysqlText(txt_Localidad.Text) & "'"
            Else
                sFiltro = sFiltro & " AND Localidad =  '" & FormatMysqlText(txt_Localidad.Text) & "'"
            End If
        End If
        ' Provincia
        If Trim(txt_Provincia.Text) <> "" Then
            If InStr(txt_Provincia.Text, "%") > 0 Then
                sFiltro = sFiltro & " AND Provincia LIKE '" & FormatMysqlText(txt_Provincia.Text) & "'"
            Else
                sFiltro = sFiltro & " AND Provincia = '" & FormatMysqlText(txt_Provincia.Text) & "'"
            End If
        End If
        ' FechaNac
        If Trim(txt_FechaNac.Text) <> "" Then
            ' The typed day-month-year date is converted with Formatear_Fechas from "D-M-A" to
            ' "AMD" before the comparison, so only an exact birth date matches.
            sFiltro = sFiltro & " AND FechaNac = '" & FormatMysqlText(Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD")) & "'"
        End If
        '
        Call Cargar_Entrenadores_Datagrid(dgvMnto, CodigoDeporte, sFiltro)
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") Then
            If Grabar_Entrenador("M") Then
                Call Refrescar_Formulario("M", "ENTRENADOR")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks for Yes/No confirmation, then deletes the trainer whose id is in txt_idEntrenador. ODBC
    ''' binds "?" placeholders by position, so the parameter name plays no part. On error it shows
    ''' the SQL and the exception and skips the refresh, so the fields stay as they were. The button
    ''' is only enabled by dgvMnto_CellClick.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        SiNo = MsgBox("SE VA A ELIMINAR EL ENTRENADOR" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbYesNo + vbQuestion, "")
        If SiNo = vbNo Then
            Exit Sub
        End If
        Dim sSQL As String = "DELETE  FROM Entrenadores"
        sSQL = sSQL & " WHERE idEntrenador = ?"
        Try
            With New OdbcCommand(sSQL, odbcMysql)
                .Parameters.AddWithValue("@idEntrenador", Trim(txt_idEntrenador.Text))
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        Call Refrescar_Formulario("B", "ENTRENADOR")
    End Sub
    ''' <summary>
    ''' Clears every field through the shared helper and unlocks the id box. It then returns the
    ''' buttons to add mode.
    ''' </summary>
    Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        txt_idEntrenador.ReadOnly = False
        Call Activar_Desactivar_Botones(True)
    End Sub
    ''' <summary>
    ''' True means add mode (only Aceptar enabled), False means edit mode (Modificar and Eliminar
    ''' enabled). The two states exclude each other.
    ''' </summary>
    Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
    End Sub
    ''' <summary>
    ''' Passes True to Maximizar_Minimizar_GroupBox. dgvMnto_CellClick passes False when a row is
    ''' chosen.
    ''' </summary>
    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        Call Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
    End Sub
    ''' <summary>
    ''' Copies the clicked row into the edit fields by column name, skipping header clicks (-1).
    ''' </summary>
    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        iRowItem = e.RowIndex
        If iRowItem <> -1 Then
            Call Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
            txt_nbEntrenador.Text = dgvMnto.Rows(iRowItem).Cells("nbEntrenador").Value ' nbEntrenador 
            txt_idEntrenador.Text = dgvMnto.Rows(iRowItem).Cells("idEntrenador").Value ' idEntrenador 
            txt_ncEntrenador.Text = dgvMnto.Rows(iRowItem).Cells("nCEntrenador").Value ' nCEntrenador 
            txt_idEntrenadorOpta.Text = dgvMnto.Rows(iRowItem).Cells("idEntrenadorOpta").Value ' idEntrenadorOpta 
            '
            cb_idTipoEntrenador.SelectedIndex = -1
            For x As Int16 = 0 To cb_idTipoEntrenador.Items.Count - 1
                If cb_idTipoEntrenador.Items(x).indice = dgvMnto.Rows(iRowItem).Cells("idTipoEntrenador").Value Then
                    cb_idTipoEntrenador.SelectedIndex = x
                    Exit For
                End If
            Next
            cb_Pais.SelectedIndex = -1
            For x As Int16 = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(x).indice = dgvMnto.Rows(iRowItem).Cells("Pais").Value Then
                    cb_Pais.SelectedIndex = x
                    Exit For
                End If
            Next
            ' These lines run after the country selection has reloaded the province list. That
            ' order lets txt_Provincia end up holding the row's value.
            txt_Localidad.Text = dgvMnto.Rows(iRowItem).Cells("Localidad").Value ' Localidad 
            txt_Provincia.Text = dgvMnto.Rows(iRowItem).Cells("Provincia").Value ' Provincia 
            '
            If Len(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value) = 4 Then
                txt_FechaNac.Text = Trim(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value)
            Else
                txt_FechaNac.Text = Formatear_Fechas(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value, "AMD", "D-M-A")
            End If
            Call Activar_Desactivar_Botones(False)
            '
            Select Case Nivel_Usuario
                Case 99
                    btnEliminar.Enabled = True
                Case Else
                    btnEliminar.Enabled = False
            End Select
            ' The id is locked because the save and the delete both use this box as the record
            ' key.
            txt_idEntrenador.ReadOnly = True
        End If
    End Sub
    Private Sub dgvMnto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick
    End Sub
    ''' <summary>
    ''' Copies the country key into txt_Pais, which the search and the save read. It then reloads
    ''' provinces for that country. The text box shows by default, and the combo replaces it only
    ''' when the country has at least one province, so other countries take free text.
    ''' </summary>
    Private Sub cb_Pais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice
            Call Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" & txt_Pais.Text & "'", True)
            cb_Provincia.Visible = False
            txt_Provincia.Visible = True
            If cb_Provincia.Items.Count > 0 Then
                cb_Provincia.Visible = True
                txt_Provincia.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' txt_idTipoEntrenador holds the key that Grabar_Entrenador writes unquoted into the UPDATE or
    ''' INSERT.
    ''' </summary>
    Private Sub cb_idTipoEntrenador_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoEntrenador.SelectedIndexChanged
        If cb_idTipoEntrenador.SelectedIndex >= 0 Then
            txt_idTipoEntrenador.Text = cb_idTipoEntrenador.SelectedItem.indice
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when every check passes. A failure shows a message, focuses the offending
    ''' control and exits with the initial False. The checks run in this order: name, full name,
    ''' type, country, birth date (required and passed to Fecha_Correcta), Opta id, then a name that
    ''' is not already taken.
    ''' </summary>
    Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Chequear_Campos = False
        If Trim(txt_nbEntrenador.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE DEL ENTRENADOR", MsgBoxStyle.Exclamation, "")
            txt_nbEntrenador.Focus()
            Exit Function
        End If
        If Trim(txt_ncEntrenador.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE COMPLETO DEL ENTRENADOR", MsgBoxStyle.Exclamation, "")
            txt_ncEntrenador.Focus()
            Exit Function
        End If
        If cb_idTipoEntrenador.SelectedIndex < 0 Then
            MsgBox("DEBE DE INDICAR EL TIPO / CARGO DEL ENTRENADOR", MsgBoxStyle.Exclamation, "")
            cb_idTipoEntrenador.Focus()
            Exit Function
        End If
        If cb_Pais.SelectedIndex < 0 Then
            MsgBox("DEBE DE INDICAR EL PAÍS DEL ENTRENADOR", MsgBoxStyle.Exclamation, "")
            cb_Pais.Focus()
            Exit Function
        End If
        If Trim(txt_FechaNac.Text) <> "" Then
            If Not Fecha_Correcta(True, "FECHA DE NACIMIENTO", txt_FechaNac.Text, "DMA", 10, "-", True) Then
                txt_FechaNac.Focus()
                Exit Function
            End If
        Else
            MsgBox("Debe de introducir la FECHA DE NACIMIENTO del Jugador", MsgBoxStyle.Exclamation, "")
            txt_FechaNac.Focus()
            Exit Function
        End If
        ' IsNumeric rejects blank text, so the Opta id is required too. Grabar_Entrenador later
        ' passes the value through CInt, so "12" is stored as 12.
        If Not IsNumeric(Trim(txt_idEntrenadorOpta.Text)) Then
            MsgBox("Id idOpta debeb ser númerico", MsgBoxStyle.Exclamation, "")
            txt_idEntrenadorOpta.Focus()
            Exit Function
        End If

        ' Chequear si existe por Nombre,
        Dim sSQLtmp As String = "SELECT * FROM Entrenadores"
        sSQLtmp = sSQLtmp & " WHERE nbEntrenador = ?"
        Select Case sMovimiento
            Case "A"
            Case "M"
                sSQLtmp = sSQLtmp & " AND idEntrenador <> ?"
        End Select
        Dim dtTmp As New DataTable
        Try
            With New OdbcDataAdapter(sSQLtmp, odbcMysql)
                .SelectCommand.Parameters.AddWithValue("@nbEntrenador", Trim(txt_nbEntrenador.Text))
                If sMovimiento = "M" Then
                    .SelectCommand.Parameters.AddWithValue("@idEntrenador", Trim(txt_idEntrenador.Text))
                End If
                .Fill(dtTmp)
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        ' Only the first conflicting id is reported.
        If dtTmp.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN ENTRENADOR CON EL MISMO NOMBRE ID = " & Trim(dtTmp.Rows(0)("idEntrenador")))
            dtTmp = Nothing
            Exit Function
        End If
        dtTmp = Nothing

        ' Campos NULL
        '   Ninguno
        Chequear_Campos = True
    End Function
    ''' <summary>
    ''' Chooses between UPDATE and INSERT by whether a row with the id in txt_idEntrenador already
    ''' exists, not by sMovimiento. For "A", the id comes from Sacar_Maximo_id_Tabla and is written
    ''' into the box before that lookup. For "M", it is read from the locked box. Returns True only
    ''' when the final statement runs without an exception.
    ''' </summary>
    Function Grabar_Entrenador(ByVal sMovimiento As String) As Boolean
        Grabar_Entrenador = False
        '
        Dim iId As Integer
        Select Case sMovimiento
            Case "A"
                iId = Sacar_Maximo_id_Tabla("Entrenadores", "idEntrenador", "")
                txt_idEntrenador.Text = iId.ToString
            Case "M"
                ' VB converts the text to Integer implicitly. In edit mode the box is read-only
                ' and was filled from the grid.
                iId = txt_idEntrenador.Text
        End Select

        ' chequear Campos NULL 
        '
        Dim dtTmp As DataTable
        Dim sSQLtmp As String = "SELECT * FROM Entrenadores"
        ' The id is concatenated without quotes, so the box must hold a number.
        sSQLtmp = sSQLtmp & " WHERE idEntrenador = " & txt_idEntrenador.Text
        dtTmp = New DataTable
        Try
            With New OdbcDataAdapter(sSQLtmp, odbcMysql)
                .Fill(dtTmp)
                .Dispose()
            End With
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQLtmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        ' When the row exists, every editable column is updated, along with idDeporte set to the
        ' current CodigoDeporte and the usrModif stamp. Saving while another sport is selected
        ' therefore assigns the trainer to that sport.
        If dtTmp.Rows.Count > 0 Then
            sSQLtmp = "UPDATE Entrenadores SET "
            sSQLtmp = sSQLtmp & "idEntrenador=" & Trim(iId)
            sSQLtmp = sSQLtmp & ",nbEntrenador='" & FormatMysqlText(Trim(txt_nbEntrenador.Text)) & "'"
            sSQLtmp = sSQLtmp & ",ncEntrenador='" & FormatMysqlText(Trim(txt_ncEntrenador.Text)) & "'"
            sSQLtmp = sSQLtmp & ",Pais='" & FormatMysqlText(Trim(txt_Pais.Text)) & "'"
            sSQLtmp = sSQLtmp & ",idTipoEntrenador=" & Trim(txt_idTipoEntrenador.Text)
            sSQLtmp = sSQLtmp & ",idEntrenadorOpta=" & Trim(CInt(Trim(txt_idEntrenadorOpta.Text)))
            ' A blank locality or province is stored as an empty string rather than left
            ' unchanged.
            If Trim(txt_Localidad.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",Localidad='" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            Else
                sSQLtmp = sSQLtmp & ",Localidad=''"
            End If
            If Trim(txt_Provincia.Text) <> "" Then
                sSQLtmp = sSQLtmp & ",Provincia='" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'"
            Else
                sSQLtmp = sSQLtmp & ",Provincia=''"
            End If
            ' A blank date leaves FechaNac out of the UPDATE, which keeps the stored value, while
            ' the INSERT writes ''. Four-character text such as "1975" is saved as a year;
            ' anything else is converted from "D-M-A" to "AMD".
            Select Case Trim(txt_FechaNac.Text)
                Case ""
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSQLtmp = sSQLtmp & ",FechaNac='" & Trim(txt_FechaNac.Text) & "'"
                    Else
                        sSQLtmp = sSQLtmp & ",FechaNac='" & Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") & "'"
                    End If
            End Select
            sSQLtmp = sSQLtmp & ",idDeporte=" & Trim(CodigoDeporte)
            '
            Dim sAccUsuario As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)
            sSQLtmp = sSQLtmp & ",usrModif='" & sAccUsuario & "'"

            sSQLtmp = sSQLtmp & " WHERE idEntrenador = " & txt_idEntrenador.Text
        Else
            ' New row: same values in the same column order as the UPDATE, plus usrAlta instead of
            ' usrModif.
            sSQLtmp = "INSERT INTO Entrenadores ("
            sSQLtmp = sSQLtmp & "idEntrenador"
            sSQLtmp = sSQLtmp & ",nbEntrenador"
            sSQLtmp = sSQLtmp & ",ncEntrenador"
            sSQLtmp = sSQLtmp & ",Pais"
            sSQLtmp = sSQLtmp & ",idTipoEntrenador"
            sSQLtmp = sSQLtmp & ",idEntrenadorOpta"
            sSQLtmp = sSQLtmp & ",Localidad"
            sSQLtmp = sSQLtmp & ",Provincia"
            sSQLtmp = sSQLtmp & ",FechaNac"
            sSQLtmp = sSQLtmp & ",idDeporte"
            sSQLtmp = sSQLtmp & ",usrAlta"
            sSQLtmp = sSQLtmp & ") VALUES ("
            sSQLtmp = sSQLtmp & Trim(iId)
            sSQLtmp = sSQLtmp & ",'" & FormatMysqlText(Trim(txt_nbEntrenador.Text)) & "'"
            sSQLtmp = sSQLtmp & ",'" & FormatMysqlText(Trim(txt_ncEntrenador.Text)) & "'"
            sSQLtmp = sSQLtmp & ",'" & FormatMysqlText(Trim(txt_Pais.Text)) & "'"
            sSQLtmp = sSQLtmp & "," & Trim(txt_idTipoEntrenador.Text)
            sSQLtmp = sSQLtmp & "," & Trim(CInt(Trim(txt_idEntrenadorOpta.Text)))
            sSQLtmp = sSQLtmp & ",'" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            sSQLtmp = sSQLtmp & ",'" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'"
            Select Case Trim(txt_FechaNac.Text)
                Case ""
                    sSQLtmp = sSQLtmp & ",''"
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSQLtmp = sSQLtmp & ",'" & Trim(txt_FechaNac.Text) & "'"
                    Else
                        sSQLtmp = sSQLtmp & ",'" & Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") & "'"
                    End If
            End Select
            sSQLtmp = sSQLtmp & "," & Trim(CodigoDeporte)

            '
            Dim sAccUsuario As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)
            sSQLtmp = sSQLtmp & ",'" & sAccUsuario & "'"

            sSQLtmp = sSQLtmp & ")"
        End If
        dtTmp = Nothing
        ' On failure the SQL and the exception are shown and the function returns False, so
        ' callers skip Refrescar_Formulario and the fields stay for correction. For "A",
        ' txt_idEntrenador already holds the new id at this point.
        Try
            With New OdbcCommand(sSQLtmp, odbcMysql)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQLtmp) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Grabar_Entrenador = True
    End Function
    ''' <summary>
    ''' Stores the province's nombre, not its key, because Provincia is saved and searched as quoted
    ''' text.
    ''' </summary>
    Private Sub cb_Provincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Provincia.SelectedIndexChanged
        If cb_Provincia.SelectedIndex >= 0 Then
            txt_Provincia.Text = cb_Provincia.SelectedItem.nombre
        End If
    End Sub
    ''' <summary>
    ''' Every keystroke runs Buscar_en_Datagrid on the nbEntrenador column of the loaded trainer
    ''' grid.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, "nbEntrenador")
    End Sub
    ''' <summary>
    ''' Looks for the first sport row whose code in column 1 equals 1 and switches to it. It then
    ''' selects that row and scrolls it into view. If no row has that code, nothing changes.
    ''' Cambiar_Deporte also hides the sport grid.
    ''' </summary>
    Private Sub menuCbFutbol_Click(sender As Object, e As EventArgs) Handles menuCbFutbol.Click
        dgvDep.ClearSelection()
        For a As Int16 = 0 To dgvDep.RowCount - 1
            If dgvDep(1, a).Value = 1 Then
                Call Cambiar_Deporte(a)
                dgvDep.Rows(a).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = a
                Exit For
            End If
        Next
    End Sub
End Class
