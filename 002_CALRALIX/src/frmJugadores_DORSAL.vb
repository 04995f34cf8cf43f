' Lets the user pick a team type and a team, lists that team's players, edits their dorsals and,
' for sport codes 9 and 109, marks who runs the next race through an added checkbox column.
' Choosing a combo index loads the teams grid. Clicking a team row stores its index in iRowEquipo
' and calls Mostrar_Datos_Equipo_Jugadores, which loads the players, adds the checkbox column
' once, locks every column except Dorsal and copies ticks from idDemarcacion. Actualizar validates
' with Chequear_Datos_Entrada, then reads and updates each grid row in turn. State such as
' CodigoDeporte, bCheckJug, iNroCheckJug and iRowEquipo is declared outside this class and shared
' across these handlers.
Imports System.Data.Odbc


Public Class frmJugadores_DORSAL

    Private Sub frmJugadores_DORSAL_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bBuscar = False
        bCheckJug = False

        ' Places the team list 5 pixels under txtnbEquipo. For example, GroupBoxEQU.Top 10,
        ' txtnbEquipo.Top 20 and Height 20 give Top 55.
        dgvEqu.Top = GroupBoxEQU.Top + txtnbEquipo.Top + txtnbEquipo.Height + 5
        dgvEqu.Height = GroupBoxDGV.Height - txtidEquipo.Top - txtidEquipo.Height - 30

        Cargar_Conceptos_Combo(True, cbTipoEquipo, 24, "idConcepto", "", "-1")

        ' Opened as a dialog (MOTOR's btnCambioDorsales), no sport change reaches it: set it up here.
        Cambiar_de_Deporte()

    End Sub

    Private Sub cbTipoEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoEquipo.SelectedIndexChanged

        ' Setting SelectedIndex to -1, as Cambiar_de_Equipo does first, skips the team load but
        ' still clears the team fields and the player grid below. The item's indice member is read
        ' late-bound.
        If cbTipoEquipo.SelectedIndex >= 0 Then
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, CShort(cbTipoEquipo.SelectedItem.indice), "")
        End If

        Limpiar_Campos()
        txtnbEquipo.Text = ""
        txtidEquipo.Text = ""

        dgvJug.DataSource = Nothing
        dgvJug.Refresh()
        ' Read after the grid is unbound, so the total matches the emptied grid.
        txtTotalJug.Text = dgvJug.RowCount.ToString

    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Runs on every keystroke, passing the whole typed text and the player-name column.
        Buscar_en_Datagrid(dgvJug, txtBuscar.Text, "nbJugador")
    End Sub

    Private Sub picDgvEqu_Click(sender As Object, e As EventArgs) Handles picDgvEqu.Click

        ' Lets the user reopen the team list, which is hidden once a team is chosen.
        If dgvEqu.Visible Then
            dgvEqu.Visible = False
        Else
            dgvEqu.Visible = True
        End If

    End Sub

    Private Sub dgvEqu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellClick

        ' Shared with Mostrar_Datos_Equipo_Jugadores, which reads the team row through it. A
        ' header click gives -1 and loads nothing.
        iRowEquipo = e.RowIndex
        Limpiar_Campos()
        If iRowEquipo >= 0 Then
            Mostrar_Datos_Equipo_Jugadores("C")
            txtTotalAct.Text = ""
            dgvEqu.Visible = False
        End If

    End Sub

    Private Sub dgvEqu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

    End Sub

    Public Sub Limpiar_Campos()


    End Sub

    ''' <summary>
    ''' Resets the form for the current sport: it re-selects the combo, hides every action button,
    ''' then shows Buscar for codes 9 and 109 and the bulk buttons only when Nivel_Usuario is also
    ''' 99.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()

        '' INICIALIZAR CONTROLES
        Cambiar_de_Equipo(-1, -1)
        btnNoCorren.Visible = False
        btnCorren.Visible = False
        btnInicializar.Visible = False
        btnBuscar.Visible = False
        btnInicializarDEM.Visible = False

        Dim iDep As Integer = CodigoDeporte

        Select Case iDep

            Case 9, 109

                Select Case Nivel_Usuario

                    Case 99

                        btnNoCorren.Visible = True
                        btnCorren.Visible = True
                        btnInicializar.Visible = True
                        btnInicializarDEM.Visible = True

                End Select

                btnBuscar.Visible = True

        End Select

        ' Clearing bCheckJug makes the next player load run the column setup again.
        iNroCheckJug = 0
        bCheckJug = False

    End Sub

    Public Sub Mostrar_Datos_Equipo_Jugadores(sMovimiento As String)

        Dim iDep As Integer = CodigoDeporte

        Select Case iDep

            ' For these codes no team is read: the name is cleared, the id is set to "0" and the
            ' player grid is not reloaded here.
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272

                txtnbEquipo.Text = ""
                txtidEquipo.Text = "0"

            Case Else

                txtnbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
                txtidEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value

                txt_nbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
                txt_idEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value
                txt_abrEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("abrEquipo").Value

                ' Loads the chosen team's players for the selected type. Unchecking chkCorren
                ' makes its handler show all rows when the box was checked.
                Cargar_Jugadores_DataGrid(dgvJug, CInt(txtidEquipo.Text), CShort(cbTipoEquipo.SelectedItem.indice), "", True)
                chkCorren.Checked = False

        End Select

        ' The column setup runs only once, until Cambiar_de_Deporte resets the flag.
        If Not bCheckJug Then

            bCheckJug = True

            Select Case CodigoDeporte

                Case 9, 109

                    dgvJug.Columns("Dorsal").Frozen = False
                    dgvJug.Columns("DorsalSeleccion").Frozen = False
                    dgvJug.Columns("nbJugador").Frozen = False

                    Crear_CheckBoxColumn_Datagrid(dgvJug, "chkJug")
                    dgvJug.Columns("chkJug").HeaderText = "Corre prox. carrera"
                    ' The checkbox column takes the place of the demarcation text.
                    dgvJug.Columns("nbDemarcacion").Visible = False

            End Select

        End If

        txtTotalJug.Text = dgvJug.RowCount.ToString

        ' The grid is opened for editing and then every column is locked except Dorsal, so only
        ' dorsals are typed. chkJug is toggled by dgvJug_CellClick instead.
        dgvJug.ReadOnly = False

        For iCont = 0 To dgvJug.ColumnCount - 1
            dgvJug.Columns(iCont).ReadOnly = True
        Next

        dgvJug.Columns("Dorsal").ReadOnly = False

        iNroCheckJug = 0

        Select Case CodigoDeporte

            Case 9, 109

                ' Re-derives the ticks and their count from idDemarcacion for the freshly loaded
                ' rows.
                Sacar_Jugadores_Corren_Proxima_Carrera()


        End Select
    End Sub

    Public Sub Cambiar_de_Equipo(iEqu As Integer, iTipoEqu As Short)

        Dim iReg As Short

        ' Picks the combo item whose indice equals iTipoEqu. If none matches, for example -1 from
        ' Cambiar_de_Deporte, the first item is used.
        cbTipoEquipo.SelectedIndex = -1
        For iReg = 0 To cbTipoEquipo.Items.Count - 1
            If cbTipoEquipo.Items(iReg).indice = iTipoEqu Then
                cbTipoEquipo.SelectedIndex = iReg
                Exit For
            End If
        Next

        If cbTipoEquipo.SelectedIndex = -1 Then
            cbTipoEquipo.SelectedIndex = 0
        End If

        ' A positive team id selects that team's row in dgvEqu and shows its players. If no row
        ' matches, nothing is loaded and the method still exits.
        If iEqu > 0 Then
            '' CUANDO ENTRO EN JUGADORES DESDE GESTION DE EQUIPO
            For iReg = 0 To dgvEqu.RowCount - 1
                If dgvEqu.Rows(iReg).Cells("idEquipo").Value = iEqu Then
                    iRowEquipo = iReg      '' POR SI SE ACTUALIZA UN DORSAL
                    Call Mostrar_Datos_Equipo_Jugadores("C")
                    Exit Sub
                End If
            Next
            Exit Sub
        End If


        Select Case CodigoDeporte

            Case 12, 14, 19, 72, 112, 114, 119, 172, 219, 272
                ' With no team given, these sport codes list players with -1 for both team and
                ' type.
                Call Modulos_sql_Jugadores.Cargar_Jugadores_DataGrid(dgvJug, -1, -1, "", True)

        End Select


    End Sub

    Private Sub btnNoCorren_Click(sender As Object, e As EventArgs) Handles btnNoCorren.Click
        ' Changes only the grid; nothing reaches the database until Actualizar is pressed.
        For iReg As Short = 0 To dgvJug.RowCount - 1
            dgvJug.Item("nbDemarcacion", iReg).Value = "Resto Corredores"
            dgvJug.Item("idDemarcacion", iReg).Value = 0
            dgvJug.Item("Dorsal", iReg).Value = 0
            dgvJug.Item("chkJug", iReg).Value = False
        Next
    End Sub

    Private Sub btnCorren_Click(sender As Object, e As EventArgs) Handles btnCorren.Click
        ' Unlike btnNoCorren, leaves the dorsals unchanged.
        For iReg As Short = 0 To dgvJug.RowCount - 1
            dgvJug.Item("nbDemarcacion", iReg).Value = "Corre próxima carrera"
            dgvJug.Item("idDemarcacion", iReg).Value = 1
            dgvJug.Item("chkJug", iReg).Value = True
        Next
    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click

        If Not Chequear_Datos_Entrada() Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim sSql As String
        Dim dtTem As DataTable
        Dim inb As Integer = 0

        ' Each row is looked up and updated on its own with no transaction, so an error stops the
        ' loop and leaves the earlier rows already written.
        For iReg As Short = 0 To dgvJug.RowCount - 1
            sSql = "SELECT * FROM Jugadores"
            sSql = sSql & " WHERE idJugador = ?"

            dtTem = New DataTable

            Try
                Dim da As New OdbcDataAdapter(sSql, odbcMysql)
                da.SelectCommand.Parameters.AddWithValue("@idJugador", Trim(dgvJug.Item("idJugador", iReg).Value))
                da.Fill(dtTem)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try

            '' AHORA ACTUALIZAR 
            If dtTem.Rows.Count > 0 Then

                ' A row counts as changed when its dorsal differs or its tick disagrees with the
                ' stored idDemarcacion. For example, stored dorsal 5 with idDemarcacion 0 and grid
                ' dorsal 5 ticked is counted. Every found row is updated whether counted or not.
                If dtTem.Rows(0).Item("Dorsal") <> dgvJug.Item("Dorsal", iReg).Value Then
                    inb = inb + 1
                Else

                    If dgvJug.Item("chkJug", iReg).Value = True And dtTem.Rows(0).Item("idDemarcacion") = 0 Then
                        inb = inb + 1
                    Else
                        If dgvJug.Item("chkJug", iReg).Value = False And dtTem.Rows(0).Item("idDemarcacion") = 1 Then
                            inb = inb + 1
                        End If
                    End If

                End If


                sSql = "UPDATE Jugadores SET idJugador = ?"

                ' An unticked box sets idDemarcacion to 0.
                If dgvJug.Item("chkJug", iReg).Value = True Then
                    sSql = sSql & ",idDemarcacion=1"
                Else
                    sSql = sSql & ",idDemarcacion=0"
                End If

                sSql = sSql & ",Dorsal = ?"
                ' This test reads the new Dorsal typed in the grid.
                If Val(Trim(dgvJug.Item("Dorsal", iReg).Value)) > 0 Then
                    sSql = sSql & ",idDemarcacion=1"
                End If

                sSql = sSql & " WHERE idJugador = ?"

                Try
                    ' ODBC binds ? markers by position, so the parameters are added in marker
                    ' order: SET id, Dorsal, then the WHERE id. Their names are not used for
                    ' binding.
                    Dim cmd As New OdbcCommand(sSql, odbcMysql)
                    cmd.Parameters.AddWithValue("@idJugador", Trim(dtTem.Rows(0).Item("idJugador")))
                    cmd.Parameters.AddWithValue("@Dorsal", Trim(dgvJug.Item("Dorsal", iReg).Value))
                    cmd.Parameters.AddWithValue("@idJugadorWhere", Trim(dgvJug.Item("idJugador", iReg).Value))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End Try

                ' Shows changed rows over rows processed, for example "3 / 10".
                txtTotalAct.Text = Trim(inb) & " / " & Trim(iReg + 1)
                txtTotalAct.Refresh()

            End If

            dtTem = Nothing

        Next

        Me.Cursor = Cursors.Default

        MsgBox("ACTUALIZACIÓN REALIZADA", MsgBoxStyle.Information, "")


    End Sub

    ''' <summary>
    ''' Returns False when no team has been chosen, or, for sport codes 9 and 109, when any
    ''' non-empty dorsal is not numeric. Other sports pass even with such dorsals, though their rows
    ''' are still painted red.
    ''' </summary>
    Public Function Chequear_Datos_Entrada() As Boolean

        Dim bb As Boolean
        Dim bDuplicado As Boolean = False
        Dim bDorsalesNO As Boolean = False
        Dim sTex As String = ""

        Chequear_Datos_Entrada = True
        bb = True

        If Trim(txt_idEquipo.Text) = "" Then
            MsgBox("DEBES DE ELGIR UN EQUIPO", MsgBoxStyle.Exclamation, "")
            Chequear_Datos_Entrada = False
            Exit Function
        End If

        For iReg As Short = 0 To dgvJug.RowCount - 1

            ' Resets every row's colour so marks from an earlier check do not remain.
            dgvJug.Item("nbJugador", iReg).Style.BackColor = Color.White
            dgvJug.Item("nbJugador", iReg).Style.ForeColor = Color.Black

            If Trim(dgvJug.Item("Dorsal", iReg).Value) <> "" Then
                If Not IsNumeric(dgvJug.Item("Dorsal", iReg).Value) Then

                    bDorsalesNO = True
                    dgvJug.Item("nbJugador", iReg).Style.BackColor = Color.Red
                    dgvJug.Item("nbJugador", iReg).Style.ForeColor = Color.White
                End If
            End If

        Next

        Select Case CodigoDeporte

            Case 9, 109

                If bDuplicado Then
                    MsgBox("LOS JUGADORES  MARCADOS EN ROJO TIENEN DORSALES DUPLICADOS.  EQUIPOS" & Chr(13) & sTex, MsgBoxStyle.Critical, "")
                    bb = False
                End If

                If bDorsalesNO Then
                    MsgBox("LOS JUGADORES  MARCADOS EN ROJO TIENEN DORSALES NO MUMÉRICOS", MsgBoxStyle.Critical, "")
                    bb = False
                End If

        End Select

        Return bb

    End Function

    Private Sub btnInicializar_Click(sender As Object, e As EventArgs) Handles btnInicializar.Click

        ' DefaultButton2 makes No the default answer.
        SiNo = MsgBox("Se van a poner a CERO los Dorsales de todos los corredores de la base de datos " & Chr(13) & Chr(13) & "¿ DESEAS ACTUALIZAR AHORA ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

        If SiNo = vbNo Then
            Exit Sub
        End If

        Dim sSql As String

        ' Writes straight to the database for every player of the current sport, not only those in
        ' the grid. The grid is not reloaded afterwards.
        sSql = "UPDATE Jugadores SET Dorsal = 0 "
        sSql = sSql & " WHERE idDeporte = " & Trim(CodigoDeporte)

        Try
            Dim cmd As New OdbcCommand(sSql, odbcMysql)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        MsgBox("ACTUALIZACIÓN REALIZADA", MsgBoxStyle.Information, "")

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        txtnbEquipo.Text = ""
        txtidEquipo.Text = "0"

        ' Lists players of every team with a positive dorsal or marked as running, by passing an
        ' extra SQL condition that starts with AND. The column setup that follows matches
        ' Mostrar_Datos_Equipo_Jugadores.
        Cargar_Jugadores_DataGrid(dgvJug, -1, -1, " AND (Dorsal > 0 OR idDemarcacion = 1)", True)

        If Not bCheckJug Then

            bCheckJug = True

            Select Case CodigoDeporte

                Case 9, 109

                    dgvJug.Columns("Dorsal").Frozen = False
                    dgvJug.Columns("DorsalSeleccion").Frozen = False
                    dgvJug.Columns("nbJugador").Frozen = False

                    Crear_CheckBoxColumn_Datagrid(dgvJug, "chkJug")
                    dgvJug.Columns("chkJug").HeaderText = "Corre prox. carrera"
                    dgvJug.Columns("nbDemarcacion").Visible = False

            End Select

        End If

        txtTotalJug.Text = dgvJug.RowCount.ToString

        dgvJug.ReadOnly = False

        For iCont = 0 To dgvJug.ColumnCount - 1
            dgvJug.Columns(iCont).ReadOnly = True
        Next

        dgvJug.Columns("Dorsal").ReadOnly = False

        iNroCheckJug = 0

        Select Case CodigoDeporte

            Case 9, 109

                Sacar_Jugadores_Corren_Proxima_Carrera()

        End Select

    End Sub

    Private Sub dgvJug_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJug.CellClick

        Dim i As Integer = e.RowIndex
        Dim c As Integer = e.ColumnIndex

        If i = -1 Then
            Exit Sub
        End If

        Dim sCampoCol As String = dgvJug.Columns(c).Name

        Select Case sCampoCol

            Case "chkJug"

                ' Because the column is read-only, the tick is flipped here by code. The counter
                ' moves before the flip: with a count of 4, clicking a ticked cell leaves 3 and an
                ' unticked cell.
                Dim Aux As Object = dgvJug.Item(c, i).Value

                If Aux = True Then
                    iNroCheckJug = iNroCheckJug - 1
                ElseIf Aux = False Then
                    iNroCheckJug = iNroCheckJug + 1
                End If

                dgvJug.Item(c, i).Value = Not CBool(dgvJug.Item(c, i).Value)

        End Select

        txtTotalCheck.Text = Trim(iNroCheckJug)

    End Sub

    Private Sub dgvJug_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJug.CellContentClick

    End Sub

    Private Sub btnInicializarDEM_Click(sender As Object, e As EventArgs) Handles btnInicializarDEM.Click

        ' Affects all players of the current sport in the database, not just the grid rows.
        SiNo = MsgBox("Se pondrá a todos los corredores como 'RESTO DE CORREDORES' para indicar que no corren la próxima carrera  " & Chr(13) & Chr(13) & "¿ DESEAS ACTUALIZAR AHORA ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

        If SiNo = vbNo Then
            Exit Sub
        End If

        Dim sSql As String

        sSql = "UPDATE Jugadores SET idDemarcacion = 0"
        sSql = sSql & " WHERE idDeporte = " & Trim(CodigoDeporte)

        Try
            Dim cmd As New OdbcCommand(sSql, odbcMysql)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        MsgBox("ACTUALIZACIÓN REALIZADA", MsgBoxStyle.Information, "")

    End Sub

    Private Sub chkCorren_CheckedChanged(sender As Object, e As EventArgs) Handles chkCorren.CheckedChanged

        ' DataGridView will not hide the row that holds the current cell, so the selection is
        ' cleared first.
        dgvJug.CurrentCell = Nothing          '' QUITAR MARCA EN COLUMA

        For iRow As Short = 0 To dgvJug.RowCount - 1

            ' Every row is shown first, then unticked rows are hidden only while the filter is on.
            dgvJug.Rows(iRow).Visible = True

            If chkCorren.Checked Then
                If dgvJug.Item("chkJug", iRow).Value = False Then
                    dgvJug.Rows(iRow).Visible = False
                End If
            End If

        Next

    End Sub

    Private Sub dgvJug_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvJug.ColumnHeaderMouseClick
        ' Rebuilds the ticks from each row's idDemarcacion, so ticks toggled by clicking and not
        ' yet saved are replaced.
        Sacar_Jugadores_Corren_Proxima_Carrera()
    End Sub

    Public Sub Sacar_Jugadores_Corren_Proxima_Carrera()

        ' The count is rebuilt from scratch. For example, rows with idDemarcacion 1, 0 and 1 leave
        ' two ticks and a total of 2.
        iNroCheckJug = 0

        For iRow As Short = 0 To dgvJug.RowCount - 1

            dgvJug.Item("chkJug", iRow).Value = False

            If dgvJug.Item("idDemarcacion", iRow).Value = 1 Then
                dgvJug.Item("chkJug", iRow).Value = True
                iNroCheckJug = iNroCheckJug + 1
            End If

        Next

        txtTotalCheck.Text = Trim(iNroCheckJug)

    End Sub

End Class
