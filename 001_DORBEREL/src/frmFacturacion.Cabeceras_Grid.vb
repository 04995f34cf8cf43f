' Builds the column layouts of the billing grids and responds to the two billing selectors. The
' main combo stores the chosen billing option in iOpcion_Facturacion and refills cbTiposFAC with
' its sub-lists. That option and the indice of the selected sub-list then decide which headers,
' widths, alignments and frozen column the grid setup applies, and which cell colouring
' CellFormatting does. Each grid is rebuilt as a fixed block of text columns named "c" plus their
' index, so every later step reads cells by position. The month view pairs the data grid with a
' second grid used as a caption strip, with widths kept in step so each caption spans its group of
' data columns.
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the passed grid from scratch. It removes the old "c" columns, adds 51 new columns,
    ''' then labels and sizes only the columns the current option and sub-list use. Both
    ''' iOpcion_Facturacion and a selected item in cbTiposFAC must be set first, because .indice is
    ''' read late-bound from that item.
    ''' </summary>
    Public Sub Cargar_Facturacion_DataGrid_Cabeceras(ByVal dataGrid As DataGridView)
        Dim Col() As DataGridViewColumn
        Dim iNumColumns As Integer = 50
        Dim ColNum As Short, i As Short, j As Short, k As Short

        ReDim Col(iNumColumns)

        ' Old columns are removed by name, not by position. The VB For bound is evaluated once at
        ' the starting count, so removing columns inside the loop does not shorten the range.
        ' Trim(CInt(j)) turns 3 into "3", which gives the name "c3". This relies on the existing
        ' columns having been named by this same scheme.
        If dataGrid.ColumnCount > 0 Then
            For j = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(CInt(j)))
            Next
        End If

        ' The grid is display-only: no added or deleted rows, no column reordering and no editing.
        ' The layout set here is therefore what the user works with.
        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = True

        ' Col was ReDim'd to upper bound 50, so this loop creates 51 columns, indexes 0 to 50.
        For i = 0 To UBound(Col)
            Col(i) = New DataGridViewTextBoxColumn

            ' Only column 5 can be a different type. For colaborador with the servicios sub-list
            ' it is replaced by an image column, so CellFormatting can put the check picture
            ' there. In every other view it stays a text column.
            Select Case i
                Case 5
                    Select Case iOpcion_Facturacion
                        Case OPC_FAC_COLABORADOR

                            ' Tipo de Listas de Facturación
                            Select Case cbTiposFAC.SelectedItem.indice
                                Case OPC_FAC_COLAB_SERVICIOS
                                    Col(i) = New DataGridViewImageColumn
                            End Select
                    End Select
            End Select

            ' The names "c0" to "c50" are what the removal loop looks up on the next call.
            Col(i).Name = "c" & Trim(CInt(i))
            Col(i).Width = 80
            Col(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' AddRange keeps array order, so each column's index equals the number in its name.
        dataGrid.Columns.AddRange(Col)

        ' Only the option and sub-list pairs handled below get headers. Any other pair keeps 51
        ' visible, 80-pixel columns with empty header text.
        Select Case iOpcion_Facturacion
            Case OPC_FAC_COLABORADOR

                '   *******************************************************************
                '   *** Facturas de Colaborador                                     ***
                '   *******************************************************************
                Select Case cbTiposFAC.SelectedItem.indice

                    '   *******************************************************************
                    '   *** Facturas Servicios                                          ***
                    '   *******************************************************************
                    Case OPC_FAC_COLAB_SERVICIOS
                        '  0	                                        C	            COLABORADOR
                        '  1	                                        Date_Fecha	    FECHA
                        '  2                                        CONCATENATE(j.Descripcion, " - ", p.Partido)	            PARTIDO
                        '  3                                        Ds.Cantidad, " ", Ds.Descripcion	  PRODUCTO
                        '  4                                        Format(Importe, "Standard") & "|" & CInt(IdPresupuestoDetalle)	                          IMPORTE y IdPresupuesto
                        '  5                                        OK
                        '  6                                        Ds.idColaborador, " - ", IIf(Colaborador is null,'',Colaborador) Col_Servicio
                        '  7                                        Idcliente
                        '  8 	                                    idPartido
                        '  9                                        idJornada
                        ' 11	idProducto	(idProducto &"-"& Producto) as Prod

                        dataGrid.Columns(0).HeaderText = "Colaborador"
                        ' These headers follow the column map above. Column 4 holds the amount
                        ' text and column 5 is the image column created earlier for the check
                        ' mark.
                        dataGrid.Columns(1).HeaderText = "Fecha"
                        dataGrid.Columns(2).HeaderText = "Partido"
                        dataGrid.Columns(3).HeaderText = "Producto"
                        dataGrid.Columns(5).HeaderText = "OK"
                        dataGrid.Columns(4).HeaderText = "Importe"
                        dataGrid.Columns(6).HeaderText = "Colaborador Servicio"

                        ' Freezing column 0 keeps the collaborator name in view while the user
                        ' scrolls right.
                        dataGrid.Columns(0).Frozen = True

                        ' The labelled columns add up to 230+80+230+200+100+30+200 = 1070 pixels.
                        ' Columns 7 to 50 keep the default width of 80 and stay visible.
                        dataGrid.Columns(0).Width = 230
                        dataGrid.Columns(1).Width = 80
                        dataGrid.Columns(2).Width = 230
                        dataGrid.Columns(3).Width = 200
                        dataGrid.Columns(4).Width = 100
                        dataGrid.Columns(5).Width = 30
                        dataGrid.Columns(6).Width = 200

                        dataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        dataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        '   *******************************************************************
                        '   *** Facturas Resumidas ó BANKINTER ó IRPF                       ***
                        '   *******************************************************************
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_MODELO190

                        ' 0 CColaborador, 1 BancoColaborador, 2 OficinaColaborador, 3 DC, 4 Cuenta, 5 IBAN, 6 BICSWIFT, 7 Base, 8 Gastos, 9 APagar, 10 Observaciones, 11 Domicilio1, 12 Localidad1, 13 CP_1, 14 Provincia1, 15 idColaborador

                        dataGrid.Columns(0).HeaderText = "Colaborador"
                        ' The resumen, Bankinter and Modelo 190 lists share one layout. The column
                        ' 8 header reads "15% IRPF" because Trim(15) yields the string "15".
                        dataGrid.Columns(1).HeaderText = "Banco"
                        dataGrid.Columns(2).HeaderText = "Oficina"
                        dataGrid.Columns(3).HeaderText = "DC"
                        dataGrid.Columns(4).HeaderText = "Cuenta"
                        dataGrid.Columns(7).HeaderText = "Base"
                        dataGrid.Columns(8).HeaderText = Trim(15) & "% IRPF"
                        dataGrid.Columns(9).HeaderText = "Gastos"
                        dataGrid.Columns(10).HeaderText = "A Pagar"
                        dataGrid.Columns(11).HeaderText = "Observaciones"
                        dataGrid.Columns(12).HeaderText = "Dirección"
                        dataGrid.Columns(13).HeaderText = "Localidad"
                        dataGrid.Columns(14).HeaderText = "C.P."
                        dataGrid.Columns(15).HeaderText = "Provincia"
                        dataGrid.Columns(16).HeaderText = "idColaborador"

                        dataGrid.Columns(5).HeaderText = "IBAN"
                        dataGrid.Columns(6).HeaderText = "BIC / SWIFT"
                        ' Column 30 is labelled NIF for all three lists sharing this layout. It
                        ' lies within the 0–50 range created above.
                        dataGrid.Columns(30).HeaderText = "NIF"

                        dataGrid.Columns(0).Frozen = True

                        dataGrid.Columns(0).Width = 250
                        dataGrid.Columns(3).Width = 40
                        dataGrid.Columns(4).Width = 100
                        dataGrid.Columns(8).Width = 80
                        dataGrid.Columns(11).Width = 200
                        dataGrid.Columns(12).Width = 200
                        dataGrid.Columns(13).Width = 200
                        dataGrid.Columns(15).Width = 200

                        ' The bank fields in columns 1–4 are centred and the money columns 7–10
                        ' are right-aligned.
                        dataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        dataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        dataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        dataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        dataGrid.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        dataGrid.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        dataGrid.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        dataGrid.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        ' Tipo de Listas de Facturación
                        Select Case cbTiposFAC.SelectedItem.indice
                            ' Modelo 190 also widens and centres column 30. This is the NIF column
                            ' that CellFormatting paints red when it is empty.
                            Case OPC_FAC_COLAB_MODELO190
                                dataGrid.Columns(30).HeaderText = "NIF"
                                dataGrid.Columns(30).Width = 100
                                dataGrid.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        End Select

                    Case OPC_FAC_COLAB_RESUMEN_MESES
                        ' *** Facturacion_Meses ***
                        '
                        '0	5	                 CColaborador 
                        '1	                       BancoColaborador 
                        '2	                       OficinaColaborador 
                        '3	                       DC 
                        '4	                       Cuenta 
                        '5	                       IBAN 
                        '6	                       BICSWIFT 
                        '7	                       Base 
                        '8	                        Gastos 
                        '9	                       APagar 

                        '10	60	idCliente 
                        '11	0	idPartido 
                        '12	54	MesEje 
                        '13	2021	Anyo 
                        '14	edoba	NumPresupuesto 
                        '15	FECHA_PAGO 

                    Case 5, 6
                        ' *** Facturacion_Meses ***
                        '
                        '0	5	                 CColaborador 
                        '1	                       BancoColaborador 
                        '2	                       OficinaColaborador 
                        '3	                       DC 
                        '4	                       Cuenta 
                        '5	                       IBAN 
                        '6	                       BICSWIFT 
                        '7	                       Base 
                        '8	                        Gastos 
                        '9	                       APagar 

                        '10	60	idCliente 
                        '11	0	idPartido 
                        '12	54	MesEje 
                        '13	2021	Anyo 
                        '14	edoba	NumPresupuesto 
                        '15	FECHA_PAGO 

                End Select

            ' The client sub-lists are tested with the literal values 1 and 2. These match the
            ' indice values that cbFacturacion_SelectedIndexChanged gives to "Facturación" and
            ' "Productos".
            Case OPC_FAC_CLIENTE
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        '	0	DESCRIPCION_CLIENTE
                        '	1	FH
                        '	2	PARTIDO
                        '	3	PRODUCTO_DESC
                        '	4	FACTURADO
                        '	5	LIN_FAC_GASTOS
                        '	6	idJornada
                        '	7	idCliente
                        '	8	Idcliente_FRA
                        '	9	idProveedor
                        '	10	idPartido
                        '	11	idProducto
                        '	12	idPresupuesto

                        '	14	idCliente
                        '   15  Cobrar
                        '	20	ClienteFactura

                        dataGrid.Columns(0).HeaderText = "Cliente"
                        ' In the client billing view, column 5 gets the widest column (400 pixels)
                        ' and, like the amount in column 4, is right-aligned.
                        dataGrid.Columns(1).HeaderText = "Fecha"
                        dataGrid.Columns(2).HeaderText = "Partido"
                        dataGrid.Columns(3).HeaderText = "Producto"
                        dataGrid.Columns(4).HeaderText = "Importe"
                        dataGrid.Columns(5).HeaderText = "Descripción"
                        dataGrid.Columns(14).HeaderText = "idCliente"
                        dataGrid.Columns(15).HeaderText = "Cobrar"

                        dataGrid.Columns(0).Frozen = True

                        dataGrid.Columns(0).Width = 230
                        dataGrid.Columns(1).Width = 100
                        dataGrid.Columns(2).Width = 230
                        dataGrid.Columns(3).Width = 230
                        dataGrid.Columns(5).Width = 400

                        dataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        dataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                        dataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        dataGrid.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    Case 2
                        '	0	DESCRIPCION_CLIENTE
                        '	1	FH
                        '	2	PARTIDO
                        '	3	PRODUCTO_DESC
                        '	4	FACTURADO
                        '	5	LIN_FAC_GASTOS
                        '	6	idJornada
                        '	7	idCliente
                        '	8	Idcliente_FRA
                        '	9	idProveedor
                        '	10	idPartido
                        '	11	idProducto
                        '	12	idPresupuesto
                        '	13	idAlbaran
                        '	14	ClienteFactura
                        '	15	Existe
                        '	16	Excluido
                        '	17	idGrupo
                        '	18	Tarifa
                        '	19	Oferta
                        '	20	Tipo
                        '	21	Importes
                        ' |
                        '	22	idProducto
                        '	23	idGrupo
                        '	24	DiasSem
                        '	25	DiasMes
                        '	26	Existencias
                        '	27	Git
                        '	28	Incidencias
                        '	29	Medicas
                        '	30	Grupos
                        '	31	Padre
                        '	32	Tipo
                        '	33	Activo
                        '	34	Filtro
                        '	35	Orden
                        '	36	Cantidad
                        '	37	SubPadre


                        dataGrid.Columns(1).Visible = False
                        ' The Productos view hides columns 1 and 2 here and columns 5 onward in
                        ' the loop below. Only columns 0, 3 and 4 remain visible: Cliente,
                        ' Producto and Número.
                        dataGrid.Columns(2).Visible = False

                        dataGrid.Columns(0).HeaderText = "Cliente"
                        dataGrid.Columns(3).HeaderText = "Producto"
                        dataGrid.Columns(4).HeaderText = "Número"

                        dataGrid.Columns(0).Frozen = True

                        dataGrid.Columns(0).Width = 340
                        dataGrid.Columns(3).Width = 450

                        dataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        dataGrid.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                        dataGrid.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                        ' After AddRange, ColumnCount is 51, so k runs from 5 to 50.
                        For k = 5 To dataGrid.ColumnCount - 1
                            dataGrid.Columns(k).Visible = False
                        Next

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Builds the month-by-month layout across two grids. dgv holds the data in 301 text columns
    ''' (ReDim to 300), and dgvCAB gets the same set and serves as a caption row above it. Columns
    ''' 0–10 hold fixed bank fields and totals, then each of iNroMeses months takes four consecutive
    ''' dgv columns starting at 11. Array_Facturacion_Meses must be filled for positions 1 to
    ''' iNroMeses. The last month column, 10 + 4·iNroMeses, must not pass 300, which allows at most
    ''' 72 months.
    ''' </summary>
    Public Sub Cargar_Facturacion_DataGrid_Cabeceras_Meses(ByVal dgv As DataGridView, ByVal dgvCAB As DataGridView, ByVal iNroMeses As Short)
        Dim Col(), ColCAB() As DataGridViewColumn
        Dim iNumColumns As Integer = 300
        Dim ColNum As Short, i As Short, k As Short
        Dim colK As Short, bColor As Boolean
        Dim l As Integer, ii As Integer, v As Integer

        ReDim Col(iNumColumns)
        ReDim ColCAB(iNumColumns)

        If dgv.ColumnCount > 0 Then

            ' One loop, driven by dgv's column count, removes the same "c" names from both grids.
            ' Both grids are therefore expected to hold matching names. dgvCAB's count is checked
            ' again on each pass.
            For k = 0 To dgv.ColumnCount - 1
                dgv.Columns.Remove("c" & Trim(CInt(k)))
                If dgvCAB.ColumnCount > 0 Then
                    dgvCAB.Columns.Remove("c" & Trim(CInt(k)))
                End If
            Next
        End If

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' The columns are named the same way as in the other method, so the next call can remove
        ' them by name.
        For i = 0 To UBound(Col)
            Col(i) = New DataGridViewTextBoxColumn
            Col(i).Name = "c" & Trim(CInt(i))
            Col(i).Width = 80

            Col(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        dgv.Columns.AddRange(Col)

        ' MODIFICACIONES COLUMNAS PRINCIPALES FIJAS
        dgvCAB.RowHeadersVisible = False
        ' dgvCAB gets the same read-only settings and an identical set of 301 columns. Its column
        ' i starts out directly above dgv column i until the widths below are adjusted.
        dgvCAB.AllowUserToAddRows = False
        dgvCAB.AllowUserToDeleteRows = False
        dgvCAB.AllowUserToOrderColumns = False
        dgvCAB.ReadOnly = True

        For i = 0 To UBound(ColCAB)
            ColCAB(i) = New DataGridViewTextBoxColumn
            ColCAB(i).Name = "c" & Trim(CInt(i))
            ColCAB(i).Width = 80

            ColCAB(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        dgvCAB.Columns.AddRange(ColCAB)

        ' Columns 0–10 carry the same bank and total headings as the resumen lists. Here the "15%
        ' IRPF" header sits on column 8 as well.
        dgv.Columns(0).HeaderText = "Colaborador"
        dgv.Columns(1).HeaderText = "Banco"
        dgv.Columns(2).HeaderText = "Oficina"
        dgv.Columns(3).HeaderText = "DC"
        dgv.Columns(4).HeaderText = "Cuenta"
        dgv.Columns(5).HeaderText = "IBAN"
        dgv.Columns(6).HeaderText = "BIC/SWIFT"
        dgv.Columns(7).HeaderText = "Base"
        dgv.Columns(8).HeaderText = Trim(15) & "% IRPF"
        dgv.Columns(9).HeaderText = "Gastos"
        dgv.Columns(10).HeaderText = "A Pagar"

        dgv.Columns(0).Frozen = True

        ' Columns 0–6 end up 250, 80, 80, 40, 100, 80 and 80 wide (columns 1, 2, 5 and 6 keep the
        ' default), 710 pixels in all. Columns 7–10 are 80 each, 320 together.
        dgv.Columns(0).Width = 250
        dgv.Columns(3).Width = 40
        dgv.Columns(4).Width = 100
        dgv.Columns(7).Width = 80
        dgv.Columns(8).Width = 80
        dgv.Columns(9).Width = 80
        dgv.Columns(10).Width = 80

        dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgv.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' The totals block 7–10 is shaded WhiteSmoke, the same shade given to every second month
        ' block below, so neighbouring blocks contrast.
        For v = 7 To 10
            dgv.Columns(v).DefaultCellStyle.BackColor = Color.WhiteSmoke
        Next v

        ' ALINEACION CABECERA PRINCIPAL

        For l = 0 To 6
            ' Captions over columns 0–6 are blank and copy each dgv width, so the caption strip
            ' lines up with the data grid (710 pixels together). The dgv widths must be set before
            ' this loop runs.
            dgvCAB.Columns(l).HeaderText = ""
            dgvCAB.Columns(l).Width = dgv.Columns(l).Width
        Next

        ' A single caption column spans the four 80-pixel total columns 7–10 of dgv, hence 320 = 4
        ' × 80.
        dgvCAB.Columns(7).HeaderText = "TOTAL"
        dgvCAB.Columns(7).Width = 320

        ' Month captions start at dgvCAB column 8, one per month. Each is 320 wide to cover that
        ' month's four dgv columns, which keep the default 80. Any change to those dgv widths
        ' needs the same change here.
        colK = 8
        For ii = 1 To iNroMeses
            ' Array_Facturacion_Meses is read from position 1. Each entry gives the index into
            ' T_MESES, and the month name is upper-cased.
            dgvCAB.Columns(colK).HeaderText = UCase(T_MESES(Array_Facturacion_Meses(ii)))
            dgvCAB.Columns(colK).Width = 320

            colK = colK + 1
        Next ii


        ' Month n uses dgv columns 11+4(n−1) to 14+4(n−1). For example, with iNroMeses = 2, month
        ' 1 takes columns 11–14 and month 2 takes columns 15–18, headed Base, IRPF, Gastos and A
        ' Pagar.
        colK = 11
        For ii = 1 To iNroMeses

            dgv.Columns(colK).HeaderText = "Base "
            colK = colK + 1

            dgv.Columns(colK).HeaderText = Trim(15) & "% IRPF"
            colK = colK + 1

            dgv.Columns(colK).HeaderText = "Gastos"
            colK = colK + 1

            dgv.Columns(colK).HeaderText = "A Pagar "
            colK = colK + 1
        Next ii

        ' bColor starts False, so month 1 stays unshaded, month 2 is WhiteSmoke, month 3 unshaded,
        ' and so on. Combined with the shaded totals block, the groups alternate from left to
        ' right. Every month column is right-aligned either way.
        bColor = False
        colK = 11
        For ii = 1 To iNroMeses
            If bColor Then

                For l = colK To colK + 3
                    dgv.Columns(l).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgv.Columns(l).DefaultCellStyle.BackColor = Color.WhiteSmoke
                Next

                bColor = False
            Else

                For l = colK To colK + 3
                    dgv.Columns(l).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next

                bColor = True

            End If

            ' Advances to the next four-column block. After the loop, colK = 11 + 4·iNroMeses, the
            ' first unused column.
            colK = colK + 4
        Next ii

        ' Hides every dgv column after the last month. With iNroMeses = 2, columns 19–300 are
        ' hidden. With iNroMeses = 0, all three month loops do nothing and columns 11–300 are
        ' hidden.
        For k = colK To dgv.ColumnCount - 1
            dgv.Columns(k).Visible = False
        Next

    End Sub

    '   ********************************************************************
    '   *** EVENTOS                                                      ***
    '   ********************************************************************
    Private Sub dgvFac_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFac.CellContentClick

    End Sub

    ''' <summary>
    ''' Raised for each cell the grid formats. The checks use only e.RowIndex, so each row's tests
    ''' and style changes repeat for every cell of that row. The branching mirrors the header setup:
    ''' the same iOpcion_Facturacion and the same cbTiposFAC selection.
    ''' </summary>
    Private Sub dgvFac_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvFac.CellFormatting

        Select Case iOpcion_Facturacion
            Case OPC_FAC_COLABORADOR
                '   *******************************************************************
                '   *** Facturas de Colaborador                                     ***
                '   *******************************************************************

                ' Tipo de Listas de Facturación
                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_SERVICIOS
                        '   *******************************************************************
                        '   *** Facturas Servicios                                          ***
                        '   *******************************************************************
                        If dgvFac.Item(15, e.RowIndex).Value = "*" Then
                            dgvFac.Item(5, e.RowIndex).Value = PictureBoxChecked.Image
                        End If

                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES
                        '   *******************************************************************
                        '   *** Facturas Resumidas ó BANKINTER ó Facturacion Meses         ***
                        '   *******************************************************************

                        If dgvFac.Item(4, e.RowIndex).Value = "NO PAGAR" Then
                            Me.dgvFac.Item(0, e.RowIndex).Style.ForeColor = Color.Blue
                            Me.dgvFac.Item(4, e.RowIndex).Style.ForeColor = Color.Blue
                        End If

                        ' A blank column 4 turns the same two cells red, but row 0 is never
                        ' coloured. For example, row 3 holding "   " trims to "" and turns red.
                        If Trim(dgvFac.Item(4, e.RowIndex).Value) = "" Then
                            If e.RowIndex <> 0 Then
                                Me.dgvFac.Item(0, e.RowIndex).Style.ForeColor = Color.Red
                                Me.dgvFac.Item(4, e.RowIndex).Style.ForeColor = Color.Red
                            End If
                        End If

                    Case OPC_FAC_COLAB_MODELO190 ' *** IRPF MODELO 190 ***
                        ' DC, Cuenta, IBAN, BIC
                        If e.RowIndex > 0 Then

                            ' An empty NIF in column 30 gets a red background, matching the column
                            ' that the header setup sizes for this list.
                            If Trim(dgvFac.Item(30, e.RowIndex).Value) = "" Then
                                Me.dgvFac.Item(30, e.RowIndex).Style.BackColor = Color.Red
                            End If

                            ' Column 14 counts as missing when it is blank, "0" or "00000", and is
                            ' then painted red.
                            If Trim(dgvFac.Item(14, e.RowIndex).Value) = "" Or Trim(dgvFac.Item(14, e.RowIndex).Value) = "0" Or Trim(dgvFac.Item(14, e.RowIndex).Value) = "00000" Then
                                Me.dgvFac.Item(14, e.RowIndex).Style.BackColor = Color.Red
                            End If


                            ' Each of columns 31, 32 and 33 is checked the same way. A value that
                            ' is blank or just "." shades column 0 WhiteSmoke, so one missing
                            ' value is enough to mark the row.
                            If Trim(dgvFac.Item(31, e.RowIndex).Value) = "" Or Trim(dgvFac.Item(31, e.RowIndex).Value) = "." Then
                                Me.dgvFac.Item(0, e.RowIndex).Style.BackColor = Color.WhiteSmoke
                            End If

                            If Trim(dgvFac.Item(32, e.RowIndex).Value) = "" Or Trim(dgvFac.Item(32, e.RowIndex).Value) = "." Then
                                Me.dgvFac.Item(0, e.RowIndex).Style.BackColor = Color.WhiteSmoke
                            End If

                            If Trim(dgvFac.Item(33, e.RowIndex).Value) = "" Or Trim(dgvFac.Item(33, e.RowIndex).Value) = "." Then
                                Me.dgvFac.Item(0, e.RowIndex).Style.BackColor = Color.WhiteSmoke
                            End If

                        End If


                    Case 5, 6
                        ' *** Facturacion_Meses ***
                        '
                        '0	5	                 CColaborador 
                        '1	                       BancoColaborador 
                        '2	                       OficinaColaborador 
                        '3	                       DC 
                        '4	                       Cuenta 
                        '5	                       IBAN 
                        '6	                       BICSWIFT 
                        '7	                       Base 
                        '8	                        Gastos 
                        '9	                       APagar 

                        '10	60	idCliente 
                        '11	0	idPartido 
                        '12	54	MesEje 
                        '13	2021	Anyo 
                        '14	edoba	NumPresupuesto 
                        '15	FECHA_PAGO 


                End Select

            Case OPC_FAC_CLIENTE
                Select Case cbTiposFAC.SelectedItem.indice
                    Case 1
                        '	0	DESCRIPCION_CLIENTE
                        '	1	FH
                        '	2	PARTIDO
                        '	3	PRODUCTO_DESC
                        '	4	FACTURADO
                        '	5	LIN_FAC_GASTOS
                        '	6	idJornada
                        '	7	idCliente
                        '	8	Idcliente_FRA
                        '	9	idProveedor
                        '	10	idPartido
                        '	11	idProducto
                        '	12	idPresupuesto

                        '	14	idCliente
                        '   15  Cobrar
                        '	20	ClienteFactura

                    Case 2
                        '	0	DESCRIPCION_CLIENTE
                        '	1	FH
                        '	2	PARTIDO
                        '	3	PRODUCTO_DESC
                        '	4	FACTURADO
                        '	5	LIN_FAC_GASTOS
                        '	6	idJornada
                        '	7	idCliente
                        '	8	Idcliente_FRA
                        '	9	idProveedor
                        '	10	idPartido
                        '	11	idProducto
                        '	12	idPresupuesto
                        '	13	idAlbaran
                        '	14	ClienteFactura
                        '	15	Existe
                        '	16	Excluido
                        '	17	idGrupo
                        '	18	Tarifa
                        '	19	Oferta
                        '	20	Tipo
                        '	21	Importes
                        ' |
                        '	22	idProducto
                        '	23	idGrupo
                        '	24	DiasSem
                        '	25	DiasMes
                        '	26	Existencias
                        '	27	Git
                        '	28	Incidencias
                        '	29	Medicas
                        '	30	Grupos
                        '	31	Padre
                        '	32	Tipo
                        '	33	Activo
                        '	34	Filtro
                        '	35	Orden
                        '	36	Cantidad
                        '	37	SubPadre


                End Select

        End Select

    End Sub

    Private Sub dgvFac_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvFac.CellPainting

    End Sub


    ''' <summary>
    ''' SelectedIndex is −1 when the combo has no selection, for example after its items are
    ''' cleared. In that case nothing is read.
    ''' </summary>
    Private Sub cbFacturacion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFacturacion.SelectedIndexChanged

        If cbFacturacion.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' The sub-list is emptied before it is refilled. The chosen indice is stored in
        ' iOpcion_Facturacion before cbTiposFAC.SelectedIndex is set below. Setting SelectedIndex
        ' raises that combo's SelectedIndexChanged, so anything reacting to it already sees the
        ' new option.
        cbTiposFAC.Items.Clear()
        iOpcion_Facturacion = cbFacturacion.SelectedItem.indice

        Select Case cbFacturacion.SelectedItem.indice
            Case OPC_FAC_CLIENTE
                ' Client sub-lists carry the literal indice values 1 and 2, which the client
                ' branches of the grid setup and CellFormatting test. The first entry is
                ' preselected.
                cbTiposFAC.Items.Add(New addLista("Facturación", 1, 0))
                cbTiposFAC.Items.Add(New addLista("Productos", 2, 0))

                cbTiposFAC.SelectedIndex = 0


            Case OPC_FAC_COLABORADOR
                ' Meter las Fac. Servicios
                cbTiposFAC.Items.Add(New addLista("Facturación Servicios", OPC_FAC_COLAB_SERVICIOS, 0))
                cbTiposFAC.Items.Add(New addLista("Facturación Resumida", OPC_FAC_COLAB_RESUMEN, 0))
                cbTiposFAC.Items.Add(New addLista("Facturación BANKINTER", OPC_FAC_COLAB_RESUMEN_BANKINTER, 0))
                cbTiposFAC.Items.Add(New addLista("Facturación por Meses", OPC_FAC_COLAB_RESUMEN_MESES, 0))
                cbTiposFAC.Items.Add(New addLista("IRPF Modelo 190", OPC_FAC_COLAB_MODELO190, 0))

                ' Index 1 preselects "Facturación Resumida", not the first entry, and the sub-list
                ' combo is enabled.
                cbTiposFAC.SelectedIndex = 1

                cbTiposFAC.Enabled = True


        End Select

        ' The Excel, Cartas and Modelo 190 buttons are disabled on each change of the main option.
        btn_Excel.Enabled = False
        btn_Cartas.Enabled = False
        btn_modelo190.Enabled = False

    End Sub

End Class
