' Maintains the Listas table through ODBC commands on the shared odbcMysql connection: two concept
' combos are loaded, dgvMnto shows the lists of the chosen list type, and the user can insert,
' update or delete one list. Clicking a grid row copies its values into the edit fields and puts
' the buttons in edit mode, while Limpiar_Campos returns them to insert mode. Each save runs
' Chequear_Campos first and Grabar_Lista only if that passes. Refrescar_Formulario then reports
' the result, clears the form and reloads the grid. The codes "A", "M" and "B" passed between
' these methods select insert, modify and delete behaviour.
Imports System.Data.Odbc
Imports CALRALIX.Modulos_Generales
Imports CALRALIX.Modulos_Connection_String_odbc
Imports CALRALIX.varibles_Publices
Imports CALRALIX.Modulos_sql_Tablas

Public Class frmListas
    Private Sub frmListas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Opens at the same screen position as frmMenu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        'Tipo Lista
        Cargar_Conceptos_Combo(True, cb_idTipoLista, 32, "idConcepto", "", "-1")
        ' The SelectedIndexChanged handlers of these combos copy the chosen item's indice into
        ' txt_idTipoLista and txt_idTipoProtagonista, which Grabar_Lista later writes into the
        ' SQL.
        Cargar_Conceptos_Combo(True, cb_idTipoProtagonista, 31, "idConcepto", "", "-1")

    End Sub
    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' RowIndex is -1 for the column header, so header clicks leave the fields untouched; the
        ' row index is kept in iRowItem, which Refrescar_Formulario resets to -1.
        iRowItem = e.RowIndex
        If iRowItem <> -1 Then
            txt_nbLista.Text = dgvMnto.Rows(iRowItem).Cells("nbLista").Value
            txt_idLista.Text = dgvMnto.Rows(iRowItem).Cells("idLista").Value
            ' Clearing first means that when no item's indice matches the cell, the combo stays
            ' unselected instead of keeping the previous row's type. Assigning SelectedIndex
            ' raises SelectedIndexChanged, which updates txt_idTipoLista and reloads dgvMnto for
            ' that type.
            cb_idTipoLista.SelectedIndex = -1
            For i As Int16 = 0 To cb_idTipoLista.Items.Count - 1
                If cb_idTipoLista.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("idTipoLista").Value Then
                    cb_idTipoLista.SelectedIndex = i
                    Exit For
                End If
            Next
            cb_idTipoProtagonista.SelectedIndex = -1
            For i As Int16 = 0 To cb_idTipoProtagonista.Items.Count - 1
                If cb_idTipoProtagonista.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("idTipoProtagonista").Value Then
                    cb_idTipoProtagonista.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Edit mode turns Aceptar off and Modificar and Eliminar on; the Select below then
            ' leaves Eliminar enabled only when Nivel_Usuario is 99.
            Activar_Desactivar_Botones(False)
            Select Case Nivel_Usuario
                Case 99
                    btnEliminar.Enabled = True
                Case Else
                    btnEliminar.Enabled = False
            End Select

        End If

    End Sub
    Private Sub dgvMnto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub
    ''' <summary>
    ''' Returns the form to insert mode and makes txt_idLista editable again.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Limpiar_Campos_Formulario(Me)
        Activar_Desactivar_Botones(True)
        txt_idLista.ReadOnly = False
    End Sub
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
    End Sub

    ''' <summary>
    ''' Returns True only when both combos have a selection, the trimmed name is not blank and no
    ''' other Listas row has that name. Every failure shows a message and returns False, and the
    ''' first three also move focus to the control at fault.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Dim bResult As Boolean = False

        If cb_idTipoLista.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL TIPO DE LISTA", MsgBoxStyle.Exclamation, "")
            cb_idTipoLista.Focus()
            Exit Function
        End If

        If Trim(txt_nbLista.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE DEL LA LISTA", MsgBoxStyle.Exclamation, "")
            txt_nbLista.Focus()
            Exit Function
        End If

        If cb_idTipoProtagonista.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR EL TIPO DE PROTAGONISTA", MsgBoxStyle.Exclamation, "")
            cb_idTipoProtagonista.Focus()
            Exit Function
        End If

        Dim tablaAux As DataTable
        Dim sqltmp As String
        sqltmp = "SELECT * FROM Listas"
        sqltmp = sqltmp & " WHERE nbLista = ?"

        'Al modificar no se compara la lista consigo misma
        Select Case sMovimiento
            Case "A"
            ' For a modification the row's own id is excluded, so saving list 5 under its
            ' unchanged name finds no conflict, while a different row with the same name still
            ' does.
            Case "M"
                sqltmp = sqltmp & " AND idLista <> ?"
        End Select

        tablaAux = New DataTable
        Try
            Dim adaptador As OdbcDataAdapter
            adaptador = New OdbcDataAdapter(sqltmp, odbcMysql)
            ' ODBC placeholders are positional, so the parameter names are ignored and the name
            ' must be added before the id to match the order of the ? marks.
            adaptador.SelectCommand.Parameters.AddWithValue("@nbLista", Trim(txt_nbLista.Text))
            If sMovimiento = "M" Then
                adaptador.SelectCommand.Parameters.AddWithValue("@idLista", Trim(txt_idLista.Text))
            End If
            adaptador.Fill(tablaAux)
            adaptador.Dispose()
        Catch ex As Exception
            ' A query failure is shown and Exit Function returns False, which blocks the save.
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        'Antes de insertar a ver si existe ya ese registro
        If tablaAux.Rows.Count > 0 Then
            MsgBox("YA EXISTE UNA LISTA CON EL MISMO NOMBRE ID = " & Trim(tablaAux.Rows(0).Item("idLista")))
            tablaAux = Nothing
            Exit Function
        End If
        tablaAux = Nothing

        bResult = True
        Return bResult

    End Function
    ''' <summary>
    ''' Writes the form to Listas and returns True only if the command ran. The existence lookup by
    ''' idLista, not sMovimiento, decides between UPDATE and INSERT.
    ''' </summary>
    Public Function Grabar_Lista(ByVal sMovimiento As String) As Boolean
        Dim bResult As Boolean = False

        Dim Numero As Integer
        Dim tablaAux As DataTable
        Dim sqltmp As String
        Dim sql As String

        Select Case sMovimiento
            Case "A"
                ' For an insert the id comes from Sacar_Maximo_id_Tabla and is written back into
                ' txt_idLista, so the lookup below and the displayed record use the same number.
                Numero = Sacar_Maximo_id_Tabla("Listas", "idLista", "")
                txt_idLista.Text = Numero.ToString
            Case "M"
                Numero = txt_idLista.Text
        End Select

        sqltmp = "SELECT * FROM Listas"
        sqltmp = sqltmp & " WHERE idLista = ?"
        tablaAux = New DataTable
        Try
            Dim adaptador As OdbcDataAdapter
            adaptador = New OdbcDataAdapter(sqltmp, odbcMysql)
            adaptador.SelectCommand.Parameters.AddWithValue("@idLista", txt_idLista.Text)
            adaptador.Fill(tablaAux)
            adaptador.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        'Antes de insertar a ver si existe ya ese registro
        Dim bExiste As Boolean = tablaAux.Rows.Count > 0
        ' The type ids come from the text boxes filled by the combo handlers and are placed into
        ' the SQL as text; only the name and the WHERE id are bound as parameters.
        If bExiste Then
            sql = "UPDATE Listas SET "
            sql = sql & "idLista=" & Trim(Numero)
            sql = sql & ",nbLista=?"
            sql = sql & ",idTipoLista=" & Trim(txt_idTipoLista.Text)
            sql = sql & ",idTipoProtagonista=" & Trim(txt_idTipoProtagonista.Text)
            sql = sql & " WHERE idLista = ?"
        Else
            sql = "INSERT INTO Listas ("
            sql = sql & "idLista"
            sql = sql & ",nbLista"
            sql = sql & ",idTipoLista"
            sql = sql & ",idTipoProtagonista"
            sql = sql & ") VALUES ("
            sql = sql & Trim(Numero)
            sql = sql & ",?"
            sql = sql & "," & Trim(txt_idTipoLista.Text)
            sql = sql & "," & Trim(txt_idTipoProtagonista.Text)
            sql = sql & ")"
        End If

        tablaAux = Nothing

        Try
            Dim comm As New OdbcCommand(sql, odbcMysql)
            comm.Parameters.AddWithValue("@nbLista", Trim(txt_nbLista.Text))
            ' Parameters follow the order of the ? marks: the name always, and the id only for the
            ' UPDATE's WHERE clause, since the INSERT has a single placeholder.
            If bExiste Then
                comm.Parameters.AddWithValue("@idLista", txt_idLista.Text)
            End If
            comm.ExecuteNonQuery()
            bResult = True
        Catch ex As Exception
            ' On failure bResult stays False, so the calling button skips the refresh and the
            ' fields keep what the user typed.
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
        End Try

        Return bResult
    End Function

    Private Sub cb_idTipoLista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoLista.SelectedIndexChanged
        ' Changing the list type reloads the grid so that it shows only lists of that type.
        If cb_idTipoLista.SelectedIndex >= 0 Then
            txt_idTipoLista.Text = cb_idTipoLista.SelectedItem.indice

            Cargar_Listas_Datagrid(dgvMnto, " AND idTipoLista = " & txt_idTipoLista.Text)

        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' Validation must pass before saving, and the form refreshes only after a successful save;
        ' btnModificar follows the same pattern with "M".
        If Chequear_Campos("A") Then
            If Grabar_Lista("A") Then
                Refrescar_Formulario("A", "LISTA")
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Limpiar_Campos()
    End Sub

    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") Then
            If Grabar_Lista("M") Then
                Refrescar_Formulario("M", "LISTA")
            End If
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        SiNo = MsgBox("SE VA A ELIMINAR LA LISTA" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        ' Only an explicit No cancels; the delete then runs on the id currently in txt_idLista.
        If SiNo = vbNo Then
            Exit Sub
        End If

        Dim sql As String
        sql = "DELETE FROM Listas"
        sql = sql & " WHERE idLista = ?"

        Try
            Dim comm As New OdbcCommand(sql, odbcMysql)
            comm.Parameters.AddWithValue("@idLista", txt_idLista.Text)
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            ' On failure the form is not refreshed, so the selected record stays in the fields.
            Exit Sub
        End Try

        Refrescar_Formulario("B", "LISTA")

    End Sub
    ''' <summary>
    ''' Resets the remembered grid row and confirms the operation by its code; any code other than
    ''' "A", "M" or "B" shows no message. It then clears the form and reloads the grid filtered by
    ''' txt_idTipoLista.
    ''' </summary>
    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, sTitulo As String)
        iRowItem = -1
        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADA DE ALTA", MsgBoxStyle.Information, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADA", MsgBoxStyle.Information, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADA", MsgBoxStyle.Information, "")
        End Select
        Limpiar_Campos()
        Cargar_Listas_Datagrid(dgvMnto, " AND idTipoLista = " & txt_idTipoLista.Text)
    End Sub

    Private Sub cb_idTipoProtagonista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoProtagonista.SelectedIndexChanged
        If cb_idTipoProtagonista.SelectedIndex >= 0 Then
            ' Only stores the id; unlike the list type combo, this selection does not reload the
            ' grid.
            txt_idTipoProtagonista.Text = cb_idTipoProtagonista.SelectedItem.indice
        End If

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        ' The detail form opens modally only once txt_idLista has a value; nothing is passed to it
        ' here.
        If Trim(txt_idLista.Text) = "" Then
            MsgBox("DEBE DE ELIGIR UNA LISTA", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        Dim ng = New frmListas_DETALLE
        ng.ShowDialog()

    End Sub

End Class
