Imports System.Data.Odbc


''' <summary>
''' Maintenance form for the Documentadores table. The grid lists rows, and clicking a row copies it
''' into the edit fields. Aceptar, Modificar and Eliminar then add, update or delete through the
''' shared odbcMysql connection. Every successful action ends in Refrescar_Formulario, which clears
''' the fields and reloads the grid.
''' </summary>
Public Class frmDocumentadores

    Private Sub frmDocumentadores_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' POSICIONO EL FORMULARIO //
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' An empty filter string loads the grid without any added condition.
        Call Cargar_Documentadores_Datagrid(dgvMnto, "")

        ' Only level 99 users see the password group; any other level hides it.
        If Nivel_Usuario <> 99 Then
            GroupPWD.Visible = False
        End If

        ' The combo is emptied before it is filled, so it holds only the entries loaded by the
        ' next call.
        cb_idTipoDoc.Items.Clear()
        Call Cargar_Conceptos_Combo(True, cb_idTipoDoc, 26, "nbConcepto", "", "-1")

    End Sub

    ''' <summary>
    ''' Passes True here, while the grid cell click passes False with the same form, group boxes and
    ''' grid.
    ''' </summary>
    Private Sub btnMaxi_Click(sender As Object, e As System.EventArgs) Handles btnMaxi.Click
        ' MAXIMIZAR - MINIMIZAR FORMULARIO //
        Call Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
    End Sub

    ''' <summary>
    ''' Validation runs before the save, and the refresh runs only after a successful write. A
    ''' failed check or write therefore leaves the fields as the user typed them.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click
        ' AÑADIR //
        If Chequear_Campos("A") Then
            If Grabar_Documentador("A") Then
                Call Refrescar_Formulario("A", "DOCUMENTADOR")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting iRowItem to -1 marks that no grid row is selected. An unknown movement code shows no
    ''' message but still clears the fields and reloads the unfiltered grid.
    ''' </summary>
    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        ' REFRESCA EL FORMULARIO Y MUESTRA EL MENSAJEDE CONFIRMACIÓN //
        iRowItem = -1
        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADO DE ALTA", vbInformation, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADO", vbInformation, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADO", vbInformation, "")
        End Select
        Call Limpiar_Campos()
        Call Cargar_Documentadores_Datagrid(dgvMnto, "")
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        ' CANCELAR //
        Call Limpiar_Campos()
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        ' BUSCAR //
        txt_nbDoc.Text = Replace(txt_nbDoc.Text, "*", "%")

        Dim sFiltro As String = ""

        sFiltro = ""
        ' Each non-empty field adds one clause that begins with AND. For example, idDoc 7 plus
        ' name "GAR*" gives: AND idDoc = '7' AND nbDoc LIKE "GAR%".
        If Trim(txt_idDoc.Text) <> "" Then sFiltro = sFiltro & " AND idDoc = '" & Literal_Filtro(txt_idDoc.Text) & "'"
        If Trim(txt_nbDoc.Text) <> "" Then
            If InStr(txt_nbDoc.Text, "%") > 0 Then
                ' The name is wrapped in double quotes, unlike the other fields, which use single
                ' quotes.
                sFiltro = sFiltro & " AND nbDoc LIKE """ & Literal_Filtro(txt_nbDoc.Text) & """"
            Else
                sFiltro = sFiltro & " AND nbDoc = """ & Literal_Filtro(txt_nbDoc.Text) & """"
            End If
        End If
        If Trim(txt_idTipoDoc.Text) <> "" Then sFiltro = sFiltro & " AND idTipoDoc = '" & Literal_Filtro(txt_idTipoDoc.Text) & "'"
        If Trim(txt_NivelAcceso.Text) <> "" Then sFiltro = sFiltro & " AND NivelAcceso = '" & Literal_Filtro(txt_NivelAcceso.Text) & "'"
        If Trim(txt_Direccion.Text) <> "" Then sFiltro = sFiltro & " AND Direccion = '" & Literal_Filtro(txt_Direccion.Text) & "'"
        If Trim(txt_Telefono.Text) <> "" Then sFiltro = sFiltro & " AND Telefono = '" & Literal_Filtro(txt_Telefono.Text) & "'"
        If Trim(txt_Movil.Text) <> "" Then sFiltro = sFiltro & " AND Movil = '" & Literal_Filtro(txt_Movil.Text) & "'"
        If Trim(txt_eMail.Text) <> "" Then sFiltro = sFiltro & " AND eMail = '" & Literal_Filtro(txt_eMail.Text) & "'"

        Call Cargar_Documentadores_Datagrid(dgvMnto, sFiltro)

    End Sub

    ''' <summary>
    ''' Backslashes are doubled first, then both quote characters are doubled. For example, a\b'c
    ''' becomes a\\b''c; the % wildcard passes through unchanged.
    ''' </summary>
    Private Function Literal_Filtro(ByVal sValor As String) As String
        ' ESCAPA EL VALOR PARA USARLO DENTRO DE UN LITERAL DE TEXTO MYSQL //
        Return sValor.Replace("\", "\\").Replace("'", "''").Replace("""", """""")
    End Function

    ''' <summary>
    ''' Same validate-then-save flow as Aceptar; Chequear_Campos("M") leaves the record's own id out
    ''' of the duplicate-name check.
    ''' </summary>
    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click
        ' MODIFICAR //
        If Chequear_Campos("M") Then
            If Grabar_Documentador("M") Then
                Call Refrescar_Formulario("M", "DOCUMENTADOR")
            End If
        End If
    End Sub

    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        ' BORRAR //
        SiNo = MsgBox("SE VA A ELIMINAR EL DOCUMENTADOR" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo, "")
        ' With vbYesNo the only other answer is Yes, which goes on to delete.
        If SiNo = vbNo Then Exit Sub

        Dim sSQL As String = "DELETE FROM Documentadores"
        ' The id is bound as a parameter; ODBC binds ? placeholders by position, so the "@idDoc"
        ' name is not matched against the SQL.
        sSQL = sSQL & " WHERE idDoc = ?"
        Dim oSqlComand As OdbcCommand
        Try
            oSqlComand = New OdbcCommand(sSQL, odbcMysql)
            oSqlComand.Parameters.AddWithValue("@idDoc", txt_idDoc.Text)
            oSqlComand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        Call Refrescar_Formulario("B", "DOCUMENTADOR")
    End Sub

    Private Sub dgvMnto_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' SELECCIONO EL REGISTRO. MOSTRAR DATOS //

        iRowItem = e.RowIndex
        ' Clicking a header cell gives RowIndex -1, which is ignored.
        If iRowItem <> -1 Then

            ' MINIMIZO EL DATAGRIDGROUP //
            Call Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)

            ' Users below level 99 cannot load rows whose idTipoDoc is 99. The grid stays
            ' collapsed and the edit fields are left untouched.
            If Nivel_Usuario <> 99 Then
                If dgvMnto.Rows(iRowItem).Cells("idTipoDoc").Value = 99 Then
                    MsgBox("ESTE DOCUMENTADOR NO SE PUEDE MODIFICAR", vbExclamation, "")
                    Exit Sub
                End If
            End If

            txt_nbDoc.Text = dgvMnto.Rows(iRowItem).Cells("nbDoc").Value
            txt_idDoc.Text = dgvMnto.Rows(iRowItem).Cells("idDoc").Value

            ' Reset first so that the combo stays empty if no item's indice matches the row's
            ' type; Chequear_Campos then rejects the save. Each match sets SelectedIndex, which
            ' fires cb_idTipoDoc_SelectedIndexChanged and copies the indice into txt_idTipoDoc.
            cb_idTipoDoc.SelectedIndex = -1
            For i As Int16 = 0 To cb_idTipoDoc.Items.Count - 1
                If cb_idTipoDoc.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("idTipoDoc").Value Then
                    cb_idTipoDoc.SelectedIndex = i
                    Exit For
                End If
            Next

            txt_Direccion.Text = dgvMnto.Rows(iRowItem).Cells("Direccion").Value
            txt_Movil.Text = dgvMnto.Rows(iRowItem).Cells("Movil").Value
            txt_Telefono.Text = Trim(dgvMnto.Rows(iRowItem).Cells("Telefono").Value)
            txt_eMail.Text = dgvMnto.Rows(iRowItem).Cells("eMail").Value

            txt_NivelAcceso.Text = dgvMnto.Rows(iRowItem).Cells("NivelAcceso").Value
            txt_Password.Text = Trim(dgvMnto.Rows(iRowItem).Cells("Password").Value)

            chk_Empleado.Checked = Convert.ToBoolean(dgvMnto.Rows(iRowItem).Cells("Empleado").Value)

            ' Switches to edit mode, then narrows Eliminar to level 99 users only.
            Call Activar_Desactivar_Botones(False)
            btnEliminar.Enabled = (Nivel_Usuario = 99)

            ' The id is locked so that Modificar and Eliminar act on the loaded row;
            ' Limpiar_Campos unlocks it again.
            txt_idDoc.ReadOnly = True

        End If

    End Sub

    ''' <summary>
    ''' Returns the form to add mode, with Empleado checked by default after the general clear.
    ''' </summary>
    Public Sub Limpiar_Campos()
        ' LIMPIA LOS CAMPOS //
        Call Limpiar_Campos_Formulario(Me)
        chk_Empleado.Checked = True
        Call Activar_Desactivar_Botones(True)
        txt_idDoc.ReadOnly = False
    End Sub

    ''' <summary>
    ''' True means add mode, with only Aceptar enabled; False means edit mode, with Modificar and
    ''' Eliminar enabled.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not bActivo
        btnEliminar.Enabled = Not bActivo
    End Sub

    ''' <summary>
    ''' The result stays False until every check passes. Each failed check shows a message and
    ''' focuses the offending control.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        ' CHEQUEO CAMPOS OBLIGATORIOS //
        Chequear_Campos = False

        If Trim(txt_nbDoc.Text) = "" Then
            MsgBox("DEBE DE INDICAR EL NOMBRE DEL DOCUMENTADOR", vbExclamation, "")
            txt_nbDoc.Focus()
            Exit Function
        End If

        If cb_idTipoDoc.SelectedIndex < 0 Then
            MsgBox("DEBE DE INDICAR EL TIPO DE DOCUMENTADOR", vbExclamation, "")
            cb_idTipoDoc.Focus()
            Exit Function
        End If

        ' At least one of mobile or phone must be filled.
        If Trim(txt_Movil.Text) = "" And Trim(txt_Telefono.Text) = "" Then
            MsgBox("DEBE DE INDICAR AL MENOS UN TELÉFONO DE CONTACTO", vbExclamation, "")
            txt_Movil.Focus()
            Exit Function
        End If

        ' COMPRUEBO QUE NO EXISTA //
        Dim sSQL As String = "SELECT * FROM Documentadores"
        sSQL = sSQL & " WHERE nbDoc = ?"

        ' SI ES MODIFICAR //
        Select Case sMovimiento
            Case "A" ' ALTA

            ' When modifying, the record's own id is excluded. Editing id 7 named "ANA" fails only
            ' if another row is named "ANA".
            Case "M"
                sSQL = sSQL & " AND idDoc <> ?"
        End Select

        Dim dtDoc As New DataTable
        Try
            Dim oMysqlCmd As New OdbcDataAdapter(sSQL, odbcMysql)
            oMysqlCmd.SelectCommand.Parameters.AddWithValue("@nbDoc", Trim(txt_nbDoc.Text))
            ' Parameters are added in placeholder order, name first and then id.
            If sMovimiento = "M" Then oMysqlCmd.SelectCommand.Parameters.AddWithValue("@idDoc", Trim(txt_idDoc.Text))
            oMysqlCmd.Fill(dtDoc)
            oMysqlCmd.Dispose()
        Catch ex As Exception
            ' A failed query returns False, which blocks the save.
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Function
        End Try

        If dtDoc.Rows.Count > 0 Then
            ' Reports the id of the first conflicting row and returns False.
            MsgBox("YA EXISTE UN DOCUMENTADOR CON EL MISMO NOMBRE" & " ID = " & Trim(dtDoc.Rows(0)("idDoc")))
        Else

            dtDoc = Nothing

            ' TODO OK //
            Chequear_Campos = True

        End If

    End Function

    ''' <summary>
    ''' Saves the fields and returns True only if the write succeeds. Whether the id already exists,
    ''' not the movement code, decides between UPDATE and INSERT.
    ''' </summary>
    Public Function Grabar_Documentador(ByVal sMovimiento As String) As Boolean
        ' GRABO EL REGISTRO EN LA BBDD //
        Grabar_Documentador = False

        Dim iID As Int32
        Select Case sMovimiento
            Case "A"
                ' For a new record, the id from Sacar_Maximo_id_Tabla is written into txt_idDoc
                ' before the existence lookup uses it.
                iID = Sacar_Maximo_id_Tabla("Documentadores", "idDoc", "")
                txt_idDoc.Text = iID.ToString
            Case "M"
                iID = CInt(txt_idDoc.Text)
        End Select

        ' COMPRUEBO QUE NO ESTE DUPLICADO EL ID //
        Dim sSQL As String = "SELECT * FROM Documentadores"
        sSQL = sSQL & " WHERE idDoc = ?"

        Dim dtDOC As New DataTable

        Try
            Dim oOdbcCmd As New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcCmd.SelectCommand.Parameters.AddWithValue("@idDoc", txt_idDoc.Text)
            oOdbcCmd.Fill(dtDOC)
            oOdbcCmd.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Function
        End Try

        ' Holds the values in the same order as the ? placeholders, because they are bound by
        ' position below.
        Dim lParametros As New List(Of Object)

        ' SI EXISTE //
        If dtDOC.Rows.Count > 0 Then
            sSQL = "UPDATE Documentadores SET "
            sSQL = sSQL & "idDoc=" & Trim(iID)
            sSQL = sSQL & ",nbDoc=?"
            lParametros.Add(Trim(txt_nbDoc.Text))
            sSQL = sSQL & ",idTipoDoc=?"
            lParametros.Add(Trim(txt_idTipoDoc.Text))
            sSQL = sSQL & ",Direccion=?"
            lParametros.Add(Trim(txt_Direccion.Text))
            sSQL = sSQL & ",Movil=?"
            lParametros.Add(Trim(txt_Movil.Text))
            sSQL = sSQL & ",Telefono=?"
            lParametros.Add(Trim(txt_Telefono.Text))
            sSQL = sSQL & ",eMail=?"
            lParametros.Add(Trim(txt_eMail.Text))
            ' In the UPDATE, a blank access level or password leaves that column unchanged, so an
            ' empty password box keeps the stored password.
            If Trim(txt_NivelAcceso.Text) <> "" Then
                sSQL = sSQL & ",NivelAcceso=?"
                lParametros.Add(Trim(txt_NivelAcceso.Text))
            End If
            If Trim(txt_Password.Text) <> "" Then
                sSQL = sSQL & ",`Password`=?"
                lParametros.Add(Trim(txt_Password.Text))
            End If
            ' Convert.ToInt16 turns the checkbox into 1 or 0, which is written directly into the
            ' SQL rather than bound.
            sSQL = sSQL & ",Empleado=" & Trim(Convert.ToInt16(chk_Empleado.Checked))

            sSQL = sSQL & " WHERE idDoc = ?"
            ' The WHERE value is added last, matching the final placeholder.
            lParametros.Add(txt_idDoc.Text)

        Else

            ' INSERT - SI NO EXISTE //
            sSQL = "INSERT INTO Documentadores ("
            sSQL = sSQL & "idDoc"
            sSQL = sSQL & ",nbDoc"
            sSQL = sSQL & ",idTipoDoc"
            sSQL = sSQL & ",Direccion"
            sSQL = sSQL & ",Movil"
            sSQL = sSQL & ",Telefono"
            sSQL = sSQL & ",eMail"
            sSQL = sSQL & ",NivelAcceso"
            sSQL = sSQL & ",`Password`"
            sSQL = sSQL & ",Empleado"
            sSQL = sSQL & ") VALUES ("
            ' The id is written directly into the SQL; only the text fields are bound.
            sSQL = sSQL & Trim(iID)
            sSQL = sSQL & ",?"
            lParametros.Add(Trim(txt_nbDoc.Text))
            sSQL = sSQL & ",?"
            lParametros.Add(Trim(txt_idTipoDoc.Text))
            sSQL = sSQL & ",?" ' Direccion
            lParametros.Add(Trim(txt_Direccion.Text))
            sSQL = sSQL & ",?" ' Movil
            lParametros.Add(Trim(txt_Movil.Text))
            sSQL = sSQL & ",?" ' Telefono
            lParametros.Add(Trim(txt_Telefono.Text))
            sSQL = sSQL & ",?" ' eMail
            lParametros.Add(Trim(txt_eMail.Text))
            If Trim(txt_NivelAcceso.Text) <> "" Then ' NivelAcceso
                sSQL = sSQL & ",?"
                lParametros.Add(Trim(txt_NivelAcceso.Text))
            Else
                ' In the INSERT, a blank access level stores a literal 0. The password is always
                ' bound, even when it is empty.
                sSQL = sSQL & ",0"
            End If
            sSQL = sSQL & ",?" ' Password
            lParametros.Add(Trim(txt_Password.Text))
            sSQL = sSQL & "," & Trim(Convert.ToInt16(chk_Empleado.Checked)) ' Empleado

            sSQL = sSQL & ")"
        End If

        dtDOC = Nothing

        ' GRABO LA TABLA Documentadores //
        Dim oSqlComand As OdbcCommand
        Try
            oSqlComand = New OdbcCommand(sSQL, odbcMysql)
            For Each oValor As Object In lParametros
                ' Names are built as @p0, @p1 and so on from the running count; binding still
                ' follows the order of the list.
                oSqlComand.Parameters.AddWithValue("@p" & oSqlComand.Parameters.Count, oValor)
            Next
            oSqlComand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
            Exit Function
        End Try

        ' Reached only after ExecuteNonQuery succeeds.
        Grabar_Documentador = True

    End Function

    Private Sub dgvMnto_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub

    Private Sub cb_idTipoDoc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cb_idTipoDoc.SelectedIndexChanged
        ' Clearing the selection fires this event with index -1, which is ignored.
        If cb_idTipoDoc.SelectedIndex < 0 Then Exit Sub
        ' Copies the chosen item's indice into txt_idTipoDoc, which both the search filter and
        ' Grabar_Documentador read.
        txt_idTipoDoc.Text = cb_idTipoDoc.SelectedItem.indice
    End Sub

    Private Sub txtBuscar_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtBuscar.TextChanged
        ' Runs on every keystroke against the nbDoc column of the grid.
        Call Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, "nbDoc")
    End Sub
End Class
