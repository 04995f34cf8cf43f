' Maintains the Productos table through a form with a grid of products, text boxes, three concept
' combos and two check boxes. Clicking a grid row copies it into the controls and switches the
' buttons to edit mode; Cancelar and each successful add, modify or delete return the form to add
' mode. Adding and modifying both validate with Comprobar_Datos_Entrada, write with
' Grabar_Producto, then call Refrescar_Formulario, which reloads the grid. The selected row index
' lives in iRowItem: the click handler sets it, the delete handler reads it and
' Refrescar_Formulario resets it to -1.
Imports System.Data.Odbc

Public Class frmServicios_PRO

    ''' <summary>
    ''' The combos must be filled here, before any row click or save, because both match and read
    ''' their items by the indice property.
    ''' </summary>
    Private Sub frmServicios_PRO_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        '----------------------- carga todos los datos de la tabla PRODUCTOS en un datagrid ------------------------
        Call Cargar_Productos_Datagrid(Me.dgvMnto, -1, "")

        'carga los combos
        Call Cargar_Conceptos_Combo(True, Me.cb_idTipoProducto, 8, "nbConcepto", "", "-1")
        Call Cargar_Conceptos_Combo(True, Me.cb_idTipoXml, 16, "nbConcepto", "", "-1")
        Call Cargar_Conceptos_Combo(True, Me.cb_idTipoValde, 19, "nbConcepto", "", "-1")


    End Sub

    Private Sub btnMaximo_Click(sender As Object, e As EventArgs) Handles btnMaximo.Click

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' Returns the form to add mode: empty controls, Aceptar enabled, Modificar and Eliminar
    ''' disabled, siglas editable, no grid row highlighted.
    ''' </summary>
    Public Sub Limpiar_Campos()

        '------------------- Limpia todos los objetos que se encuentran en el formulario --------------------
        Call Limpiar_Campos_Formulario(Me)

        '-------------------  activa los botones, pasandole True  ----------------------
        Call Activar_Desactivar_Botones(True)

        '------------------------------------- Quita todas las selecciones del datagrid -------------------------------
        Me.dgvMnto.ClearSelection()


    End Sub
    ''' <summary>
    ''' True means add mode and False means editing a loaded row, so Aceptar and Modificar are
    ''' always opposite. Eliminar is enabled only in edit mode and only when Nivel_Usuario is 99;
    ''' for example level 99 with bActivo False enables it, while level 5 never does.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(ByVal bActivo As Boolean)

        Me.btnAceptar.Enabled = bActivo
        Me.btnModificar.Enabled = Not (bActivo)
        '------------------ si el nivel del usuario no es 99 desactiva el boton eliminar -------------------------
        Select Case Nivel_Usuario

            Case 99
                Me.btnEliminar.Enabled = Not (bActivo)
            Case Else
                Me.btnEliminar.Enabled = False
        End Select

        '------------------- si esta activo el campo lo pone a solo lectura -----------------------------------
        If bActivo = False Then
            Me.txt_siglasProducto.ReadOnly = True
        Else
            Me.txt_siglasProducto.ReadOnly = False
        End If


    End Sub
    Private Sub dgvPRO_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        ' RowIndex is -1 when the column header is clicked; iRowItem still takes that value, and
        ' the block below is skipped so the controls and buttons stay as they were.
        Dim lIndice As Integer = e.RowIndex

        iRowItem = lIndice

        '------------------------------------ si se ha pulsado en una fila -------------------------------------------
        If lIndice <> -1 Then
            Me.txt_siglasProducto.Text = Trim(Me.dgvMnto.Item("SiglasProducto", iRowItem).Value)
            Me.txt_idProducto.Text = Trim(Me.dgvMnto.Item("idProducto", iRowItem).Value)
            Me.txt_nbProducto.Text = Trim(Me.dgvMnto.Item("nbProducto", iRowItem).Value)
            Me.txt_nbProductoING.Text = Trim(Me.dgvMnto.Item("nbProductoING", iRowItem).Value)

            ' Cleared first so that, if no item's indice equals the row's idTipoProducto, the
            ' combo stays empty and validation will refuse the save.
            Me.cb_idTipoProducto.SelectedIndex = -1
            For i As Short = 0 To Me.cb_idTipoProducto.Items.Count - 1
                ' Items are compared by their late-bound indice property, not by text, and the
                ' loop stops at the first match.
                If CInt(Me.dgvMnto.Item("idTipoProducto", iRowItem).Value) = Me.cb_idTipoProducto.Items(i).indice Then
                    Me.cb_idTipoProducto.SelectedIndex = i
                    Exit For
                End If
            Next

            Me.cb_idTipoXml.SelectedIndex = -1
            For i As Short = 0 To Me.cb_idTipoXml.Items.Count - 1
                If CInt(Me.dgvMnto.Item("idTipoXml", iRowItem).Value) = Me.cb_idTipoXml.Items(i).indice Then
                    Me.cb_idTipoXml.SelectedIndex = i
                    Exit For
                End If
            Next

            Me.chk_chkGenerico.Checked = Convert.ToBoolean(Me.dgvMnto.Item("chkGenerico", iRowItem).Value)
            Me.chk_Visible.Checked = Convert.ToBoolean(Me.dgvMnto.Item("chkVisible", iRowItem).Value)

            ' These two boxes and cb_idTipoValde are only displayed; Grabar_Producto stores fixed
            ' values in their columns instead of what is shown here.
            Me.txt_siglasOpta.Text = Trim(Me.dgvMnto.Item("siglasOpta", iRowItem).Value)
            Me.txt_idSiglasOpta.Text = Trim(Me.dgvMnto.Item("idSiglasOpta", iRowItem).Value)

            ' Same matching as above; Comprobar_Datos_Entrada does not check this combo, so an
            ' empty selection here does not block a save.
            Me.cb_idTipoValde.SelectedIndex = -1
            For i As Short = 0 To Me.cb_idTipoValde.Items.Count - 1
                If CInt(Me.dgvMnto.Item("idTipoValde", iRowItem).Value) = Me.cb_idTipoValde.Items(i).indice Then
                    Me.cb_idTipoValde.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Switches to edit mode so only Modificar, and Eliminar at level 99, can act on the
            ' loaded row.
            Call Activar_Desactivar_Botones(False)

        End If
    End Sub

    Private Sub dgvPRO_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub

    ''' <summary>
    ''' Validation with "A" compares the name and siglas against every product; Grabar_Producto then
    ''' assigns the id.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim bSalir As Boolean = False

        bSalir = Comprobar_Datos_Entrada("A")

        If bSalir = True Then
            Dim bGrabado = Grabar_Producto("A")

            ' The confirmation is shown only when Grabar_Producto saved the product.
            If bGrabado Then Call Refrescar_Formulario("A", "PRODUCTO")
        End If


    End Sub

    ''' <summary>
    ''' Validation with "M" excludes the current idProducto from the duplicate checks, so a product
    ''' may keep its own name and siglas.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        Dim bSalir As Boolean = False

        bSalir = Comprobar_Datos_Entrada("M")

        If bSalir = True Then

            Dim bGrabado As Boolean = Grabar_Producto("M")

            If bGrabado Then Call Refrescar_Formulario("M", "PRODUCTO")

        End If

    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' Only an explicit No cancels the delete.
        SiNo = MsgBox("ESTE PRODUCTO SE ELIMINARÁ DE LA BASE DE DATOS" & vbCr & vbCr & "¿ ESTÁS SEGURO ?", MsgBoxStyle.Question + vbYesNo)
        If SiNo = vbNo Then Exit Sub

        '------------------------------ monta la sql para eliminar el producto -----------------------------------------------------------
        Dim sqlTmp As String = "DELETE FROM Productos"
        ' The row removed is the one whose id is shown in txt_idProducto, that is, the one loaded
        ' by the last grid click.
        sqlTmp = sqlTmp & " WHERE idProducto = ?"

        Try
            Dim comm1 = New OdbcCommand(sqlTmp, odbcMysql)
            ' ODBC binds parameters by position against the ? marks, so the parameter name is only
            ' a label.
            comm1.Parameters.AddWithValue("@idProducto", Trim(Me.txt_idProducto.Text))
            comm1.ExecuteNonQuery()

        Catch e1 As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & e1.ToString)
            Exit Sub

        End Try

        '-------------------- elimina la fila del datagrid ----------------------------
        If iRowItem >= 0 AndAlso iRowItem < Me.dgvMnto.Rows.Count Then Me.dgvMnto.Rows.RemoveAt(iRowItem)

        '----------------------------------- Refresca y limpia el formulario ---------------------------------------
        Call Refrescar_Formulario("B", "PRODUCTO")

    End Sub

    ''' <summary>
    ''' Returns True only when every required field is filled and no other product shares the name
    ''' or the siglas. Checks run in a fixed order and stop at the first failure with its message,
    ''' so an empty siglas box is reported even if the name is also empty.
    ''' </summary>
    Public Function Comprobar_Datos_Entrada(ByVal sTipo As String) As Boolean

        If Trim(Me.txt_siglasProducto.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LAS SIGLAS", MsgBoxStyle.Exclamation, "")
            Return False
        End If

        If Trim(Me.txt_nbProducto.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA DESCRIPCIÓN", MsgBoxStyle.Exclamation, "")
            Return False
        End If
        ' Grabar_Producto reads SelectedItem.indice of this combo and the XML one, so both must
        ' have a selection.
        If Me.cb_idTipoProducto.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR EL TIPO DE PRODUCTO", MsgBoxStyle.Exclamation, "")
            Return False

        End If
        If Me.cb_idTipoXml.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR EL TIPO DE XML", MsgBoxStyle.Exclamation, "")
            Return False

        End If

        '------------------------------- verifica que no exista un producto con el mismo nombre --------------------------------------
        Dim sqlTmp As String = "SELECT * FROM Productos"
        sqlTmp = sqlTmp & " WHERE nbProducto = ?"
        Select Case sTipo
            Case "A"

            Case "M"
                sqlTmp = sqlTmp & "   AND idProducto <> ?"

        End Select


        Dim dtMiTabla As DataTable = New DataTable()
        Try
            Dim da As New OdbcDataAdapter(sqlTmp, odbcMysql)
            ' Added in the order of the ? marks: the name first, then the id only when the "M"
            ' condition was appended.
            da.SelectCommand.Parameters.AddWithValue("@nbProducto", Trim(Me.txt_nbProducto.Text))
            If sTipo = "M" Then da.SelectCommand.Parameters.AddWithValue("@idProducto", Trim(Me.txt_idProducto.Text))
            da.Fill(dtMiTabla)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        '--------------------------------- si ya existe con el mismo NOMBRE -----------------------------------
        If dtMiTabla.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN PRODUCTO CON LA MISMA DESCRIPCIÓN", MsgBoxStyle.Exclamation, "")
            Return False

        End If

        dtMiTabla = Nothing


        '------------------------------- verifica que no exista un producto con las mismas SIGLAS --------------------------------------
        sqlTmp = "SELECT * FROM Productos"
        ' Same duplicate test for the siglas, with the same "M" exclusion.
        sqlTmp = sqlTmp & " WHERE SiglasProducto = ?"
        Select Case sTipo
            Case "A"

            Case "M"
                sqlTmp = sqlTmp & "   AND idProducto <> ?"

        End Select


        dtMiTabla = New DataTable()
        Try
            Dim da As New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@SiglasProducto", Trim(Me.txt_siglasProducto.Text))
            If sTipo = "M" Then da.SelectCommand.Parameters.AddWithValue("@idProducto", Trim(Me.txt_idProducto.Text))
            da.Fill(dtMiTabla)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Function
        End Try

        '--------------------------------- si ya existe un producto con las mismas siglas -----------------------------------
        If dtMiTabla.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN PRODUCTO CON LAS MISMAS SIGLAS", MsgBoxStyle.Exclamation, "")
            Return False

        End If

        dtMiTabla = Nothing

        Return True


    End Function
    ''' <summary>
    ''' Returns True only when the statement runs without error; any failure shows the message and
    ''' returns the default False. "A" takes its id from Sacar_Maximo_id_Tabla, while "M" uses the
    ''' text in txt_idProducto, converted implicitly to Integer.
    ''' </summary>
    Public Function Grabar_Producto(ByVal sMovimiento As String) As Boolean
        Dim idProducto As Integer

        Dim bGrabado As Boolean = False

        '------------------------ Sacar el maximo de la tabla PRODUCTOS ------------------------------
        Select Case sMovimiento
            Case "A"
                '------------------------ Sacar el maximo de la tabla PRODUCTOS ------------------------------
                idProducto = Sacar_Maximo_id_Tabla("Productos", "idProducto", "")

                ' Written back so the form shows the key under which the product is stored.
                Me.txt_idProducto.Text = Trim(idProducto)

            Case "M"
                idProducto = Me.txt_idProducto.Text

        End Select


        '-------------------------- verifica si existe el registro para decidir si insertamos o actualizamos ------------------------
        Dim sqlTmp As String = "SELECT * FROM Productos"
        ' idProducto is an Integer here, so it is concatenated rather than bound as a parameter.
        sqlTmp = sqlTmp & " WHERE idProducto = " & idProducto.ToString
        Dim dtMiTabla As DataTable = New DataTable()
        Try
            Dim da As New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.Fill(dtMiTabla)
            da.Dispose()

        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Function
        End Try


        ' An existing row with this id is updated, otherwise a new one is inserted; "M" on a row
        ' that no longer exists therefore inserts it again.
        If dtMiTabla.Rows.Count > 0 Then
            sqlTmp = "UPDATE Productos SET "

            ' The four ? marks come first and in the same order in both the UPDATE and the INSERT,
            ' so the single set of four parameters below fits either statement.
            sqlTmp = sqlTmp & "siglasProducto=?"
            sqlTmp = sqlTmp & ",nbProducto=?"
            sqlTmp = sqlTmp & ",idProducto=?"
            sqlTmp = sqlTmp & ",nbProductoING=?"
            ' The combo codes are concatenated from the selected items' indice, which validation
            ' has ensured exist.
            sqlTmp = sqlTmp & ",idTipoProducto=" & Trim(Me.cb_idTipoProducto.SelectedItem.indice)
            sqlTmp = sqlTmp & ",idTipoXml=" & Trim(Me.cb_idTipoXml.SelectedItem.indice)
            ' SiglasOpta, idSiglasOpta and idTipoValde always receive the constants 'ZZZ', -1 and
            ' -1.
            sqlTmp = sqlTmp & ",SiglasOpta=" & "'" & "ZZZ" & "'"
            sqlTmp = sqlTmp & ",idSiglasOpta=" & Trim(-1)
            sqlTmp = sqlTmp & ",idTipoValde=" & Trim(CType(-1, String))
            ' Convert.ToInt16 turns a checked box into 1 and an unchecked one into 0.
            sqlTmp = sqlTmp & ",chkGenerico=" & Trim(Convert.ToInt16(Me.chk_chkGenerico.Checked))
            sqlTmp = sqlTmp & ",chkVisible=" & Trim(Convert.ToInt16(Me.chk_Visible.Checked))


            sqlTmp = sqlTmp & " WHERE idProducto = " & idProducto.ToString

        Else
            sqlTmp = "INSERT INTO Productos ("

            sqlTmp = sqlTmp & "siglasProducto"
            sqlTmp = sqlTmp & ",nbProducto"
            sqlTmp = sqlTmp & ",idProducto"
            sqlTmp = sqlTmp & ",nbProductoING"
            sqlTmp = sqlTmp & ",idTipoProducto"
            sqlTmp = sqlTmp & ",idTipoXml"
            sqlTmp = sqlTmp & ",SiglasOpta"
            sqlTmp = sqlTmp & ",idSiglasOpta"
            sqlTmp = sqlTmp & ",idTipoValde"
            sqlTmp = sqlTmp & ",chkGenerico"
            sqlTmp = sqlTmp & ",chkVisible"

            sqlTmp = sqlTmp & ") VALUES ("

            sqlTmp = sqlTmp & "?"
            sqlTmp = sqlTmp & ",?"
            sqlTmp = sqlTmp & ",?"
            sqlTmp = sqlTmp & ",?"
            sqlTmp = sqlTmp & "," & Trim(Me.cb_idTipoProducto.SelectedItem.indice)
            sqlTmp = sqlTmp & "," & Trim(Me.cb_idTipoXml.SelectedItem.indice)
            sqlTmp = sqlTmp & "," & "'" & "ZZZ" & "'"
            sqlTmp = sqlTmp & "," & Trim(-1)
            sqlTmp = sqlTmp & "," & Trim(-1)
            sqlTmp = sqlTmp & "," & Trim(Convert.ToInt16(Me.chk_chkGenerico.Checked))
            sqlTmp = sqlTmp & "," & Trim(Convert.ToInt16(Me.chk_Visible.Checked))


            sqlTmp = sqlTmp & ")"

        End If
        dtMiTabla = Nothing

        Try
            Dim comm1 = New OdbcCommand(sqlTmp, odbcMysql)
            ' Added as siglas, name, id, English name to match the ? order of either statement.
            comm1.Parameters.AddWithValue("@siglasProducto", Trim(Me.txt_siglasProducto.Text))
            comm1.Parameters.AddWithValue("@nbProducto", Trim(Me.txt_nbProducto.Text))
            comm1.Parameters.AddWithValue("@idProducto", idProducto)
            comm1.Parameters.AddWithValue("@nbProductoING", Trim(Me.txt_nbProductoING.Text))
            comm1.ExecuteNonQuery()

        Catch e1 As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & e1.ToString)
            Exit Function

        End Try

        Return True
    End Function
    ''' <summary>
    ''' Finishes an add ("A"), modify ("M") or delete ("B"): clears the selected row index, confirms
    ''' with sTitulo in the message, returns the form to add mode and reloads the grid; any other
    ''' code only skips the message.
    ''' </summary>
    Public Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)

        iRowItem = -1

        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADO DE ALTA", vbInformation, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADO", vbInformation, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADO", vbInformation, "")

        End Select

        '-------------------------- Limpiar campos ------------------------------
        Call Limpiar_Campos()

        '------------------------------------- carga LISTADO DE PRODUCTOS EN el datagrid --------------------------------------------------------
        Call Cargar_Productos_Datagrid(Me.dgvMnto, -1, "")


    End Sub

End Class
