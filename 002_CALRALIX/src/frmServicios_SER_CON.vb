''' <summary>
''' Lists services, clients or competitions in dgvSer according to the shared value iProcedenciaSER,
''' and lets the user delete the listed services. Load positions the form and raises bActivate, and
''' the first Paint that sees the flag clears it and runs one query routine, so the load happens
''' once per showing rather than on every repaint. The filtered listing takes its selections from
''' the grids and sport combo on frmServi_SERVI and hands a WHERE fragment to
''' Cargar_Servicios_DataGrid. The duplicate and orphan checks read rows through odbcMysql and copy
''' the matching ones into dgvSer by column position. Deletion goes through a row click, when
''' iProcedenciaSER is not 2 to 7, or through btnBorrar, which the Paint handler makes visible in
''' modes 3, 5 and 6 and which only user level 99 may use.
''' </summary>
Public Class frmServicios_SER_CON

    Private Sub frmServicios_SER_CON_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' The flag is raised in Load; clearing it before querying keeps later repaints, such as
        ' resizing or uncovering the window, from reloading the grid.
        If bActivate = True Then
            bActivate = False
            ' Mode 2 and any unlisted value match no case, so no query runs.
            Select Case iProcedenciaSER
                Case 1
                    Consulta_Servicios_Otro_Formulario()
                Case 3
                    Consulta_Servicios_Duplicados()
                    btnBorrar.Visible = True
                Case 5, 6
                    Consulta_Servicios_Sin_Clientes_Competicion()
                    btnBorrar.Visible = True
                Case 4
                    Consulta_Servicios_Clientes_Sin_Servicios()
                Case 7
                    Consulta_Servicios_Competiciones_Sin_Servicios()
            End Select
            ' Counted after the load, so the total reflects only what the chosen routine added.
            txt_total.Text = Trim(dgvSer.RowCount)
        End If
    End Sub

    Private Sub frmServicios_SER_CON_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = frmServi_MDI.Top
        Me.Left = frmServi_MDI.Left
        ' The query waits for the first Paint, so it runs with the form already shown.
        bActivate = True
    End Sub
    ''' <summary>
    ''' Builds an SQL filter from the selections on frmServi_SERVI and loads matching services
    ''' through Cargar_Servicios_DataGrid. Each list is comma-joined from checked rows; competitions
    ''' 4 and 9 checked give sCom "4,9" and the fragment " AND SER.idCompe IN (4,9)". An empty list
    ''' adds no condition, so that field is not restricted. sFil is a run of AND clauses, so it only
    ''' forms valid SQL when appended after an existing condition.
    ''' </summary>
    Public Sub Consulta_Servicios_Otro_Formulario()
        Dim i As Short
        Dim sCom As String = ""
        Dim sCli As String = ""
        Dim sPro As String = ""
        Dim sFil As String

        Me.Cursor = Cursors.WaitCursor

        ' ************************************
        ' creamos la lista de competiciones
        ' ************************************
        For i = 0 To frmServi_SERVI.dgvCom.RowCount - 1 Step 1
            ' Each selection grid's check column (chkCom, chkCli, chkPro) marks the rows that join
            ' the list.
            If frmServi_SERVI.dgvCom.Item("chkCom", i).Value = True Then
                If sCom <> "" Then
                    sCom = sCom & ","
                End If
                ' Ids go in unquoted, so the IN list treats them as numeric values.
                sCom = sCom & Trim(frmServi_SERVI.dgvCom.Item("idCompe", i).Value)
            End If
        Next
        ' ************************************
        ' creamos la lista de clientes
        ' ************************************
        For i = 0 To frmServi_SERVI.dgvCLI.RowCount - 1 Step 1
            If frmServi_SERVI.dgvCLI.Item("chkCli", i).Value = True Then
                If sCli <> "" Then
                    sCli = sCli & ","
                End If
                sCli = sCli & Trim(frmServi_SERVI.dgvCLI.Item("idCliente", i).Value)
            End If
        Next
        ' ************************************
        ' creamos la lista de productos
        ' ************************************
        For i = 0 To frmServi_SERVI.dgvPro.RowCount - 1 Step 1
            If frmServi_SERVI.dgvPro.Item("chkPro", i).Value = True Then
                If sPro <> "" Then
                    sPro = sPro & ","
                End If
                ' Product codes are text, so each is wrapped in single quotes with inner quotes
                ' doubled; a code O'K becomes 'O''K'.
                sPro = sPro & "'" & Trim(frmServi_SERVI.dgvPro.Item("SiglasProducto", i).Value).Replace("'", "''") & "'"
            End If
        Next
        sFil = ""
        ' ************************************
        ' ¿Hay algun deporte seleccionado?
        ' ************************************
        If frmServi_SERVI.cbDep.SelectedItem.indice > 0 Then
            sFil = "   AND COM.idDeporte = " &
                   Trim(frmServi_SERVI.cbDep.SelectedItem.indice)
        End If
        ' ************************************
        ' ¿Hay alguna competicion seleccionada?
        ' ************************************
        If Trim(sCom) <> "" Then
            sFil = sFil & " AND SER.idCompe IN (" & Trim(sCom) & ")"
        End If
        ' ************************************
        ' ¿Hay algun cliente seleccionado?
        ' ************************************
        If Trim(sCli) <> "" Then
            sFil = sFil & " AND SER.idCliente IN (" & Trim(sCli) & ")"
        End If
        ' ************************************
        ' ¿Hay algun producto seleccionado?
        ' ************************************
        If Trim(sPro) <> "" Then
            sFil = sFil & " AND SER.SiglasProducto IN (" & Trim(sPro) & ")"
        End If
        Call Cargar_Servicios_DataGrid(dgvSer, sFil)

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Lists only the repeated services. Rows are read in order, and a row is shown when its
    ''' five-field key equals the key of the row just before it. With three rows sharing product 7,
    ''' competition 12, client 30, table X and team 5, the first only sets sAux and the second and
    ''' third go to the grid. Deleting the list therefore keeps one copy of each group.
    ''' </summary>
    Public Sub Consulta_Servicios_Duplicados()
        Dim sql As String
        Dim dtTmp As DataTable
        Dim iColumns As Short
        Dim adpTmp As Odbc.OdbcDataAdapter
        Dim iReg As Integer
        Dim sAux As String
        Dim wClave As String

        sql = Formar_Query_Servicios()
        ' Matching keys are recognized only when they land on consecutive rows, so this ORDER BY
        ' decides which repeats are found.
        sql = sql & " ORDER BY SER.idProducto, SER.idCompe, SER.idCliente, " &
                    "SER.idTabla, SER.idEquipo"

        sAux = ""
        dtTmp = New DataTable()
        Try
            adpTmp = New Odbc.OdbcDataAdapter(sql, odbcMysql)
            adpTmp.Fill(dtTmp)
            adpTmp.Dispose()
        Catch ex As Exception
            ' On failure the message shows the statement and the error, and the routine returns
            ' before touching the grid.
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If dtTmp.Rows.Count > 0 Then
            ' ************************************
            ' colocamos las cabeceras del grid
            ' ************************************
            Call Sacar_Servicios_Utilidades_Cabeceras(dgvSer, dtTmp.Rows(0))

            For iReg = 0 To dtTmp.Rows.Count - 1
                wClave = Trim(dtTmp.Rows(iReg).Item("idProducto"))
                wClave = wClave & "|" & Trim(dtTmp.Rows(iReg).Item("idCompe"))
                wClave = wClave & "|" & Trim(dtTmp.Rows(iReg).Item("idCliente"))
                ' The pipe separator keeps field values from running together, so 1|23 and 12|3
                ' stay distinct.
                wClave = wClave & "|" & Trim(dtTmp.Rows(iReg).Item("TablaXml"))
                wClave = wClave & "|" & Trim(dtTmp.Rows(iReg).Item("idEquipo"))
                ' ************************************
                ' Si es igual, lo añadimos
                ' ************************************
                If sAux = wClave Then
                    dgvSer.Rows.Add()
                    ' Copies by position: grid column n receives query column n, so the headers
                    ' must follow the query's column order. DBNull values leave the cell empty.
                    For iColumns = 0 To dtTmp.Columns.Count - 1 Step 1
                        If IsDBNull(dtTmp.Rows(iReg).Item(iColumns)) = False Then
                            dgvSer.Item(iColumns, dgvSer.RowCount - 1).Value =
                                                   Trim(dtTmp.Rows(iReg).Item(iColumns))
                        End If
                    Next
                End If
                ' Updated for every row, shown or not, so each row is compared only with its
                ' immediate predecessor.
                sAux = wClave
            Next
        End If
        dtTmp = Nothing
    End Sub
    ''' <summary>
    ''' Keeps rows from the full service query that lack a client (mode 5, blank nbCliente) or a
    ''' competition (mode 6, idDeporte 0). In any other mode no row passes the test.
    ''' </summary>
    Public Sub Consulta_Servicios_Sin_Clientes_Competicion()
        Dim sql As String
        Dim dtTmp As DataTable
        Dim iColumns As Short
        Dim adpTmp As Odbc.OdbcDataAdapter
        Dim iReg As Integer
        Dim bEsta As Boolean

        sql = Formar_Query_Servicios()
        sql = sql & " ORDER BY SER.idProducto, SER.idCompe, SER.idCliente, " &
                    "SER.idTabla, SER.idEquipo"

        dtTmp = New DataTable()
        Try
            adpTmp = New Odbc.OdbcDataAdapter(sql, odbcMysql)
            adpTmp.Fill(dtTmp)
            adpTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If dtTmp.Rows.Count > 0 Then
            ' ************************************
            ' colocamos las cabeceras del grid
            ' ************************************
            Call Sacar_Servicios_Utilidades_Cabeceras(dgvSer, dtTmp.Rows(0))

            For iReg = 0 To dtTmp.Rows.Count - 1
                bEsta = False
                Select Case iProcedenciaSER
                    Case 5  ' servicios sin clientes asociados
                        If Trim(dtTmp.Rows(iReg).Item("nbCliente")) = "" Then
                            bEsta = True
                        End If
                    Case 6  ' servicios sin competicion asociada
                        If dtTmp.Rows(iReg).Item("idDeporte") = 0 Then
                            bEsta = True
                        End If
                End Select
                If bEsta Then
                    dgvSer.Rows.Add()
                    For iColumns = 0 To dtTmp.Columns.Count - 1 Step 1
                        If IsDBNull(dtTmp.Rows(iReg).Item(iColumns)) = False Then
                            dgvSer.Item(iColumns, dgvSer.RowCount - 1).Value =
                                                   Trim(dtTmp.Rows(iReg).Item(iColumns))
                        End If
                    Next
                End If
            Next
        End If
        dtTmp = Nothing
    End Sub
    ''' <summary>
    ''' Lists clients that have no row in Servicios, using the same position-based copy as the other
    ''' checks. The grid then holds client columns; this mode does not show btnBorrar, and CellClick
    ''' ignores its clicks.
    ''' </summary>
    Public Sub Consulta_Servicios_Clientes_Sin_Servicios()
        Dim sql As String
        Dim dtTmp As DataTable
        Dim iColumns As Short
        Dim adpTmp As Odbc.OdbcDataAdapter
        Dim iReg As Integer

        sql = "SELECT * FROM Clientes "
        sql = sql & " WHERE idCliente NOT IN(SELECT idCliente FROM Servicios);"

        dtTmp = New DataTable()
        Try
            adpTmp = New Odbc.OdbcDataAdapter(sql, odbcMysql)
            adpTmp.Fill(dtTmp)
            adpTmp.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If dtTmp.Rows.Count > 0 Then
            ' ************************************
            ' colocamos las cabeceras del grid
            ' ************************************
            Call Sacar_Servicios_Utilidades_Cabeceras(dgvSer, dtTmp.Rows(0))

            For iReg = 0 To dtTmp.Rows.Count - 1
                dgvSer.Rows.Add()
                For iColumns = 0 To dtTmp.Columns.Count - 1 Step 1
                    If IsDBNull(dtTmp.Rows(iReg).Item(iColumns)) = False Then
                        dgvSer.Item(iColumns, dgvSer.RowCount - 1).Value =
                                               Trim(dtTmp.Rows(iReg).Item(iColumns))
                    End If
                Next
            Next
        End If
        dtTmp = Nothing
    End Sub
    ''' <summary>
    ''' Passes a NOT IN fragment to Cargar_Competiciones_DataGrid together with CodigoDeporteSER and
    ''' 0, so the listing holds competitions that appear in no service.
    ''' </summary>
    Public Sub Consulta_Servicios_Competiciones_Sin_Servicios()
        Dim sCom As String
        ' ********************************************
        ' competiciones activas y sin servicios
        ' ********************************************

        sCom = " AND idCompe NOT IN(SELECT idCompe FROM Servicios) "
        Call Cargar_Competiciones_DataGrid(dgvSer,
                                           CodigoDeporteSER, 0, sCom)
    End Sub

    ''' <summary>
    ''' Deletes the clicked service after confirmation. The Select lets only mode 1 and values
    ''' outside 2 to 7 reach the delete, and header clicks arrive with RowIndex -1 and are ignored.
    ''' </summary>
    Private Sub dgvSer_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSer.CellClick
        Dim rIndex As Integer
        Dim sql As String
        Dim sId As String

        rIndex = e.RowIndex

        If rIndex < 0 Then Exit Sub

        Select Case iProcedenciaSER
            Case 1

            Case 2, 3, 4, 5, 6, 7
                Exit Sub
        End Select

        SiNo = MsgBox("SE VA A ELIMIAR EL SERVICIO" &
                      vbCr & vbCr &
                      "¿ESTÁS SEGURO ?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If SiNo = vbNo Then Exit Sub

        ' ****************************************************
        ' Eliminamos el servicio seleccionado
        ' ****************************************************
        sql = "DELETE FROM Servicios"
        ' ODBC binds ? markers by position, so the parameter name given below plays no part in
        ' matching.
        sql = sql & " WHERE idServicio = ?"
        sId = Trim(dgvSer.Item("idServicio", rIndex).Value)
        Try
            Dim com As New Odbc.OdbcCommand(sql, odbcMysql)
            com.Parameters.AddWithValue("@idServicio", sId)
            com.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        ' The grid row is removed only after the DELETE succeeds.
        dgvSer.Rows.RemoveAt(rIndex)
        MsgBox("SERVICIO BORRADO", MsgBoxStyle.Information, "")
    End Sub

    Private Sub dgvSer_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSer.CellContentClick

    End Sub

    Private Sub dgvSer_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgvSer.CellFormatting
    End Sub

    ''' <summary>
    ''' Draws columns 0 and 1 as merged groups: a repeated value is written once, and the horizontal
    ''' line between equal neighbours is left out. For values A, A, B in column 0, A is drawn only
    ''' in row 0, a line is drawn under row 1, and B is drawn in row 2. Other columns and the header
    ''' row keep the default painting.
    ''' </summary>
    Private Sub dgvSer_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgvSer.CellPainting
        Dim gridLineColor As Color
        Dim gridColor As Color
        If (e.RowIndex <> -1 AndAlso (e.ColumnIndex = 0 Or e.ColumnIndex = 1)) Then
            gridLineColor = dgvSer.GridColor
            gridColor = e.CellStyle.BackColor

            Using gridLineColorBrush As New SolidBrush(gridLineColor)
                Using gridBrush As New SolidBrush(gridColor)
                    Using gridLinePen As New Pen(gridLineColorBrush)
                        e.Graphics.FillRectangle(gridBrush, e.CellBounds)
                        ' The bottom separator is considered only for rows whose index is below
                        ' Rows.Count - 2; otherwise the fill leaves no line there.
                        If (e.RowIndex < dgvSer.Rows.Count - 2 AndAlso dgvSer.Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Value.ToString() <> e.Value.ToString()) Then
                            e.Graphics.DrawLine(gridLinePen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        End If
                        ' The right border is always redrawn because the fill above covers the
                        ' default one.
                        e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                        If (e.Value IsNot Nothing) AndAlso (e.RowIndex <= 0 OrElse dgvSer.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value.ToString() <> e.Value.ToString()) Then
                            ' Text goes in only where the value starts a new run, that is on row 0
                            ' or when the row above differs.
                            e.Graphics.DrawString(e.Value, e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 5, StringFormat.GenericDefault)
                        End If
                        ' Marks the cell as painted, so the grid does not draw its own text and
                        ' borders over it.
                        e.Handled = True
                    End Using
                End Using
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Only user level 99 may bulk-delete. Modes 3, 5 and 6 all delete the listed rows the same
    ''' way, and any other mode does nothing after the prompt.
    ''' </summary>
    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        Dim NUsuario As Short = Nivel_Usuario

        ' ************************************
        ' Comprobamos el nivel del usuario
        ' ************************************
        If NUsuario <> 99 Then
            MsgBox("OPCIÓN NO PERMITIDA", MsgBoxStyle.Critical, "")
            Exit Sub
        End If

        SiNo = MsgBox("SE VAN A ELIMIAR LOS " &
                      Trim(dgvSer.RowCount) & " SERVICIOS QUE APARECEN EN LA LISTA" &
                              vbCr & vbCr &
                              "¿ESTÁS SEGURO ?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If SiNo = vbNo Then Exit Sub

        Select Case iProcedenciaSER
            Case 3  ' Borra los Duplicados
                Call Utilidades_Borrar_Servicios()
            Case 5  ' servicios sin clientes asociados
                Call Utilidades_Borrar_Servicios()
            Case 6  ' servicios sin competicion asociada
                Call Utilidades_Borrar_Servicios()
        End Select
    End Sub
    ''' <summary>
    ''' Deletes every service whose idServicio is in dgvSer, one statement per row, and counts the
    ''' successes in iBor. The first failure restores the cursor, reports the statement and stops,
    ''' which leaves earlier deletions in place and later rows untouched. Grid rows are not removed,
    ''' so the closing message compares iBor with the full listed count; 40 listed rows all deleted
    ''' show 40 DE 40.
    ''' </summary>
    Public Sub Utilidades_Borrar_Servicios()
        Dim iReg As Short
        Dim iBor As Short
        Dim sql As String
        Dim sId As String

        Me.Cursor = Cursors.WaitCursor
        iBor = 0
        For iReg = 0 To dgvSer.RowCount - 1
            sql = "DELETE FROM Servicios"
            sql = sql & " WHERE idServicio = ?"
            sId = Trim(dgvSer.Item("idServicio", iReg).Value)
            Try
                Using com As New Odbc.OdbcCommand(sql, odbcMysql)
                    com.Parameters.AddWithValue("@idServicio", sId)
                    com.ExecuteNonQuery()
                End Using
                ' Counted only after ExecuteNonQuery returns without error.
                iBor = iBor + 1
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
                Exit Sub
            End Try
        Next
        Me.Cursor = Cursors.Default
        MsgBox("FIN DEL PROCESO" & ". NÚMERO DE SERVICIOS BORRADOS " &
                                   Trim(iBor) & " DE " & Trim(dgvSer.RowCount),
               MsgBoxStyle.Information, "")
    End Sub
End Class
