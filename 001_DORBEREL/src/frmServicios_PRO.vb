Imports System.Data.Odbc
Public Class frmServicios_PRO

    ''' <summary>
    ''' On load the form moves to the top-left corner and hides Frame4 until a grid row is clicked.
    ''' It then fills dgvMnto with no filter and loads the product-type combo, passing 30 and "-1"
    ''' to Cargar_Conceptos_Combo as given.
    ''' </summary>
    Private Sub frmServicios_PRO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Frame4.Visible = False

        Call Cargar_Productos_Datagrid(dgvMnto, "")
        Call Cargar_Conceptos_Combo(True, cb_idTipoProducto, 30, "nbConcepto", "", "-1")
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub

    ''' <summary>
    ''' Puts the form back into add mode: all fields are emptied and btnAceptar is the only save
    ''' button enabled. The acronym becomes editable again, and no grid row stays selected.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        Call Activar_Desactivar_Botones(True)
        dgvMnto.ClearSelection()
    End Sub

    ''' <summary>
    ''' True means add mode and False means edit mode for an existing row. Delete can be enabled
    ''' only in edit mode, and only when Nivel_Usuario is 99. At any other level btnEliminar stays
    ''' disabled. The acronym box is read-only while a loaded row is being edited.
    ''' </summary>
    Public Sub Activar_Desactivar_Botones(bActivo As Boolean)
        btnAceptar.Enabled = bActivo
        btnModificar.Enabled = Not (bActivo)

        Select Case Nivel_Usuario
            Case 99
                btnEliminar.Enabled = Not (bActivo)
            Case Else
                btnEliminar.Enabled = False
        End Select

        txt_siglasProducto.ReadOnly = Not (bActivo)
    End Sub

    ''' <summary>
    ''' iRowItem is set before the header check, so a click on the header row (RowIndex -1) leaves
    ''' iRowItem at -1 and loads nothing. Otherwise iRowItem keeps the clicked row for
    ''' Registrar_Cambios in Grabar_Producto until Refrescar_Formulario resets it.
    ''' </summary>
    Private Sub dgvPRO_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        Dim iRow As Integer

        iRow = e.RowIndex
        iRowItem = iRow
        If iRow = -1 Then Exit Sub
        txt_siglasProducto.Text = Trim(CStr(dgvMnto.Item("siglasProducto", iRowItem).Value))
        txt_idProducto.Text = Trim(CStr(dgvMnto.Item("idProducto", iRowItem).Value))
        txt_nbProducto.Text = Trim(CStr(dgvMnto.Item("nbProducto", iRowItem).Value))
        txt_ncProducto.Text = Trim(CStr(dgvMnto.Item("ncProducto", iRowItem).Value))
        ' The combo is cleared first and then matched by each item's indice against the row's
        ' idTipoProducto. If no item matches, nothing is selected, and Comprobar_Datos_Entrada
        ' will refuse to save until a type is chosen.
        cb_idTipoProducto.SelectedIndex = -1
        For i As Int16 = 0 To cb_idTipoProducto.Items.Count - 1
            If CInt(dgvMnto.Item("idTipoProducto", iRowItem).Value) = cb_idTipoProducto.Items.Item(i).indice Then
                cb_idTipoProducto.SelectedIndex = i
                Exit For
            End If
        Next

        txt_PrecioColab.Text = Trim(CStr(dgvMnto.Item("PrecioColab", iRowItem).Value))
        txt_PrecioCli.Text = Trim(CStr(dgvMnto.Item("PrecioCli", iRowItem).Value))

        ' The selected row is now in the fields, so the frame is shown and the buttons switch to
        ' edit mode (modify, plus delete for level 99).
        Frame4.Visible = True
        Call Activar_Desactivar_Botones(False)

    End Sub

    ''' <summary>
    ''' Each step returns early on failure, so the success message and grid reload happen only after
    ''' validation and the database write both succeed.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        If Not (Comprobar_Datos_Entrada("A")) Then Exit Sub
        If Not (Grabar_Producto("A")) Then Exit Sub
        Call Refrescar_Formulario("A", "PRODUCTO")

    End Sub

    ''' <summary>
    ''' Same sequence as adding, but with "M". The duplicate checks then exclude the row's own
    ''' idProducto, and Grabar_Producto reuses the id shown in txt_idProducto.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click

        If Not (Comprobar_Datos_Entrada("M")) Then Exit Sub
        If Not (Grabar_Producto("M")) Then Exit Sub
        Call Refrescar_Formulario("M", "PRODUCTO")

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes by the id in txt_idProducto. r holds the number of rows
    ''' affected, so 0 means no product had that id. On success the grid row at iRowProducto is
    ''' removed, and Refrescar_Formulario reloads the grid.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click

        Dim oCmd As OdbcCommand
        Dim sqltmp As String
        Dim r As Int32
        Dim MsgBoxResult As MsgBoxResult

        MsgBoxResult = MsgBox("ESTE PRODUCTO SE ELIMINRÁ DE LA BASE DE DATOS" & vbCr & vbCr & _
                              "¿ ESTÁS SEGURO ?", vbQuestion + vbYesNo)

        If MsgBoxResult = vbNo Then
            Exit Sub
        End If

        ' The ODBC provider binds ? placeholders by position, not by the name given to
        ' AddWithValue, so parameters must be added in placeholder order.
        sqltmp = "DELETE FROM Agencia_Productos"
        sqltmp = sqltmp & " WHERE idProducto = ?"
        Try
            oCmd = New OdbcCommand(sqltmp, odbcMysql)
            oCmd.Parameters.AddWithValue("idProducto", Trim(txt_idProducto.Text))
            r = oCmd.ExecuteNonQuery()
            oCmd = Nothing
        Catch ex As Exception
            oCmd = Nothing
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString())
            Exit Sub
        End Try

        If r = 0 Then
            MsgBox("ERROR. No encuentra el Producto en la Base de Datos", vbCritical, "")
            Exit Sub
        End If

        Me.dgvMnto.Rows.RemoveAt(iRowProducto)
        Call Refrescar_Formulario("B", "PRODUCTO")

    End Sub

    ''' <summary>
    ''' Returns False unless every check passes. The first failing check shows its message and
    ''' exits. Required fields are acronym, short description, full description and product type.
    ''' Prices may be empty, but if filled they must be numeric. Last, the description and then the
    ''' acronym must not already exist in Agencia_Productos.
    ''' </summary>
    Public Function Comprobar_Datos_Entrada(sTipo As String) As Boolean

        Dim dt As DataTable
        Dim da As OdbcDataAdapter
        Dim sqltmp As String

        Comprobar_Datos_Entrada = False

        If Trim(txt_siglasProducto.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LAS SIGLAS", vbExclamation, "")
            Exit Function
        End If

        If Trim(txt_nbProducto.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA DESCRIPCIÓN", vbExclamation, "")
            Exit Function
        End If

        If Trim(txt_ncProducto.Text) = "" Then
            MsgBox("DEBE INTRODUCIR LA DESCRIPCIÓN COMPLETA", vbExclamation, "")
            Exit Function
        End If


        If cb_idTipoProducto.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR EL TIPO DE PRODUCTO", vbExclamation, "")
            Exit Function
        End If

        ' A value such as 12,50 that IsNumeric accepts here is later sent by Grabar_Producto as
        ' 12.50, after commas are replaced by dots.
        If Trim(txt_PrecioColab.Text) <> "" Then
            If Not (IsNumeric(txt_PrecioColab.Text)) Then
                MsgBox("EL PRECIO DEL COLABORADOR DEBE DE SER UN VALOR NUMÉRICO", vbExclamation, "")
                Exit Function
            End If
        End If
        If Trim(txt_PrecioCli.Text) <> "" Then
            If Not (IsNumeric(txt_PrecioCli.Text)) Then
                MsgBox("EL PRECIO DEL CLIENTE DEBE DE SER UN VALOR NUMÉRICO", vbExclamation, "")
                Exit Function
            End If
        End If

        'está repetida la descripcion
        sqltmp = "SELECT * FROM Agencia_Productos"
        sqltmp = sqltmp & " WHERE nbProducto = ?"

        ' For "A" every product is compared. For "M" the row being edited is excluded, so saving
        ' product 7 with its own unchanged description runs nbProducto = desc AND idProducto <> 7,
        ' finds 0 rows and passes. Any other sTipo adds no extra condition.
        Select Case sTipo
            Case "A"
            Case "M"
                sqltmp = sqltmp & "   AND idProducto <> ?"
        End Select

        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("nbProducto", Trim(txt_nbProducto.Text))
            ' The number of parameters must match the placeholders: one for "A" and two for "M".
            If sTipo = "M" Then
                da.SelectCommand.Parameters.AddWithValue("idProducto", Trim(txt_idProducto.Text))
            End If
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString())
            Exit Function
        End Try
        da = Nothing

        ' Any matching row means another product already uses this description.
        If dt.Rows.Count > 0 Then
            Call MsgBox("YA EXISTE UN PRODUCTO CON LA MISMA DESCRIPCIÓN", vbExclamation, "")
            dt = Nothing
            Exit Function
        End If
        dt = Nothing


        'está repetida siglasf
        sqltmp = "SELECT * FROM Agencia_Productos"
        sqltmp = sqltmp & " WHERE SiglasProducto = ?"

        Select Case sTipo
            Case "A"
            Case "M"
                sqltmp = sqltmp & "   AND idProducto <> ?"
        End Select

        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("SiglasProducto", Trim(txt_siglasProducto.Text))
            If sTipo = "M" Then
                da.SelectCommand.Parameters.AddWithValue("idProducto", Trim(txt_idProducto.Text))
            End If
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString())
            Exit Function
        End Try
        da = Nothing

        ' Same rule as the description check, applied to the acronym.
        If dt.Rows.Count > 0 Then
            Call MsgBox("YA EXISTE UN PRODUCTO CON LAS MISMAS SIGLAS", vbExclamation, "")
            dt = Nothing
            Exit Function
        End If
        dt = Nothing

        Comprobar_Datos_Entrada = True

    End Function

    ''' <summary>
    ''' Returns True once the INSERT or UPDATE runs without throwing. The id comes from
    ''' Sacar_Maximo_id_Tabla for "A", and that value is shown in txt_idProducto. For "M" it is
    ''' parsed from txt_idProducto. Whether an UPDATE or an INSERT is built depends on whether a row
    ''' with that id already exists, not on sMovimiento.
    ''' </summary>
    Public Function Grabar_Producto(sMovimiento As String) As Boolean

        Dim sTabla As String = "Agencia_Productos"
        Dim oCmd As OdbcCommand
        Dim iMaxId As Integer
        Dim dt As DataTable
        Dim da As OdbcDataAdapter
        Dim sqltmp As String
        Dim numReg As Int32
        Dim sUsuario As String

        Grabar_Producto = False

        Select Case sMovimiento
            Case "A"
                iMaxId = Sacar_Maximo_id_Tabla(sTabla, "idProducto", "")
                txt_idProducto.Text = Trim(iMaxId)
            Case "M"
                iMaxId = CInt(txt_idProducto.Text)
        End Select

        sqltmp = "SELECT * FROM Agencia_Productos"
        ' iMaxId is an Integer, so its text is appended straight into the query rather than bound
        ' as a parameter.
        sqltmp = sqltmp & " WHERE idProducto = " & iMaxId.ToString

        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString())
            Exit Function
        End Try
        da = Nothing

        ' The command starts empty so that each placeholder can be appended together with its
        ' parameter in the same order. CommandText and Connection are assigned only just before
        ' execution.
        oCmd = New OdbcCommand()

        If dt.Rows.Count > 0 Then
            sqltmp = "UPDATE Agencia_Productos SET "
            sqltmp = sqltmp & "siglasProducto=?"
            oCmd.Parameters.AddWithValue("siglasProducto", Trim(txt_siglasProducto.Text))
            sqltmp = sqltmp & ",nbProducto=?"
            oCmd.Parameters.AddWithValue("nbProducto", Trim(txt_nbProducto.Text))
            ' idProducto is rewritten with the same value it is matched on in the WHERE clause.
            sqltmp = sqltmp & ",idProducto=?"
            oCmd.Parameters.AddWithValue("idProducto", iMaxId)
            sqltmp = sqltmp & ",ncProducto=?"
            oCmd.Parameters.AddWithValue("ncProducto", Trim(txt_ncProducto.Text))
            sqltmp = sqltmp & ",idTipoProducto=?"
            ' indice is read late-bound from the selected combo item. Trim turns it into a string
            ' parameter.
            oCmd.Parameters.AddWithValue("idTipoProducto", Trim(cb_idTipoProducto.SelectedItem.indice))

            ' When a price box is empty, the UPDATE leaves that column untouched. The INSERT
            ' branch instead writes a literal 0.
            If Trim(txt_PrecioColab.Text) <> "" Then
                sqltmp = sqltmp & ",PrecioColab=?"
                oCmd.Parameters.AddWithValue("PrecioColab", Replace(Trim(txt_PrecioColab.Text), ",", "."))
            End If
            If Trim(txt_PrecioCli.Text) <> "" Then
                sqltmp = sqltmp & ",PrecioCli=?"
                oCmd.Parameters.AddWithValue("PrecioCli", Replace(Trim(txt_PrecioCli.Text), ",", "."))
            End If

            ' Builds the audit stamp as sFechaHoy-HHmm-Nid_Usuario-Maquina, cut to 50 characters
            ' by Mid. At 9:05 the time part is "0905". The Select below replaces it with an -ALTA-
            ' or -MODIF- version, and only those two cases add usrAlta to the UPDATE.
            sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                       Format(My.Computer.Clock.LocalTime.Minute, "00") & "-" & _
                       Trim(Nid_Usuario) & "-" & Trim(Maquina)
            sUsuario = Mid(sUsuario, 1, 50)

            Select Case sMovimiento
                Case "A"
                    sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                               Format(My.Computer.Clock.LocalTime.Minute, "00") & "-ALTA-" & _
                               Trim(Nid_Usuario) & "-" & Trim(Maquina)
                    sUsuario = Mid(sUsuario, 1, 50)
                    sqltmp = sqltmp & ",usrAlta=?"
                    oCmd.Parameters.AddWithValue("usrAlta", sUsuario)
                Case "M"
                    sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                               Format(My.Computer.Clock.LocalTime.Minute, "00") & "-MODIF-" & _
                               Trim(Nid_Usuario) & "-" & Trim(Maquina)
                    sUsuario = Mid(sUsuario, 1, 50)
                    ' Modifications are also stamped into the usrAlta column, with MODIF marking
                    ' them apart from ALTA stamps.
                    sqltmp = sqltmp & ",usrAlta=?"
                    oCmd.Parameters.AddWithValue("usrAlta", sUsuario)
                    ' Registrar_Cambios receives the grid and the row chosen in dgvPRO_CellClick
                    ' before the UPDATE executes, so the grid still holds the values from before
                    ' this save.
                    Call Registrar_Cambios(Me.dgvMnto, Nothing, iRowItem, "Agencia_Productos", "idProducto=" & iMaxId.ToString)
            End Select

            ' The WHERE clause goes last, after every optional SET part has been appended.
            sqltmp = sqltmp & " WHERE idProducto = " & iMaxId.ToString

        Else
            ' The column list is fixed at eight names. Each value below must follow the same
            ' order, and empty prices become a literal 0 so the value count still matches the
            ' columns.
            sqltmp = "INSERT INTO Agencia_Productos ("

            sqltmp = sqltmp & "siglasProducto"
            sqltmp = sqltmp & ",nbProducto"
            sqltmp = sqltmp & ",idProducto"
            sqltmp = sqltmp & ",ncProducto"
            sqltmp = sqltmp & ",idTipoProducto"
            sqltmp = sqltmp & ",PrecioColab"
            sqltmp = sqltmp & ",PrecioCli"
            sqltmp = sqltmp & ",usrAlta"
            sqltmp = sqltmp & ") VALUES ("

            sqltmp = sqltmp & "?"
            oCmd.Parameters.AddWithValue("siglasProducto", Trim(txt_siglasProducto.Text))
            sqltmp = sqltmp & ",?"
            oCmd.Parameters.AddWithValue("nbProducto", Trim(txt_nbProducto.Text))
            sqltmp = sqltmp & ",?"
            oCmd.Parameters.AddWithValue("idProducto", iMaxId)
            sqltmp = sqltmp & ",?"
            oCmd.Parameters.AddWithValue("ncProducto", Trim(txt_ncProducto.Text))
            sqltmp = sqltmp & ",?"
            oCmd.Parameters.AddWithValue("idTipoProducto", Trim(cb_idTipoProducto.SelectedItem.indice))

            If Trim(txt_PrecioColab.Text) <> "" Then
                sqltmp = sqltmp & ",?"
                oCmd.Parameters.AddWithValue("PrecioColab", Replace(Trim(txt_PrecioColab.Text), ",", "."))
            Else
                sqltmp = sqltmp & ",0"
            End If

            If Trim(txt_PrecioCli.Text) <> "" Then
                sqltmp = sqltmp & ",?"
                oCmd.Parameters.AddWithValue("PrecioCli", Replace(Trim(txt_PrecioCli.Text), ",", "."))
            Else
                sqltmp = sqltmp & ",0"
            End If

            ' Same stamp format as in the UPDATE branch. Here the generic stamp is kept only when
            ' sMovimiento is neither "A" nor "M".
            sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                       Format(My.Computer.Clock.LocalTime.Minute, "00") & "-" & _
                       Trim(Nid_Usuario) & "-" & Trim(Maquina)
            sUsuario = Mid(sUsuario, 1, 50)

            Select Case sMovimiento
                Case "A"
                    sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                               Format(My.Computer.Clock.LocalTime.Minute, "00") & "-ALTA-" & _
                               Trim(Nid_Usuario) & "-" & Trim(Maquina)
                    sUsuario = Mid(sUsuario, 1, 50)
                Case "M"
                    sUsuario = sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & _
                               Format(My.Computer.Clock.LocalTime.Minute, "00") & "-MODIF-" & _
                               Trim(Nid_Usuario) & "-" & Trim(Maquina)
                    sUsuario = Mid(sUsuario, 1, 50)
                    ' With "M" but no existing row, the record is inserted, and Registrar_Cambios
                    ' is still called with the clicked grid row.
                    Call Registrar_Cambios(Me.dgvMnto, Nothing, iRowItem, "Agencia_Productos", "idProducto=" & iMaxId.ToString)
            End Select
            ' usrAlta is bound last to match its position at the end of the column list.
            sqltmp = sqltmp & ",?"
            oCmd.Parameters.AddWithValue("usrAlta", sUsuario)

            sqltmp = sqltmp & ")"

        End If
        dt = Nothing

        ' The command runs on the shared odbcMysql connection. Any exception shows the SQL text
        ' and leaves the function returning False.
        Try
            oCmd.CommandText = sqltmp
            oCmd.Connection = odbcMysql
            numReg = oCmd.ExecuteNonQuery()
            oCmd = Nothing
            Grabar_Producto = True
        Catch ex As Exception
            oCmd = Nothing
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString())
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Clears the remembered grid row, shows a message chosen by the movement code ("A" add, "M"
    ''' modify, "B" delete), then returns to add mode and reloads the whole grid.
    ''' </summary>
    Public Sub Refrescar_Formulario(sMovimiento As String, sTitulo As String)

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
        Call Cargar_Productos_Datagrid(dgvMnto, "")

    End Sub

    ''' <summary>
    ''' Dates are typed as yyyymmdd text. Checks run in this order: exactly 8 characters each, From
    ''' strictly before To, both numeric, and From not before 20140101. Because the strings have the
    ''' same length and field order, string comparison follows date order: 20240101 against 20240131
    ''' passes, while equal dates are rejected.
    ''' </summary>
    Private Sub BtnLis_Click(sender As System.Object, e As System.EventArgs) Handles BtnLis.Click

        If Len(Trim(TxtFec1.Text)) <> 8 Then
            MsgBox("Fecha 'Desde' incorecta.", vbCritical, "atención")
            Exit Sub
        End If
        If Len(Trim(TxtFec2.Text)) <> 8 Then
            MsgBox("Fecha 'Hasta' incorecta.", vbCritical, "atención")
            Exit Sub
        End If

        If Trim(TxtFec1.Text) >= Trim(TxtFec2.Text) Then
            MsgBox("Fecha 'Desde' mayor que fecha hasta.", vbCritical, "atención")
            Exit Sub
        End If

        If Not (IsNumeric(Trim(TxtFec1.Text))) Then
            MsgBox("Fecha 'Desde' incorecta.", vbCritical, "atención")
            Exit Sub
        End If
        If Not (IsNumeric(Trim(TxtFec2.Text))) Then
            MsgBox("Fecha 'Hasta' incorecta.", vbCritical, "atención")
            Exit Sub
        End If

        If Trim(TxtFec1.Text) < "20140101" Then
            MsgBox("Fecha 'Desde' muy pequeña (no menor 20140101).", vbCritical, "atención")
            Exit Sub
        End If

        ' The product acronym is taken from txt_siglasProducto, so the listing uses whatever
        ' acronym the field currently holds.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call ListarProductoColaboradores(txt_siglasProducto.Text, TxtFec1.Text, TxtFec2.Text)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes one line per planned collaborator service of the product to a text file under
    ''' Unidad_Servidor\drasara\doc. The name is the acronym, "_ " (with a space), today's yyyymmdd
    ''' and ".txt". For acronym ABC and today yyyymmdd, that gives ABC_ yyyymmdd.txt.
    ''' </summary>
    Public Sub ListarProductoColaboradores(sSiglasPro As String, FecDesde As String, FecHasta As String)
        Dim sTxt As String
        Dim dt As DataTable
        Dim da As OdbcDataAdapter
        Dim sqltmp As String
        Dim i As Integer
        Dim FileOri As String
        Dim sFechaTmp As String

        ' Today's date as yyyymmdd for the file name. The 5th of March gives a month part of 03
        ' and a day part of 05.
        sFechaTmp = Format(My.Computer.Clock.LocalTime.Year, "0000") & _
                    Format(My.Computer.Clock.LocalTime.Month, "00") & _
                    Format(My.Computer.Clock.LocalTime.Day, "00")
        FileOri = Unidad_Servidor & "\drasara\doc\" & sSiglasPro & "_ " & sFechaTmp & ".txt"
        ' The file is opened below in Append mode, so an existing file from the same day is
        ' deleted first to start empty. If it cannot be deleted, nothing is written.
        If My.Computer.FileSystem.FileExists(FileOri) Then
            Try
                My.Computer.FileSystem.DeleteFile(FileOri)
            Catch ex As Exception
                MsgBox("No se puede eliminar el archivo: " & FileOri, vbCritical, "Atención")
                Exit Sub
            End Try
        End If

        '****************************************************************
        '* PARTE COLABORADORES
        '***************************************************************
        sqltmp = "SELECT COM.idCompe, COM.nbCompe, PLA.Fecha, COL.nombre, COL.Apellido1, COL.Apellido2 FROM Agencia_Planificacion PLA, Competiciones COM, Agencia_Colaboradores COL"
        sqltmp = sqltmp & " WHERE PLA.Fecha BETWEEN ? AND ?"
        sqltmp = sqltmp & " AND PLA.idColaborador > 0 "
        sqltmp = sqltmp & " AND PLA.idColaborador = COL.idColaborador"
        sqltmp = sqltmp & " AND PLA.idCompe = COM.idCompe"
        sqltmp = sqltmp & " AND PLA.siglasProducto = ?"
        sqltmp = sqltmp & " ORDER BY PLA.idColaborador, PLA.idCompe"
        sqltmp = sqltmp & " LIMIT " & 1000

        ' File number 20 is opened before the query runs. If the query fails, the file is closed
        ' and left as it is, with no lines written.
        FileSystem.FileOpen(20, FileOri, OpenMode.Append, OpenAccess.Default)

        dt = New DataTable
        Try
            da = New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("FecDesde", FecDesde)
            da.SelectCommand.Parameters.AddWithValue("FecHasta", FecHasta)
            da.SelectCommand.Parameters.AddWithValue("siglasProducto", sSiglasPro)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            FileSystem.FileClose(20)
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString())
            Exit Sub
        End Try
        da = Nothing

        ' Each row becomes idCompe;nbCompe;Fecha;Apellido1 Apellido2, nombre; with a trailing
        ' semicolon. For example, a row with surnames A1 and A2 and first name N gives the name
        ' field "A1 A2, N;".
        For i = 0 To dt.Rows.Count - 1

            sTxt = Trim(CStr(dt.Rows(i)("idCompe"))) & ";"
            sTxt = sTxt & Trim(CStr(dt.Rows(i)("nbCompe"))) & ";"
            sTxt = sTxt & Trim((CStr(dt.Rows(i)("Fecha")))) & ";"
            sTxt = sTxt & Trim((CStr(dt.Rows(i)("Apellido1")))) & " " & _
                          Trim((CStr(dt.Rows(i)("Apellido2")))) & ", " & _
                          Trim((CStr(dt.Rows(i)("nombre")))) & ";"

            PrintLine(20, sTxt)
        Next

        dt = Nothing

        ' Closing file 20 releases the file number and finishes the write before the path is shown
        ' to the user.
        FileSystem.FileClose(20)
        Call MsgBox("Fichero Excel generado, archivo: " & FileOri, vbInformation, "Atención")
    End Sub

End Class
