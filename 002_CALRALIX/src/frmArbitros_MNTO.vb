Option Explicit On
Imports System.Data.Odbc

''' <summary>
''' Maintenance form for the Arbitros table. The dgvMnto grid lists the rows for the current
''' CodigoDeporte, and clicking a row copies it into the edit fields. Aceptar, Modificar and
''' Eliminar then insert, update or delete through the shared odbcMysql connection, and each success
''' ends in Refrescar_Formulario. The shared values iRowItem, CodigoDeporte, SiNo and Nivel_Usuario
''' are read and written here but are not declared in this class.
''' </summary>
Public Class frmArbitros_MNTO
    Private Sub frmArbitros_MNTO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The province combo is laid exactly over the province text box, so
        ' cb_Pais_SelectedIndexChanged can swap which one is visible without moving the layout.
        cb_Provincia.Left = txt_Provincia.Left
        cb_Provincia.Width = txt_Provincia.Width
        Call Cargar_Paises_Combo(cb_Pais)
        Call Cargar_Conceptos_Deportes_Combo(cb_Division, 5, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")
    End Sub
    ''' <summary>
    ''' Reloads the grid with no extra filter for whatever CodigoDeporte holds at the moment of the
    ''' call.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()
        Call Cargar_Arbitros_Datagrid(dgvMnto, CodigoDeporte, "")
    End Sub
    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        Call Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim sSql As String

        ' A No answer returns before any SQL is built, so nothing is deleted and the fields keep
        ' their values.
        SiNo = MsgBox("SE VA A ELIMINAR EL ÁRBITRO" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        If SiNo = vbNo Then Exit Sub

        ' ODBC binds parameters by the position of each "?", not by name, so the single value
        ' added below fills the only placeholder.
        sSql = "DELETE FROM Arbitros"
        sSql = sSql & " WHERE idArbitro = ?"
        Try
            Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd.Parameters.AddWithValue("@idArbitro", Trim(txt_idArbitro.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Call MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        Call Refrescar_Formulario("B", "ÁRBITRO")
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        ' Chequear_Campos and Grabar_Arbitro each show their own message before returning False,
        ' so the success message and the refresh run only when both pass.
        If Chequear_Campos("M") = False Then Exit Sub
        If Grabar_Arbitro("M") = False Then Exit Sub
        Call Refrescar_Formulario("M", "ÁRBITRO")
    End Sub
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Dim sSql As String = ""

        'Sustituir * por % para las búsquedas LIKE
        txt_nbArbitro.Text = Replace(txt_nbArbitro.Text, "*", "%")
        ' The replacement is written back into the text boxes, so after a search they show % in
        ' place of *.
        txt_ncArbitro.Text = Replace(txt_ncArbitro.Text, "*", "%")
        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_Provincia.Text = Replace(txt_Provincia.Text, "*", "%")
        txt_Colegio.Text = Replace(txt_Colegio.Text, "*", "%")
        txt_Observaciones.Text = Replace(txt_Observaciones.Text, "*", "%")

        ' Each non-empty field appends an " AND ..." clause to a string that starts empty. With no
        ' criteria the loader gets the same empty filter that Refrescar_Formulario passes, and
        ' otherwise the fragment always begins with " AND".
        If Trim(txt_idArbitro.Text) <> "" Then
            sSql = sSql & " AND idArbitro = '" & FormatMysqlText(txt_idArbitro.Text) & "'"
        End If
        If Trim(txt_idArbitroOpta.Text) <> "" Then
            sSql = sSql & " AND idArbitroOpta = '" & FormatMysqlText(txt_idArbitroOpta.Text) & "'"
        End If
        If Trim(txt_nbArbitro.Text) <> "" Then
            ' A field switches to LIKE only when it contains a %. For example, "Gar*" becomes
            ' "Gar%" and yields nbArbitro LIKE 'Gar%', while "Garcia" yields an exact nbArbitro =
            ' 'Garcia'.
            If InStr(txt_nbArbitro.Text, "%") > 0 Then
                sSql = sSql & " AND nbArbitro LIKE '" & FormatMysqlText(txt_nbArbitro.Text) & "'"
            Else
                sSql = sSql & " AND nbArbitro = '" & FormatMysqlText(txt_nbArbitro.Text) & "'"
            End If
        End If
        If Trim(txt_ncArbitro.Text) <> "" Then
            If InStr(txt_ncArbitro.Text, "%") > 0 Then
                sSql = sSql & " AND ncArbitro LIKE '" & FormatMysqlText(txt_ncArbitro.Text) & "'"
            Else
                sSql = sSql & " AND ncArbitro = '" & FormatMysqlText(txt_ncArbitro.Text) & "'"
            End If
        End If

        ' Pais, Profesion, InternacionalNro and Division have no * replacement and no LIKE branch,
        ' so they always match exactly.
        If Trim(txt_Pais.Text) <> "" Then
            sSql = sSql & " AND Pais = '" & FormatMysqlText(txt_Pais.Text) & "'"
        End If

        If Trim(txt_Localidad.Text) <> "" Then
            If InStr(txt_Localidad.Text, "%") > 0 Then
                sSql = sSql & " AND Localidad LIKE '" & FormatMysqlText(txt_Localidad.Text) & "'"
            Else
                sSql = sSql & " AND Localidad =  '" & FormatMysqlText(txt_Localidad.Text) & "'"
            End If
        End If

        If Trim(txt_Provincia.Text) <> "" Then
            If InStr(txt_Provincia.Text, "%") > 0 Then
                sSql = sSql & " AND Provincia LIKE '" & FormatMysqlText(txt_Provincia.Text) & "'"
            Else
                sSql = sSql & " AND Provincia = '" & FormatMysqlText(txt_Provincia.Text) & "'"
            End If
        End If

        ' The on-screen D-M-A date is converted to the AMD layout, the same conversion
        ' Grabar_Arbitro applies when it saves FechaNac, so the comparison uses the stored layout.
        If Trim(txt_FechaNac.Text) <> "" Then
            sSql = sSql & " AND FechaNac = '" & FormatMysqlText(Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD")) & "'"
        End If

        If Trim(txt_Profesion.Text) <> "" Then
            sSql = sSql & " AND Profesion = '" & FormatMysqlText(txt_Profesion.Text) & "'"
        End If

        If Trim(txt_InternacionalNro.Text) <> "" Then
            sSql = sSql & " AND InternacionalNro = '" & FormatMysqlText(txt_InternacionalNro.Text) & "'"
        End If
        If Trim(txt_Division.Text) <> "" Then
            sSql = sSql & " AND Division = '" & FormatMysqlText(txt_Division.Text) & "'"
        End If

        ' A checked box narrows the search to idTipoArbitro = 1. An unchecked box adds no filter
        ' at all, so rows with 0 cannot be searched for on their own.
        If chk_idTipoArbitro.Checked = True Then
            sSql = sSql & " AND idTipoArbitro = " & 1
        End If

        If Trim(txt_Colegio.Text) <> "" Then
            If InStr(txt_Colegio.Text, "%") > 0 Then
                sSql = sSql & " AND Colegio LIKE '" & FormatMysqlText(txt_Colegio.Text) & "'"
            Else
                sSql = sSql & " AND Colegio = '" & FormatMysqlText(txt_Colegio.Text) & "'"
            End If
        End If

        If Trim(txt_Observaciones.Text) <> "" Then
            If InStr(txt_Observaciones.Text, "%") > 0 Then
                sSql = sSql & " AND Observaciones LIKE '" & FormatMysqlText(txt_Observaciones.Text) & "'"
            Else
                sSql = sSql & " AND Observaciones = '" & FormatMysqlText(txt_Observaciones.Text) & "'"
            End If
        End If

        Call Cargar_Arbitros_Datagrid(dgvMnto, CodigoDeporte, sSql)
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Chequear_Campos("A") = False Then Exit Sub
        If Grabar_Arbitro("A") = False Then Exit Sub
        Call Refrescar_Formulario("A", "ÁRBITRO")
    End Sub
    Public Sub Refrescar_Formulario(sMovimiento As String, ByVal sTitulo As String)
        ' Setting iRowItem back to -1 drops the selected-row marker that dgvMnto_CellClick sets.
        iRowItem = -1
        ' A movement code other than A, M or B shows no message, but the fields are still cleared
        ' and the grid reloaded.
        Select Case sMovimiento
            Case "A"
                Call MsgBox(sTitulo & " DADO DE ALTA", vbOKOnly + vbInformation, "")
            Case "M"
                Call MsgBox(sTitulo & " MODIFICADO", vbOKOnly + vbInformation, "")
            Case "B"
                Call MsgBox(sTitulo & " ELIMINADO", vbOKOnly + vbInformation, "")
        End Select
        Call Limpiar_Campos()
        Call Cargar_Arbitros_Datagrid(dgvMnto, CodigoDeporte, "")
    End Sub
    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        Dim i As Short

        ' RowIndex is -1 for a header click, which skips all of the copying below.
        iRowItem = e.RowIndex
        If iRowItem <> -1 Then
            Call Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)

            txt_nbArbitro.Text = dgvMnto.Rows(iRowItem).Cells("nbArbitro").Value
            ' txt_idArbitro holds the key that btnEliminar_Click and Grabar_Arbitro("M") later use
            ' in their WHERE clauses.
            txt_idArbitro.Text = dgvMnto.Rows(iRowItem).Cells("idArbitro").Value
            txt_ncArbitro.Text = dgvMnto.Rows(iRowItem).Cells("ncArbitro").Value
            txt_idArbitroOpta.Text = dgvMnto.Rows(iRowItem).Cells("idArbitroOpta").Value
            ' The index is reset first so that a country with no match leaves nothing selected,
            ' which makes Chequear_Campos refuse a save. Each change fires
            ' cb_Pais_SelectedIndexChanged, which sets txt_Pais and reloads the province list.
            cb_Pais.SelectedIndex = -1
            For i = 0 To cb_Pais.Items.Count - 1
                If cb_Pais.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("Pais").Value Then
                    cb_Pais.SelectedIndex = i
                    Exit For
                End If
            Next
            txt_Localidad.Text = dgvMnto.Rows(iRowItem).Cells("Localidad").Value
            ' This runs after the country selection has reloaded provinces, so the row's stored
            ' province text is what stays in txt_Provincia.
            txt_Provincia.Text = dgvMnto.Rows(iRowItem).Cells("Provincia").Value
            ' The stored AMD date is converted back to D-M-A, the reverse of the conversion used
            ' when searching and saving.
            txt_FechaNac.Text = Formatear_Fechas(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value, "AMD", "D-M-A")
            txt_Profesion.Text = dgvMnto.Rows(iRowItem).Cells("Profesion").Value
            ' Any non-zero value gives True. Setting Checked fires
            ' chk_idTipoArbitro_CheckedChanged, which enables or disables txt_InternacionalNro to
            ' match.
            chk_idTipoArbitro.Checked = Convert.ToBoolean(dgvMnto.Rows(iRowItem).Cells("idTipoArbitro").Value)
            txt_InternacionalNro.Text = dgvMnto.Rows(iRowItem).Cells("InternacionalNro").Value
            ' The visible text is cleared as well as the index, so a Division value that matches
            ' no item leaves the combo blank. Chequear_Campos then rejects the save until a
            ' division is chosen.
            cb_Division.SelectedIndex = -1
            cb_Division.Text = ""
            For i = 0 To cb_Division.Items.Count - 1
                If cb_Division.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("Division").Value Then
                    cb_Division.SelectedIndex = i
                    Exit For
                End If
            Next
            txt_Colegio.Text = dgvMnto.Rows(iRowItem).Cells("Colegio").Value
            txt_Observaciones.Text = dgvMnto.Rows(iRowItem).Cells("Observaciones").Value

            ' False puts the form in edit mode: Aceptar is disabled and Modificar is enabled.
            Call Activar_Desactivar_Botones(False)
        End If
    End Sub
    Private Sub dgvCompe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub
    ''' <summary>
    ''' Clears every field through the shared helper, then returns the buttons to new-record mode.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        Call Activar_Desactivar_Botones(True)
    End Sub
    ''' <summary>
    ''' bActivo True means new-record mode (Aceptar on, Modificar off) and False means editing an
    ''' existing row. btnEliminar's state set here is overwritten by the level check that follows.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo

        ' Only Nivel_Usuario 99 gets Eliminar enabled, and in either mode, even with no row
        ' selected. Every other level has it disabled whatever bActivo is.
        Select Case Nivel_Usuario
            Case 99
                btnEliminar.Enabled = True
            Case Else
                btnEliminar.Enabled = False
        End Select
    End Sub
    Private Sub cb_Pais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        ' txt_Pais is cleared first, so deselecting the country also empties the value that
        ' Grabar_Arbitro writes and btnBuscar filters on.
        txt_Pais.Text = ""
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice

            ' Provinces are reloaded for the selected country's indice. If the country has any,
            ' the combo replaces the text box; otherwise the province is typed freely.
            Call Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" & txt_Pais.Text & "'", True)
            cb_Provincia.Visible = False
            txt_Provincia.Visible = True
            If cb_Provincia.Items.Count > 0 Then
                cb_Provincia.Visible = True
                txt_Provincia.Visible = False
            End If
        End If
    End Sub
    Private Sub cb_Division_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Division.SelectedIndexChanged
        If cb_Division.SelectedIndex >= 0 Then
            ' txt_Division mirrors the selected item's indice. Grabar_Arbitro writes it unquoted
            ' into the Division column.
            txt_Division.Text = cb_Division.SelectedItem.indice
        End If
    End Sub
    Private Sub cb_Provincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Provincia.SelectedIndexChanged
        If cb_Provincia.SelectedIndex >= 0 Then
            ' The province name (nombre), not an id, is what gets stored, unlike Pais and
            ' Division, which store indice.
            txt_Provincia.Text = cb_Provincia.SelectedItem.nombre
        End If
    End Sub
    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, showing a message and moving focus
    ''' to the offending control. It returns True only when every check passes and no other row has
    ''' the same nbArbitro.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Dim dt As DataTable, sSql As String

        Chequear_Campos = False
        If Trim(txt_nbArbitro.Text) = "" Then
            Call MsgBox("DEBE DE INDICAR EL NOMBRE DEL ÁRBITRO", vbOKOnly + vbExclamation, "")
            txt_nbArbitro.Focus()
            Exit Function
        End If
        If Trim(txt_ncArbitro.Text) = "" Then
            Call MsgBox("DEBE DE INDICAR EL NOMBRE COMPLETO DEL ÁRBITRO", vbOKOnly + vbExclamation, "")
            txt_ncArbitro.Focus()
            Exit Function
        End If
        If cb_Pais.SelectedIndex < 0 Then
            Call MsgBox("DEBE DE INDICAR EL PAÍS DEL ÁRBITRO", vbOKOnly + vbExclamation, "")
            cb_Pais.Focus()
            Exit Function
        End If
        If Trim(txt_FechaNac.Text) <> "" Then
            ' Date checking is delegated to Fecha_Correcta; on a False result this method only
            ' moves the focus.
            If Fecha_Correcta(True, "FECHA DE NACIMIENTO", txt_FechaNac.Text, "DMA", 10, "-", True) = False Then
                txt_FechaNac.Focus()
                Exit Function
            End If
        End If
        If Trim(txt_InternacionalNro.Text) <> "" Then
            If IsNumeric(txt_InternacionalNro.Text) = False Then
                Call MsgBox("EL NÚMERO DE INTERNACIONALIDADES DEBE DE SER UN VALOR NUMÉRICO", vbOKOnly + vbExclamation, "")
                txt_InternacionalNro.Focus()
                Exit Function
            End If
        End If
        ' Division is required because both the UPDATE and the INSERT in Grabar_Arbitro append
        ' txt_Division with no fallback for an empty value.
        If cb_Division.SelectedIndex < 0 Then
            Call MsgBox("DEBE DE INDICAR DIVISIÓN DEL ÁRBITRO", vbOKOnly + vbExclamation, "")
            cb_Division.Focus()
            Exit Function
        End If
        ' The Opta id is optional, but when given it must be numeric, since Grabar_Arbitro writes
        ' it unquoted.
        If Trim(txt_idArbitroOpta.Text) <> "" AndAlso IsNumeric(txt_idArbitroOpta.Text) = False Then
            Call MsgBox("EL id Opta DEBE DE SER UN VALOR NUMÉRICO", vbOKOnly + vbExclamation, "")
            txt_idArbitroOpta.Focus()
            Exit Function
        End If

        ' The name must be unique. For "A" any existing row with the same name blocks the save.
        ' For "M" the edited row is excluded, so editing row 7 named X while row 12 is also named
        ' X reports ID = 12.
        sSql = "SELECT * FROM Arbitros"
        sSql = sSql & " WHERE nbArbitro = ?"

        Select Case sMovimiento
            Case "A"
            Case "M"
                sSql = sSql & " AND idArbitro <> " & Trim(txt_idArbitro.Text)
        End Select
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@nbArbitro", Trim(txt_nbArbitro.Text))
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            Call MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            ' Jumping to Salir leaves the function with the False value set at its start.
            GoTo Salir
        End Try
        If dt.Rows.Count > 0 Then
            Call MsgBox("YA EXISTE UN ÁRBITRO CON EL MISMO NOMBRE ID = " & Trim(dt.Rows(0)("idArbitro")))
            dt = Nothing
            Exit Function
        End If
        dt = Nothing
        Chequear_Campos = True
Salir:
    End Function
    ''' <summary>
    ''' Chooses between UPDATE and INSERT by whether a row with txt_idArbitro already exists, not by
    ''' sMovimiento directly. It returns True only when the statement runs without an exception.
    ''' </summary>
    Public Function Grabar_Arbitro(ByVal sMovimiento As String) As Boolean
        Dim dt As DataTable, sSql As String
        Dim i As Integer
        Dim sUsrModif As String, sUsrAlta As String

        Grabar_Arbitro = False

        Select Case sMovimiento
            Case "A"
                ' For a new record the id comes from Sacar_Maximo_id_Tabla and is written into
                ' txt_idArbitro, so the existence check and the INSERT below both use it.
                i = Sacar_Maximo_id_Tabla("Arbitros", "idArbitro", "")
                txt_idArbitro.Text = i.ToString
            Case "M"
                ' For a modification the key text is converted implicitly to the Integer i,
                ' because Option Strict is not set in this file.
                i = txt_idArbitro.Text
        End Select

        ' This lookup decides the branch. A new id normally finds no row and takes the INSERT,
        ' while an edited id finds its row and takes the UPDATE.
        sSql = "SELECT * FROM Arbitros"
        sSql = sSql & " WHERE idArbitro = " & txt_idArbitro.Text
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sSql, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            Call MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Function
        End Try
        If dt.Rows.Count > 0 Then
            ' The UPDATE rewrites nearly every column. Empty optional texts become '', so clearing
            ' Localidad, Provincia, Profesion, Colegio or Observaciones clears them in the table.
            sSql = "UPDATE Arbitros SET "
            sSql = sSql & "idArbitro=" & Trim(i)
            sSql = sSql & ",nbArbitro='" & FormatMysqlText(Trim(txt_nbArbitro.Text)) & "'"
            sSql = sSql & ",ncArbitro='" & FormatMysqlText(Trim(txt_ncArbitro.Text)) & "'"
            sSql = sSql & ",Pais='" & Trim(txt_Pais.Text) & "'"
            If Trim(txt_Localidad.Text) <> "" Then
                sSql = sSql & ",Localidad='" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            Else
                sSql = sSql & ",Localidad=''"
            End If
            If Trim(txt_Provincia.Text) <> "" Then
                sSql = sSql & ",Provincia='" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'"
            Else
                sSql = sSql & ",Provincia=''"
            End If
            ' FechaNac, InternacionalNro and idArbitroOpta are written only when filled, so
            ' emptying them in the form leaves the stored values unchanged on update.
            If Trim(txt_FechaNac.Text) <> "" Then
                sSql = sSql & ",FechaNac='" & Trim(Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD")) & "'"
            End If
            If Trim(txt_Profesion.Text) <> "" Then
                sSql = sSql & ",Profesion='" & FormatMysqlText(Trim(txt_Profesion.Text)) & "'"
            Else
                sSql = sSql & ",Profesion=''"
            End If
            ' Convert.ToInt16 turns the check state into 1 for True and 0 for False.
            sSql = sSql & ",idTipoArbitro=" & Trim(CInt(Convert.ToInt16(chk_idTipoArbitro.Checked)))
            If Trim(txt_InternacionalNro.Text) <> "" Then
                sSql = sSql & ",InternacionalNro=" & Trim(txt_InternacionalNro.Text)
            End If
            sSql = sSql & ",Division=" & Trim(txt_Division.Text)
            If Trim(txt_Colegio.Text) <> "" Then
                sSql = sSql & ",Colegio='" & FormatMysqlText(Trim(txt_Colegio.Text)) & "'"
            Else
                sSql = sSql & ",Colegio=''"
            End If
            If Trim(txt_Observaciones.Text) <> "" Then
                sSql = sSql & ",Observaciones='" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
            Else
                sSql = sSql & ",Observaciones=''"
            End If
            sSql = sSql & ",idDeporte=" & Trim(CodigoDeporte)
            If Trim(txt_idArbitroOpta.Text) <> "" Then
                sSql = sSql & ",idArbitroOpta=" & Trim(Trim(txt_idArbitroOpta.Text))
            End If
            ' The audit stamp joins sFechaHoy, the hour and minute as HHmm, the user id and the
            ' machine with "-", then Mid cuts it to 50 characters. For example, 9:05 gives "0905".
            sUsrModif = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)
            sSql = sSql & ",usrModif='" & Trim(sUsrModif) & "'"
            sSql = sSql & " WHERE idArbitro = " & txt_idArbitro.Text
        Else
            ' The INSERT always lists all sixteen columns. Unlike the UPDATE, an empty date
            ' becomes '' and an empty InternacionalNro or idArbitroOpta becomes 0.
            sSql = "INSERT INTO Arbitros ("
            sSql = sSql & "idArbitro"
            sSql = sSql & ",nbArbitro"
            sSql = sSql & ",ncArbitro"
            sSql = sSql & ",Pais"
            sSql = sSql & ",Localidad"
            sSql = sSql & ",Provincia"
            sSql = sSql & ",FechaNac"
            sSql = sSql & ",Profesion"
            sSql = sSql & ",idTipoArbitro"
            sSql = sSql & ",InternacionalNro"
            sSql = sSql & ",Division"
            sSql = sSql & ",Colegio"
            sSql = sSql & ",Observaciones"
            sSql = sSql & ",idDeporte"
            sSql = sSql & ",idArbitroOpta"
            sSql = sSql & ",usrAlta"
            sSql = sSql & ") VALUES ("
            sSql = sSql & Trim(i)
            sSql = sSql & ",'" & FormatMysqlText(Trim(txt_nbArbitro.Text)) & "'"
            sSql = sSql & ",'" & FormatMysqlText(Trim(txt_ncArbitro.Text)) & "'"
            sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Pais.Text)) & "'"
            If Trim(txt_Localidad.Text) <> "" Then
                sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            Else
                sSql = sSql & ",''"
            End If
            If Trim(txt_Provincia.Text) <> "" Then
                sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Provincia.Text)) & "'"
            Else
                sSql = sSql & ",''"
            End If
            If Trim(txt_FechaNac.Text) <> "" Then
                sSql = sSql & ",'" & Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") & "'"
            Else
                sSql = sSql & ",''"
            End If
            If Trim(txt_Profesion.Text) <> "" Then
                sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Profesion.Text)) & "'"
            Else
                sSql = sSql & ",''"
            End If
            sSql = sSql & "," & Trim(CInt(Convert.ToInt16(chk_idTipoArbitro.Checked)))
            If Trim(txt_InternacionalNro.Text) <> "" Then
                sSql = sSql & "," & Trim(txt_InternacionalNro.Text)
            Else
                sSql = sSql & "," & 0
            End If
            sSql = sSql & "," & Trim(txt_Division.Text)
            If Trim(txt_Colegio.Text) <> "" Then
                sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Colegio.Text)) & "'"
            Else
                sSql = sSql & ",''"
            End If
            If Trim(txt_Observaciones.Text) <> "" Then
                sSql = sSql & ",'" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
            Else
                sSql = sSql & ",''"
            End If
            sSql = sSql & "," & Trim(CodigoDeporte)
            If Trim(txt_idArbitroOpta.Text) <> "" Then
                sSql = sSql & "," & Trim(txt_idArbitroOpta.Text)
            Else
                sSql = sSql & "," & 0
            End If
            sUsrAlta = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)
            sSql = sSql & ",'" & sUsrAlta & "'"
            sSql = sSql & ")"
        End If
        dt = Nothing
        Try
            ' Success means only that ExecuteNonQuery did not throw; the number of affected rows
            ' is not checked.
            Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd.ExecuteNonQuery()
            Grabar_Arbitro = True
        Catch ex As Exception
            Call MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
        End Try
    End Function
    Private Sub chk_idTipoArbitro_CheckedChanged(sender As Object, e As EventArgs) Handles chk_idTipoArbitro.CheckedChanged
        ' Unchecking only disables the box without clearing it, so a value already typed is still
        ' saved.
        txt_InternacionalNro.Enabled = chk_idTipoArbitro.Checked
    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Filters dgvMnto on the nbArbitro column each time the search text changes.
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, "nbArbitro")
    End Sub
End Class
