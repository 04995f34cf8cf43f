' Maintains competitions under a unique id, kept in two tables. Master rows from CompeticionesUID
' are listed in dgvMnto, and per-season detail rows from CompeticionesUID_Detalle are listed in
' dgvHis. Clicking a master row copies it into the edit fields, loads its detail rows and switches
' the buttons to modify mode. Clicking a detail row fills GroupBoxMOD for editing or deleting that
' one row. Every save first runs Chequear_Campos or Chequear_Campos_Detalle, then
' Grabar_Competicion or Grabar_Competicion_Detalle, which select the target row to choose between
' UPDATE and INSERT and then refill the grid. The form reads the shared odbcMysql connection,
' CodigoDeporte and Nivel_Usuario.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Public Class frmCompeticiones_HIS

    Private Sub frmCompeticiones_HIS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Places the form at the top-left corner of its container.
        Me.Top = 0
        Me.Left = 0



        ' Fills the master grid before the combo is loaded, so both are ready before the user can
        ' click a row.
        Cambiar_de_Deporte()

        '   TIPO DE EQUIPO
        '   --------------



        Cargar_Conceptos_Combo(True, cb_idTipoEquipo, 24, "idConcepto", "", "-1")


    End Sub

    ''' <summary>
    ''' Public so the form can be reloaded for the current CodigoDeporte when that shared value
    ''' changes; it only refreshes dgvMnto.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()

        Cargar_CompeticionesUID_DataGrid(Me.dgvMnto, CodigoDeporte, "")
    End Sub

    Private Sub dgvCompe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick

        Dim i As Short

        ' A click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex >= 0 Then

            i = dgvMnto.CurrentCell.RowIndex

            ' The id is copied twice. txt_idCompeUnico may be edited by the user, but
            ' txt_idCompeUnicoAUX keeps the id as loaded, and Grabar_Competicion uses it to find
            ' the row to update.
            txt_nbCompeUnico.Text = dgvMnto.Rows(i).Cells("nbCompe").Value
            txt_idCompeUnico.Text = dgvMnto.Rows(i).Cells("idCompeUnico").Value
            txt_idCompeUnicoAUX.Text = dgvMnto.Rows(i).Cells("idCompeUnico").Value
            txt_idCompeGSMUnico.Text = dgvMnto.Rows(i).Cells("idCompeGSMUnico").Value

            ' Clears the combo first so that a stale team type is not kept when no item matches
            ' this row. Chequear_Campos then refuses to save until one is chosen.
            cb_idTipoEquipo.SelectedIndex = -1
            cb_idTipoEquipo.Text = ""

            ' Matches on the late-bound indice of each combo item, which is allowed because Option
            ' Strict is off. The first item equal to the row's idTipoEquipo is selected.
            For k As Short = 0 To cb_idTipoEquipo.Items.Count - 1

                If cb_idTipoEquipo.Items(k).indice = dgvMnto.Rows(i).Cells("idTipoEquipo").Value Then

                    cb_idTipoEquipo.SelectedIndex = k
                    Exit For

                End If

            Next


            ' Loads only the detail rows of the clicked competition, filtered by the current
            ' sport.
            Call Cargar_Competiciones_HIS_DataGrid(Me.dgvHis, CodigoDeporte, txt_idCompeUnico.Text, "")


            ' Switches to modify mode, which also enables btnEliminar. The Select that follows
            ' must run after this call, because it overrides that state.
            Activar_Desactivar_Botones(False)

            ' btnEliminar stays enabled only when Nivel_Usuario is 99. For every other level it is
            ' disabled again.
            Select Case Nivel_Usuario
                Case 99
                    btnEliminar.Enabled = True
                Case Else
                    btnEliminar.Enabled = False
            End Select

        End If

    End Sub

    Private Sub dgvCompe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

        Dim sSql As String
        Dim dt_mysql As DataTable
        Dim i As Integer

        Dim sSql_where As String = ""

        ' At least one criterion is required. Either the code or the name alone is enough, and
        ' when both are given they are combined with AND.
        If Trim(txt_buscar_nbCompe.Text) = "" And Trim(Me.txt_buscar_idCompe.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR EL CÓDIGO Y/O LA DESCRIPCIÓN DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
            txt_buscar_nbCompe.Focus()
            Exit Sub
        End If

        ' The code is spliced into the SQL text as a bare number, so it has to pass IsNumeric
        ' before it is used.
        If Trim(txt_buscar_idCompe.Text) <> "" Then

            If Not IsNumeric(txt_buscar_idCompe.Text) Then

                MsgBox("EL ID DE LA COMPETICIÓN DEBE DE SER UN VALOR NUMÉRICO", vbExclamation + vbOKOnly, "")
                txt_buscar_idCompe.Focus()
                Exit Sub

            End If

        End If

        ' The user's * wildcard becomes SQL %. The change is written back into the text box, so
        ' the user sees it.
        txt_buscar_nbCompe.Text = Replace(txt_buscar_nbCompe.Text, "*", "%")

        sSql = ""

        sSql = "SELECT idCompeUnico FROM CompeticionesUID_Detalle"
        ' A row is matched only if it has a Temporada. The AND clauses below are then appended to
        ' this base.
        sSql += " WHERE Temporada IS NOT NULL"

        If Trim(txt_buscar_idCompe.Text) <> "" Then
            sSql += " AND idCompe = " & Trim(txt_buscar_idCompe.Text)
        End If

        ' The name goes in as an ODBC positional parameter. It is the only ? here, so its order
        ' cannot clash with other parameters.
        If Trim(txt_buscar_nbCompe.Text) <> "" Then
            sSql += " AND nbCompe LIKE ?"
        End If

        dt_mysql = New DataTable

        Try
            Dim da_mysql As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            If Trim(txt_buscar_nbCompe.Text) <> "" Then
                ' The term is wrapped in % on both sides. For example, Liga* is turned into
                ' %Liga%%, which matches any name containing Liga.
                da_mysql.SelectCommand.Parameters.AddWithValue("@nbCompe", "%" & Trim(txt_buscar_nbCompe.Text) & "%")
            End If
            da_mysql.Fill(dt_mysql)
            da_mysql.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". " & "Err: " & ex.ToString)
            Exit Sub
        End Try

        sSql_where = ""

        If dt_mysql.Rows.Count > 0 Then

            sSql_where = ""

            ' Joins the found ids into a comma list. Rows 12, 15 and 12 give "12,15,12", because
            ' duplicates are kept.
            For i = 0 To dt_mysql.Rows.Count - 1

                If Trim(sSql_where) <> "" Then
                    sSql_where = sSql_where & ","
                End If
                sSql_where = sSql_where & Trim(dt_mysql.Rows(i).Item("idCompeUnico"))

            Next

        Else
            MsgBox("NO Encuentra ninguna Competición con estos criterios de búsqueda ", vbExclamation + vbOKOnly, "")

        End If


        dt_mysql = Nothing

        If Trim(sSql_where) <> "" Then
            ' Here the history loader receives the joined id list and 0 in place of CodigoDeporte,
            ' unlike the single id and sport passed on a master-row click.
            Cargar_Competiciones_HIS_DataGrid(Me.dgvHis, 0, sSql_where, "")
        End If


    End Sub


    ''' <summary>
    ''' Runs on every keystroke and filters dgvMnto on its nbCompe column.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged

        Buscar_en_Datagrid(Me.dgvMnto, Me.txtBuscar.Text, "nbCompe")

    End Sub

    Private Sub dgvHis_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHis.CellClick

        Dim sSql As String

        If e.RowIndex >= 0 Then

            sSql = "SELECT Temporada "
            sSql += ", idCompe"
            sSql += ", nbCompe"
            sSql += ", idCompeUnico"

            ' Copies the clicked detail row, including its primary key id, into the detail fields
            ' that Grabar_Competicion_Detalle and btnEliminarCOM read.
            Me.txt_nbCompe.Text = Trim(dgvHis.Item("nbCompe", e.RowIndex).Value)
            Me.txt_idCompe.Text = Trim(dgvHis.Item("idCompe", e.RowIndex).Value)
            Me.txt_Temporada.Text = Trim(dgvHis.Item("Temporada", e.RowIndex).Value)
            Me.txt_idUnico.Text = Trim(dgvHis.Item("idCompeUnico", e.RowIndex).Value)
            Me.txt_id.Text = Trim(dgvHis.Item("id", e.RowIndex).Value)

            ' Editing is possible only after a detail row has been picked, because GroupBoxMOD is
            ' enabled here.
            GroupBoxMOD.Enabled = True

            Activar_Desactivar_Botones_Detalle(False)

            Select Case Nivel_Usuario
                Case 99
                    ' As with the master grid, delete stays available only when Nivel_Usuario is
                    ' 99.
                    btnEliminarCOM.Enabled = True
                Case Else
                    btnEliminarCOM.Enabled = False
            End Select

        End If

    End Sub

    Private Sub dgvHis_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHis.CellContentClick

    End Sub

    Private Sub btnModificarCOM_Click(sender As Object, e As EventArgs) Handles btnModificarCOM.Click

        If Chequear_Campos_Detalle("M") Then

            Grabar_Competicion_Detalle("M")
            MsgBox("COMPETICIÓN MODIFICADA", vbInformation + vbOKOnly, "")

        End If

    End Sub

    ''' <summary>
    ''' "M" updates the detail row whose id is in txt_id. Any other option inserts a new row. The
    ''' choice is made by whether the SELECT finds a row.
    ''' </summary>
    Public Sub Grabar_Competicion_Detalle(sOpcion As String)

        Dim sSql As String
        Dim dt_mysql As DataTable

        sSql = "SELECT * FROM CompeticionesUID_Detalle"

        Select Case sOpcion

            Case "M"        '   MODIFICACION 
                sSql += " WHERE id = ?"

            Case Else
                ' id = -1 is used for any non-"M" call, so the SELECT finds no row and the code
                ' below takes the INSERT branch.
                sSql += " WHERE id = -1"

        End Select


        dt_mysql = New DataTable

        Try
            Dim da_mysql As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            If sOpcion = "M" Then
                da_mysql.SelectCommand.Parameters.AddWithValue("@id", Trim(txt_id.Text))
            End If
            da_mysql.Fill(dt_mysql)
            da_mysql.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". " & "Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The result decides between UPDATE and INSERT. Only its row count is used, never the
        ' row's contents.
        Dim bExiste As Boolean = dt_mysql.Rows.Count > 0

        If bExiste Then

            ' ODBC binds ? by position and ignores the @names. The values are added in the order
            ' Temporada, idCompeUnico, idCompe and then id, which matches this statement.
            sSql = "UPDATE CompeticionesUID_Detalle SET "
            sSql += "Temporada=?"
            sSql += ",nbCompe='" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            sSql += ",idCompeUnico=?"
            sSql += ",idCompe=?"

            sSql += " WHERE id = ?"

        Else

            ' The insert has three ? markers, so the @id parameter is added only when bExiste is
            ' true.
            sSql = "INSERT INTO CompeticionesUID_Detalle ("

            sSql += "Temporada"
            sSql += ",nbCompe"
            sSql += ",idCompeUnico"
            sSql += ",idCompe"

            sSql += ") VALUES ("

            sSql += "?"
            sSql += ",'" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            sSql += ",?"
            sSql += ",?"

            sSql += ")"

        End If

        dt_mysql = Nothing

        Try
            Dim cm_mysql As OdbcCommand = New OdbcCommand(sSql, odbcMysql)
            cm_mysql.Parameters.AddWithValue("@Temporada", Trim(txt_Temporada.Text))
            cm_mysql.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idUnico.Text))
            cm_mysql.Parameters.AddWithValue("@idCompe", Trim(txt_idCompe.Text))
            ' With bExiste false, adding @id would give a fourth value for the three ? markers of
            ' the INSERT.
            If bExiste Then
                cm_mysql.Parameters.AddWithValue("@id", Trim(txt_id.Text))
            End If
            cm_mysql.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", " & "Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The history grid is refilled from the detail's own idCompeUnico. When that is blank the
        ' grid is left as it was.
        If Trim(txt_idUnico.Text) <> "" Then
            Call Cargar_Competiciones_HIS_DataGrid(Me.dgvHis, 0, txt_idUnico.Text, "")
        End If

        Limpiar_GroupBoxMOD()

    End Sub

    ''' <summary>
    ''' Clears the detail fields, puts the detail buttons back into add mode and drops the grid
    ''' highlight, so no row looks selected after a save or delete.
    ''' </summary>
    Public Sub Limpiar_GroupBoxMOD()

        Limpiar_Campos_Detalle()
        Me.dgvHis.ClearSelection()

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If Chequear_Campos("A") Then

            Grabar_Competicion("A")
            MsgBox("COMPETICIÓN DADA DE ALTA", vbInformation + vbOKOnly, "")

        End If

    End Sub

    ''' <summary>
    ''' Cancel empties the whole form and clears the history grid, not just the master fields.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Call Limpiar_Campos()

    End Sub


    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        If Chequear_Campos("M") Then

            Grabar_Competicion("M")
            MsgBox("COMPETICIÓN MODIFICADA", vbInformation + vbOKOnly, "")

        End If

    End Sub

    ''' <summary>
    ''' A master id can be deleted only when no detail row refers to it. The detail count is checked
    ''' before the user is asked to confirm.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim sSql As String
        Dim dt_mysql As DataTable


        sSql = "SELECT * FROM CompeticionesUID_Detalle"
        sSql += " WHERE idCompeUnico = ?"

        dt_mysql = New DataTable

        Try
            Dim da_mysql As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            da_mysql.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
            da_mysql.Fill(dt_mysql)
            da_mysql.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". " & "Err: " & ex.ToString)
            Exit Sub
        End Try


        ' One or more detail rows block the delete, and the routine stops before the confirmation
        ' prompt.
        If dt_mysql.Rows.Count > 0 Then

            MsgBox("ESTA COMPETICÓN NO SE PUEDE ELIMINAR" & vbCr & vbCr & "TIENE ASIGNADO ESTE ID A UNA O VARIAS COMPETICIONES", vbExclamation + vbOKOnly, "")

            dt_mysql = Nothing

            Exit Sub

        End If

        dt_mysql = Nothing

        SiNo = MsgBox("SE VA A ELIMINAR EL ID ÚNICO" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")

        ' Any answer other than No goes ahead with the delete, and the result is kept in the
        ' shared SiNo.
        If SiNo <> vbNo Then

            sSql = "DELETE FROM CompeticionesUID"
            sSql += " WHERE idCompeUnico = ?"

            Try
                Dim cm_mysql As OdbcCommand = New OdbcCommand(sSql, odbcMysql)
                cm_mysql.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
                cm_mysql.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("sql = " & Trim(sSql) & ", " & "Err: " & ex.ToString)
                Exit Sub
            End Try

            ' Reloads the master grid so that the deleted row disappears, then resets the form to
            ' add mode.
            Cargar_CompeticionesUID_DataGrid(Me.dgvMnto, CodigoDeporte, "")
            Limpiar_Campos()

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. Each failure shows its own message and returns
    ''' False at the first problem found.
    ''' </summary>
    Public Function Chequear_Campos(sOpcion As String) As Boolean

        Chequear_Campos = False

        If Trim(txt_nbCompeUnico.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR EL NOMBRE DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
            Exit Function

        End If


        If Me.cb_idTipoEquipo.SelectedIndex < 0 Then

            MsgBox("DEBE DE ELEGIR EL TIPO DE EQUIPO", vbExclamation + vbOKOnly, "")
            Exit Function

        End If


        Select Case sOpcion

            ' Only a modification needs an existing id. A new record with a blank id gets one
            ' generated in Grabar_Competicion.
            Case "M"  '   MODIFICACION

                If Trim(txt_idCompeUnico.Text) = "" Then

                    MsgBox("DEBE DE INTRODUCIR EL ID DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
                    Exit Function

                End If

        End Select

        If Trim(txt_idCompeUnico.Text) <> "" AndAlso Not IsNumeric(Trim(txt_idCompeUnico.Text)) Then

            MsgBox("EL ID DE LA COMPETICIÓN DEBE DE SER UN VALOR NUMÉRICO", vbExclamation + vbOKOnly, "")
            Exit Function

        End If


        ' A blank external id is saved as -1. The text box is changed here, before
        ' Grabar_Competicion reads it.
        If Trim(txt_idCompeGSMUnico.Text) = "" Then
            txt_idCompeGSMUnico.Text = "-1"
        End If

        Chequear_Campos = True

    End Function


    ''' <summary>
    ''' Checks name, code, season and unique id in that order and reports only the first empty one.
    ''' sOpcion does not change the checks.
    ''' </summary>
    Public Function Chequear_Campos_Detalle(sOpcion As String) As Boolean

        Chequear_Campos_Detalle = False

        If Trim(txt_nbCompe.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR EL NOMBRE DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
            Exit Function

        ElseIf Trim(txt_idCompe.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR EL ID DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
            Exit Function

        ElseIf Trim(txt_Temporada.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR LA TEMPORADA DE LA COMPETICIÓN", vbExclamation + vbOKOnly, "")
            Exit Function

        ElseIf Trim(txt_idUnico.Text) = "" Then

            MsgBox("DEBE DE INTRODUCIR EL IDUNICO", vbExclamation + vbOKOnly, "")
            Exit Function

        End If


        Chequear_Campos_Detalle = True

    End Function


    ''' <summary>
    ''' "A" takes the typed id or, when it is blank, one from Sacar_Maximo_id_Tabla_con_Rangos. "M"
    ''' takes the typed id as the new value and finds the row through the id held in
    ''' txt_idCompeUnicoAUX.
    ''' </summary>
    Public Sub Grabar_Competicion(sOpcion As String)

        Dim sSql As String
        Dim dt_mysql As DataTable
        Dim k As Integer


        Select Case sOpcion

            Case "A"

                If Trim(txt_idCompeUnico.Text) = "" Then
                    k = Sacar_Maximo_id_Tabla_con_Rangos("Competiciones", "idCompe", "AND idTipoCompe NOT IN(10)", "COMPETICIONES", CodigoDeporte)
                    ' -1 from the range lookup means no id could be assigned, and nothing is
                    ' written.
                    If k = -1 Then
                        MsgBox("ERROR EN RANGOS. NO SE GRABA LA COMPETICIONES ON ID = " & Trim(k), vbCritical + vbOKOnly, "")
                        Exit Sub
                    End If

                Else
                    ' With Option Strict Off this converts the text to Integer; Chequear_Campos
                    ' has already refused non-numeric text.
                    k = Trim(txt_idCompeUnico.Text)

                End If
                ' For a new record, AUX is set to the new id so that the duplicate check below
                ' looks for that id and not for a previously clicked row.
                txt_idCompeUnicoAUX.Text = Trim(k)

            Case "M"

                ' In modify mode AUX still holds the id as loaded. Example: load 57 and change the
                ' text to 58. The SELECT then finds 57 and the UPDATE sets idCompeUnico=58 WHERE
                ' idCompeUnico=57, which renumbers the row.
                k = Trim(txt_idCompeUnico.Text)
        End Select

        sSql = "SELECT * FROM CompeticionesUID"
        sSql += " WHERE idCompeUnico = ?"

        dt_mysql = New DataTable

        Try
            Dim da_mysql As OdbcDataAdapter = New OdbcDataAdapter(sSql, odbcMysql)
            da_mysql.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnicoAUX.Text))
            da_mysql.Fill(dt_mysql)
            da_mysql.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". " & "Err: " & ex.ToString)
            Exit Sub
        End Try

        Dim bExiste As Boolean = dt_mysql.Rows.Count > 0

        ' Adding an id that already exists is refused. In modify mode the same condition leads to
        ' the UPDATE.
        If bExiste And sOpcion = "A" Then
            MsgBox("YA EXISTE UNA COMPETICIÓN CON ESTE ID", vbExclamation + vbOKOnly, "")
            dt_mysql = Nothing
            Exit Sub
        End If

        If bExiste Then

            sSql = "UPDATE CompeticionesUID SET "
            sSql += "idCompeUnico=" & Trim(k)
            sSql += ",idDeporte=" & Trim(CodigoDeporte)
            sSql += ",nbCompe='" & FormatMysqlText(Trim(txt_nbCompeUnico.Text)) & "'"
            sSql += ",abrCompeUnico='" & FormatMysqlText(Trim(txt_nbCompeUnico.Text)) & "'"
            ' The team type is read from the late-bound indice of the selected item.
            ' Chequear_Campos has already ensured that an item is selected.
            sSql += ",idTipoEquipo=" & Trim(Me.cb_idTipoEquipo.SelectedItem.indice)
            ' The two ? markers are bound in order, first the external id and then the AUX id of
            ' the WHERE clause.
            sSql += ",idCompeGSMUnico=?"


            sSql += " WHERE idCompeUnico = ?"

        Else

            ' abrCompeUnico receives the same text as nbCompe, in the UPDATE as well as here.
            sSql = "INSERT INTO  CompeticionesUID ("
            sSql += "idCompeUnico"
            sSql += ",idDeporte"
            sSql += ",nbCompe"
            sSql += ",abrCompeUnico"
            sSql += ",idTipoEquipo"
            sSql += ",idCompeGSMUnico"

            sSql += ") VALUES ("

            sSql += Trim(k)
            sSql += "," & Trim(CodigoDeporte)
            sSql += ",'" & FormatMysqlText(Trim(txt_nbCompeUnico.Text)) & "'"
            sSql += ",'" & FormatMysqlText(Trim(txt_nbCompeUnico.Text)) & "'"
            sSql += "," & Trim(Me.cb_idTipoEquipo.SelectedItem.indice)
            sSql += ",?"

            sSql += ")"

        End If

        dt_mysql = Nothing

        Try
            Dim cm_mysql As OdbcCommand = New OdbcCommand(sSql, odbcMysql)
            cm_mysql.Parameters.AddWithValue("@idCompeGSMUnico", Trim(txt_idCompeGSMUnico.Text))
            ' Only the UPDATE has the second ? marker, so the AUX id is added only when bExiste is
            ' true.
            If bExiste Then
                cm_mysql.Parameters.AddWithValue("@idCompeUnicoAUX", Trim(txt_idCompeUnicoAUX.Text))
            End If
            cm_mysql.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", " & "Err: " & ex.ToString)
            Exit Sub
        End Try


        Cargar_CompeticionesUID_DataGrid(Me.dgvMnto, CodigoDeporte, "")
        Call Limpiar_Campos()

    End Sub

    ''' <summary>
    ''' Limpiar_Campos_Formulario empties the form's fields. The buttons are then set to add mode
    ''' and the history grid is unbound so that no old detail rows stay visible.
    ''' </summary>
    Public Sub Limpiar_Campos()

        Limpiar_Campos_Formulario(Me)
        Activar_Desactivar_Botones(True)

        Me.dgvHis.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' True means add mode: only Aceptar is on. False means modify mode: Modificar and Eliminar are
    ''' on.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(bActivo As Boolean)

        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo

    End Sub


    ''' <summary>
    ''' The same switch as Activar_Desactivar_Botones, applied to the detail buttons.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones_Detalle(bActivo As Boolean)

        btnAceptarCOM.Enabled = bActivo
        btnModificarCOM.Enabled = Not bActivo
        btnEliminarCOM.Enabled = Not bActivo

    End Sub

    ''' <summary>
    ''' Deletes the single detail row picked in dgvHis, by its primary key, and asks for no
    ''' confirmation.
    ''' </summary>
    Private Sub btnEliminarCOM_Click(sender As Object, e As EventArgs) Handles btnEliminarCOM.Click

        Dim sSql As String

        sSql = "DELETE FROM CompeticionesUID_Detalle"
        sSql += " WHERE id = ?"

        Try
            Dim cm_mysql As OdbcCommand = New OdbcCommand(sSql, odbcMysql)
            cm_mysql.Parameters.AddWithValue("@id", Trim(txt_id.Text))
            cm_mysql.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", " & "Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Refills the history grid from the deleted row's idCompeUnico, so that the remaining
        ' seasons of the same competition stay listed.
        If Trim(txt_idUnico.Text) <> "" Then
            Call Cargar_Competiciones_HIS_DataGrid(Me.dgvHis, 0, txt_idUnico.Text, "")
        End If

        MsgBox("COMPETICIÓN BORRADA", vbInformation + vbOKOnly, "")

        Limpiar_GroupBoxMOD()

    End Sub


    Private Sub btnCancelarCOM_Click(sender As Object, e As EventArgs) Handles btnCancelarCOM.Click

        Call Limpiar_Campos_Detalle()

    End Sub

    Public Sub Limpiar_Campos_Detalle()

        txt_nbCompe.Text = ""
        txt_idCompe.Text = ""
        txt_Temporada.Text = ""
        txt_idUnico.Text = ""
        txt_id.Text = ""

        Activar_Desactivar_Botones_Detalle(True)

    End Sub


    ''' <summary>
    ''' Chequear_Campos_Detalle must pass before Grabar_Competicion_Detalle("A") writes anything.
    ''' The "A" option makes the save take the INSERT path.
    ''' </summary>
    Private Sub btnAceptarCOM_Click(sender As Object, e As EventArgs) Handles btnAceptarCOM.Click

        If Chequear_Campos_Detalle("A") Then

            Grabar_Competicion_Detalle("A")
            MsgBox("COMPETICIÓN DADA DE ALTA", vbInformation + vbOKOnly, "")

        End If


    End Sub

    ''' <summary>
    ''' Reloads dgvMnto for the current sport without clearing the edit fields.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        Cargar_CompeticionesUID_DataGrid(Me.dgvMnto, CodigoDeporte, "")
    End Sub
End Class
