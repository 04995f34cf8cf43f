' Maintains the CompeticionesCLF rows that give competitions a classification concept (idClasi)
' and a place range from DesdePuesto to HastaPuesto, reading and writing them over the shared ODBC
' connection. The user filters competitions by type, ticks them in dgvCom, and Sacar_Puestos lists
' the saved rows for the ticked ones in dgvPto after every change. Types 2, 11 and 6 are handled
' as group-phase competitions: only one may be ticked, its group phases fill cb_CodFase, choosing
' a phase fills cb_Grupo, and saves are keyed by phase and group as well. Clicking a dgvPto row
' loads it into the fields and switches to modify/delete mode keyed by idAuto, while
' Limpiar_Campos returns to new-entry mode. The tick count is kept in iNroCheckCom by every
' handler that loads, ticks or clears dgvCom.
Imports System.Data.Odbc
Public Class frmCompeticiones_CLASI
    ''' <summary>
    ''' Set True only when a save loop finishes without a validation or SQL failure;
    ''' btnAceptar_Click reads it after either save routine to decide whether to confirm and clear
    ''' the fields.
    ''' </summary>
    Private bPuestosGrabados As Boolean
    Private Sub frmCompeticiones_CLASI_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Opens aligned with the top-left corner of frmCom_MDI.
        Me.Top = frmCom_MDI.Top
        Me.Left = frmCom_MDI.Left

        ' Counter and flag are reset before the first type is selected, because setting
        ' SelectedIndex below fires cb_idTipoCompe_SelectedIndexChanged, which reloads dgvCom and
        ' adds the chkCom column only while bCheckCom is False.
        iNroCheckCom = 0 : bCheckCom = False

        Call Cargar_Conceptos_Combo(True, cb_idTipoCompe, 20, "idConcepto", "", "-1")
        cb_idTipoCompe.SelectedIndex = 0

        Call Cargar_Conceptos_Combo(True, cb_idClasi, 29, "nbConcepto", "", "-1")

    End Sub

    ''' <summary>
    ''' The column is appended at the end of the collection, so ColumnCount - 1 addresses it.
    ''' DisplayIndex 0 then shows it leftmost, while code still reaches it by its name, for example
    ''' "chkCom".
    ''' </summary>
    Public Sub Crear_CheckBoxColumn_Datagrid(ByVal dgv As DataGridView, ByVal sNombreCol As String)

        Dim chkCol As DataGridViewColumn = New DataGridViewCheckBoxColumn()

        chkCol.HeaderText = ""
        chkCol.Name = sNombreCol

        dgv.Columns.Add(chkCol)

        dgv.Columns(dgv.ColumnCount - 1).DisplayIndex = 0
        dgv.Columns(dgv.ColumnCount - 1).Width = 40

    End Sub
    ''' <summary>
    ''' Reloads dgvCom for the current CodigoDeporte and the selected type, passing the type as an
    ''' extra SQL filter, and resets the tick counter to match the freshly loaded grid.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()
        Call Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, " AND idTipoCompe = " & Trim(cb_idTipoCompe.SelectedItem.indice))
        iNroCheckCom = 0 : txtChkCom.Text = Trim(iNroCheckCom)
    End Sub
    Private Sub Agregar_Parametros(ByVal cmd As OdbcCommand, ByVal aValores As List(Of Object))

        Dim iii As Integer

        For iii = 0 To aValores.Count - 1
            cmd.Parameters.AddWithValue("@p" & Trim(iii), aValores(iii))
        Next

    End Sub
    ''' <summary>
    ''' The checkbox is toggled here by code on any click in the chkCom column. A value that was
    ''' True lowers iNroCheckCom, and a value that was False raises it. The cell is then inverted
    ''' and dgvPto is reloaded for the new set of ticks.
    ''' </summary>
    Private Sub dgvCompe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellClick

        Dim iFila, iColumna As Integer
        Dim sNombreCol As String
        Dim bMarcado As Object

        iFila = e.RowIndex
        iColumna = e.ColumnIndex

        ' A header click has RowIndex -1 and has no row to act on.
        If iFila = -1 Then
            Exit Sub
        End If

        sNombreCol = dgvCom.Columns(iColumna).Name
        If sNombreCol = "chkCom" Then
            bMarcado = dgvCom(iColumna, iFila).Value
            If bMarcado = True Then
                iNroCheckCom -= 1
            ElseIf bMarcado = False Then
                iNroCheckCom += 1
            End If
            dgvCom(iColumna, iFila).Value = Not CBool(dgvCom(iColumna, iFila).Value)
            dgvCom.Refresh()

            Call Sacar_Puestos()

        End If

        ' This block runs for a click in any column of a ticked row, not only the checkbox, so for
        ' group-phase types every such click reloads cb_CodFase through Sacar_Fases_Grupos.
        If dgvCom("chkCom", iFila).Value = True Then

            Select Case cb_idTipoCompe.SelectedItem.indice

                Case 2, 11, 6

                    ' With a second competition ticked the count is 2, so the new tick is undone
                    ' and the count returns to 1. This keeps a single competition as the source of
                    ' phases and groups.
                    If iNroCheckCom > 1 Then
                        MsgBox("NO SE PUEDE ELEGIR MÁS DE UNA COMPETICIÓN CON FASES DE GRUPOS", MsgBoxStyle.Exclamation, "")
                        iNroCheckCom -= 1
                        dgvCom("chkCom", iFila).Value = False

                    ElseIf Not Sacar_Fases_Grupos(dgvCom("idCompe", iFila).Value) Then
                        MsgBox("ESTA COMPETICIÓN NO TIENE FASES DE GRUPOS", MsgBoxStyle.Exclamation, "")
                        iNroCheckCom -= 1
                        dgvCom("chkCom", iFila).Value = False
                    End If

            End Select

        End If

        ' Shows the counter after any undo above, so the box matches the final tick state.
        txtChkCom.Text = Trim(iNroCheckCom)

    End Sub
    Private Sub dgvCompe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellContentClick

    End Sub
    ''' <summary>
    ''' Fills cb_CodFase with the group-type phases of competition iCom, highest CodFase first, each
    ''' captioned from Array_Titulos_Fases indexed by CodFase. Returns True when at least one phase
    ''' is found. On a query error it shows the SQL and the error and returns False with the combo
    ''' already emptied.
    ''' </summary>
    Public Function Sacar_Fases_Grupos(ByVal iCom As Object) As Boolean

        Dim dt As DataTable
        Dim sSql As String
        Dim iii As Integer

        Sacar_Fases_Grupos = False

        sSql = "SELECT * FROM CompeticionesFases"
        sSql = sSql & " WHERE idCompe = ?"
        sSql = sSql & "   AND TFases = " & Trim(3) '  FASE DE GRUPOS
        sSql = sSql & " ORDER BY CodFase DESC"

        cb_CodFase.Items.Clear()

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idCompe", Trim(iCom))
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Function
        End Try

        For iii = 0 To dt.Rows.Count - 1
            cb_CodFase.Items.Add(New addLista(Trim(Array_Titulos_Fases(dt.Rows(iii).Item("CodFase"))), dt.Rows(iii).Item("CodFase"), 0))
        Next

        dt = Nothing

        If cb_CodFase.Items.Count > 0 Then
            Sacar_Fases_Grupos = True
        End If

    End Function
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        ' Group-phase types save one row per phase group, and every other type saves one row per
        ' ticked competition.
        Select Case cb_idTipoCompe.SelectedItem.indice

            Case 2, 11, 6

                Call Grabar_Puestos_Grupos()

            Case Else

                Call Grabar_Puestos_Ligas()

        End Select

        ' Either routine leaves the flag False on a validation or SQL failure, so the fields stay
        ' filled for correction.
        If Not bPuestosGrabados Then Exit Sub

        MsgBox("PUESTOS DADOS DE ALTA", MsgBoxStyle.Information, "")
        Call Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' For each ticked competition, the routine writes the row keyed by idCompeUnico, the selected
    ''' idClasi and HastaTemporada 0. It updates that row when it exists and inserts it otherwise.
    ''' The first failure ends the loop, and rows already written stay in the table.
    ''' </summary>
    Public Sub Grabar_Puestos_Ligas()

        Dim dt As DataTable
        Dim sSql As String
        Dim ii As Short
        Dim aValores As List(Of Object)

        bPuestosGrabados = False

        For ii = 0 To dgvCom.RowCount - 1

            If dgvCom("chkCom", ii).Value = True Then

                ' A lookup on the same key decides between UPDATE and INSERT, so saving twice
                ' overwrites the place range instead of adding a second row.
                sSql = "SELECT * FROM CompeticionesCLF"
                sSql = sSql & " WHERE idCompeUnico = ?"
                sSql = sSql & "   AND HastaTemporada = 0"
                sSql = sSql & "   AND idClasi = ?"
                aValores = New List(Of Object)
                aValores.Add(Trim(dgvCom("idCompeUnico", ii).Value))
                aValores.Add(Trim(cb_idClasi.SelectedItem.indice))

                dt = New DataTable
                Try
                    Dim da As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
                    Call Agregar_Parametros(da.SelectCommand, aValores)
                    da.Fill(dt)
                    da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' UPDATE takes six values in ? order: four for SET (idCompeUnico, idClasi,
                ' DesdePuesto, HastaPuesto), then two for WHERE (idCompeUnico, idClasi).
                ' HastaTemporada is written as a literal 0 and is not a parameter.
                If dt.Rows.Count > 0 Then
                    sSql = "UPDATE CompeticionesCLF SET "
                    sSql = sSql & "idCompeUnico=?"
                    sSql = sSql & ",HastaTemporada=0"
                    sSql = sSql & ",idClasi=?"
                    sSql = sSql & ",DesdePuesto=?"
                    sSql = sSql & ",HastaPuesto=?"
                    sSql = sSql & " WHERE idCompeUnico = ?"
                    sSql = sSql & "   AND HastaTemporada = 0"
                    sSql = sSql & "   AND idClasi = ?"
                    aValores = New List(Of Object)
                    aValores.Add(Trim(dgvCom("idCompeUnico", ii).Value))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                    aValores.Add(Trim(cb_DesdePuesto.Value))
                    aValores.Add(Trim(cb_HastaPuesto.Value))
                    aValores.Add(Trim(dgvCom("idCompeUnico", ii).Value))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                Else
                    ' INSERT takes four values. HastaTemporada is the literal 0 in VALUES, so the
                    ' list skips it and holds idCompeUnico, idClasi, DesdePuesto and HastaPuesto.
                    sSql = "INSERT INTO CompeticionesCLF ("
                    sSql = sSql & "idCompeUnico"
                    sSql = sSql & ",HastaTemporada"
                    sSql = sSql & ",idClasi"
                    sSql = sSql & ",DesdePuesto"
                    sSql = sSql & ",HastaPuesto"
                    sSql = sSql & ") VALUES ("
                    sSql = sSql & "?"
                    sSql = sSql & ",0"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ")"
                    aValores = New List(Of Object)
                    aValores.Add(Trim(dgvCom("idCompeUnico", ii).Value))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                    aValores.Add(Trim(cb_DesdePuesto.Value))
                    aValores.Add(Trim(cb_HastaPuesto.Value))
                End If

                dt = Nothing

                Dim cmd As OdbcCommand
                Try
                    cmd = New OdbcCommand(sSql, odbcMysql)
                    Call Agregar_Parametros(cmd, aValores)
                    cmd.ExecuteNonQuery() : cmd = Nothing
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

            End If

        Next

        ' This is reached only after every ticked row has been written.
        bPuestosGrabados = True

        Call Sacar_Puestos()

    End Sub
    ''' <summary>
    ''' Validates the phase, the group and a ticked competition in that order, stopping at the first
    ''' one missing. It then writes one row per selected group, keyed by competition, idClasi,
    ''' CodFase, Grupo and HastaTemporada 0.
    ''' </summary>
    Public Sub Grabar_Puestos_Grupos()

        Dim dt As DataTable
        Dim sSql As String
        Dim ii, jj As Short
        Dim bTodosGrupos As Boolean
        Dim aValores As List(Of Object)

        bPuestosGrabados = False

        If cb_CodFase.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR LA FASE", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If cb_Grupo.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL GRUPO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        ' Takes the idCompeUnico of the first ticked row. For these types CellClick keeps at most
        ' one tick.
        txt_idCompe.Text = ""
        For ii = 0 To dgvCom.RowCount - 1
            If dgvCom("chkCom", ii).Value = True Then
                txt_idCompe.Text = Trim(dgvCom("idCompeUnico", ii).Value) : Exit For
            End If
        Next

        If Trim(txt_idCompe.Text) = "" Then
            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        bTodosGrupos = False
        If cb_Grupo.SelectedItem.indice = "0" Then  '--- TODOS
            bTodosGrupos = True
        End If

        For jj = 1 To cb_Grupo.Items.Count - 1

            If bTodosGrupos Or (Not bTodosGrupos And cb_Grupo.Items(jj).indice = cb_Grupo.SelectedItem.indice) Then

                sSql = "SELECT * FROM CompeticionesCLF"
                sSql = sSql & " WHERE idCompeUnico = ?"
                sSql = sSql & "   AND HastaTemporada = 0"
                sSql = sSql & "   AND idClasi = ?"
                sSql = sSql & "   AND CodFase = ?"
                sSql = sSql & "   AND Grupo = ?"
                aValores = New List(Of Object)
                aValores.Add(Trim(txt_idCompe.Text))
                aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                aValores.Add(Trim(cb_CodFase.SelectedItem.indice))
                aValores.Add(Trim(cb_Grupo.Items(jj).indice))

                dt = New DataTable
                Try
                    Dim da As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
                    Call Agregar_Parametros(da.SelectCommand, aValores)
                    da.Fill(dt)
                    da.Dispose()
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                    Exit Sub
                End Try

                ' UPDATE takes ten values: six for SET, then four for WHERE, in the same order as
                ' the markers.
                If dt.Rows.Count > 0 Then
                    sSql = "UPDATE CompeticionesCLF SET "
                    sSql = sSql & "idCompeUnico=?"
                    sSql = sSql & ",HastaTemporada=0"
                    sSql = sSql & ",idClasi=?"
                    sSql = sSql & ",CodFase=?"
                    sSql = sSql & ",Grupo=?"
                    sSql = sSql & ",DesdePuesto=?"
                    sSql = sSql & ",HastaPuesto=?"
                    sSql = sSql & " WHERE idCompeUnico = ?"
                    sSql = sSql & "   AND HastaTemporada = 0"
                    sSql = sSql & "   AND idClasi = ?"
                    sSql = sSql & "   AND CodFase = ?"
                    sSql = sSql & "   AND Grupo = ?"
                    aValores = New List(Of Object)
                    aValores.Add(Trim(txt_idCompe.Text))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                    aValores.Add(Trim(cb_CodFase.SelectedItem.indice))
                    aValores.Add(Trim(cb_Grupo.Items(jj).indice))
                    aValores.Add(Trim(cb_DesdePuesto.Value))
                    aValores.Add(Trim(cb_HastaPuesto.Value))
                    aValores.Add(Trim(txt_idCompe.Text))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                    aValores.Add(Trim(cb_CodFase.SelectedItem.indice))
                    aValores.Add(Trim(cb_Grupo.Items(jj).indice))
                Else
                    ' Five ? markers take six list entries in marker order, because HastaTemporada
                    ' is the literal 0.
                    sSql = "INSERT INTO CompeticionesCLF ("
                    sSql = sSql & "idCompeUnico"
                    sSql = sSql & ",HastaTemporada"
                    sSql = sSql & ",idClasi"
                    sSql = sSql & ",CodFase"
                    sSql = sSql & ",Grupo"
                    sSql = sSql & ",DesdePuesto"
                    sSql = sSql & ",HastaPuesto"
                    sSql = sSql & ") VALUES ("
                    sSql = sSql & "?"
                    sSql = sSql & ",0"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ",?"
                    sSql = sSql & ")"
                    aValores = New List(Of Object)
                    aValores.Add(Trim(txt_idCompe.Text))
                    aValores.Add(Trim(cb_idClasi.SelectedItem.indice))
                    aValores.Add(Trim(cb_CodFase.SelectedItem.indice))
                    aValores.Add(Trim(cb_Grupo.Items(jj).indice))
                    aValores.Add(Trim(cb_DesdePuesto.Value))
                    aValores.Add(Trim(cb_HastaPuesto.Value))
                End If

                dt = Nothing

                Dim cmd As OdbcCommand
                Try
                    cmd = New OdbcCommand(sSql, odbcMysql)
                    Call Agregar_Parametros(cmd, aValores)
                    cmd.ExecuteNonQuery() : cmd = Nothing
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

            End If

        Next

        bPuestosGrabados = True

        Call Sacar_Puestos()

    End Sub
    ''' <summary>
    ''' Joins the idCompeUnico of the ticked rows with commas, so ticks on 5 and 8 give "AND
    ''' CLF.idCompeUnico IN (5,8)" as the filter for Cargar_Competiciones_CLF_DataGrid. With nothing
    ''' ticked, dgvPto is emptied instead.
    ''' </summary>
    Public Sub Sacar_Puestos()

        Dim sCompe As String : sCompe = ""
        Dim ii As Short

        For ii = 0 To dgvCom.RowCount - 1
            If dgvCom("chkCom", ii).Value = True Then
                If sCompe <> "" Then
                    sCompe = sCompe & ","
                End If
                sCompe = sCompe & Trim(dgvCom("idCompeUnico", ii).Value)
            End If
        Next

        If sCompe = "" Then
            dgvPto.DataSource = Nothing : dgvPto.Refresh()
            Exit Sub
        End If

        sCompe = "AND CLF.idCompeUnico IN (" & sCompe & ")"

        Call Cargar_Competiciones_CLF_DataGrid(dgvPto, 0, sCompe)

    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        Call Modificar_Puestos()

        MsgBox("PUESTOS MODIFICADOS", MsgBoxStyle.Information, "")
        Call Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' Updates the row whose idAuto was loaded by dgvPto_CellClick, changing only idClasi and the
    ''' place range. Phase, group and competition stay as stored.
    ''' </summary>
    Public Sub Modificar_Puestos()

        Dim sSql As String

        sSql = "UPDATE CompeticionesCLF SET "
        sSql = sSql & "idClasi=?"
        sSql = sSql & ",DesdePuesto=?"
        sSql = sSql & ",HastaPuesto=?"
        sSql = sSql & " WHERE idAuto = ?"

        Dim cmd As OdbcCommand
        Try
            cmd = New OdbcCommand(sSql, odbcMysql)
            cmd.Parameters.AddWithValue("@idClasi", Trim(cb_idClasi.SelectedItem.indice))
            cmd.Parameters.AddWithValue("@DesdePuesto", Trim(cb_DesdePuesto.Value))
            cmd.Parameters.AddWithValue("@HastaPuesto", Trim(cb_HastaPuesto.Value))
            cmd.Parameters.AddWithValue("@idAuto", Trim(txt_idAuto.Text))
            cmd.ExecuteNonQuery() : cmd = Nothing
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        Call Sacar_Puestos()

        Call Limpiar_Campos()

    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim sSql As String

        ' Only Nivel_Usuario 99 may delete, and only after a Yes in the confirmation box.
        If Nivel_Usuario <> 99 Then
            MsgBox("USUARIO NO PERMITIDO ", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        SiNo = MsgBox("¿ ESTAS SEGURO QUE QUIERES ELIMINAR ESTOS PUESTOS ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If SiNo = vbNo Then
            Exit Sub
        End If

        sSql = "DELETE FROM CompeticionesCLF"
        sSql = sSql & " WHERE idAuto = ?"

        Dim cmd As OdbcCommand
        Try
            cmd = New OdbcCommand(sSql, odbcMysql)
            cmd.Parameters.AddWithValue("@idAuto", Trim(txt_idAuto.Text))
            cmd.ExecuteNonQuery() : cmd = Nothing
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        Call Sacar_Puestos()

        MsgBox("PUESTOS ELIMINADOS", MsgBoxStyle.Information, "")
        Call Limpiar_Campos()

    End Sub

    ''' <summary>
    ''' Deletes every row currently listed in dgvPto, one DELETE per idAuto. The first failure stops
    ''' the loop, and earlier deletions stay done.
    ''' </summary>
    Private Sub btnEliminarTodos_Click(sender As Object, e As EventArgs) Handles btnEliminarTodos.Click

        Dim ii As Short
        Dim sSql As String

        If Nivel_Usuario <> 99 Then
            MsgBox("USUARIO NO PERMITIDO ", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        SiNo = MsgBox("SE VAN A ELIMIAR TODOS LOS PUESTOS QUE APARECEN EN LA LISTA" &
                      vbCr & vbCr &
                      "¿ESTA SEGURO ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If SiNo = vbNo Then
            Exit Sub
        End If

        For ii = 0 To dgvPto.RowCount - 1

            sSql = "DELETE FROM CompeticionesCLF"
            sSql = sSql & " WHERE idAuto = ?"

            Dim cmd As OdbcCommand
            Try
                cmd = New OdbcCommand(sSql, odbcMysql)
                cmd.Parameters.AddWithValue("@idAuto", Trim(dgvPto("idAuto", ii).Value))
                cmd.ExecuteNonQuery() : cmd = Nothing
            Catch ex As Exception
                MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        Next

        Call Sacar_Puestos()

        MsgBox("PUESTOS ELIMINADOS", MsgBoxStyle.Information, "")

    End Sub
    ''' <summary>
    ''' Copies the clicked placement row into the edit fields. Each combo is matched by indice and
    ''' left blank when no item matches. The row's idAuto is then kept as the key for modify and
    ''' delete.
    ''' </summary>
    Private Sub dgvPto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPto.CellClick

        Dim iFila, iColumna As Integer
        Dim jj As Short

        iFila = e.RowIndex
        iColumna = e.ColumnIndex

        If iFila = -1 Then
            Exit Sub
        End If

        cb_DesdePuesto.Value = Trim(dgvPto("DesdePuesto", iFila).Value)
        cb_HastaPuesto.Value = Trim(dgvPto("HastaPuesto", iFila).Value)

        cb_idClasi.SelectedIndex = -1 : cb_idClasi.Text = ""
        For jj = 0 To cb_idClasi.Items.Count - 1
            If cb_idClasi.Items(jj).indice = Trim(dgvPto("idClasi", iFila).Value) Then
                cb_idClasi.SelectedIndex = jj : Exit For
            End If
        Next

        ' Setting cb_CodFase.SelectedIndex in the loop below fires its handler, which rebuilds
        ' cb_Grupo for that phase. The group match therefore runs after the phase match, against
        ' the list for that phase. Phases appear only if Sacar_Fases_Grupos has already filled the
        ' combo.
        cb_CodFase.SelectedIndex = -1 : cb_CodFase.Text = ""
        cb_Grupo.SelectedIndex = -1 : cb_Grupo.Text = ""

        ' Phase and group stay locked while editing an existing row, until Limpiar_Campos
        ' re-enables them for group-phase types.
        GroupBox_FASES.Enabled = False
        Select Case cb_idTipoCompe.SelectedItem.indice

            Case 2, 11, 6

                For jj = 0 To cb_CodFase.Items.Count - 1
                    If cb_CodFase.Items(jj).indice = Trim(dgvPto("CodFase", iFila).Value) Then
                        cb_CodFase.SelectedIndex = jj : Exit For
                    End If
                Next

                For jj = 0 To cb_Grupo.Items.Count - 1
                    If cb_Grupo.Items(jj).indice = Trim(dgvPto("Grupo", iFila).Value) Then
                        cb_Grupo.SelectedIndex = jj : Exit For
                    End If
                Next

        End Select

        txt_idAuto.Text = Trim(dgvPto("idAuto", iFila).Value)
        ' False switches to edit mode: Modificar and Eliminar on, Aceptar off.
        Call Activar_Desactivar_Botones(False)
    End Sub
    Private Sub dgvPto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPto.CellContentClick

    End Sub
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Filters dgvCom by the nbCompe column as the search text changes.
        Call Buscar_en_Datagrid(dgvCom, txtBuscar.Text, "nbCompe")
    End Sub
    Private Sub cb_idTipoCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoCompe.SelectedIndexChanged

        If cb_idTipoCompe.SelectedIndex < 0 Then
            Exit Sub
        End If

        Call Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, " AND idTipoCompe = " & Trim(cb_idTipoCompe.SelectedItem.indice))
        iNroCheckCom = 0 : txtChkCom.Text = Trim(iNroCheckCom)

        ' The flag ensures the checkbox column is created only on the first type change, not on
        ' every reload.
        If bCheckCom = False Then
            bCheckCom = True
            Call Crear_CheckBoxColumn_Datagrid(dgvCom, "chkCom")
        End If

        ' The phase box is enabled only for types 2, 11 and 6.
        GroupBox_FASES.Enabled = False
        Select Case cb_idTipoCompe.SelectedItem.indice
            Case 2, 11, 6
                GroupBox_FASES.Enabled = True
        End Select

    End Sub
    ''' <summary>
    ''' Setting cb_CodFase to -1 fires its handler, which returns at once for a negative index, so
    ''' cb_Grupo keeps its items and only its selection is cleared.
    ''' </summary>
    Public Sub Limpiar_Campos()

        cb_CodFase.Text = ""
        cb_CodFase.SelectedIndex = -1
        cb_Grupo.Text = ""
        cb_Grupo.SelectedIndex = -1

        cb_DesdePuesto.Value = 0
        cb_HastaPuesto.Value = 0

        cb_idClasi.Text = ""
        cb_idClasi.SelectedIndex = -1

        cb_CodFase.Text = ""
        cb_CodFase.SelectedIndex = -1

        cb_Grupo.Text = ""
        cb_Grupo.SelectedIndex = -1

        txt_idCompe.Text = ""
        txt_idAuto.Text = ""

        GroupBox_FASES.Enabled = False
        Select Case cb_idTipoCompe.SelectedItem.indice
            Case 2, 11, 6
                GroupBox_FASES.Enabled = True
        End Select

        Call Activar_Desactivar_Botones(True)

    End Sub
    ''' <summary>
    ''' True is new-entry mode, with Aceptar on and Modificar/Eliminar off. False is the reverse.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)

        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo

    End Sub

    Private Sub btnDesmarcar_Click(sender As Object, e As EventArgs) Handles btnDesmarcar.Click
        Call Desmarcar_Todas_las_competiciones()
    End Sub
    ''' <summary>
    ''' Clears every tick and the counter. dgvPto is not reloaded here.
    ''' </summary>
    Public Sub Desmarcar_Todas_las_competiciones()

        Dim iii As Short

        For iii = 0 To dgvCom.RowCount - 1
            dgvCom("chkCom", iii).Value = False
        Next

        iNroCheckCom = 0
        txtChkCom.Text = Trim(iNroCheckCom)

    End Sub
    Private Sub cb_CodFase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_CodFase.SelectedIndexChanged

        Dim dt As DataTable
        Dim sSql As String
        Dim iii As Short
        Dim iGrupo As Object

        If cb_CodFase.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' The key here is idCompe, the same column Sacar_Fases_Grupos uses against
        ' CompeticionesFases, not idCompeUnico.
        txt_idCompe.Text = ""
        For iii = 0 To dgvCom.RowCount - 1
            If dgvCom("chkCom", iii).Value = True Then
                txt_idCompe.Text = Trim(dgvCom("idCompe", iii).Value) : Exit For
            End If
        Next

        If Trim(txt_idCompe.Text) = "" Then
            MsgBox("DEBE DE ELEGIR UNA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        sSql = "SELECT * FROM CompeticionesFases"
        sSql = sSql & " WHERE idCompe = ?"
        sSql = sSql & "   AND CodFase = ?"

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idCompe", Trim(txt_idCompe.Text))
            da.SelectCommand.Parameters.AddWithValue("@CodFase", Trim(cb_CodFase.SelectedItem.indice))
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If dt.Rows.Count > 0 Then
            ' A phase with NGrupos 0 leaves cb_Grupo as it was.
            If dt.Rows(0).Item("NGrupos") > 0 Then
                ' Any group picked for an earlier phase is cleared first, so the list is rebuilt
                ' for this phase.
                cb_Grupo.SelectedIndex = -1 : cb_Grupo.Text = ""
                If cb_Grupo.SelectedIndex < 0 Then
                    Dim ii, jj, kk As Integer
                    ' The table holds 11 blocks of 10 entries: LETRAS(1) is T_LETRAS(1), LETRAS(2)
                    ' to LETRAS(10) are T_LETRAS(1) followed by 1 to 9, and LETRAS(11) starts the
                    ' block for T_LETRAS(2). This fills indices 1 to 110.
                    Dim LETRAS(110) As String
                    cb_Grupo.Items.Clear()

                    cb_Grupo.Items.Add(New addListaChar("TODOS", "0"))
                    ii = 0
                    For jj = 1 To 11
                        ii += 1 : LETRAS(ii) = T_LETRAS(jj)
                        For kk = 1 To 9
                            ii += 1 : LETRAS(ii) = T_LETRAS(jj) + Trim(kk)
                        Next
                    Next
                    ' For example, GrupoInicio 3 and NGrupos 4 give iGrupo 3 to 6. With TGrupos 2
                    ' this lists "03", "04", "05" and "06".
                    For iGrupo = CShort(dt.Rows(0).Item("GrupoInicio")) To CShort(dt.Rows(0).Item("GrupoInicio")) + dt.Rows(0).Item("NGrupos") - 1
                        Select Case dt.Rows(0).Item("TGrupos")
                            Case 1
                                cb_Grupo.Items.Add(New addListaChar(Trim(T_LETRAS(iGrupo)), Trim(T_LETRAS(iGrupo))))
                            Case 2
                                cb_Grupo.Items.Add(New addListaChar(String.Format("{0:00}", iGrupo), String.Format("{0:00}", iGrupo)))
                            Case 3
                                cb_Grupo.Items.Add(New addListaChar(Trim(LETRAS(iGrupo)), Trim(LETRAS(iGrupo))))
                        End Select
                    Next
                End If
            End If
        End If

        dt = Nothing

    End Sub
End Class
