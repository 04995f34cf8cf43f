' Maintains the points awarded for each finishing position in a competition, stored in the Puntos
' table and reached through the shared ODBC connection odbcMysql. Clicking a competition row
' rebuilds the round list in cbJor and the scoring-type list in cbPru from PuntosTipos. Selecting
' a scoring type then fills dgvPun with every round's positions for that type. Clicking a points
' row copies it into the edit fields, locks the position and switches the buttons to edit mode;
' Cancel, Accept and Modify return to add mode. Insert, update and delete all find a row by
' competition, HastaTemporada = 0, round, scoring type and position.
Imports System.Data.Odbc

Public Class frmCompeticiones_PUNTOS
  ''' <summary>
  ''' These are fixed entries; Sacar_Pruebas_Tipo clears them and loads the competition's own types
  ''' once a competition is clicked.
  ''' </summary>
  Private Sub frmCompeticiones_PUNTOS_Load(sender As Object, e As EventArgs) Handles Me.Load
    cbPru.Items.Clear()
    cbPru.Items.Add(New addLista("Carrera", 1, 0))
    cbPru.Items.Add(New addLista("Parrilla", 5, 0))
    cbPru.Items.Add(New addLista("Tramos", 0, 0))
  End Sub

  Public Sub Cambiar_de_Deporte()
    Cargar_Competiciones_DataGrid(dgvCom, CodigoDeporte, 0, "")
  End Sub

  Private Sub dgvCom_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellClick
    If e.RowIndex >= 0 Then
      txt_nbCompe.Text = dgvCom.Rows(e.RowIndex).Cells("nbCompe").Value
      txt_idCompe.Text = dgvCom.Rows(e.RowIndex).Cells("idCompe").Value
      txt_idCompeUnico.Text = dgvCom.Rows(e.RowIndex).Cells("idCompeUnico").Value

      cbJor.Items.Clear()
      ' Index 0 is a blank entry with indice -1, so Chequear_Datos_Entrada forces a real round
      ' choice. Indice 0 means all rounds and 99 the last round, matching the CASE labels in
      ' Sacar_Puntos_Competicion.
      cbJor.Items.Add(New addLista("", -1, 0))
      cbJor.Items.Add(New addLista("Todas las Jornadas", 0, 0))
      Dim lNJornadas As Int16 = dgvCom.Rows(e.RowIndex).Cells("NJornadas").Value
      ' For NJornadas = 3 the list reads blank, all, 1, 2, 3, last, with indices -1, 0, 1, 2, 3,
      ' 99.
      For i As Int16 = 1 To lNJornadas
        cbJor.Items.Add(New addLista(Trim(CStr(i)), i, 0))
      Next
      cbJor.Items.Add(New addLista("Última Jornada", 99, 0))
      cbJor.SelectedIndex = 0

      ' Runs after the round list is rebuilt; selecting the first type raises
      ' cbPru_SelectedIndexChanged, which reloads dgvPun.
      Sacar_Pruebas_Tipo()
    End If
  End Sub

  Private Sub dgvCom_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCom.CellContentClick

  End Sub

  Public Sub Sacar_Pruebas_Tipo()
    Dim dts As DataTable
    Dim i As Integer
    Dim lSql As String
    lSql = "SELECT * FROM PuntosTipos"
    lSql = lSql & " WHERE idCompeUnico = ?"
    lSql = lSql & " ORDER BY nbPruebaPuntos"

    ' If the competition has no types, the list stays empty with no selection, and dgvPun is not
    ' reloaded here.
    cbPru.Items.Clear()
    dts = New DataTable

    Try
      Dim dta As New OdbcDataAdapter(lSql, odbcMysql)
      ' OdbcCommand binds parameters by position, not by name, so each ? takes the values in the
      ' order they are added.
      dta.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
      dta.Fill(dts)
      dta.Dispose()
    Catch ex As Exception
      MsgBox(", sqltmp = " & lSql & ". Err: " & ex.ToString)
      Exit Sub
    End Try

    For i = 0 To dts.Rows.Count - 1
      cbPru.Items.Add(New addLista(Trim(dts.Rows(i)("nbPruebaPuntos")), dts.Rows(i)("idPruebaUnico"), 0))
    Next

    dts = Nothing
    If cbPru.Items.Count > 0 Then
      cbPru.SelectedIndex = 0
    End If
  End Sub

  ''' <summary>
  ''' Lists every round's positions for the selected scoring type, not only the round chosen in
  ''' cbJor. Sacar_Siguiente_Puesto relies on the sort by Jornada then Puesto.
  ''' </summary>
  Public Sub Sacar_Puntos_Competicion(ByVal dgv As System.Windows.Forms.DataGridView)
    Dim dst As DataSet = New DataSet
    Dim sql As String

    sql = "SELECT "
    sql = sql & " CASE Jornada "
    sql = sql & "    WHEN  0 THEN 'TODAS '"
    sql = sql & "    WHEN 99 THEN 'ÚLTIMA'"
    sql = sql & "    ELSE Jornada"
    sql = sql & " END as Jornada"
    sql = sql & ", Puesto"
    ' Points are stored multiplied by 10 and divided back here, so a stored 120 shows as 12.
    sql = sql & ", CAST((Puntos / 10) AS SIGNED) as  Puntos"
    ' Keeps the raw round number, which dgvPun_CellClick compares with the cbJor indices.
    sql = sql & ", Jornada as idJornada"
    sql = sql & " FROM Puntos"
    sql = sql & " WHERE idCompeUnico = ?"
    sql = sql & "   AND HastaTemporada = 0"
    ' The scoring-type id is taken from the selected cbPru item, so a type must be selected before
    ' this runs.
    sql = sql & "   AND idPruebaUnico = " & Trim(cbPru.SelectedItem.indice)
    sql = sql & " ORDER BY Jornada, Puesto"

    odbcAdapter = New OdbcDataAdapter(sql, odbcMysql)
    odbcAdapter.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))

    Try
      odbcAdapter.Fill(dst)
      dgv.DataSource = dst.Tables(0).DefaultView
    Catch exc As Exception
      MessageBox.Show(exc.Message)
    End Try

    dgv.RowHeadersVisible = False
    dgv.AllowUserToAddRows = False
    dgv.AllowUserToDeleteRows = False
    dgv.AllowUserToOrderColumns = False
    dgv.ReadOnly = True
    ' These column names are the query aliases, so the columns exist only after a successful Fill.
    dgv.Columns("Puesto").Width = 150
    dgv.Columns("Puntos").Width = 150
    dgv.Columns("Puesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
    dgv.Columns("Puntos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    dgv.ClearSelection()
  End Sub

  Private Sub dgvPun_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPun.CellClick
    If e.RowIndex >= 0 Then
      txt_Puesto.Text = Trim(dgvPun("Puesto", e.RowIndex).Value)
      txt_Puntos.Text = Trim(dgvPun("Puntos", e.RowIndex).Value)

      ' Edit mode disables adding and locks Puesto because the position is part of the row's key,
      ' so Modify and Delete act on the clicked row.
      Activar_Desactivar_Botones(False)
      txt_Puesto.Enabled = False

      ' Moves cbJor to the clicked row's round so the key used by Modify and Delete matches it; an
      ' idJornada of 99 selects the last-round entry.
      For iCnt As Int16 = 0 To cbJor.Items.Count - 1
        If cbJor.Items(iCnt).indice = dgvPun("idJornada", e.RowIndex).Value Then
          cbJor.SelectedIndex = iCnt
          Exit Sub
        End If
      Next
    End If
  End Sub

  Private Sub dgvPun_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPun.CellContentClick

  End Sub

  Public Function Chequear_Datos_Entrada() As Boolean
    ' Checks fields in this order and focuses the first empty or invalid one. Returns True only
    ' when all four are set and the points are valid.
    Chequear_Datos_Entrada = False

    If Trim(txt_Puesto.Text) = "" Then
      MsgBox("DEBE DE INTRODUCIR EL PUESTO", MsgBoxStyle.Exclamation, "")
      txt_Puesto.Focus()
    ElseIf Trim(txt_Puntos.Text) = "" Then
      MsgBox("DEBE DE INTRODUCIR LOS PUNTOS", MsgBoxStyle.Exclamation, "")
      txt_Puntos.Focus()
    ElseIf Not IsNumeric(txt_Puntos.Text) OrElse Not (CDbl(txt_Puntos.Text) * 10 >= Short.MinValue AndAlso CDbl(txt_Puntos.Text) * 10 <= Short.MaxValue) Then
      MsgBox("LOS PUNTOS NO SON VÁLIDOS", MsgBoxStyle.Exclamation, "")
      txt_Puntos.Focus()
    ElseIf cbJor.SelectedIndex <= 0 Then
      MsgBox("DEBE DE INTRODUCIR LA JORNADA", MsgBoxStyle.Exclamation, "")
      cbJor.Focus()
    ElseIf cbPru.SelectedIndex < 0 Then
      MsgBox("DEBE DE INTRODUCIR LA PRUEBA", MsgBoxStyle.Exclamation, "")
      cbPru.Focus()
    Else
      Chequear_Datos_Entrada = True
    End If
  End Function

  Public Sub limpiar_campos()
    txt_Puesto.Text = ""
    txt_Puntos.Text = ""

    txt_Puesto.Enabled = True

    ' Returns to the blank round, so the next insert needs a round chosen again.
    cbJor.SelectedIndex = 0

    Activar_Desactivar_Botones(True)
    dgvPun.ClearSelection()
  End Sub

  ''' <summary>
  ''' True gives add mode with only Accept enabled; False gives edit mode with Modify and Delete
  ''' enabled.
  ''' </summary>
  Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
    btnAceptar.Enabled = bActivo
    btnModificar.Enabled = Not bActivo
    btnEliminar.Enabled = Not bActivo
  End Sub

  Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
    Call limpiar_campos()
  End Sub

  Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
    Dim lsql As String
    Dim dts As DataTable

    If Chequear_Datos_Entrada() = False Then
      Exit Sub
    End If

    ' Looks up the same key first so a position that already exists is refused instead of inserted
    ' twice.
    lsql = "SELECT * FROM Puntos"
    lsql = lsql & " WHERE idCompeUnico = ?"
    lsql = lsql & "   AND HastaTemporada = 0"
    lsql = lsql & "   AND Jornada       = " & Trim(cbJor.SelectedItem.indice)
    lsql = lsql & "   AND idPruebaUnico = " & Trim(cbPru.SelectedItem.indice)
    lsql = lsql & "   AND Puesto = ?"

    dts = New DataTable

    Try
      Dim dta As New OdbcDataAdapter(lsql, odbcMysql)
      dta.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
      dta.SelectCommand.Parameters.AddWithValue("@Puesto", Trim(txt_Puesto.Text))
      dta.Fill(dts)
      dta.Dispose()
    Catch ex As Exception
      MsgBox(", sqltmp = " & lsql & ". Err: " & ex.ToString)
      Exit Sub
    End Try

    If dts.Rows.Count = 0 Then
      lsql = "INSERT INTO Puntos ("
      lsql = lsql & "idCompeUnico"
      lsql = lsql & ",HastaTemporada"
      lsql = lsql & ",Jornada"
      lsql = lsql & ",idTipoProtagonista"
      lsql = lsql & ",idPruebaUnico"
      lsql = lsql & ",Puesto"
      lsql = lsql & ",Puntos"
      lsql = lsql & ") VALUES ("
      lsql = lsql & "?"
      lsql = lsql & ",0"   'HastaTemporada
      lsql = lsql & "," & Trim(cbJor.SelectedItem.indice)
      lsql = lsql & ",1"   'idTipoProtagonista
      lsql = lsql & "," & Trim(cbPru.SelectedItem.indice)
      lsql = lsql & ",?"
      ' Points are stored multiplied by 10, so 12 entered becomes 120. CShort must fit the result,
      ' so Chequear_Datos_Entrada rejects values above 3276 points and non-numeric text.
      lsql = lsql & "," & Trim(CShort(txt_Puntos.Text * 10))
      lsql = lsql & ")"

      Try
        Dim cmd As OdbcCommand
        cmd = New OdbcCommand(lsql, odbcMysql)
        cmd.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
        cmd.Parameters.AddWithValue("@Puesto", Trim(txt_Puesto.Text))
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("sql = " & Trim(lsql) & ", Err: " & ex.ToString)
        Exit Sub
      End Try

      ' Clears the fields before reloading, then Sacar_Siguiente_Puesto proposes the next position
      ' from the reloaded grid.
      Call limpiar_campos()

      Call Sacar_Puntos_Competicion(dgvPun)

      Call Sacar_Siguiente_Puesto()
    Else
      MsgBox("YA EXISTE EL PUESTO PARA ESTA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
    End If

    dts = Nothing
  End Sub

  Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
    Dim lsql As String

    ' SiNo is not declared in this class.
    SiNo = MsgBox("¿ ESTÁS SEGURO QUE QUIERES ELIMINAR ESTE PUESTO ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
    If SiNo = MsgBoxResult.No Then
      Exit Sub
    End If

    ' The key comes from the current selections and txt_Puesto, which dgvPun_CellClick set from
    ' the clicked row.
    lsql = "DELETE FROM Puntos"
    lsql = lsql & " WHERE idCompeUnico = ?"
    lsql = lsql & "   AND HastaTemporada = 0"
    lsql = lsql & "   AND Jornada       = " & Trim(cbJor.SelectedItem.indice)
    lsql = lsql & "   AND idPruebaUnico = " & Trim(cbPru.SelectedItem.indice)
    lsql = lsql & "   AND Puesto = ?"

    Try
      Dim cmd As OdbcCommand
      cmd = New OdbcCommand(lsql, odbcMysql)
      cmd.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
      cmd.Parameters.AddWithValue("@Puesto", Trim(txt_Puesto.Text))
      cmd.ExecuteNonQuery()
    Catch ex As Exception
      MsgBox("sql = " & Trim(lsql) & ", Err: " & ex.ToString)
      Exit Sub
    End Try

    Call limpiar_campos()

    Call Sacar_Puntos_Competicion(dgvPun)
  End Sub

  Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
    Dim lsql As String
    Dim dts As DataTable

    If Chequear_Datos_Entrada() = False Then
      Exit Sub
    End If

    lsql = "SELECT * FROM Puntos"
    lsql = lsql & " WHERE idCompeUnico = ?"
    lsql = lsql & "   AND HastaTemporada = 0"
    lsql = lsql & "   AND Jornada       = " & Trim(cbJor.SelectedItem.indice)
    lsql = lsql & "   AND idPruebaUnico = " & Trim(cbPru.SelectedItem.indice)
    lsql = lsql & "   AND Puesto = ?"

    dts = New DataTable

    Try
      Dim dta As New OdbcDataAdapter(lsql, odbcMysql)
      dta.SelectCommand.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
      dta.SelectCommand.Parameters.AddWithValue("@Puesto", Trim(txt_Puesto.Text))
      dta.Fill(dts)
      dta.Dispose()
    Catch ex As Exception
      MsgBox(", sqltmp = " & lsql & ". Err: " & ex.ToString)
      Exit Sub
    End Try

    ' Only the points change. When no row matches, the method ends without a message.
    If dts.Rows.Count > 0 Then
      ' Uses the same scaling as the insert, so "7.5" is stored as 75.
      lsql = "UPDATE Puntos SET Puntos=" & Trim(CShort(txt_Puntos.Text * 10))
      lsql = lsql & " WHERE idCompeUnico = ?"
      lsql = lsql & "   AND HastaTemporada = 0"   'HastaTemporada
      lsql = lsql & "   AND Jornada       = " & Trim(cbJor.SelectedItem.indice)
      lsql = lsql & "   AND idPruebaUnico = " & Trim(cbPru.SelectedItem.indice)
      lsql = lsql & "   AND Puesto = ?"

      Try
        Dim cmd As OdbcCommand
        cmd = New OdbcCommand(lsql, odbcMysql)
        cmd.Parameters.AddWithValue("@idCompeUnico", Trim(txt_idCompeUnico.Text))
        cmd.Parameters.AddWithValue("@Puesto", Trim(txt_Puesto.Text))
        cmd.ExecuteNonQuery()
      Catch ex As Exception
        MsgBox("sql = " & Trim(lsql) & ", Err: " & ex.ToString)
        Exit Sub
      End Try

      Call limpiar_campos()

      Call Sacar_Puntos_Competicion(dgvPun)

      MsgBox("PUESTO MODIFICADO", MsgBoxStyle.Exclamation, "")
    End If

    dts = Nothing
  End Sub

  Private Sub cbPru_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbPru.SelectedIndexChanged
    If cbPru.SelectedIndex >= 0 Then
      Call Sacar_Puntos_Competicion(dgvPun)
    End If
  End Sub

  ''' <summary>
  ''' The grid is ordered by Jornada then Puesto, so the last row holds the highest position of the
  ''' highest round, not necessarily the round just used. A last Puesto of 5 proposes 6.
  ''' </summary>
  Public Sub Sacar_Siguiente_Puesto()
    Dim lNProximo As Integer
    Dim lNActual As Int16

    ' An empty grid leaves txt_Puesto blank, as limpiar_campos set it.
    If dgvPun.RowCount = 0 Then
      Exit Sub
    End If

    lNActual = dgvPun("Puesto", dgvPun.RowCount - 1).Value

    lNProximo = lNActual + 1
    txt_Puesto.Text = Trim(lNProximo)
    txt_Puntos.Focus()
  End Sub

  ''' <summary>
  ''' Reloads dgvPun only when both lists have a selection; the query itself does not filter by
  ''' round.
  ''' </summary>
  Private Sub cbJor_SelectedIndexChanged(sender As Object, e As EventArgs)
    If cbJor.SelectedIndex >= 0 And cbPru.SelectedIndex >= 0 Then
      Call Sacar_Puntos_Competicion(dgvPun)
    End If
  End Sub
End Class
