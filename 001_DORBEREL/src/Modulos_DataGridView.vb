Module Modulos_DataGridView
    ''' <summary>
    ''' Moves rows from dgvOri to the end of dgvDes, copying values by column index, so dgvDes needs
    ''' at least as many columns as dgvOri. An iRow of -1 moves every row and then empties dgvOri.
    ''' Any other value moves only that row, removes it from dgvOri and writes sTextoBoton into
    ''' column iColBtn of the new row. Example: with iRow = 2 and three columns, cells 0 to 2 of
    ''' origin row 2 fill the new last row of dgvDes before origin row 2 is removed.
    ''' </summary>
    Public Sub Pasar_Datos_de_Grid_a_Grid(dgvOri As DataGridView, ByVal dgvDes As DataGridView, iRow As Short, iColBtn As Short, sTextoBoton As String)
        Dim iFilas As Short, iCol As Short, jCol As Short

        Select Case iRow
            Case Is = -1
                For iFilas = 0 To dgvOri.RowCount - 1 Step 1
                    dgvDes.Rows.Add()
                    For jCol = 0 To dgvOri.ColumnCount - 1 Step 1
                        dgvDes.Item(jCol, dgvDes.RowCount - 1).Value = dgvOri.Item(jCol, iFilas).Value
                    Next
                Next
                ' Cleared only after the copy loop, because the loop reads dgvOri by row index.
                dgvOri.Rows.Clear()
            Case Else
                dgvDes.Rows.Add()
                For jCol = 0 To dgvOri.ColumnCount - 1 Step 1
                    dgvDes.Item(jCol, dgvDes.RowCount - 1).Value = dgvOri.Item(jCol, iRow).Value
                Next
                dgvOri.Rows.RemoveAt(iRow)
                ' Set after the copy, so it replaces whatever column iColBtn received from the
                ' origin row; the move-all branch sets no button text.
                dgvDes.Item(iColBtn, dgvDes.RowCount - 1).Value = sTextoBoton
        End Select


    End Sub

    ''' <summary>
    ''' For each row of dgvOri, removes the first row of dgvBorrar whose value in column iColIndex
    ''' is equal to it. At most one dgvBorrar row goes per dgvOri row, so a duplicate in dgvBorrar
    ''' is removed only if dgvOri holds the value as many times.
    ''' </summary>
    Public Sub Borrar_Filas_Iguales_dos_Datagrid(ByVal dgvOri As DataGridView, ByVal dgvBorrar As DataGridView, iColIndex As Short)
        Dim iRow As Short, jRow As Integer
        For iRow = 0 To dgvOri.RowCount - 1
            For jRow = 0 To dgvBorrar.RowCount - 1
                If dgvOri.Item(iColIndex, iRow).Value = dgvBorrar.Item(iColIndex, jRow).Value Then
                    dgvBorrar.Rows.RemoveAt(jRow)
                    ' Leaving the inner loop right after RemoveAt stops jRow from reading rows
                    ' that have shifted up or lie past the new end.
                    Exit For
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Matches the same way as the index version, but finds the column by name in both grids, so
    ''' both need a column called sName.
    ''' </summary>
    Public Sub Borrar_Filas_Iguales_dos_Datagrid_Name(ByVal dgvOri As DataGridView, ByVal dgvBorrar As DataGridView, sName As String)
        Dim iRow As Short, jRow As Integer
        For iRow = 0 To dgvOri.RowCount - 1
            For jRow = 0 To dgvBorrar.RowCount - 1
                If dgvOri.Item(sName, iRow).Value = dgvBorrar.Item(sName, jRow).Value Then
                    dgvBorrar.Rows.RemoveAt(jRow)
                    Exit For
                End If
            Next
        Next
    End Sub


    Public Sub Buscar_en_Datagrid(dgv As DataGridView, ByVal sBuscar As String, nbColumn As String)
        Dim i As Integer, k As Integer
        ' Matching is by prefix, so only the first k characters of each cell are compared, without
        ' regard to case.
        k = Len(Trim(sBuscar))
        For i = 0 To dgv.Rows.Count - 1
            ' Example: sBuscar " ab " gives k = 2, and a cell "Abcd" yields "AB", which matches.
            ' An empty search gives k = 0, so the first row matches.
            If UCase(Mid(Convert.ToString(dgv.Rows(i).Cells(nbColumn).Value), 1, k)) = UCase(Trim(sBuscar)) Then
                Try
                    dgv.FirstDisplayedScrollingRowIndex = i
                    ' Mono keeps that value without scrolling: there the row's cell becomes the current one,
                    ' which scrolls it into view (no click event is raised).
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then dgv.CurrentCell = dgv.Rows(i).Cells(nbColumn)
                Catch
                    ' If scrolling to this row throws, the search goes on to the next matching
                    ' row; otherwise Exit For stops at the first one.
                    Continue For
                End Try
                Exit For
            End If
        Next
    End Sub


    Public Sub Crear_CheckBoxColumn_Datagrid(ByVal dgv As DataGridView, sNombreCol As String)
        Dim chkColumn As DataGridViewColumn

        chkColumn = New DataGridViewCheckBoxColumn()
        chkColumn.HeaderText = ""
        chkColumn.Name = sNombreCol
        dgv.Columns.Add(chkColumn)
        ' The column is added last but shown first, with an empty header.
        dgv.Columns(dgv.ColumnCount - 1).DisplayIndex = 0 'numero de columna
        dgv.Columns(dgv.ColumnCount - 1).Width = 40 ' ancho
    End Sub


    Public Sub Crear_ButtomColumn_Datagrid(ByVal dgv As DataGridView, sNombreCol As String, iNumeroCol As Short, iWidth As Short)
        Dim chkColumn As DataGridViewColumn

        chkColumn = New DataGridViewButtonColumn()
        ' The header text stays the same whatever sNombreCol is, so only Name tells these columns
        ' apart.
        chkColumn.HeaderText = "aaaaa"
        chkColumn.Name = sNombreCol
        dgv.Columns.Add(chkColumn)
        dgv.Columns(dgv.ColumnCount - 1).DisplayIndex = iNumeroCol 'numero de columna
        dgv.Columns(dgv.ColumnCount - 1).Width = iWidth  ' ancho
    End Sub

    ''' <summary>
    ''' Paints the data cells of column 0 so that runs of equal values look like one merged cell,
    ''' and leaves all other cells to default painting.
    ''' </summary>
    Public Sub Merge_DatagridView(ByVal dgv As DataGridView, ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex <> -1 Then
            If e.ColumnIndex = 0 Then
                Using gridLineBrush As Brush = New SolidBrush(dgv.GridColor), backColorBrush As Brush = New SolidBrush(e.CellStyle.BackColor)
                    Using gridLinePen As New Pen(gridLineBrush)
                        e.Graphics.FillRectangle(backColorBrush, e.CellBounds)

                        ' -- Dibuja una línea que separa filas
                        If e.RowIndex < (dgv.Rows.Count - 2) AndAlso Convert.ToString(dgv.Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Value) <> Convert.ToString(e.Value) Then
                            ' The bottom line is drawn only where the next row's value differs and
                            ' the row index is below Rows.Count - 2. Example with A, A, B, C in
                            ' rows 0 to 3: row 1 gets a line because 1 < 2 and B differs, while
                            ' row 0 (next equal) and row 2 (2 is not < 2) get none.
                            e.Graphics.DrawLine(gridLinePen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                        End If
                        ' --  Dibuja una línea que separa columnas
                        e.Graphics.DrawLine(gridLinePen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)


                        If e.Value IsNot Nothing Then
                            ' Text appears only on the first row of a run, because later rows
                            ' equal the row above.
                            If Not (e.RowIndex > 0 AndAlso Convert.ToString(dgv.Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value) = e.Value.ToString()) Then
                                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 5, StringFormat.GenericDefault)
                            End If
                        End If
                        ' Marking the event handled keeps the grid from painting over this custom
                        ' drawing.
                        e.Handled = True
                    End Using
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a column 0 cell below the first row whose trimmed value equals the row above, this draws
    ''' only a grid-colored line along its bottom edge. Because it is marked handled, the grid draws
    ''' no default background or text for that cell.
    ''' </summary>
    Public Sub Prueba_Merge_DatagridView(ByVal dgv As DataGridView, ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex > 0 AndAlso e.ColumnIndex = 0 Then
            If Trim(dgv.Item(e.ColumnIndex, e.RowIndex).Value) = Trim(dgv.Item(e.ColumnIndex, e.RowIndex - 1).Value) Then
                Using gridLineBrush As Brush = New SolidBrush(dgv.GridColor), backColorBrush As Brush = New SolidBrush(e.CellStyle.BackColor)
                    Using gridLinePen As New Pen(gridLineBrush)
                        e.Graphics.DrawLine(gridLinePen, e.CellBounds.Left, e.CellBounds.Bottom, e.CellBounds.Right, e.CellBounds.Bottom)

                        e.Handled = True
                    End Using
                End Using
            End If
        End If
    End Sub


    Public Sub Meter_Imagen_en_Boton_DatagridView(dgv As DataGridView, ByVal e As DataGridViewCellPaintingEventArgs, pic As PictureBox)
        If e.RowIndex < 0 Then
            Return
        End If
        ' Each part of the cell is painted before the image, so the image sits on top of the
        ' button.
        e.Paint(e.CellBounds, DataGridViewPaintParts.All)
        e.Paint(e.CellBounds, DataGridViewPaintParts.All)

        Dim celBox As DataGridViewButtonCell = TryCast(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewButtonCell)
        ' A copy of pic.Image is drawn 3 pixels in from the top-left corner and is disposed once
        ' drawn.
        Using imagen As System.Drawing.Bitmap = New System.Drawing.Bitmap(pic.Image)
            e.Graphics.DrawImage(imagen, CShort(e.CellBounds.Left + 3), e.CellBounds.Top + 3)
        End Using
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Muestra u oculta la fila iRow. Mono no deja ocultar la fila de la posicion del CurrencyManager
    ''' (aunque CurrentCell sea Nothing): la posicion pasa antes a otra fila, visible si la hay.
    ''' </summary>
    Public Sub Mostrar_Fila(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal bVisible As Boolean)
        Dim cm As CurrencyManager = dgv.BindingContext(dgv.DataSource)
        ' Work is needed only when hiding the row at the manager's current position.
        If Not bVisible AndAlso cm.Position = iRow Then
            For j As Integer = 0 To dgv.RowCount - 1
                ' The position moves to the first other row that is visible.
                If j <> iRow AndAlso dgv.Rows(j).Visible Then cm.Position = j : Exit For
            Next
            ' With no other row shown, the position goes to a hidden one.
            If cm.Position = iRow AndAlso dgv.RowCount > 1 Then cm.Position = If(iRow = 0, 1, 0)
            ' A grid with just this one row keeps its position, so the row is left as it is.
            If cm.Position = iRow Then Exit Sub
            ' Moving the position selects that row under Mono; as on Windows, none is left selected.
            dgv.ClearSelection()
        End If
        dgv.Rows(iRow).Visible = bVisible
    End Sub

End Module
