' Lets the user pick a team and edit, per competition and season, the season-specific team name
' and Division kept in EquiposTemporadas. Choosing a team type reloads the team grid and the
' competition combo, and choosing a competition narrows the team grid to teams linked to it.
' Clicking a team stores its row in iRowEquipo and its id in sIdEquipoCargado, then fills dgvCom
' with that team's season rows. Editing a cell in dgvCom raises bModificacion. Saving then
' validates every row, updates each matching EquiposTemporadas record and reports the outcome
' through bErrorSalvar.
Imports System.Data.Odbc

Public Class frmEquipos_COMPE
    ''' <summary>
    ''' Set True when an edit starts in dgvCom and reset to False on load and whenever a team is
    ''' shown from dgvEqu. Btn_Salvar refuses to save while it is False.
    ''' </summary>
    Dim bModificacion As Boolean

    ' idEquipo of the team whose season rows are shown in dgvCom.
    Dim sIdEquipoCargado As String = ""

    ' Becomes True when SalvarDatos stops because of a query error.
    Dim bErrorSalvar As Boolean

    Private Sub frmEquipos_COMPE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cambiar_de_Deporte reloads the team grid with no sport selected only while bBuscar is
        ' False.
        bBuscar = False

        ' Cargamos tipo de Equipo
        Cargar_Conceptos_Combo(True, cbTipoEquipo, 24, "idConcepto", "", "-1")
        ' When this changes the index it raises cbTipoEquipo_SelectedIndexChanged, which loads the
        ' team grid and the competitions for the first type.
        cbTipoEquipo.SelectedIndex = 0

        bModificacion = False

        txtBuscar.Focus()
    End Sub

    ''' <summary>
    ''' With a sport set, reloads both the competition combo and the team grid for the current team
    ''' type. Without one, it reloads only the teams, and only when bBuscar is False.
    ''' </summary>
    Sub Cambiar_de_Deporte()
        If CodigoDeporte > 0 Then
            ' Cargamos las Competiciones
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)

            ' Motramos los Equipos
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
        Else
            If Not bBuscar Then
                ' Motramos los Equipos
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
            End If
        End If
    End Sub

    Private Sub cbTipoEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoEquipo.SelectedIndexChanged
        ' An index of -1 means nothing is selected, and SelectedItem would have no indice to read.
        If cbTipoEquipo.SelectedIndex >= 0 Then
            ' Motramos los Equipos
            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")

            ' Cargamos las Competiciones
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)
        End If
    End Sub

    Private Sub cbCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCompe.SelectedIndexChanged
        Dim sqlEq As String
        Dim tEq As DataTable
        Dim i As Integer
        Dim sEquipos As String = ""

        ' An item whose indice is -99 leaves the team grid as it is.
        If cbCompe.SelectedItem.indice <> -99 Then
            ' Buscamos la competición para ver si tiene equipos o no.
            sqlEq = "SELECT * FROM EquiposTemporadas"
            ' The ids are joined into a filter clause. For example, rows with idEquipo 4 and 17
            ' give " AND idEquipo IN(4,17)", which is passed on to Cargar_Equipos_DataGrid.
            sqlEq = sqlEq & " WHERE idCompe = " & Trim(cbCompe.SelectedItem.indice)

            sEquipos = ""

            tEq = New DataTable
            Try
                Dim MydataAdapterMy As New Odbc.OdbcDataAdapter(sqlEq, odbcMysql)
                MydataAdapterMy.Fill(tEq)
                MydataAdapterMy.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqlEq & ". Err: " & ex.ToString)
                Exit Sub
            End Try

            For i = 0 To tEq.Rows.Count - 1
                If sEquipos <> "" Then
                    sEquipos = sEquipos & ","
                End If

                sEquipos = sEquipos & Trim(tEq.Rows(i)("idEquipo"))
            Next
            tEq = Nothing

            If sEquipos <> "" Then
                sEquipos = " AND idEquipo IN(" & sEquipos & ")"

                ' Motramos los Equipos
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, sEquipos)
            Else
                ' With no linked teams the grid keeps its previous contents.
                MsgBox("NO SE HAN ENCONTRADO EQUIPOS EN ESTA COMPETICIÓN", vbExclamation, "")
            End If
        End If
    End Sub

    Private Sub dgvEqu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick
        ' A click on the header row gives -1, so nothing is loaded. iRowEquipo is read again by
        ' Mostrar_Competiciones_Equipo and on every chkTemp change.
        iRowEquipo = e.RowIndex

        If iRowEquipo >= 0 Then
            Mostrar_Datos_Equipo()
            ' Reset after loading so that edits made to the previously shown team do not count as
            ' pending changes.
            bModificacion = False
        End If
    End Sub

    Sub Mostrar_Datos_Equipo()
        ' nbEquipo.
        txt_nbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value

        ' idEquipo.
        txt_idEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value
        ' Keeps the id used by the save and by the calendar check, so those act on the team last
        ' loaded into dgvCom.
        sIdEquipoCargado = Trim(dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value)

        ' Mostramos Equipos en Competiciones
        Mostrar_Competiciones_Equipo(dgvCom)
    End Sub

    ''' <summary>
    ''' Lists the competitions and seasons of the team at iRowEquipo, newest season first, then by
    ''' competition name. IFNULL turns missing values into empty strings.
    ''' </summary>
    Sub Mostrar_Competiciones_Equipo(dgv As DataGridView)
        Dim ls_sql As String
        Dim ds As New DataSet

        ls_sql = "SELECT IFNULL(COM.Temporada,'') as Temporada"
        ls_sql = ls_sql & ", IFNULL(COM.nbCompe,'') as nbCompe"
        ls_sql = ls_sql & ", IFNULL(TEM.nbEquipoTem,'') as nbEquipoTem"
        ls_sql = ls_sql & ", IFNULL(TEM.Division,'') as Division"
        ls_sql = ls_sql & ", IFNULL(COM.idCompe,'') as idCompe"
        ls_sql = ls_sql & ", IFNULL(COM.idTemporada,'') as idTemporada"
        ls_sql = ls_sql & " FROM EquiposTemporadas TEM"
        ls_sql = ls_sql & " LEFT OUTER JOIN Competiciones COM ON COM.idCompe = TEM.idCompe"
        ls_sql = ls_sql & "  WHERE TEM.idEquipo =" & Trim(dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value)
        ' With the box unchecked, only competitions with idEstado 0 remain. This filter also drops
        ' season rows with no matching competition, which the outer join would otherwise keep.
        If Not chkTemp.Checked Then ls_sql = ls_sql & " AND COM.idEstado = 0"
        ls_sql = ls_sql & " ORDER BY Temporada DESC, nbCompe"

        odbcAdapter = New Odbc.OdbcDataAdapter(ls_sql, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        ' The grid is editable, but the per-column settings below leave only nbEquipoTem and
        ' Division open for typing.
        dgv.ReadOnly = False

        Dim nivel As Short = Nivel_Usuario

        '----------------------------------------------------------------------------------------------------------------------
        dgv.Columns.Item("Temporada").Width = 50
        dgv.Columns.Item("Temporada").ReadOnly = True

        dgv.Columns.Item("idCompe").Width = 50
        dgv.Columns.Item("idCompe").ReadOnly = True

        dgv.Columns.Item("nbCompe").Width = 200
        dgv.Columns.Item("nbCompe").ReadOnly = True

        dgv.Columns.Item("nbEquipoTem").Width = 150
        dgv.Columns.Item("nbEquipoTem").ReadOnly = False

        dgv.Columns.Item("Division").Width = 50
        dgv.Columns.Item("Division").ReadOnly = False

        dgv.Columns.Item("idTemporada").ReadOnly = True

        dgv.Columns.Item("Temporada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns.Item("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns.Item("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue

        dgv.ClearSelection()
    End Sub

    Private Sub dgvCom_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvCom.CellBeginEdit
        ' Fires even when the user leaves the value unchanged, so a save can run with nothing
        ' really different.
        bModificacion = True
    End Sub

    Private Sub dgvCom_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellContentClick
    End Sub

    Private Sub dgvCom_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvCom.CellPainting
        If e.RowIndex >= 0 Then
            ' Curso
            If IsNumeric(dgvCom("Temporada", e.RowIndex).Value) Then
                ' Even seasons get a grey background, so a Temporada of 12 is shaded and 13 is
                ' not. Empty or non-numeric values are skipped.
                If CShort(dgvCom("Temporada", e.RowIndex).Value) Mod 2 = 0 Then
                    dgvCom("Temporada", e.RowIndex).Style.BackColor = Color.Gainsboro
                End If
            End If
        End If
    End Sub

    Private Sub chkTemp_CheckedChanged(sender As Object, e As EventArgs) Handles chkTemp.CheckedChanged
        ' Re-runs the query for the same grid row, showing or hiding competitions whose idEstado
        ' is not 0.
        Mostrar_Datos_Equipo()
    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' Searches the team grid by the nbEquipo column as the user types.
        Buscar_en_Datagrid(Me.dgvEqu, txtBuscar.Text, "nbEquipo")
    End Sub

    Private Sub Btn_Salvar_Click(sender As Object, e As EventArgs) Handles Btn_Salvar.Click
        ' The order is change check, then validation, then save. The success message appears only
        ' when SalvarDatos ends without setting bErrorSalvar.
        If bModificacion = False Then
            MsgBox("No ha habido modificaciones", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If

        ' Comprobamos los datos
        If CheckDatosDG() = False Then
            MsgBox("ERROR: Hay valores de la columna Division que no son numericos, CORRIGELOS antes de salvar!!!", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If

        ' Salvamos los datos
        SalvarDatos(sIdEquipoCargado)

        If Not bErrorSalvar Then
            MsgBox("Datos salvados.", MsgBoxStyle.Information, "Atención")
        End If
    End Sub

    ''' <summary>
    ''' Returns False if any Division is not numeric or if the team has no calendar match in any
    ''' listed competition. Every row is checked, so the message names each missing competition. For
    ''' example, two rows give "...: Liga/12, Copa/12".
    ''' </summary>
    Function CheckDatosDG() As Boolean
        Dim i As Int16
        Dim bOk As Boolean

        Dim sMensaje As String = ""

        bOk = True

        ' i is an Int16, so the loop assumes fewer than 32768 rows.
        For i = 0 To CInt(dgvCom.RowCount) - 1
            If Not IsNumeric(dgvCom("Division", i).Value) Then
                bOk = False
            End If

            ' Controlamos si el equipo NO esta en el Calendario
            If (CodigoDeporte <> 9) And (CodigoDeporte <> 109) Then
                ' Val turns an empty idCompe into 0.
                If CheckIfEnCalendario(Val(Trim(dgvCom("idCompe", i).Value)), sIdEquipoCargado) = 0 Then
                    If sMensaje = "" Then
                        sMensaje = "Este equipo no esta incluido en los calendarios de las Competiciones/temporadas: " & Trim(dgvCom("nbCompe", i).Value) & "/" & Trim(dgvCom("Temporada", i).Value)
                    Else
                        sMensaje = sMensaje & ", " & Trim(dgvCom("nbCompe", i).Value) & "/" & Trim(dgvCom("Temporada", i).Value)
                    End If

                End If
            End If
        Next

        If sMensaje <> "" Then
            MsgBox(sMensaje & ". CORRIGELO. Corrigiendo el calendario o generando la competición de nuevo con el equipo correcto.", MsgBoxStyle.Critical, "Atencion")
            bOk = False
        End If

        CheckDatosDG = bOk
    End Function

    ''' <summary>
    ''' For each dgvCom row it checks whether an EquiposTemporadas record exists for the team and
    ''' the competition, and updates only existing ones. Rows with no record are passed over
    ''' silently. The first failing query stops the loop, and rows already updated stay written
    ''' because no transaction is used.
    ''' </summary>
    Sub SalvarDatos(idEquipo As Integer)
        Dim i As Integer
        Dim tMod As DataTable
        Dim sqlMod As String

        bErrorSalvar = False

        For i = 0 To Me.dgvCom.RowCount - 1
            ' --- Miramos si esta en la Temporada ---
            sqlMod = "SELECT * FROM EquiposTemporadas WHERE idEquipo = ?"
            sqlMod = sqlMod & " AND idCompe = ?"

            tMod = New DataTable
            Try
                Dim MySelectMy As New Odbc.OdbcCommand(sqlMod, odbcMysql)
                MySelectMy.Parameters.AddWithValue("@idEquipo", idEquipo)
                MySelectMy.Parameters.AddWithValue("@idCompe", Trim(dgvCom("idCompe", i).Value))
                Dim MydataAdapterMy As New Odbc.OdbcDataAdapter(MySelectMy)
                MydataAdapterMy.Fill(tMod)
                MydataAdapterMy.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqlMod & ". Err: " & ex.ToString)
                bErrorSalvar = True
                Exit Sub
            End Try

            If tMod.Rows.Count > 0 Then
                sqlMod = "UPDATE EquiposTemporadas  SET "

                ' Montamos solo modificaciones
                sqlMod = sqlMod & "Division=?"
                sqlMod = sqlMod & ",nbEquipoTem=?"
                sqlMod = sqlMod & ",Temporada=?"
                ' idDeporte is overwritten with the sport currently selected, not the value stored
                ' before.
                sqlMod = sqlMod & ",idDeporte=?"
                sqlMod = sqlMod & "  WHERE idEquipo = ?"
                sqlMod = sqlMod & " AND idCompe = ?"

                Try
                    Dim MyCommanMy As New Odbc.OdbcCommand(sqlMod, odbcMysql)
                    MyCommanMy.Parameters.AddWithValue("@Division", Trim(dgvCom("Division", i).Value))
                    MyCommanMy.Parameters.AddWithValue("@nbEquipoTem", Trim(dgvCom("nbEquipoTem", i).Value))
                    MyCommanMy.Parameters.AddWithValue("@Temporada", Trim(dgvCom("Temporada", i).Value))
                    MyCommanMy.Parameters.AddWithValue("@idDeporte", CodigoDeporte)
                    MyCommanMy.Parameters.AddWithValue("@idEquipo", idEquipo)
                    MyCommanMy.Parameters.AddWithValue("@idCompe", Trim(dgvCom("idCompe", i).Value))
                    MyCommanMy.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sqlMod) & ", Err: " & ex.ToString)
                    bErrorSalvar = True
                    Exit Sub
                End Try
            End If
            tMod = Nothing

        Next
    End Sub

    ''' <summary>
    ''' Counts the Calendario rows of the competition in which the team plays at home (idLoc) or
    ''' away (idVis). A failed query returns 0, so CheckDatosDG then reports that competition as
    ''' missing from the calendar.
    ''' </summary>
    Function CheckIfEnCalendario(idCompe As Integer, idEquipo As Integer) As Integer
        Dim sql As String
        Dim dtCalendario As DataTable
        Dim bOk As Integer

        bOk = 0

        sql = "SELECT COUNT(*) FROM Calendario WHERE idCompe = " & Trim(idCompe)
        sql = sql & " AND (idLoc = " & Trim(idEquipo) & " OR idVis = " & Trim(idEquipo) & ")"

        dtCalendario = New DataTable
        Try
            Dim MydataAdapterMy As New Odbc.OdbcDataAdapter(sql, odbcMysql)
            MydataAdapterMy.Fill(dtCalendario)
            MydataAdapterMy.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Return 0
        End Try

        If dtCalendario.Rows.Count > 0 Then
            ' COUNT(*) yields one row even when nothing matches. The value is 0 then, so the else
            ' branch only covers an empty result table.
            bOk = dtCalendario.Rows(0).Item(0)
        Else
            bOk = 0
        End If

        dtCalendario = Nothing

        Return bOk
    End Function
End Class
