Imports System.Data.Odbc

''' <summary>
''' Maintenance of the Temporadas rows that frmCompeticiones_MNTO lists in cb_idTemporada.
''' Opened from frmMenu (TEMPORADAS, level 99).
''' </summary>
Public Class frmTemporadas
    ''' <summary>
    ''' Opens at frmMenu's top-left corner and lists all seasons.
    ''' </summary>
    Private Sub frmTemporadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        Cargar_Temporadas_DataGrid(dgvMnto)
    End Sub

    ''' <summary>
    ''' Binds the grid to the season rows ordered by id. On a query error it shows the message and
    ''' returns before the column settings, which need the idTemporada and nbTemporada columns to
    ''' exist.
    ''' </summary>
    Public Sub Cargar_Temporadas_DataGrid(ByVal dgv As DataGridView)
        Dim sql As String
        Dim ds As New DataSet

        sql = "SELECT idTemporada, nbTemporada FROM Temporadas ORDER BY idTemporada"
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(ds)
            da.Dispose()
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The grid is display-only; changes go through the text boxes and buttons.
        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        dgv.Columns("idTemporada").Width = 50
        dgv.Columns("nbTemporada").Width = 265
        dgv.Columns("idTemporada").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idTemporada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Clearing the selection means no season looks chosen until a row is clicked.
        dgv.ClearSelection()
    End Sub

    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' iRowItem keeps the clicked row. A header click gives -1 and changes nothing.
        iRowItem = e.RowIndex
        If iRowItem <> -1 Then
            txt_nbTemporada.Text = dgvMnto.Rows(iRowItem).Cells("nbTemporada").Value
            txt_idTemporada.Text = dgvMnto.Rows(iRowItem).Cells("idTemporada").Value

            ' With a season loaded, only Modificar is enabled, plus Eliminar for level 99. Aceptar
            ' is disabled so the season is not inserted a second time.
            btnAceptar.Enabled = False
            btnModificar.Enabled = True
            Select Case Nivel_Usuario
                Case 99
                    btnEliminar.Enabled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Clears every field through Limpiar_Campos_Formulario and puts the buttons back in new-record
    ''' state, with only Aceptar enabled.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Limpiar_Campos_Formulario(Me)
        btnAceptar.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns True only for a non-blank name that no other season uses. For "M" the season's own
    ''' row is excluded, so saving it with an unchanged name passes.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Chequear_Campos = False

        If Trim(txt_nbTemporada.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE DE LA TEMPORADA", MsgBoxStyle.Exclamation, "")
            txt_nbTemporada.Focus()
            Exit Function
        End If

        Dim sqltmp As String = "SELECT * FROM Temporadas WHERE nbTemporada = ?"
        If sMovimiento = "M" Then sqltmp = sqltmp & " AND idTemporada <> ?"

        Dim dtTmp As New DataTable
        Try
            Dim da As New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@nbTemporada", Trim(txt_nbTemporada.Text))
            ' The id parameter is added after the name to match the order of the two ? markers.
            If sMovimiento = "M" Then da.SelectCommand.Parameters.AddWithValue("@idTemporada", Trim(txt_idTemporada.Text))
            da.Fill(dtTmp)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        If dtTmp.Rows.Count > 0 Then
            MsgBox("YA EXISTE UNA TEMPORADA CON EL MISMO NOMBRE ID = " & Trim(dtTmp.Rows(0).Item("idTemporada")))
            Exit Function
        End If

        Chequear_Campos = True
    End Function

    ''' <summary>
    ''' "A" inserts a new season with id MAX+1 (written back to txt_idTemporada); "M" updates the
    ''' season in txt_idTemporada. Both stamp the user (usrAlta / usrModif).
    ''' </summary>
    Public Function Grabar_Temporada(ByVal sMovimiento As String) As Boolean
        Grabar_Temporada = False
        Dim sql As String
        ' sUsr joins the date, the HHMM time, the user and the machine with dashes, cut to 50
        ' characters.
        Dim sUsr As String = Mid(sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50)

        If sMovimiento = "A" Then
            ' The new id is written to txt_idTemporada first, so the shared parameter list reads
            ' it for the insert.
            txt_idTemporada.Text = Sacar_Maximo_id_Tabla("Temporadas", "idTemporada", "").ToString
            sql = "INSERT INTO Temporadas (nbTemporada, usrAlta, idTemporada) VALUES (?, ?, ?)"
        Else
            sql = "UPDATE Temporadas SET nbTemporada = ?, usrModif = ? WHERE idTemporada = ?"
        End If

        ' Both statements take the name, the user and the id in that order. The three positional
        ' parameters below rely on this, with sUsr going to usrAlta or usrModif.
        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@nbTemporada", Trim(txt_nbTemporada.Text))
            cmd.Parameters.AddWithValue("@usr", sUsr)
            cmd.Parameters.AddWithValue("@idTemporada", CInt(txt_idTemporada.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try

        Grabar_Temporada = True
    End Function

    Public Function Eliminar_Temporada() As Boolean
        Eliminar_Temporada = False
        ' Uses the id from the last clicked row. Eliminar is enabled only after such a click by a
        ' level 99 user.
        Dim sql As String = "DELETE FROM Temporadas WHERE idTemporada = ?"
        Try
            Dim cmd As New OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@idTemporada", CInt(txt_idTemporada.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Function
        End Try
        Eliminar_Temporada = True
    End Function

    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        ' Resets the remembered row before clearing the form and reloading the grid.
        iRowItem = -1
        Select Case sMovimiento
            Case "A" : MsgBox(sTitulo & " DADA DE ALTA", MsgBoxStyle.Information, "")
            Case "M" : MsgBox(sTitulo & " MODIFICADA", MsgBoxStyle.Information, "")
            Case "B" : MsgBox(sTitulo & " ELIMINADA", MsgBoxStyle.Information, "")
        End Select
        Limpiar_Campos()
        Cargar_Temporadas_DataGrid(dgvMnto)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Saves only after validation passes, and refreshes only if the save returned True.
        If Chequear_Campos("A") Then
            If Grabar_Temporada("A") Then Refrescar_Formulario("A", "TEMPORADA")
        End If
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") Then
            If Grabar_Temporada("M") Then Refrescar_Formulario("M", "TEMPORADA")
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        SiNo = MsgBox("SE VA A ELIMINAR LA TEMPORADA" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        If SiNo = vbNo Then Exit Sub
        If Eliminar_Temporada() Then Refrescar_Formulario("B", "TEMPORADA")
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        ' Cancel clears the form without writing anything.
        Limpiar_Campos()
    End Sub
End Class
