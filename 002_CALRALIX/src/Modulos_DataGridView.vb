' Helpers for DataGridView grids. They move rows from one grid to another while stamping a button
' caption, and delete rows from one grid whose key value appears in another. They also scroll to
' the first row whose column starts with a search text, and insert checkbox or button columns.
' Grids are addressed by column index or name, so callers must pass grids whose columns line up.
Imports System.Windows.Forms.DataGridView
Imports System.Data.Odbc

Module Modulos_DataGridView

    ''' <summary>
    ''' Columns are copied by index, so the destination needs at least as many columns as the
    ''' origin. iColBtn is written after the copy and overwrites whatever value that column
    ''' received. An iRow of -1 moves every row; any other value moves just that row.
    ''' </summary>
    Public Sub Pasar_Datos_de_Grid_a_Grid(ByVal dgvOri As DataGridView, ByVal dgvDes As DataGridView, _
                                     ByVal iRow As Short, ByVal iColBtn As Short, ByVal sTextoBoton As String)


        ' *************************************************
        ' Si el se le pasa -1, se pasan todas las filas
        ' *************************************************
        Select Case iRow
            Case -1
                For i As Short = 0 To dgvOri.RowCount - 1
                    dgvDes.Rows.Add()
                    For j As Short = 0 To dgvOri.ColumnCount - 1
                        dgvDes.Item(j, dgvDes.RowCount - 1).Value = dgvOri.Item(j, i).Value
                    Next
                    dgvDes.Item(iColBtn, dgvDes.RowCount - 1).Value = sTextoBoton
                Next

                ' Clearing only after the loop keeps the origin indices stable while rows are
                ' read.
                dgvOri.Rows.Clear()

            Case Else
                ' *************************************************
                ' Se pasa una fila solo del grid origen al destino
                ' *************************************************
                dgvDes.Rows.Add()
                For j As Short = 0 To dgvOri.ColumnCount - 1
                    dgvDes.Item(j, dgvDes.RowCount - 1).Value = dgvOri.Item(j, iRow).Value
                Next

                ' The row is removed only after its values have been copied, so it is read before
                ' its index disappears.
                dgvOri.Rows.RemoveAt(iRow)
                dgvDes.Item(iColBtn, dgvDes.RowCount - 1).Value = sTextoBoton

        End Select

    End Sub

    ''' <summary>
    ''' For each origin row, at most one matching row is removed from dgvBorrar. Exit For is
    ''' required: RemoveAt shifts later rows up while the loop's upper bound stays fixed, so
    ''' continuing would skip a row and run past the end. Example: origin A, B against A, A, C
    ''' leaves A, C.
    ''' </summary>
    Public Sub Borrar_Filas_Iguales_dos_Datagrid(ByVal dgvOri As DataGridView, ByVal dgvBorrar As DataGridView, _
                                             ByVal iColIndex As Short)

        Dim i As Short, j As Integer

        For i = 0 To dgvOri.RowCount - 1

            For j = 0 To dgvBorrar.RowCount - 1
                If dgvOri.Item(iColIndex, i).Value = dgvBorrar.Item(iColIndex, j).Value Then
                    dgvBorrar.Rows.RemoveAt(j)
                    Exit For
                End If

            Next

        Next        '   For i = 0 To dgvOri.RowCount - 1

    End Sub
    ''' <summary>
    ''' Works the same way as Borrar_Filas_Iguales_dos_Datagrid, except that the key column is found
    ''' by name in both grids.
    ''' </summary>
    Public Sub Borrar_Filas_Iguales_dos_Datagrid_por_Nombre(ByVal dgvOri As DataGridView, ByVal dgvBorrar As DataGridView, _
                                             ByVal sColName As String)
        Dim i As Short, j As Integer

        For i = 0 To dgvOri.RowCount - 1

            For j = 0 To dgvBorrar.RowCount - 1
                If dgvOri.Item(sColName, i).Value = dgvBorrar.Item(sColName, j).Value Then
                    dgvBorrar.Rows.RemoveAt(j)
                    Exit For
                End If

            Next

        Next        '   For i = 0 To dgvOri.RowCount - 1

    End Sub


    Public Sub Buscar_en_Datagrid(ByVal dgv As DataGridView, ByVal sBuscar As String, ByVal nbColumn As String)
        Dim i As Integer
        Dim iLongitudStringBUsqueda As Integer


        ' The match is a case-insensitive prefix on the trimmed text: "bar" matches Barcelona but
        ' not a cell holding Ba, because Mid returns the shorter text whole. An empty search
        ' matches the first row.
        iLongitudStringBUsqueda = Len(Trim(sBuscar))

        For i = 0 To dgv.Rows.Count - 1
            If UCase(Mid(Convert.ToString(dgv.Rows(i).Cells(nbColumn).Value), 1, iLongitudStringBUsqueda)) = UCase(Trim(sBuscar)) Then
                Try
                    dgv.FirstDisplayedScrollingRowIndex = i
                    ' Mono keeps that value without scrolling: there the row's cell becomes the current one,
                    ' which scrolls it into view (no click event is raised).
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then dgv.CurrentCell = dgv.Rows(i).Cells(nbColumn)
                Catch ex As Exception
                    ' If scrolling to this row throws, the search moves on to the next matching
                    ' row; the first successful match ends the search.
                    Continue For
                End Try
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The column is appended and then shown first by setting DisplayIndex 0. Its Name lets later
    ''' code read cells by sNombreCol.
    ''' </summary>
    Public Sub Crear_CheckBoxColumn_Datagrid(ByVal dgv As DataGridView, ByVal sNombreCol As String)
        Dim oCheck As DataGridViewColumn


        oCheck = New DataGridViewCheckBoxColumn
        oCheck.HeaderText = ""
        oCheck.Name = sNombreCol

        dgv.Columns.Add(oCheck)
        dgv.Columns(dgv.ColumnCount - 1).DisplayIndex = 0
        dgv.Columns(dgv.ColumnCount - 1).Width = 40


    End Sub

    ''' <summary>
    ''' Works like the checkbox helper, but the caller chooses the display position and the width is
    ''' 90.
    ''' </summary>
    Public Sub Crear_ButtonColumn_Datagrid(ByVal dgv As DataGridView, ByVal sNombreCol As String, ByVal iDisplayIndex As Short)
        Dim oButton As DataGridViewColumn


        oButton = New DataGridViewButtonColumn
        oButton.HeaderText = ""
        oButton.Name = sNombreCol

        dgv.Columns.Add(oButton)
        dgv.Columns(dgv.ColumnCount - 1).DisplayIndex = iDisplayIndex
        dgv.Columns(dgv.ColumnCount - 1).Width = 90


    End Sub

End Module
