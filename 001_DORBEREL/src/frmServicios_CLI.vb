' Maintains clients and their per-service prices through the shared ODBC connection odbcMysql.
' Clicking a row of dgvCLI copies its columns into the text boxes, loads that client's services
' into dgvSER and switches the buttons into edit mode. Cancel, and every successful save or
' delete, switch the form back to add mode through Limpiar_Campos. Both save buttons run
' Comprobar_Datos_Entrada first, then Grabar_Cliente, which writes the client row and then the
' service prices, and only then Refrescar_Formulario. The field bClienteGrabado carries the
' outcome of Grabar_Cliente back to the button handlers, and iRowItem holds the grid row last
' clicked.
Imports System.Data.Odbc

Public Class frmServicios_CLI
    ' Set by Grabar_Cliente: True only when the client row was written.
    Private bClienteGrabado As Boolean
    ''' <summary>
    ''' Places the form at the top-left corner and fills the client grid. It then builds the state
    ''' combo with two entries and selects the first one, which is also the entry Limpiar_Campos
    ''' restores.
    ''' </summary>
    Private Sub frmServicIos_CLIENTES_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'inicializamos('y movemos') el formulario
        Me.Top = 0
        Me.Left = 0

        Inicializar_Carga_Formulario()

        'CARGAMOS EL COMBO estado
        cbEstado.Items.Clear()
        ' The indice value of each entry is what the cell-click handler matches against the
        ' idEstado column and what Grabar_Cliente writes back, so adding or reordering entries
        ' changes which stored number each state maps to.
        cbEstado.Items.Add(New addLista("Activo", 0, 0))
        cbEstado.Items.Add(New addLista("Histórico", 1, 0))
        cbEstado.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reloads dgvCLI with the same arguments Refrescar_Formulario uses after each change, so the
    ''' grid looks the same on opening as after a save.
    ''' </summary>
    Sub Inicializar_Carga_Formulario()

        '--cargamos el datagrid con los Clientes existntes
        Cargar_Clientes_Datagrid(dgvCLI, "")

        'refrescamos el formulario
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Discards whatever is being typed or edited and returns to add mode without touching the
    ''' database.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Limpiar_Campos()
    End Sub

    ''' <summary>
    ''' Deletes the client whose id is in txt_idCliente, not necessarily the grid's current row, so
    ''' the text box must hold the id loaded by a previous row click. The button is enabled only in
    ''' edit mode.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        Dim rowindex As Integer
        rowindex = dgvCLI.CurrentCell.RowIndex
        If rowindex = -1 Then Exit Sub
        ' Only a user whose Nivel_Usuario is exactly 99 may delete; any other level gets a message
        ' and nothing is removed.
        If Nivel_Usuario <> 99 Then
            MsgBox("OPCIÓN NO PERMITIDA", vbInformation, "")
            Exit Sub
        End If

        'El usuario quiere realmente borrar?
        SiNo = MsgBox("ESTE CLIENTE SE ELIMINRÁ DE LA BASE DE DATOS" & Chr(13) & Chr(13) & "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo)
        If SiNo = vbNo Then Exit Sub

        'borramos el registro
        Dim rows_affected As Integer
        Dim cmd As OdbcCommand
        Dim sqltmp As String


        ' The id goes in as a positional ODBC parameter: the "?" name passed to AddWithValue is
        ' not used for matching, and values bind in the order they are added.
        sqltmp = "DELETE FROM Agencia_Clientes"
        sqltmp = sqltmp & " WHERE idCliente = ?"

        Try
            cmd = New OdbcCommand(sqltmp, odbcMysql)
            cmd.Parameters.AddWithValue("?", Trim(txt_idCliente.Text))
            rows_affected = cmd.ExecuteNonQuery()
            cmd = Nothing

        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        'refrescamos el formulario y mostramos mensaje de borrado
        If rows_affected <> 0 Then
            'borramos los servicios del cliente
            Borrar_Cliente_Servicios(txt_idCliente.Text)
            ' Reached only when the DELETE matched a row, after that client's services were
            ' deleted too. When no row matched, the services, the grid and the fields all stay as
            ' they were.
            Refrescar_Formulario("B", "CLIENTE")
        Else
            'ERROR. No encuentra el Producto en la Base de Datos
            MsgBox("ERROR. No encuentra el Producto en la Base de Datos", vbCritical, "")
        End If

    End Sub
    ''' <summary>
    ''' Deletes a client and its services given only the id, with no confirmation, no permission
    ''' check and no form refresh. If the id matches no row, it does nothing. The services go first,
    ''' using the idCliente read back from the row, and the client row second.
    ''' </summary>
    Public Sub Borrar_Cliente_Envio(iCli As Integer)
        Dim da As OdbcDataAdapter
        Dim cmd As OdbcCommand
        Dim sqltmp As String
        Dim dt As DataTable
        Dim rows_affected As Integer

        ';Comprobamos que existe el cliente
        sqltmp = "SELECT * FROM Agencia_Clientes "
        ' Trim turns the Integer into text for concatenation; for example, 42 gives "WHERE
        ' idCliente = 42".
        sqltmp = sqltmp & " WHERE idCliente = " & Trim(iCli)
        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing
        If dt.Rows.Count > 0 Then

            Borrar_Cliente_Servicios(dt.Rows(0).Item("idCliente"))

            'borramos el registro
            sqltmp = "DELETE FROM Agencia_Clientes "
            sqltmp = sqltmp & " WHERE idCliente = " & Trim(iCli)

            Try
                cmd = New OdbcCommand(sqltmp, odbcMysql)
                rows_affected = cmd.ExecuteNonQuery()
                cmd = Nothing

            Catch ex As Exception
                cmd = Nothing
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        End If

        dt = Nothing

    End Sub

    ''' <summary>
    ''' Removes the Agencia_Servicios rows of the given client; finding none is not an error. A
    ''' failure only shows the SQL and the exception, and the caller carries on regardless.
    ''' </summary>
    Public Sub Borrar_Cliente_Servicios(iCli As Integer)
        Dim cmd As OdbcCommand
        Dim sqltmp As String
        Dim rows_affected As Integer

        sqltmp = "DELETE FROM Agencia_Servicios "
        sqltmp = sqltmp & " WHERE idCliente = " & Trim(iCli)

        Try
            cmd = New OdbcCommand(sqltmp, odbcMysql)
            rows_affected = cmd.ExecuteNonQuery()
            cmd = Nothing

        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Saves changes to the loaded client. In "M" mode, validation lets the name match the client's
    ''' own row, and Grabar_Cliente reports an error if the id no longer exists.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        'vemos si los datos introducidos son coherentes
        If Comprobar_Datos_Entrada("M") = False Then Exit Sub

        'pasamos los datos a la tabla
        Grabar_Cliente("M")
        ' If Grabar_Cliente stopped early, the fields are left as typed so the user can correct
        ' them and retry.
        If Not bClienteGrabado Then Exit Sub

        'refrescamos el formulario
        Refrescar_Formulario("M", "CLIENTE")

    End Sub

    ''' <summary>
    ''' Adds a new client; Grabar_Cliente("A") takes the id from Sacar_Maximo_id_Tabla and writes it
    ''' into txt_idCliente before saving.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        'vemos si los datos introducidos son coherentes
        If Comprobar_Datos_Entrada("A") = False Then Exit Sub

        'pasamos los datos a la tabla
        Grabar_Cliente("A")
        If Not bClienteGrabado Then Exit Sub

        '--refrescamos el formulario
        Refrescar_Formulario("A", "CLIENTE")

    End Sub
    ''' <summary>
    ''' sMovimiento picks the message: "A" for added, "M" for modified, "B" for deleted. Any other
    ''' code shows nothing but still reloads and clears. sTitulo prefixes the message; for example,
    ''' "B" with "CLIENTE" gives "CLIENTE ELIMINADO".
    ''' </summary>
    Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)

        'no seleccionamos ningunaindice de la dtagrid
        iRowItem = -1

        'mostrar mensaje de deshacer
        Select Case sMovimiento
            Case "A"
                MsgBox(sTitulo & " DADO DE ALTA", vbInformation, "")
            Case "M"
                MsgBox(sTitulo & " MODIFICADO", vbInformation, "")
            Case "B"
                MsgBox(sTitulo & " ELIMINADO", vbInformation, "")
        End Select

        '--volvemos a cargar la tabla
        Cargar_Clientes_Datagrid(dgvCLI, "")

        'limpiamos los campos para permitir desahacer
        Limpiar_Campos()


    End Sub

    ''' <summary>
    ''' Returns the form to add mode. It empties the services grid, clears the fields through
    ''' Limpiar_Campos_Formulario, re-enables Aceptar with the id editable, and selects the first
    ''' state entry.
    ''' </summary>
    Sub Limpiar_Campos()
        If dgvSER.RowCount > 0 Then dgvSER.Rows.Clear()

        Limpiar_Campos_Formulario(Me)

        'desactivamos los botones modificar y eliminar, y activamos el aceptar
        Activar_Desactivar_Botones(True)

        'seleccionamos activo
        cbEstado.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' True means add mode, where only Aceptar is usable and the id is editable. False means edit
    ''' mode, where Modificar and Eliminar are usable and the id is read-only, so the key of the
    ''' loaded client cannot change before saving.
    ''' </summary>
    Sub Activar_Desactivar_Botones(bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not (bActivo)
        btnEliminar.Enabled = Not (bActivo)
        txt_idCliente.ReadOnly = Not (bActivo)
    End Sub

    ''' <summary>
    ''' Loads the clicked client into the edit fields. The database is queried only to confirm the
    ''' id still exists; the values shown come from the grid cells, so they are as current as the
    ''' last grid load.
    ''' </summary>
    Private Sub dgvCLI_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCLI.CellClick
        Dim da As OdbcDataAdapter
        Dim dt As DataTable
        Dim sqltmp As String

        'Variable indice con el valor de la linea pulsada
        iRowItem = e.RowIndex

        '- si pulsas fuera de los registros 
        If iRowItem = -1 Then Exit Sub

        'comprobamos que el registro existe
        sqltmp = "SELECT * FROM Agencia_Clientes"
        sqltmp = sqltmp & " WHERE idCliente = ?"
        dt = New DataTable
        Try

            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            ' The id is taken from the idCliente column of the clicked row, and a click on the
            ' header row (index -1) has already returned above.
            da.SelectCommand.Parameters.AddWithValue("?", Trim(dgvCLI.Item("idCliente", iRowItem).Value))
            da.Fill(dt)
            da.Dispose()

        Catch ex As Exception

            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub

        End Try
        da = Nothing

        ' When the id is no longer in the table, the fields keep their previous content and the
        ' buttons stay in their current mode.
        If dt.Rows.Count > 0 Then
            txt_nbCliente.Text = Trim(dgvCLI.Item("nbCliente", iRowItem).Value)

            'almacenamos el id del Cliente
            txt_idCliente.Text = Trim(dgvCLI.Item("idCliente", iRowItem).Value)

            '--datos de servicio-------------------------------------------------
            txt_HoraCierre.Text = Trim(dgvCLI.Item("HoraCierre", iRowItem).Value)
            txt_Contacto1_Nombre.Text = Trim(dgvCLI.Item("Contacto1_Nombre", iRowItem).Value)
            txt_Contacto2_Nombre.Text = Trim(dgvCLI.Item("Contacto2_Nombre", iRowItem).Value)
            txt_Contacto3_Nombre.Text = Trim(dgvCLI.Item("Contacto3_Nombre", iRowItem).Value)
            txt_Contacto1_Telefono.Text = Trim(dgvCLI.Item("Contacto1_Telefono", iRowItem).Value)
            txt_Contacto2_Telefono.Text = Trim(dgvCLI.Item("Contacto2_Telefono", iRowItem).Value)
            txt_Contacto3_Telefono.Text = Trim(dgvCLI.Item("Contacto3_Telefono", iRowItem).Value)
            txt_Contacto1_email.Text = Trim(dgvCLI.Item("Contacto1_email", iRowItem).Value)
            txt_Contacto2_email.Text = Trim(dgvCLI.Item("Contacto2_email", iRowItem).Value)
            txt_Contacto3_email.Text = Trim(dgvCLI.Item("Contacto3_email", iRowItem).Value)
            txt_email.Text = Trim(dgvCLI.Item("email", iRowItem).Value)
            txt_RazonSocial.Text = Trim(dgvCLI.Item("RazonSocial", iRowItem).Value)
            txt_Direccion.Text = Trim(dgvCLI.Item("Direccion", iRowItem).Value)
            txt_Localidad.Text = Trim(dgvCLI.Item("Localidad", iRowItem).Value)
            txt_CIF.Text = Trim(dgvCLI.Item("CIF", iRowItem).Value)
            txt_IVA.Text = Trim(dgvCLI.Item("IVA", iRowItem).Value)

            ' Convert.ToBoolean turns a numeric 1 or 0 into checked or unchecked. Setting Checked
            ' also raises chk_FormaPago_CheckedChanged, which enables or disables txt_PrecioFijo
            ' to match.
            chk_FormaPago.Checked = Convert.ToBoolean(dgvCLI.Rows(iRowItem).Cells("FormaPago").Value)
            txt_PrecioFijo.Text = Trim(dgvCLI.Item("PrecioFijo", iRowItem).Value)

            ' Clearing first means a client whose idEstado matches no entry's indice leaves the
            ' combo with nothing selected, instead of keeping the previous client's state.
            cbEstado.Text = ""
            cbEstado.SelectedIndex = -1
            For i As Int16 = 0 To cbEstado.Items.Count - 1
                If cbEstado.Items(i).indice = dgvCLI.Item("idEstado", iRowItem).Value Then
                    cbEstado.SelectedIndex = i
                    Exit For
                End If
            Next

            'Servicios del cliente
            Sacar_Servicios_de_Cliente(dgvSER, CInt(txt_idCliente.Text), "")

            'desactivamos los botones modificar y eliminar, y activamos el aceptar
            Activar_Desactivar_Botones(False)

            'bloqueamos el campo de idCliente
            txt_idCliente.ReadOnly = True
        Else
            'ERROR. No encuentra el Cliente en la Base de Datos
            MsgBox("ERROR. No encuentra el Cliente en la Base de Datos", vbCritical, "")
        End If

        dt = Nothing

    End Sub

    Private Sub dgvCLI_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCLI.CellContentClick

    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; each failing check shows its message and exits
    ''' with the default False. The checks run in this order: name present, monthly amount present
    ''' when FormaPago is checked, service prices numeric, and name unique.
    ''' </summary>
    Function Comprobar_Datos_Entrada(ByVal sTipo As String) As Boolean
        Dim bDatosOK As Boolean
        Dim hayrojos As Boolean

        bDatosOK = False

        ';--INICIAMOS VARIABLES:
        'NOMBRE OBLIGATORIO
        If Trim(txt_nbCliente.Text) = "" Then
            MsgBox("DEBE INTRODUCIR EL NOMBRE DEL CLIENTE", vbExclamation, "")
            Exit Function
        End If

        ' The monthly amount is required only while FormaPago is checked; when it is unchecked,
        ' any value left in the box is not checked here.
        If chk_FormaPago.Checked AndAlso Trim(txt_PrecioFijo.Text) = "" Then
            MsgBox("DEBE INTRODUCIR EL IMPORTE DE PAGO MENSUAL", vbExclamation, "")
            txt_PrecioFijo.Focus()
            Exit Function
        End If

        '---COMPROBAMOS QUE LOS PRECIOS ESTÁN BIEN
        hayrojos = False
        ' Each row's price cells (columns 1 and 2) are first reset to black on white, so marks
        ' from an earlier failed attempt disappear once the value is corrected. An empty cell is
        ' allowed and is later saved as 0, while a non-empty one must pass IsNumeric; for example,
        ' "12a" is painted red and blocks the save.
        For i As Int16 = 0 To dgvSER.RowCount - 1
            dgvSER.Item(1, i).Style.BackColor = Color.White
            dgvSER.Item(1, i).Style.ForeColor = Color.Black
            dgvSER.Item(2, i).Style.BackColor = Color.White
            dgvSER.Item(2, i).Style.ForeColor = Color.Black
            '-- precio
            If Trim(dgvSER.Item(1, i).Value) <> "" Then
                If Not IsNumeric(dgvSER.Item(1, i).Value) Then
                    dgvSER.Item(1, i).Style.BackColor = Color.Red
                    dgvSER.Item(1, i).Style.ForeColor = Color.White
                    hayrojos = True
                End If
            End If
            '-- precio tel
            If Trim(dgvSER.Item(2, i).Value) <> "" Then
                If Not IsNumeric(dgvSER.Item(2, i).Value) Then
                    dgvSER.Item(2, i).Style.BackColor = Color.Red
                    dgvSER.Item(2, i).Style.ForeColor = Color.White
                    hayrojos = True
                End If
            End If
        Next
        ' Clearing the selection keeps the red colouring from being hidden behind the grid's
        ' selection highlight.
        dgvSER.ClearSelection()
        If hayrojos Then
            MsgBox("LOS PRECIOS MARCADOS EN ROJO SON ERRONEOS", vbExclamation, "")
            Exit Function
        End If


        'COMPROBAMOS QUE NO HAY OTRO REGISTRO CON EL MISMO NOMBRE
        Dim dt As System.Data.DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter
        Dim sqltmp As String

        sqltmp = "SELECT * FROM Agencia_Clientes"
        sqltmp = sqltmp & " WHERE nbCliente = ?"
        ' For "M", the client's own row is excluded, so saving without renaming does not count as
        ' a duplicate; for "A", any row with the same name blocks. The second parameter is added
        ' only in "M" mode, so the number of values always matches the number of placeholders.
        Select Case sTipo
            Case "M"
                sqltmp = sqltmp & " AND idCliente <> ?"
            Case Else
        End Select
        dt = New DataTable
        Try

            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("?", Trim(txt_nbCliente.Text))
            If sTipo = "M" Then
                da.SelectCommand.Parameters.AddWithValue("?", Trim(txt_idCliente.Text))
            End If
            da.Fill(dt)
            da.Dispose()

        Catch ex As Exception

            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Function

        End Try
        da = Nothing
        If dt.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN CLIENTE CON EL MISMO NOMBRE", vbExclamation, "")
            Exit Function
        End If
        dt = Nothing


        'DATOS CHEKEADOS. 
        bDatosOK = True

        'devolvemos el resultado
        Return bDatosOK

    End Function

    ''' <summary>
    ''' Writes the client row, then the service prices. For "A", a new id comes from
    ''' Sacar_Maximo_id_Tabla and is shown in txt_idCliente; for "M", the id is read from
    ''' txt_idCliente. The row is then looked up by id: if it exists, it is updated in either mode;
    ''' otherwise "A" inserts it and "M" reports an error. bClienteGrabado turns True only after the
    ''' client row write succeeds.
    ''' </summary>
    Public Sub Grabar_Cliente(ByVal sMovimiento As String)
        '-- dada de alta de cliente
        Dim da As OdbcDataAdapter
        Dim cmd As OdbcCommand
        Dim dt As DataTable
        Dim sqltmp As String
        Dim iCLiente As Integer
        Dim rows_affected As Integer
        Dim sDatos_Modif As String
        Dim lParametros As New List(Of String)

        bClienteGrabado = False

        'sacamos el nuevo ID DE Cliente
        Select Case sMovimiento
            Case "A"
                iCLiente = Sacar_Maximo_id_Tabla("Agencia_Clientes", "idCliente", "")
                txt_idCliente.Text = Trim(iCLiente)
            Case "M"
                iCLiente = txt_idCliente.Text
            Case Else
        End Select

        '--comprobamos si existe el registro del cliente
        sqltmp = "SELECT * FROM Agencia_Clientes"
        sqltmp = sqltmp & " WHERE idCliente = " & iCLiente.ToString
        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        da = Nothing
        If dt.Rows.Count > 0 Then
            ' Placeholders are appended to sqltmp and their values to lParametros in the same
            ' order, because ODBC binds "?" by position. The id, FormaPago and idEstado are
            ' concatenated as literals and add no parameter. Example: with only Contacto2_Nombre
            ' filled, the list holds nbCliente, HoraCierre, email, Contacto2_Nombre, PrecioFijo,
            ' RazonSocial, Direccion, Localidad, CIF and IVA, which is ten values for ten
            ' placeholders.
            sqltmp = "UPDATE Agencia_Clientes "
            sqltmp = sqltmp & "  SET "

            ' The SET list starts by assigning idCliente its own value, so every later column can
            ' be added with a leading comma.
            sqltmp = sqltmp & "idCliente=" & Trim(iCLiente)

            sqltmp = sqltmp & ",nbCliente=?"
            lParametros.Add(Trim(txt_nbCliente.Text))

            sqltmp = sqltmp & ",HoraCierre=?"
            lParametros.Add(Trim(txt_HoraCierre.Text))
            sqltmp = sqltmp & ",email=?"
            lParametros.Add(Trim(txt_email.Text))

            ' A blank contact field is left out of the SET list, so the stored value of that
            ' column is kept rather than cleared.
            If Trim(txt_Contacto1_Nombre.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto1_Nombre=?"
                lParametros.Add(Trim(txt_Contacto1_Nombre.Text))
            End If
            If Trim(txt_Contacto2_Nombre.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto2_Nombre=?"
                lParametros.Add(Trim(txt_Contacto2_Nombre.Text))
            End If
            If Trim(txt_Contacto3_Nombre.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto3_Nombre=?"
                lParametros.Add(Trim(txt_Contacto3_Nombre.Text))
            End If
            If Trim(txt_Contacto1_Telefono.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto1_Telefono=?"
                lParametros.Add(Trim(txt_Contacto1_Telefono.Text))
            End If
            If Trim(txt_Contacto2_Telefono.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto2_Telefono=?"
                lParametros.Add(Trim(txt_Contacto2_Telefono.Text))
            End If
            If Trim(txt_Contacto3_Telefono.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto3_Telefono=?"
                lParametros.Add(Trim(txt_Contacto3_Telefono.Text))
            End If
            If Trim(txt_Contacto1_email.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto1_email=?"
                lParametros.Add(Trim(txt_Contacto1_email.Text))
            End If
            If Trim(txt_Contacto2_email.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto2_email=?"
                lParametros.Add(Trim(txt_Contacto2_email.Text))
            End If
            If Trim(txt_Contacto3_email.Text) <> "" Then
                sqltmp = sqltmp & ",Contacto3_email=?"
                lParametros.Add(Trim(txt_Contacto3_email.Text))
            End If
            ' Convert.ToInt16 turns the check state into 1 or 0, which is written as a literal.
            sqltmp = sqltmp & ",FormaPago=" & Trim(Convert.ToInt16(chk_FormaPago.Checked))
            sqltmp = sqltmp & ",PrecioFijo=?"
            ' The decimal comma is swapped for a point; for example, "12,50" is sent as "12.50".
            lParametros.Add(Replace(Trim(txt_PrecioFijo.Text), ",", "."))
            sqltmp = sqltmp & ",RazonSocial=?"
            lParametros.Add(Trim(txt_RazonSocial.Text))
            sqltmp = sqltmp & ",Direccion=?"
            lParametros.Add(Trim(txt_Direccion.Text))
            sqltmp = sqltmp & ",Localidad=?"
            lParametros.Add(Trim(txt_Localidad.Text))
            sqltmp = sqltmp & ",CIF=?"
            lParametros.Add(Trim(txt_CIF.Text))
            sqltmp = sqltmp & ",IVA=?"
            lParametros.Add(Trim(txt_IVA.Text))
            ' With no state selected, idEstado is left untouched.
            If cbEstado.SelectedIndex >= 0 Then
                sqltmp = sqltmp & ",idEstado=" & Trim(cbEstado.SelectedItem.indice)
            End If


            'parte comun para fecha y userid del sql
            sDatos_Modif = sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) &
                           "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina)
            sDatos_Modif = Mid(sDatos_Modif, 1, 50)

            sqltmp = sqltmp & " WHERE idCliente = " & iCLiente.ToString

            Try
                cmd = New OdbcCommand(sqltmp, odbcMysql)
                For Each sValor As String In lParametros
                    cmd.Parameters.AddWithValue("?", sValor)
                Next
                rows_affected = cmd.ExecuteNonQuery()
                cmd = Nothing

            Catch ex As Exception
                cmd = Nothing
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit Sub
            End Try

        Else
            Select Case sMovimiento
                ' Unlike the UPDATE, every column always gets a value: blank contacts get the
                ' literal '' instead of a placeholder, and a missing state becomes 0. The VALUES
                ' list therefore always has the same twenty-one entries as the column list, while
                ' the length of lParametros varies with the filled fields.
                Case "A"
                    'Cliente NO existe. Damos de ALTA como NUEVO Cliente
                    sqltmp = "INSERT INTO Agencia_Clientes  ("
                    sqltmp = sqltmp & "idCliente"
                    sqltmp = sqltmp & ",nbCliente"
                    sqltmp = sqltmp & ",HoraCierre"
                    sqltmp = sqltmp & ",email"
                    sqltmp = sqltmp & ",Contacto1_Nombre"
                    sqltmp = sqltmp & ",Contacto2_Nombre"
                    sqltmp = sqltmp & ",Contacto3_Nombre"
                    sqltmp = sqltmp & ",Contacto1_Telefono"
                    sqltmp = sqltmp & ",Contacto2_Telefono"
                    sqltmp = sqltmp & ",Contacto3_Telefono"
                    sqltmp = sqltmp & ",Contacto1_email"
                    sqltmp = sqltmp & ",Contacto2_email"
                    sqltmp = sqltmp & ",Contacto3_email"
                    sqltmp = sqltmp & ",FormaPago"
                    sqltmp = sqltmp & ",PrecioFijo"
                    sqltmp = sqltmp & ",RazonSocial"
                    sqltmp = sqltmp & ",Direccion"
                    sqltmp = sqltmp & ",Localidad"
                    sqltmp = sqltmp & ",CIF"
                    sqltmp = sqltmp & ",IVA"
                    sqltmp = sqltmp & ",idEstado"
                    sqltmp = sqltmp & ") VALUES ("
                    sqltmp = sqltmp & Trim(iCLiente)
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_nbCliente.Text))

                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_HoraCierre.Text))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_email.Text))

                    If Trim(txt_Contacto1_Nombre.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto1_Nombre.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto2_Nombre.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto2_Nombre.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto3_Nombre.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto3_Nombre.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto1_Telefono.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto1_Telefono.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto2_Telefono.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto2_Telefono.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto3_Telefono.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto3_Telefono.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If


                    If Trim(txt_Contacto1_email.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto1_email.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto2_email.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto2_email.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If
                    If Trim(txt_Contacto3_email.Text) <> "" Then
                        sqltmp = sqltmp & ",?"
                        lParametros.Add(Trim(txt_Contacto3_email.Text))
                    Else
                        sqltmp = sqltmp & ",''"
                    End If

                    sqltmp = sqltmp & "," & Trim(Convert.ToInt16(chk_FormaPago.Checked))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Replace(Trim(txt_PrecioFijo.Text), ",", "."))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_RazonSocial.Text))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_Direccion.Text))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_Localidad.Text))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_CIF.Text))
                    sqltmp = sqltmp & ",?"
                    lParametros.Add(Trim(txt_IVA.Text))
                    If cbEstado.SelectedIndex >= 0 Then
                        sqltmp = sqltmp & "," & Trim(cbEstado.SelectedItem.indice)
                    Else
                        sqltmp = sqltmp & ",0"
                    End If
                    sqltmp = sqltmp & ")"

                    Try
                        cmd = New OdbcCommand(sqltmp, odbcMysql)
                        For Each sValor As String In lParametros
                            cmd.Parameters.AddWithValue("?", sValor)
                        Next
                        rows_affected = cmd.ExecuteNonQuery()
                        cmd = Nothing

                    Catch ex As Exception
                        cmd = Nothing
                        MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                        Exit Sub
                    End Try

                ' Nothing is written and bClienteGrabado stays False, so btnModificar_Click
                ' returns without refreshing the form.
                Case "M"
                    'error. no encontramos el registro a modificar!!!
                    MsgBox("ERROR. No encuentra el CLIENTE con ID= " & iCLiente.ToString, vbCritical, "")
                    Exit Sub
                Case Else
            End Select
        End If
        dt = Nothing

        ' Set before the services are written, so a failure inside Grabar_Cliente_Servicios still
        ' lets the caller refresh the form.
        bClienteGrabado = True

        '--Grabamos SERVICIOS DEL CLIENTE
        Grabar_Cliente_Servicios(iCLiente)

    End Sub

    ''' <summary>
    ''' Updates the prices of the client's existing Agencia_Servicios rows from dgvSER, one UPDATE
    ''' per grid row, matched by idCliente and the product code in column 3. A grid row with no
    ''' matching record changes nothing, and no record is inserted. The first failing UPDATE shows
    ''' the error and stops the loop, so later rows keep their stored prices.
    ''' </summary>
    Sub Grabar_Cliente_Servicios(iCli As Integer)
        Dim rows_affected As Integer
        Dim cmd As OdbcCommand
        Dim sqltmp As String

        ';GRABAMOS EL IMPORTE DE CADA SERVICIO
        For irow As Int16 = 0 To dgvSER.RowCount - 1
            ' A fresh list for each row keeps each command's values aligned with its own
            ' placeholders.
            Dim lParametros As New List(Of String)
            sqltmp = "UPDATE Agencia_Servicios SET "
            ' Column 1 feeds Precio and column 2 feeds PrecioTel; a blank cell is written as the
            ' literal 0 and adds no parameter.
            If Trim(dgvSER.Item(1, irow).Value) = "" Then
                sqltmp = sqltmp & "Precio=0"
            Else
                sqltmp = sqltmp & "Precio=?"
                ' The decimal comma is swapped for a point; for example, "3,75" is sent as "3.75".
                lParametros.Add(Replace(Trim(dgvSER.Item(1, irow).Value), ",", "."))
            End If
            If Trim(dgvSER.Item(2, irow).Value) = "" Then
                sqltmp = sqltmp & ",PrecioTel=0"
            Else
                sqltmp = sqltmp & ",PrecioTel=?"
                lParametros.Add(Replace(Trim(dgvSER.Item(2, irow).Value), ",", "."))
            End If
            ' The client id is concatenated as a number, while the product code is bound as the
            ' last parameter, after any price values.
            sqltmp = sqltmp & " WHERE idCliente = " & Trim(iCli)
            sqltmp = sqltmp & "   AND siglasProducto = ?"
            lParametros.Add(Trim(dgvSER.Item(3, irow).Value))
            Try
                cmd = New OdbcCommand(sqltmp, odbcMysql)
                For Each sValor As String In lParametros
                    cmd.Parameters.AddWithValue("?", sValor)
                Next
                rows_affected = cmd.ExecuteNonQuery()
                cmd = Nothing

            Catch ex As Exception
                cmd = Nothing
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                Exit For

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Keeps the fixed monthly amount editable only while FormaPago is checked, matching the rule
    ''' in Comprobar_Datos_Entrada that the amount is required in that case.
    ''' </summary>
    Private Sub chk_FormaPago_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FormaPago.CheckedChanged
        txt_PrecioFijo.Enabled = chk_FormaPago.Checked
    End Sub

    Private Sub dgvSER_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSER.CellContentClick

    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click

    End Sub
End Class
