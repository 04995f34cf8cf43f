''' <summary>
''' Maintains a table of collaborators (Agencia_Colaboradores) through a form whose grid, dgvCOL, is
''' both the list and the source for editing. Choosing a criterion reloads the grid and rebuilds the
''' payer list cb_idPago from the rows shown. Clicking a row copies it into the form fields and
''' switches the buttons into edit mode. Aceptar, Modificar and Eliminar then validate, write SQL
''' through the shared odbcMysql connection, and reload or trim the grid. The module-level iRowItem
''' carries the clicked row from the grid handler to Eliminar and to Grabar_Colaborador. Helpers
''' check the Spanish bank account, postcode and NIF, and build the IBAN and BIC from the account.
''' </summary>
Public Class frmColaboradores

    Private Sub frmColaboradores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Places the form at the same top-left corner as frmMenu, so it opens over the menu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' The indice values 1 to 3 of this list are the cases read by Sacar_Colaboradores and
        ' btnBuscar_Click. Setting SelectedIndex to 0 raises cbCriterio.SelectedIndexChanged, and
        ' that first grid load happens while the form is still loading.
        cbCriterio.Items.Clear()
        cbCriterio.Items.Add(New addLista("Colaboradores con Servicios", 1, 0))
        cbCriterio.Items.Add(New addLista("Colaboradores sin Servicios", 2, 0))
        cbCriterio.Items.Add(New addLista("Todos los Colaboradores", 3, 0))
        cbCriterio.SelectedIndex = 0

        cb_Tipo.Items.Clear()
        ' The indice of each type is the value compared with the grid's Tipo column in the row
        ' click and written as Tipo when searching or saving.
        cb_Tipo.Items.Add(New addLista("Corresponsal", TIPO_COL_CRO, 0))
        cb_Tipo.Items.Add(New addLista("Fotógrafo", TIPO_COL_FOT, 0))
        cb_Tipo.Items.Add(New addLista("Corresponsal y Fotógrafo", TIPO_COL_CRO_FOT, 0))

        Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='ESP'", True)

        btn_Cartas.Enabled = True

        ' Drops the label's default link and adds one covering the whole text, with a web address
        ' as LinkData; libLink_LinkClicked opens that address.
        libLink.Links.Remove(libLink.Links(0))
        libLink.Links.Add(0, libLink.Text.Length, "http://www.calculatuiban.com/")

    End Sub

    Private Sub cbTipoCol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCriterio.SelectedIndexChanged
        ' Clearing the list or losing the selection gives index -1, which must not trigger a
        ' reload.
        If Me.cbCriterio.SelectedIndex < 0 Then Exit Sub
        Sacar_Colaboradores()
    End Sub

    Public Sub Sacar_Colaboradores()

        ' Criterion 1 keeps rows with Historico 0, criterion 2 keeps Historico 1, and criterion 3
        ' adds no filter. The fragment starts with AND so the loader can append it to its own
        ' WHERE.
        Select Case cbCriterio.SelectedItem.indice
            Case 1 : Cargar_Colaboradores_Datagrid(dgvCOL, "AND Historico = 0")
            Case 2 : Cargar_Colaboradores_Datagrid(dgvCOL, "AND Historico = 1")
            Case 3 : Cargar_Colaboradores_Datagrid(dgvCOL, "")
        End Select

        ' The payer list is rebuilt from the rows just loaded, so a collaborator can only be
        ' chosen as payer while shown in the grid; its indice is the row's idColaborador.
        Me.cb_idPago.Items.Clear()
        For i As Int16 = 0 To dgvCOL.RowCount - 1
            Me.cb_idPago.Items.Add(New addLista(dgvCOL.Item("nbColaborador", i).Value, dgvCOL.Item("idColaborador", i).Value, 0))
        Next

        ' Every reload ends in new-entry mode, with the form cleared and no grid selection.
        Limpiar_Campos()

    End Sub

    Private Sub dgvCOL_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCOL.CellClick

        Dim iLin As Int16 = e.RowIndex
        ' iRowItem is stored before the guard, so a header click leaves it at -1. Eliminar then
        ' asks for a row, and Registrar_Cambios skips the history.
        iRowItem = iLin

        If iRowItem < 0 Then Exit Sub
        ' The form is emptied first because the bank, IBAN and BIC fields are only filled when the
        ' row has a value, and otherwise would keep the previous collaborator's data.
        Limpiar_Campos_Formulario(Me)

        txt_idColaborador.Text = dgvCOL.Item("idColaborador", iLin).Value
        txt_Nombre.Text = dgvCOL.Item("Nombre", iLin).Value
        txt_Apellido1.Text = dgvCOL.Item("Apellido1", iLin).Value
        txt_Apellido2.Text = dgvCOL.Item("Apellido2", iLin).Value
        txt_Nif.Text = dgvCOL.Item("NIF", iLin).Value
        chk_Coordinador.Checked = Convert.ToBoolean(dgvCOL.Rows(iLin).Cells("Coordinador").Value)
        chk_Firma.Checked = Convert.ToBoolean(dgvCOL.Rows(iLin).Cells("Firma").Value)
        ' Selects the type whose indice matches the row's Tipo after trimming both; with no match
        ' the combo keeps the empty state left by the clearing above.
        For i As Int16 = 0 To Me.cb_Tipo.Items.Count - 1
            If Trim(Me.cb_Tipo.Items.Item(i).indice) = Trim(dgvCOL.Item("Tipo", iLin).Value) Then
                Me.cb_Tipo.SelectedIndex = i
                Exit For
            End If
        Next
        txt_Observaciones.Text = dgvCOL.Item("Observaciones", iLin).Value

        txt_Movil.Text = dgvCOL.Item("Movil", iLin).Value
        txt_Telefono1.Text = dgvCOL.Item("Telefono1", iLin).Value
        txt_Telefono2.Text = dgvCOL.Item("Telefono2", iLin).Value
        txt_Telefono3.Text = dgvCOL.Item("Telefono3", iLin).Value
        txt_email.Text = dgvCOL.Item("email", iLin).Value

        txt_Direccion.Text = dgvCOL.Item("Direccion", iLin).Value
        txt_Localidad.Text = dgvCOL.Item("Localidad", iLin).Value
        txt_CP.Text = dgvCOL.Item("CP", iLin).Value
        ' Provinces are matched by name, not by id, since the grid's Provincia column holds the
        ' name.
        For i As Int16 = 0 To Me.cb_Provincia.Items.Count - 1
            If Trim(Me.cb_Provincia.Items.Item(i).nombre) = Trim(dgvCOL.Item("Provincia", iLin).Value) Then
                Me.cb_Provincia.SelectedIndex = i
                Exit For
            End If
        Next

        chk_NoPagar.Checked = Convert.ToBoolean(dgvCOL.Rows(iLin).Cells("NoPagar").Value)
        txt_Fijo.Text = dgvCOL.Item("Fijo", iLin).Value
        ' Cuenta is stored as four dash-separated parts, bank-office-control-account, such as
        ' 1234-5678-90-1234567890, and each part goes back into its own box.
        If Trim(dgvCOL.Item("Cuenta", iLin).Value) <> "" Then
            Dim s() As String
            s = Split(CType(dgvCOL.Item("Cuenta", iLin).Value, String), "-")
            txt_CCC_BAN.Text = s(0)
            txt_CCC_OFI.Text = s(1)
            txt_CCC_DC.Text = s(2)
            txt_CCC_CTA.Text = s(3)
        End If

        ' Builds the printed form by appending groups of four characters after the word IBAN; a
        ' 24-character IBAN gives IBAN followed by six groups.
        If Trim(dgvCOL.Item("IBAN", iLin).Value) <> "" Then
            txt_IBAN.Text = Trim(dgvCOL.Item("IBAN", iLin).Value)
            txt_IBAN_papel.Text = "IBAN"
            For i As Int16 = 1 To Len(dgvCOL.Item("IBAN", iLin).Value) Step 4
                txt_IBAN_papel.Text = txt_IBAN_papel.Text & " " & Mid(dgvCOL.Item("IBAN", iLin).Value, i, 4)
            Next
        End If
        If Trim(dgvCOL.Item("BIC_SWIFT", iLin).Value) <> "" Then
            Me.txt_BIC.Text = Trim(dgvCOL.Item("BIC_SWIFT", iLin).Value)
        End If

        ' The payer combo turns LemonChiffon only when the row's idPago matches a listed
        ' collaborator; otherwise it stays white and unselected.
        Me.cb_idPago.BackColor = Color.White
        For i As Int16 = 0 To Me.cb_idPago.Items.Count - 1
            If Trim(Me.cb_idPago.Items.Item(i).indice) = Trim(dgvCOL.Item("idPago", iLin).Value) Then
                Me.cb_idPago.SelectedIndex = i
                Me.cb_idPago.BackColor = Color.LemonChiffon
                Exit For
            End If
        Next

        ' False means edit mode: Aceptar off and Modificar, Eliminar and Cartas on. Eliminar is
        ' then limited to users whose Nivel_Usuario is 99.
        Activar_Desactivar_Botones(False)
        Select Case Nivel_Usuario
            Case 99 : Me.btnEliminar.Enabled = True
            Case Else : Me.btnEliminar.Enabled = False
        End Select

        ' The id is locked so Modificar writes back to the row that was clicked; Limpiar_Campos
        ' unlocks it.
        Me.txt_idColaborador.ReadOnly = True

        btn_Cartas.Enabled = True

    End Sub

    Private Sub dgvCOL_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCOL.CellContentClick

    End Sub

    ''' <summary>
    ''' Returns the form to new-entry mode, used after each reload, after Eliminar and by Cancelar.
    ''' </summary>
    Public Sub Limpiar_Campos()

        Limpiar_Campos_Formulario(Me)
        dgvCOL.ClearSelection()
        Me.txt_idColaborador.ReadOnly = False
        Activar_Desactivar_Botones(True)

    End Sub

    ''' <summary>
    ''' True enables only Aceptar, for a new record; False enables Modificar, Eliminar and Cartas,
    ''' for the selected record.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)

        Me.btnAceptar.Enabled = bActivo
        Me.btnModificar.Enabled = Not bActivo
        Me.btnEliminar.Enabled = Not bActivo
        btn_Cartas.Enabled = Not bActivo

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click

        Limpiar_Campos()

    End Sub

    Private Sub txtBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged

        ' Filters on the nbColaborador column on each keystroke, without a database query.
        Buscar_en_Datagrid(dgvCOL, txtBuscar.Text, "nbColaborador")

    End Sub

    ''' <summary>
    ''' Runs the full validation, saves with option A and reloads, which also clears the form.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If Chequear_Datos_Entrada(False) = False Then Exit Sub

        Grabar_Colaborador("A")

        MsgBox("COLABORADOR DADO DE ALTA", vbInformation)
        Sacar_Colaboradores()

    End Sub

    ''' <summary>
    ''' Builds a filter from every non-empty field, so filled fields combine with AND; with nothing
    ''' filled only the criterion filter remains.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click

        Dim sWHERE As String = ""

        ' An asterisk typed by the user becomes the SQL wildcard, and the boxes keep the replaced
        ' text.
        txt_Nombre.Text = Replace(txt_Nombre.Text, "*", "%")
        txt_Apellido1.Text = Replace(txt_Apellido1.Text, "*", "%")
        txt_Apellido2.Text = Replace(txt_Apellido2.Text, "*", "%")

        ' Text with a wildcard is used as typed, so Gar* becomes LIKE 'Gar%'; text without one is
        ' wrapped, so Gar becomes LIKE '%Gar%'.
        If Trim(txt_Nombre.Text) <> "" Then
            If InStr(txt_Nombre.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND Nombre LIKE '" & FormatMysqlText(txt_Nombre.Text) & "'"
            Else
                sWHERE = sWHERE & " AND Nombre LIKE '%" & FormatMysqlText(txt_Nombre.Text) & "%'"
            End If
        End If

        If Trim(txt_Apellido1.Text) <> "" Then
            If InStr(txt_Apellido1.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND Apellido1 LIKE '" & FormatMysqlText(txt_Apellido1.Text) & "'"
            Else
                sWHERE = sWHERE & " AND Apellido1 LIKE '%" & FormatMysqlText(txt_Apellido1.Text) & "%'"
            End If
        End If

        If Trim(txt_Apellido2.Text) <> "" Then
            If InStr(txt_Apellido2.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND Apellido2 LIKE '" & FormatMysqlText(txt_Apellido2.Text) & "'"
            Else
                sWHERE = sWHERE & " AND Apellido2 LIKE '%" & FormatMysqlText(txt_Apellido2.Text) & "%'"
            End If
        End If

        ' NIF, notes, email and phones are matched exactly, not with LIKE.
        If Trim(txt_Nif.Text) <> "" Then
            sWHERE = sWHERE & " AND Nif = '" & FormatMysqlText(txt_Nif.Text) & "'"
        End If

        ' An unticked box adds no condition, so a search cannot ask for the value 0 of these
        ' flags.
        If chk_Coordinador.Checked = True Then
            sWHERE = sWHERE & " AND Coordinador = 1"
        End If

        If Me.cb_Tipo.SelectedIndex <> -1 Then
            sWHERE = sWHERE & " AND Tipo = " & Me.cb_Tipo.SelectedItem.indice.ToString
        End If


        ' Each account part is compared by position in the stored form BBBB-OOOO-DD-CCCCCCCCCC:
        ' bank 1-4, office 6-9, control 11-12 and number 14-23, skipping the dashes at 5, 10 and
        ' 13.
        If Trim(txt_CCC_BAN.Text) <> "" Then
            sWHERE = sWHERE & " AND SUBSTRING(Cuenta, 1, 4) = '" & FormatMysqlText(txt_CCC_BAN.Text) & "'"
        End If

        If Trim(txt_CCC_OFI.Text) <> "" Then
            sWHERE = sWHERE & " AND SUBSTRING(Cuenta, 6, 4) = '" & FormatMysqlText(txt_CCC_OFI.Text) & "'"
        End If

        If Trim(txt_CCC_DC.Text) <> "" Then
            sWHERE = sWHERE & " AND SUBSTRING(Cuenta, 11, 2) = '" & FormatMysqlText(txt_CCC_DC.Text) & "'"
        End If

        If Trim(txt_CCC_CTA.Text) <> "" Then
            sWHERE = sWHERE & " AND SUBSTRING(Cuenta, 14, 10) = '" & FormatMysqlText(txt_CCC_CTA.Text) & "'"
        End If

        If Trim(txt_Fijo.Text) <> "" Then
            ' The typed comma becomes a point before Val, so "1500,50" is 1500.50. Str adds a
            ' leading space for positives, hence the Trim.
            sWHERE = sWHERE & " AND Fijo = " & Trim(Str(Val(Replace(txt_Fijo.Text, ",", ".")))) & ""
        End If

        If Me.cb_idPago.SelectedIndex <> -1 Then
            sWHERE = sWHERE & " AND idPago = " & Me.cb_idPago.SelectedItem.indice.ToString
        End If

        If chk_NoPagar.Checked = True Then
            sWHERE = sWHERE & " AND NoPagar = 1"
        End If

        ' Val and Str turn the typed id into a bare number, so text that does not start with
        ' digits searches for id 0.
        If Trim(txt_idColaborador.Text) <> "" Then
            sWHERE = sWHERE & " AND idColaborador = " & Trim(Str(Val(txt_idColaborador.Text)))
        End If

        txt_Direccion.Text = Replace(txt_Direccion.Text, "*", "%")
        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_CP.Text = Replace(txt_CP.Text, "*", "%")

        If Trim(txt_Direccion.Text) <> "" Then
            If InStr(txt_Direccion.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND Direccion LIKE '" & FormatMysqlText(txt_Direccion.Text) & "'"
            Else
                sWHERE = sWHERE & " AND Direccion LIKE '%" & FormatMysqlText(txt_Direccion.Text) & "%'"
            End If
        End If

        If Trim(txt_Localidad.Text) <> "" Then
            If InStr(txt_Localidad.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND Localidad LIKE '" & FormatMysqlText(txt_Localidad.Text) & "'"
            Else
                sWHERE = sWHERE & " AND Localidad LIKE '%" & FormatMysqlText(txt_Localidad.Text) & "%'"
            End If
        End If

        If Trim(txt_CP.Text) <> "" Then
            If InStr(txt_CP.Text, "%") > 0 Then
                sWHERE = sWHERE & " AND CP LIKE '" & FormatMysqlText(txt_CP.Text) & "'"
            Else
                sWHERE = sWHERE & " AND CP LIKE '%" & FormatMysqlText(txt_CP.Text) & "%'"
            End If
        End If

        ' The province filter uses the name, matching how the grid and the save store it.
        If Me.cb_Provincia.SelectedIndex <> -1 Then
            sWHERE = sWHERE & " AND Provincia = '" & FormatMysqlText(Me.cb_Provincia.SelectedItem.nombre.ToString) & "'"
        End If

        If Trim(txt_Observaciones.Text) <> "" Then
            sWHERE = sWHERE & " AND Observaciones = '" & FormatMysqlText(txt_Observaciones.Text) & "'"
        End If
        If Trim(txt_email.Text) <> "" Then
            sWHERE = sWHERE & " AND email = '" & FormatMysqlText(txt_email.Text) & "'"
        End If
        If Trim(txt_Telefono3.Text) <> "" Then
            sWHERE = sWHERE & " AND Telefono3 = '" & FormatMysqlText(txt_Telefono3.Text) & "'"
        End If
        If Trim(txt_Telefono2.Text) <> "" Then
            sWHERE = sWHERE & " AND Telefono2 = '" & FormatMysqlText(txt_Telefono2.Text) & "'"
        End If
        If Trim(txt_Telefono1.Text) <> "" Then
            sWHERE = sWHERE & " AND Telefono1 = '" & FormatMysqlText(txt_Telefono1.Text) & "'"
        End If
        If Trim(txt_Movil.Text) <> "" Then
            sWHERE = sWHERE & " AND Movil = '" & FormatMysqlText(txt_Movil.Text) & "'"
        End If
        ' The current criterion is applied to the search as well, so a search never mixes
        ' Historico states unless criterion 3 is chosen.
        Select Case cbCriterio.SelectedItem.indice
            Case 1 : sWHERE = sWHERE & " AND Historico = 0"
            Case 2 : sWHERE = sWHERE & " AND Historico = 1"
            Case 3
        End Select

        ' Unlike Sacar_Colaboradores, the search leaves the payer list and the form fields as they
        ' are.
        Cargar_Colaboradores_Datagrid(dgvCOL, sWHERE)

    End Sub

    ''' <summary>
    ''' Same validation as Aceptar, then saves with option M against the locked id and reloads.
    ''' </summary>
    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click

        If Chequear_Datos_Entrada(False) = False Then Exit Sub

        Grabar_Colaborador("M")

        MsgBox("COLABORADOR MODIFICADO", vbInformation)
        Sacar_Colaboradores()

    End Sub

    ''' <summary>
    ''' Deletion is logical: the row gets Historico 1 and stays in the table.
    ''' </summary>
    Private Sub btnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminar.Click

        If iRowItem < 0 Then
            MsgBox("DEBES DE ELEGIR UN COLABORADOR", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' SiNo is not declared in this method and holds the answer; No is the default button.
        SiNo = MsgBox("SE A ELIMINAR EL COLOBORADOR" & vbCr & vbCr & "¿ DESEAS ELIMINARLO ?", vbQuestion + vbYesNo + vbDefaultButton2)
        If SiNo = vbNo Then Exit Sub

        ' Clearing the current cell before the change lets the bound row be removed below without
        ' it being the active cell.
        dgvCOL.CurrentCell = Nothing

        Dim cmd As Odbc.OdbcCommand
        Dim rowsAffected As Integer
        Dim sql As String

        sql = "UPDATE Agencia_Colaboradores"
        sql = sql & " SET Historico = 1"
        ' The id is read from the clicked grid row, not from the form box.
        sql = sql & " WHERE idColaborador = " & Trim(dgvCOL.Item("idColaborador", iRowItem).Value)
        Try
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            rowsAffected = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            ' On failure the SQL and error are shown and the grid and form are left untouched.
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The row is hidden instead of reloading the grid, so the list keeps its scroll position.
        ' (Mono no deja ocultar la fila de la posicion del CurrencyManager: se quita de la vista, sin grabar.)
        CType(dgvCOL.Rows(iRowItem).DataBoundItem, DataRowView).Delete()

        Limpiar_Campos()

    End Sub

    ''' <summary>
    ''' Saves the form as one row. A is new and M is modify. An existing row for the id gives an
    ''' UPDATE, otherwise an INSERT with every column.
    ''' </summary>
    Public Sub Grabar_Colaborador(ByVal sOpcion As String)

        Dim cmd As Odbc.OdbcCommand
        Dim rowsAffected As Integer = 0
        Dim idColaborador As Integer = 0
        Dim dt As DataTable
        Dim da As Odbc.OdbcDataAdapter
        Dim sql, sqltmp, sUsuario As String
        Dim s() As String

        ' A uses id 0 for the lookup below, and when that lookup finds no row the INSERT branch is
        ' chosen.
        Select Case sOpcion
            Case "A" : idColaborador = 0
            Case "M" : idColaborador = CInt(Trim(txt_idColaborador.Text))
        End Select

        ' The lookup only decides between UPDATE and INSERT; its data is not used.
        sqltmp = "SELECT * FROM Agencia_Colaboradores"
        sqltmp = sqltmp & " WHERE idColaborador = " & Trim(idColaborador)
        dt = New DataTable
        Try
            da = New Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            ' If the lookup fails nothing is written and the method returns.
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing

        ' In the UPDATE, blank address, town, postcode, email, notes, province, type, payer, Fijo
        ' and account leave the stored values unchanged, so clearing such a box does not erase the
        ' field.
        If dt.Rows.Count > 0 Then
            sql = "UPDATE  Agencia_Colaboradores SET "
            sql = sql & "Nombre='" & FormatMysqlText(Trim(txt_Nombre.Text)) & "'"
            sql = sql & ",Apellido1='" & FormatMysqlText(Trim(txt_Apellido1.Text)) & "'"
            sql = sql & ",Apellido2='" & FormatMysqlText(Trim(txt_Apellido2.Text)) & "'"
            sql = sql & ",NIF='" & FormatMysqlText(Trim(txt_Nif.Text)) & "'"
            If Trim(txt_CCC_BAN.Text) <> "" Then
                ' The account, IBAN and BIC are written together, and only when the bank part is
                ' filled; the account is rebuilt in the same dashed form that the row click
                ' splits.
                sql = sql & ",Cuenta='" & FormatMysqlText(Trim(txt_CCC_BAN.Text & "-" & txt_CCC_OFI.Text & "-" & txt_CCC_DC.Text & "-" & txt_CCC_CTA.Text)) & "'"
                sql = sql & ",IBAN='" & FormatMysqlText(Trim(txt_IBAN.Text)) & "'"
                sql = sql & ",BIC_SWIFT='" & FormatMysqlText(Trim(txt_BIC.Text)) & "'"
            End If
            If Trim(txt_Direccion.Text) <> "" Then
                sql = sql & ",Direccion='" & FormatMysqlText(Trim(txt_Direccion.Text)) & "'"
            End If
            If Trim(txt_Localidad.Text) <> "" Then
                sql = sql & ",Localidad='" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            End If
            If Trim(txt_CP.Text) <> "" Then
                sql = sql & ",CP='" & FormatMysqlText(Trim(txt_CP.Text)) & "'"
            End If
            If cb_Provincia.SelectedIndex >= 0 Then
                sql = sql & ",Provincia='" & FormatMysqlText(Trim(cb_Provincia.SelectedItem.nombre)) & "'"
                sql = sql & ",idProvincia=" & Trim(cb_Provincia.SelectedItem.indice)
            End If
            ' Phones are always written, so a blank phone box clears the stored number.
            sql = sql & ",Telefono1='" & FormatMysqlText(Trim(txt_Telefono1.Text)) & "'"
            sql = sql & ",Telefono2='" & FormatMysqlText(Trim(txt_Telefono2.Text)) & "'"
            sql = sql & ",Telefono3='" & FormatMysqlText(Trim(txt_Telefono3.Text)) & "'"
            sql = sql & ",Movil='" & FormatMysqlText(Trim(txt_Movil.Text)) & "'"
            If Trim(txt_email.Text) <> "" Then
                sql = sql & ",email='" & FormatMysqlText(Trim(txt_email.Text)) & "'"
            End If
            If Trim(txt_Observaciones.Text) <> "" Then
                sql = sql & ",Observaciones='" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
            End If
            ' Convert.ToInt16 turns a checkbox into 1 or 0 for the numeric column.
            sql = sql & ",Coordinador=" & Trim(CInt(Convert.ToInt16(chk_Coordinador.Checked)))
            sql = sql & ",Firma=" & Trim(CInt(Convert.ToInt16(chk_Firma.Checked)))
            If Me.cb_Tipo.SelectedIndex >= 0 Then
                sql = sql & ",Tipo=" & Trim(cb_Tipo.SelectedItem.indice)
            End If
            If Me.cb_idPago.SelectedIndex >= 0 Then
                sql = sql & ",idPago=" & Trim(cb_idPago.SelectedItem.indice)
            End If
            sql = sql & ",NoPagar=" & Trim(CInt(Convert.ToInt16(chk_NoPagar.Checked)))
            If Trim(txt_Fijo.Text) <> "" Then
                sql = sql & ",Fijo=" & Trim(Str(Val(Replace(txt_Fijo.Text, ",", "."))))
            End If
            ' The stamp is date, dash, hour and minute as two digits each, dash, user id, dash,
            ' machine, cut to 50 characters; at 09:05 the time part is 0905.
            s = {sFechaHoy, "-", String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour), String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute), "-", Trim(Nid_Usuario), "-", Trim(Maquina)}
            sUsuario = Mid(String.Concat(s), 1, 50)
            Select Case sOpcion
                Case "A" : sql = sql & ",usrAlta='" & sUsuario & "'"
                Case "M"
                    sql = sql & ",usrModif='" & sUsuario & "'"
                    ' History is recorded before the UPDATE runs, while dgvCOL still holds the old
                    ' values, and uses the row stored by the last grid click.
                    Registrar_Cambios(dgvCOL, Nothing, iRowItem, "Agencia_Colaboradores", "idColaborador=" & idColaborador.ToString)
            End Select
            sql = sql & " WHERE idColaborador = " & Trim(idColaborador)
        Else
            ' The column list and the VALUES list are built in the same order and must stay
            ' aligned when a column is added.
            sql = "INSERT INTO Agencia_Colaboradores ("
            sql = sql & "Historico"
            sql = sql & ",Nombre"
            sql = sql & ",Apellido1"
            sql = sql & ",Apellido2"
            sql = sql & ",NIF"
            sql = sql & ",Cuenta"
            sql = sql & ",IBAN"
            sql = sql & ",BIC_SWIFT"
            sql = sql & ",Direccion"
            sql = sql & ",Localidad"
            sql = sql & ",CP"
            sql = sql & ",Provincia"
            sql = sql & ",idProvincia"
            sql = sql & ",Telefono1"
            sql = sql & ",Telefono2"
            sql = sql & ",Telefono3"
            sql = sql & ",Movil"
            sql = sql & ",email"
            sql = sql & ",Observaciones"
            sql = sql & ",Coordinador"
            sql = sql & ",Firma"
            sql = sql & ",Tipo"
            sql = sql & ",idPago"
            sql = sql & ",NoPagar"
            sql = sql & ",Fijo"
            sql = sql & ",usrAlta"
            sql = sql & ",usrModif"
            sql = sql & ") VALUES ("
            ' New rows start with Historico 0, so they appear under the first criterion.
            sql = sql & "0"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Nombre.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Apellido1.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Apellido2.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Nif.Text)) & "'"
            If Trim(txt_CCC_BAN.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_CCC_BAN.Text & "-" & txt_CCC_OFI.Text & "-" & txt_CCC_DC.Text & "-" & txt_CCC_CTA.Text)) & "'"
                sql = sql & ",'" & FormatMysqlText(Trim(txt_IBAN.Text)) & "'"
                sql = sql & ",'" & FormatMysqlText(Trim(txt_BIC.Text)) & "'"
            Else
                ' Missing optional values get empty strings or 0, so every column in the list
                ' receives a value.
                sql = sql & ",''"
                sql = sql & ",''"
                sql = sql & ",''"
            End If
            If Trim(txt_Direccion.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_Direccion.Text)) & "'"
            Else
                sql = sql & ",''"
            End If
            If Trim(txt_Localidad.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_Localidad.Text)) & "'"
            Else
                sql = sql & ",''"
            End If
            If Trim(txt_CP.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_CP.Text)) & "'"
            Else
                sql = sql & ",''"
            End If
            If cb_Provincia.SelectedIndex >= 0 Then
                sql = sql & ",'" & FormatMysqlText(Trim(cb_Provincia.SelectedItem.nombre)) & "'"
                sql = sql & "," & Trim(cb_Provincia.SelectedItem.indice)
            Else
                sql = sql & ",''"
                sql = sql & ",0"
            End If
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Telefono1.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Telefono2.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Telefono3.Text)) & "'"
            sql = sql & ",'" & FormatMysqlText(Trim(txt_Movil.Text)) & "'"
            If Trim(txt_email.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_email.Text)) & "'"
            Else
                sql = sql & ",''"
            End If

            If Trim(txt_Observaciones.Text) <> "" Then
                sql = sql & ",'" & FormatMysqlText(Trim(txt_Observaciones.Text)) & "'"
            Else
                sql = sql & ",''"
            End If
            sql = sql & "," & Trim(CInt(Convert.ToInt16(chk_Coordinador.Checked)))
            sql = sql & "," & Trim(CInt(Convert.ToInt16(chk_Firma.Checked)))
            If Me.cb_Tipo.SelectedIndex >= 0 Then
                sql = sql & "," & Trim(cb_Tipo.SelectedItem.indice)
            Else
                sql = sql & ",0"
            End If
            If Me.cb_idPago.SelectedIndex >= 0 Then
                sql = sql & "," & Trim(cb_idPago.SelectedItem.indice)
            Else
                sql = sql & ",0"
            End If
            sql = sql & "," & Trim(CInt(Convert.ToInt16(chk_NoPagar.Checked)))
            If Trim(txt_Fijo.Text) <> "" Then
                sql = sql & "," & Trim(Str(Val(Replace(txt_Fijo.Text, ",", "."))))
            Else
                sql = sql & ",0"
            End If

            ' Same stamp as the UPDATE; for A it goes to usrAlta and usrModif is left empty, the
            ' reverse for M.
            s = {sFechaHoy, "-", String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour), String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute), "-", Trim(Nid_Usuario), "-", Trim(Maquina)}
            sUsuario = Mid(String.Concat(s), 1, 50)
            Select Case sOpcion
                Case "A"
                    sql = sql & ",'" & sUsuario & "'"
                    sql = sql & ",''"
                Case "M"
                    sql = sql & ",''"
                    sql = sql & ",'" & sUsuario & "'"
                    Registrar_Cambios(dgvCOL, Nothing, iRowItem, "Agencia_Colaboradores", "idColaborador=" & idColaborador.ToString)
            End Select
            sql = sql & ")"
        End If
        dt = Nothing

        ' A failed write is reported with the SQL and error but not returned, so the caller
        ' continues as after success.
        Try
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            rowsAffected = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; the first failing one shows a message, usually
    ''' moves focus to the field and returns False. With bSoloBanco the personal and NIF checks are
    ''' skipped and the account becomes compulsory.
    ''' </summary>
    Public Function Chequear_Datos_Entrada(ByVal bSoloBanco As Boolean) As Boolean

        Dim nif1, nif2, nifletra As String
        Dim iLen As Integer

        Chequear_Datos_Entrada = False

        If bSoloBanco = False Then
            ' Name, first surname, type, mobile and town are required; the second surname, NIF and
            ' address are optional.
            If Trim(txt_Nombre.Text) = "" Then
                MsgBox("DEBES DE INTRODUCIR EL NOMBRE DEL COLABORADOR", MsgBoxStyle.Exclamation)
                Exit Function
            End If
            If Trim(txt_Apellido1.Text) = "" Then
                MsgBox("DEBES DE INTRODUCIR EL PRIMER APELLIDO DEL COLABORADOR", MsgBoxStyle.Exclamation)
                Exit Function
            End If

            If cb_Tipo.SelectedIndex < 0 Then
                MsgBox("DEBES ELEGIR EL TIPO DE COLABORADOR", MsgBoxStyle.Exclamation)
                Exit Function
            End If

            If Trim(txt_Movil.Text) = "" Then
                MsgBox("DEBES DE INTRODUCIR EL NÚMERO DE TELÉFONO MÓVIL DEL COLABORADOR", MsgBoxStyle.Exclamation)
                txt_Movil.Focus()
                Exit Function
            End If

            If Trim(txt_Localidad.Text) = "" Then
                MsgBox("DEBES DE INTRODUCIR LA LOCALIDAD DEL COLABORADOR", MsgBoxStyle.Exclamation)
                Exit Function
            End If
            If cb_Provincia.SelectedIndex >= 0 Then
                If Trim(txt_CP.Text) <> "" Then
                    ' The first two postcode digits must equal the id of the chosen province. For
                    ' example, 28001 requires idProvincia 28. The check is skipped when no
                    ' province or no postcode is given; a postcode not starting with two digits
                    ' gets the same message.
                    If Not IsNumeric(Mid(txt_CP.Text, 1, 2)) OrElse CInt(Mid(txt_CP.Text, 1, 2)) <> cb_Provincia.SelectedItem.indice Then
                        MsgBox("EL CÓDIGO POSTAL NO ES DE LA PROVINCIA ELEGIDA", MsgBoxStyle.Exclamation)
                        txt_CP.Focus()
                        Exit Function
                    End If
                End If
            End If
        End If

        ' The account is checked when any of its four boxes has text, so a partial account is
        ' rejected instead of ignored.
        If Trim(txt_CCC_BAN.Text) <> "" Or Trim(txt_CCC_OFI.Text) <> "" Or Trim(txt_CCC_DC.Text) <> "" Or Trim(txt_CCC_CTA.Text) <> "" Then


            ' Lengths use the untrimmed text, so a space counts as a character and then fails the
            ' digit checks below.
            If Len(txt_CCC_BAN.Text) <> 4 Then
                MsgBox("EL BANCO DE LA CTA. DEBE TENER 4 DÍGITOS", MsgBoxStyle.Critical)
                txt_CCC_BAN.Focus()
                Exit Function
            End If
            If Len(txt_CCC_OFI.Text) <> 4 Then
                MsgBox("LA OFICINA DE LA CTA. DEBE TENER 4 DÍGITOS", MsgBoxStyle.Critical)
                txt_CCC_OFI.Focus()
                Exit Function
            End If
            If Len(txt_CCC_DC.Text) <> 2 Then
                MsgBox("LOS DÍGITOS DE CONTROL DE LA CTA. DEBE TENER 2 DÍGITOS", MsgBoxStyle.Critical)
                txt_CCC_DC.Focus()
                Exit Function
            End If
            If Len(txt_CCC_CTA.Text) <> 10 Then
                MsgBox("EL NÚMERO DE LA CTA. DEBE TENER 10 DÍGITOS", MsgBoxStyle.Critical)
                txt_CCC_CTA.Focus()
                Exit Function
            End If

            ' Each character must be found in the digit string; InStr gives 0 for anything else.
            For i As Integer = 1 To 4
                If InStr("0123456789", Mid(txt_CCC_BAN.Text, i, 1)) = 0 Then
                    MsgBox("EL BANCO DE LA CTA. DEBE SER UN VALOR NUMÉRICO", MsgBoxStyle.Critical)
                    txt_CCC_BAN.Focus()
                    Exit Function
                End If
            Next
            For i As Integer = 1 To 4
                If InStr("0123456789", Mid(txt_CCC_OFI.Text, i, 1)) = 0 Then
                    MsgBox("LA OFICINA DE LA CTA. DEBE SER UN VALOR NUMÉRICO", MsgBoxStyle.Critical)
                    txt_CCC_OFI.Focus()
                    Exit Function
                End If
            Next
            ' A control value of two asterisks skips the digit-only check for that box.
            If txt_CCC_DC.Text <> "**" Then
                For i As Integer = 1 To 2
                    If InStr("0123456789", Mid(txt_CCC_DC.Text, i, 1)) = 0 Then
                        MsgBox("LOS DÍGITOS DE CONTROL DE LA CTA. DEBE SER UN VALOR NUMÉRICO", MsgBoxStyle.Critical)
                        txt_CCC_DC.Focus()
                        Exit Function
                    End If
                Next
            End If
            For i As Integer = 1 To 10
                If InStr("0123456789", Mid(txt_CCC_CTA.Text, i, 1)) = 0 Then
                    MsgBox("EL NÚMERO DE LA CTA. DEBE SER UN VALOR NUMÉRICO", MsgBoxStyle.Critical)
                    txt_CCC_CTA.Focus()
                    Exit Function
                End If
            Next

            ' The first control digit is checked on bank and office padded with 00 to ten digits,
            ' the second on the ten-digit account number; both must match the two typed control
            ' digits in order.
            nif1 = CStr(Validar_CCC("00" & txt_CCC_BAN.Text & txt_CCC_OFI.Text))
            nif2 = CStr(Validar_CCC(txt_CCC_CTA.Text))
            If (nif1 <> Mid(txt_CCC_DC.Text, 1, 1)) Or (nif2 <> Mid(txt_CCC_DC.Text, 2, 1)) Then
                MsgBox("NÚMERO DE CUENTA DEL COLABORADOR INCORRECTA", MsgBoxStyle.Critical)
                txt_CCC_BAN.Focus()
                Exit Function
            End If

        Else
            ' Reached only when all four account boxes are empty; in bank-only mode an account is
            ' required, in full mode an empty account is accepted.
            If bSoloBanco = True Then
                MsgBox("DEBE DE INTRUDUCIR EL CÓDIGO DE CUENTA COMPLETA", MsgBoxStyle.Critical)
                txt_CCC_BAN.Focus()
                Exit Function
            End If

        End If


        ' The NIF is optional, but when given it must be digits followed by the correct check
        ' letter.
        If bSoloBanco = False Then
            If Trim(Me.txt_Nif.Text) <> "" Then

                iLen = Len(txt_Nif.Text)
                For i As Integer = 1 To iLen
                    ' Only digits and the letters of the check table are allowed, so spaces,
                    ' dashes and lowercase letters are rejected.
                    If InStr("0123456789TRWAGMYFPDXBNJZSQVHLCKEI", Mid(txt_Nif.Text, i, 1)) = 0 Then
                        MsgBox("NIF DEL COLABORADOR INCORRECTO" + vbCr + vbCr + "NO INTRODUCIR ESPACIOS, GUIONES, ETC.", MsgBoxStyle.Critical, Chr(34))
                        txt_Nif.Focus()
                        Exit Function
                    End If
                Next

                ' Everything before the last character must be numeric and the last character is
                ' the letter to verify; a one-character NIF leaves an empty number part, which is
                ' not numeric.
                nif1 = Mid(Trim(txt_Nif.Text), 1, Len(Trim(txt_Nif.Text)) - 1)
                nif2 = Mid(Trim(txt_Nif.Text), Len(Trim(txt_Nif.Text)), 1)

                If IsNumeric(nif1) = False Then
                    MsgBox("NIF DEL COLABORADOR INCORRECTO", MsgBoxStyle.Critical)
                    Me.txt_Nif.Focus()
                    Exit Function
                End If
                ' The whole NIF is passed, and Val inside the helper stops at the first letter, so
                ' only the number part is used.
                nifletra = Encontrar_Letra_Nif(Trim(txt_Nif.Text))
                If nifletra <> nif2 Then
                    MsgBox("NIF DEL COLABORADOR INCORRECTO", MsgBoxStyle.Critical)
                    Me.txt_Nif.Focus()
                    Exit Function
                End If

            End If

        End If

        Chequear_Datos_Entrada = True

    End Function

    ''' <summary>
    ''' Returns the check letter for the number at the start of Num: the number modulo 23 picks a
    ''' position in the letter table.
    ''' </summary>
    Public Function Encontrar_Letra_Nif(ByVal Num As String) As String

        Dim Numero As Double
        Dim Datos As Double
        Dim Resul As Double
        Dim Lletra As String

        Numero = Val(Num)

        ' Computes the remainder with Double arithmetic. For 12345678 the quotient part is 536768
        ' × 23 = 12345664, remainder 14, and position 15 of the table is Z, giving 12345678Z.
        Datos = Numero - Int(Numero / 23) * 23
        Resul = Datos

        Lletra = Mid("TRWAGMYFPDXBNJZSQVHLCKEI", CInt(Resul + 1), 1)
        Encontrar_Letra_Nif = Lletra

    End Function

    Private Sub btnMaxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaxi.Click

        ' Enlarges the grid's group box inside the form, using the form, both group boxes and the
        ' grid.
        Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvCOL)

    End Sub

    Private Sub btn_Comprobar_IBAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub libLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles libLink.LinkClicked
        ' Opens the link's LinkData through the operating system's default handler.
        Dim sInfo As New ProcessStartInfo(e.Link.LinkData.ToString())
        Process.Start(sInfo)
    End Sub

    ''' <summary>
    ''' Validates only the account and, if it is complete and consistent, fills the IBAN boxes and
    ''' the BIC from it.
    ''' </summary>
    Private Sub btnCalcularIBAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcularIBAN.Click

        If Chequear_Datos_Entrada(True) = False Then Exit Sub

        ' txt_Cuenta holds the dashed account built by Formar_txt_Cuenta; the result is shown
        ' spaced, stored without spaces in txt_IBAN, and then given the IBAN prefix for display.
        txt_IBAN_papel.Text = calcular_IBAN(txt_Cuenta.Text, True)
        txt_IBAN.Text = Replace(txt_IBAN_papel.Text, " ", "")
        txt_IBAN_papel.Text = "IBAN " & txt_IBAN_papel.Text
        ' The BIC is looked up from the first four characters of the account, which are the bank
        ' code.
        txt_BIC.Text = calcular_BIC(Mid(txt_Cuenta.Text, 1, 4))

    End Sub

    ''' <summary>
    ''' Each of the four account boxes rebuilds the combined account on every change, so txt_Cuenta
    ''' always follows the boxes.
    ''' </summary>
    Private Sub txt_CCC_BAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CCC_BAN.TextChanged
        Formar_txt_Cuenta()
    End Sub

    Private Sub txt_CCC_OFI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CCC_OFI.TextChanged
        Formar_txt_Cuenta()
    End Sub

    Private Sub txt_CCC_DC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CCC_DC.TextChanged
        Formar_txt_Cuenta()
    End Sub

    Private Sub txt_CCC_CTA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_CCC_CTA.TextChanged
        Formar_txt_Cuenta()
    End Sub

    ''' <summary>
    ''' The combined account is set only when all four parts have their full lengths of 4, 4, 2 and
    ''' 10; otherwise it is emptied, so partial input never reaches the IBAN calculation.
    ''' </summary>
    Public Sub Formar_txt_Cuenta()

        If (Len(txt_CCC_BAN.Text) = 4 And Len(txt_CCC_OFI.Text) = 4 And Len(txt_CCC_DC.Text) = 2 And Len(txt_CCC_CTA.Text) = 10) Then
            txt_Cuenta.Text = txt_CCC_BAN.Text & "-" & txt_CCC_OFI.Text & "-" & txt_CCC_DC.Text & "-" & txt_CCC_CTA.Text
        Else
            txt_Cuenta.Text = ""
        End If

    End Sub

    Private Sub btn_Cartas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cartas.Click

        ' With no grid selection the user is asked whether to write to every collaborator.
        If dgvCOL.SelectedRows.Count = 0 Then

            Dim SiNo As MsgBoxResult = MsgBox("¿Quieres enviar carta a TODOS los Colaboradores?", vbYesNo, "Atención")
            If SiNo = vbYes Then
                ' iProcedenciaCARTAS tells frmCartas which case opened it, and the grid is shared
                ' through dgvTmp only in the all-collaborators case; both are set before the
                ' dialog opens.
                iProcedenciaCARTAS = OPC_CARTAS_COLAB_TODOS
                dgvTmp = dgvCOL
                Dim fCartasge As New frmCartas
                fCartasge.ShowDialog()
                fCartasge = Nothing
            End If

        Else

            ' With a selection only the mode is set; dgvTmp keeps whatever it already held.
            iProcedenciaCARTAS = OPC_CARTAS_COLAB
            Dim fCartasge As New frmCartas
            fCartasge.ShowDialog()
            fCartasge = Nothing

        End If

    End Sub

End Class
