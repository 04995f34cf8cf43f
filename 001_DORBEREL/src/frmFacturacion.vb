' Runs billing queries for clients or collaborators over a month range and shows the result in the
' dgvFac grid. The load handler fills the option combo and seeds the month fields from the shared
' sDesdeF/sHastaF values. The search button first calls Chequear_Datos_Entrada, which also sets
' the shared sDesdeFAC/sHastaFAC bounds the report routines use. It then dispatches on
' iOpcion_Facturacion and the chosen type's indice to one report routine. For the collaborator
' services report, dgvAUX acts as a staging grid: its rows are sorted and then copied into dgvFac
' with subtotals, while the datos_Totales fields hold the running sums.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DORBEREL.Modulos_Excel
Imports DORBEREL.Modulos_Funciones_MIRARIX
Imports DORBEREL.Variables_Comunes


Partial Public Class frmFacturacion

    Inherits System.Windows.Forms.Form

    '---------------------------------------------
    '   Form Load
    '---------------------------------------------
    Private Sub frmFacturacion_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'POSICIONAR VENTANA

        Me.Top = frmMenu.Top
        ' The window opens at the same top-left position as frmMenu.
        Me.Left = frmMenu.Left

        '-------------------------
        ' CARGAR COMBOS
        '------------------------
        cbFacturacion.Items.Clear()
        ' The third addLista argument is 0 for both entries; the second one is the option code the
        ' handlers compare with iOpcion_Facturacion.
        cbFacturacion.Items.Add(New addLista("Clientes", OPC_FAC_CLIENTE, 0))
        cbFacturacion.Items.Add(New addLista("Colaboradores", OPC_FAC_COLABORADOR, 0))


        ' Index 1 is the second item added, so the form opens with collaborators selected.
        cbFacturacion.SelectedIndex = 1

        '--------------------------
        '   FECHAS DE PROCESOS
        '--------------------------

        'Obtener las ultimas Fechas de proceso
        If UCase(Unidad_Servidor) = "C:" Then sDesdeF = "05-2014"
        ' A month range kept from an earlier search in sDesdeF is reused; only when it is empty is
        ' a default built from today.
        If sDesdeF = "" Then
            ' Takes characters 5-6 and 1-4 of sFechaHoy, so a value laid out year-first becomes
            ' the MM-YYYY text that Fecha_Correcta later checks with length 7.
            sDesdeF = Mid(sFechaHoy, 5, 2) + "-" + Mid(sFechaHoy, 1, 4)
            sHastaF = sDesdeF
        End If

        txt_FechaDesde.Text = sDesdeF
        ' An empty end month is valid; the search treats it as equal to the start month.
        txt_FechaHasta.Text = ""


        '  PUNTEROS STATUS STRIP INICIALES
        StatusStrip_MYsql.Text = User_MySQL

        ' The status strip starts at zero and is overwritten by whichever report runs.
        StatusStrip_BASE.Text = "Base: 0"
        StatusStrip_IRPF.Text = "IRPF: 0"
        StatusStrip_GASTOS.Text = "Gastos: 0"
        StatusStrip_PAGAR.Text = "A Pagar: 0 "

        StatusStrip_COL.Text = "Colaboradores: 0"
        StatusStrip_NO.Text = "No cobran: 0"

    End Sub

    '---------------------------------------------
    '   Boton Buscar - Facturar datos
    '---------------------------------------------
    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click

        ' On a False result nothing is recalculated and the grids keep their previous content.
        If Not Chequear_Datos_Entrada() Then Exit Sub

        ' This repeats the defaulting already done in Chequear_Datos_Entrada, so sHastaF never
        ' ends up empty.
        If Trim(txt_FechaHasta.Text) = "" Then txt_FechaHasta.Text = txt_FechaDesde.Text


        ' Saving the fields into the shared variables lets the next opening of the form show the
        ' same range.
        sDesdeF = txt_FechaDesde.Text
        sHastaF = txt_FechaHasta.Text


        Me.Cursor = Cursors.WaitCursor


        '-----------------------------------------------
        '   CARGAR CABECERAS DATAGRID
        '-----------------------------------------------
        Cargar_Facturacion_DataGrid_Cabeceras(dgvFac)
        ' Both grids get the same header layout, so the loop in
        ' Facturacion_Colaboradores_Servicios can copy cells by the same column index.
        Cargar_Facturacion_DataGrid_Cabeceras(dgvAUX)

        '--------------------------------------------------------------
        '       SERVICIOS DE COLABORADORES  - IVA / IRPT soportado
        '
        '-------------------------------------------------------------

        Select Case iOpcion_Facturacion

            Case OPC_FAC_COLABORADOR       '   FACTURACION A COLABORADORES

                ' indice is read late-bound from the selected list item; Chequear_Datos_Entrada
                ' has already made sure an item is selected.
                Select Case cbTiposFAC.SelectedItem.indice

                    Case OPC_FAC_COLAB_SERVICIOS   '  RESUMEN ENTRE FECHAS

                        'CONSULTA 24
                        Facturacion_Colaboradores_Servicios()

                    ' Four report types share one routine, which tells them apart itself.
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES, OPC_FAC_COLAB_MODELO190 '  RESUMEN ENTRE FECHAS 

                        'CONSULTA 08 ---> FACTURACION VIEJA sin IVA
                        '
                        Facturacion_Colaboradores_Resumen()


                    Case 204    '  DESGLOSE DE SERVICIOS


                        'FACTURACION POR SERVICIOS DE TARIFAS NORMALES
                        '
                        '  LLAMADA PROCESO ESPECÍFICO
                        '
                        Facturacion_Colaboradores_Desglose()


                    ' Types 5 and 6 both run the error check.
                    Case 5, 6 'COMPROBAR ERRORES
                        Facturacion_Colaboradores_Comprobar_Errores()


                End Select


            Case OPC_FAC_CLIENTE  '   FACTURACION A CLIENTES

                Select Case cbTiposFAC.SelectedItem.indice

                    '   RESULTADO RESUMEN

                    Case 1  '"Clientes Resumen"

                        Facturacion_Clientes_Resumen()

                    Case 2  '   DESGLOSE COMPLETO

                        Facturacion_Clientes_Productos()

                End Select

        End Select


        ' The cursor is reset only on a normal return; an exception in a report routine would
        ' leave the wait cursor on.
        Me.Cursor = Cursors.Default


        '----------------
        btn_Excel.Enabled = False

        ' Export is possible only when the report produced at least one row.
        If dgvFac.RowCount > 0 Then
            btn_Excel.Enabled = True

            If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_MODELO190 Then

                btn_Cartas.Enabled = True
                btn_modelo190.Enabled = True

                ' The Modelo 190 data check runs only after a non-empty result of that type, so
                ' the user sees missing fields before generating letters or the model.
                Chequear_Valores_Modelo_190()

            End If

        End If


    End Sub
    '---------------------------------------------
    '   Chequear_Valores_Modelo_190
    '---------------------------------------------
    Sub Chequear_Valores_Modelo_190()
        Dim nNIF, nPROV, nNOMBRE, nAP1, nAP2 As Short
        Dim i As Short
        Dim Mensaje As String

        nNIF = 0 : nPROV = 0 : nNOMBRE = 0 : nAP1 = 0 : nAP2 = 0

        ' Starts at row 1, so row 0 is never checked.
        For i = 1 To dgvFac.RowCount - 1

            '   NIFs
            If Trim(dgvFac.Item(30, i).Value) = "" Then nNIF += 1

            '   PROVINCIAS
            If Trim(dgvFac.Item(14, i).Value) = "" Or
                Trim(dgvFac.Item(14, i).Value) = "0" Or
                Trim(dgvFac.Item(14, i).Value) = "00000" _
                Then nPROV += 1

            '   Nombre
            If Trim(dgvFac.Item(31, i).Value) = "" Or
                Trim(dgvFac.Item(31, i).Value) = "." _
                Then nNOMBRE += 1

            '   Apellido 1
            If Trim(dgvFac.Item(32, i).Value) = "" Or
                Trim(dgvFac.Item(32, i).Value) = "." _
                Then nAP1 += 1

            '   Apellido 2
            If Trim(dgvFac.Item(33, i).Value) = "" Or
                Trim(dgvFac.Item(33, i).Value) = "." _
                Then nAP2 += 1


        Next

        Mensaje = ""

        ' Each message line appears only if its count is above zero. For example, 2 blank NIF
        ' cells and one province of "00000" produce two lines and skip the name lines.
        If nNIF > 0 Then Mensaje = Mensaje & "Número de NIF incorrectos: " & Trim(nNIF) & Chr(13) & Chr(13)
        If nPROV > 0 Then Mensaje = Mensaje & "Número de Provincias incorrectas: " & Trim(nPROV) & Chr(13) & Chr(13)
        If nNOMBRE > 0 Then Mensaje = Mensaje & "Número de Nombres incorrectos: " & Trim(nNOMBRE) & Chr(13) & Chr(13)
        If nAP1 > 0 Then Mensaje = Mensaje & "Número de Apellido 1 incorrectos: " & Trim(nAP1) & Chr(13) & Chr(13)
        If nAP2 > 0 Then Mensaje = Mensaje & "Número de Apellido 2 incorrectos: " & Trim(nAP2) & Chr(13) & Chr(13)

        ' One summary box is shown for all problems, and only when at least one was found.
        If Trim(Mensaje) <> "" Then
            MsgBox("INCIDENCIAS: " & Chr(13) & Chr(13) & Mensaje, vbInformation + vbOKOnly, "")
        End If


    End Sub
    '---------------------------------------------
    '   Chequer de Datos Entrada
    '---------------------------------------------
    Function Chequear_Datos_Entrada() As Boolean
        ' Every Exit Function below returns this default False; only the end of the successful
        ' path sets it True.
        Dim Validado As Boolean = False

        '   OPCIONES FACTURACION

        If cbFacturacion.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELIGIR SI DESEA CONSULTAR LA FACTURACIÓN DE CLIENTES o COLABORADORES", vbExclamation + vbOKOnly, "")
            Exit Function

        ElseIf cbTiposFAC.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELIGIR EL TIPO DE FACTURACIÓN", vbExclamation + vbOKOnly, "")
            Exit Function
        End If

        ' The month must be MM-YYYY, seven characters with "-" as separator; on failure focus
        ' returns to the bad field.
        If Not Fecha_Correcta(False, "MES-AÑO DESDE", txt_FechaDesde.Text, "MA", 7, "-", True) Then
            txt_FechaDesde.Focus()
            Exit Function
        Else
            '  FECHA HASTA
            If Trim(txt_FechaHasta.Text) = "" Then
                txt_FechaHasta.Text = txt_FechaDesde.Text

            Else
                If Not Fecha_Correcta(False, "MES-AÑO HASTA", txt_FechaHasta.Text, "MA", 7, "-", True) Then
                    txt_FechaHasta.Focus()
                    Exit Function
                End If
            End If


        End If


        '       OPCIONENS ESPECIFICAS
        Select Case iOpcion_Facturacion


            Case OPC_FAC_COLABORADOR '   FACTURACION A COLABARODES

                Select Case cbTiposFAC.SelectedItem.indice

                    Case 204    '  DESGLOSE DE SERVICIOS

                        ' Characters 4-7 are the year, so the breakdown report refuses ranges that
                        ' span two years.
                        If Not Mid(txt_FechaDesde.Text, 4, 4) = Mid(txt_FechaHasta.Text, 4, 4) Then
                            MsgBox("SÓLO SE PUEDE SACAR LA FACTURACIÓN TRIMESTRAL DEL MISMO AÑO", vbExclamation + vbOKOnly, "")
                            Exit Function
                        End If


                End Select


        End Select

        ' Rearranging MM-YYYY into YYYYMM makes plain string comparison order by year first, then
        ' month, which the check below relies on.
        sDesdeFAC = Mid(txt_FechaDesde.Text, 4, 4) & Mid(txt_FechaDesde.Text, 1, 2)
        sHastaFAC = Mid(txt_FechaHasta.Text, 4, 4) & Mid(txt_FechaHasta.Text, 1, 2)


        If sDesdeFAC > sHastaFAC Then
            MsgBox("MES-AÑO DESDE MAYOR QUE MES-AÑO HASTA ", vbCritical + vbOKOnly, "")
            txt_FechaDesde.Focus()
            Exit Function

        Else


            ' Day 01 and day 31 turn the months into inclusive YYYYMMDD text bounds; 31 stays a
            ' valid upper bound as text even for shorter months.
            sDesdeFAC = sDesdeFAC & "01" 'DIA 01
            sHastaFAC = sHastaFAC & "31" 'DIA ultimo

            Validado = True


        End If

        Return Validado


    End Function


    '---------------------------------------------
    '
    ' 1.- FACTURACION A PROFESIONALES
    '
    '---------------------------------------------
    Sub Facturacion_Colaboradores_Servicios()
        Dim Total As Decimal
        Dim iCodigo As Integer
        Dim sCola As String
        Dim sServicio As String
        Dim i As Short
        Dim j As Short

        iCodigo = 0 'Codigo Servicio

        sCola = ""

        sServicio = ""


        ' The running totals live in shared datos_Totales, so they are cleared before each run to
        ' avoid adding to the previous search.
        datos_Totales.iTotalNoPagar = 0
        datos_Totales.iTotalBase = 0
        datos_Totales.iTotalIRPF = 0
        datos_Totales.iTotalGastos = 0
        datos_Totales.iTotalPagar = 0
        datos_Totales.iTotalColab = 0

        '------------------------------
        '       SERVICIOS EXTRAS --- CRONICAS
        '-------------------------------
        Facturacion_Colaboradores_Servicios_Cronicas()


        '------------------------------
        '       SERVICIOS EXTRAS --- FOTOS
        '-------------------------------
        Facturacion_Colaboradores_Servicios_Fotos()


        '------------------------------------------
        '   ORDENAR DataGridView 
        '------------------------------ 
        dgvAUX.Sort(dgvAUX.Columns(50), System.ComponentModel.ListSortDirection.Ascending)


        Total = 0


        ' Row 0 is reserved for the grand total, which is filled after the loop.
        dgvFac.Rows.Add()
        '
        '       DATOS
        '

        For i = 0 To dgvAUX.RowCount - 1

            ' 1.- PRIMER COLABORADOR

            If iCodigo <> CInt(dgvAUX.Item(14, i).Value) Then

                '   SUMATORIO TOTAL GENERAL ENTRE COLABA
                If iCodigo <> 0 Then

                    dgvFac.Rows.Add()

                    dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""

                    ' Each subtotal row is marked with the unchecked picture in column 5.
                    dgvFac.Item(5, dgvFac.RowCount - 1).Value = PictureBoxUnChecked.Image

                    dgvFac.Item(4, dgvFac.RowCount - 1).Value = Trim(Total)
                    dgvFac.Item(4, dgvFac.RowCount - 1).Style.BackColor = Color.SkyBlue
                    dgvFac.Item(4, dgvFac.RowCount - 1).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)

                End If


                ' The collaborator count goes up once per change of code, which includes the first
                ' row.
                datos_Totales.iTotalColab += 1
                Total = 0


            End If


            '       DATOS 
            dgvFac.Rows.Add()

            ' All columns are copied by index, which works because both grids got identical
            ' headers.
            For j = 0 To dgvAUX.ColumnCount - 1
                dgvFac.Item(j, dgvFac.RowCount - 1).Value = dgvAUX.Item(j, i).Value
            Next


            '   NOMBRE
            If iCodigo = CInt(dgvAUX.Item(14, i).Value) Then
                ' Repeated code and name cells are blanked so each collaborator's identity shows
                ' only on its first row.
                dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""

                If sCola = Trim(dgvAUX.Item(1, i).Value) Then
                    dgvFac.Item(1, dgvFac.RowCount - 1).Value = ""

                    If sServicio = Trim(dgvAUX.Item(2, i).Value) Then
                    End If
                End If

            End If


            ' 4.- SERVICIOS PAGADO CLIENTE SI (*) y NO (-)

            If Trim(dgvAUX.Item(15, i).Value) = "*" Then
                '   COLABORADORES
                Total = Total + Convert.ToDecimal(dgvAUX.Item(4, i).Value)

                ' Only rows marked "*" in column 15 add to the subtotal and grand total. Amounts
                ' 10 "*", 5 "" and 3 "*" for codes 7,7,9 give subtotals 10 and 3 and a grand total
                ' of 13.
                datos_Totales.iTotalPagar = datos_Totales.iTotalPagar + Convert.ToDecimal(dgvAUX.Item(4, i).Value)
            End If

            '   CONTROL RUPTURAS 

            iCodigo = CInt(dgvAUX.Item(14, i).Value)

            ' The previous row's values are kept for the comparisons on the next pass.
            sCola = dgvAUX.Item(1, i).Value
            sServicio = dgvAUX.Item(2, i).Value

        Next 'Servicios del colaborador.....


        ' The last group has no following code change, so its subtotal is added here; with an
        ' empty dgvAUX this still adds one subtotal row of 0.
        dgvFac.Rows.Add()   '   AVISO - ULTIMO COLABORADOR
        dgvFac.Item(0, dgvFac.RowCount - 1).Value = ""
        dgvFac.Item(5, dgvFac.RowCount - 1).Value = PictureBoxUnChecked.Image

        dgvFac.Item(4, dgvFac.RowCount - 1).Style.BackColor = Color.SkyBlue
        dgvFac.Item(4, dgvFac.RowCount - 1).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        dgvFac.Item(4, dgvFac.RowCount - 1).Value = Trim(Total)

        '       TOTALES

        dgvFac.Item(0, 0).Value = "TOTAL"
        dgvFac.Item(5, 0).Value = PictureBoxUnChecked.Image


        ' Only columns 0-4 of the total row are highlighted; column 5 holds the picture.
        For j = 0 To 4
            dgvFac.Item(j, 0).Style.BackColor = Color.CornflowerBlue
            dgvFac.Item(j, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Next j

        dgvFac.Item(4, 0).Value = Trim(datos_Totales.iTotalPagar)


        ' Clearing the selection keeps the automatically selected first cell from hiding the total
        ' row's colours.
        dgvFac.ClearSelection()
        '-------------------------------
        '   ACTUALIZAR STATUS STRIP
        '-------------------------------

        StatusStrip_BASE.Text = "Servicios: " & Trim(dgvAUX.RowCount)
        ' In this report the status fields are reused for the service count, the collaborator
        ' count and the amount paid, and the remaining three are blanked.
        StatusStrip_IRPF.Text = "Colaboradores: " & Trim(datos_Totales.iTotalColab)
        StatusStrip_GASTOS.Text = "TOTAL: " & Trim(datos_Totales.iTotalPagar)

        StatusStrip_PAGAR.Text = ""
        StatusStrip_COL.Text = ""
        StatusStrip_NO.Text = ""

    End Sub

End Class
