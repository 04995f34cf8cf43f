' Builds a payment summary in the dgvFac grid, with one row per collaborator and a totals row. The
' 2013 summary method resets the form-level running totals and the per-month total arrays, then
' adds a blank first row. For each selected collaborator it calls the 2013 detail method, which
' appends a row and adds that row's amounts to those shared totals. Once every row is in, it
' writes the totals to the status strip and to row 0, styles that row, and hides columns 5 and 6
' for the Bankinter option. The other detail method fills a row the same way from a
' two-dimensional array, using stored IRPF amounts instead of computing them.
Imports System.ComponentModel
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for the 2013 summary. It must run before any call to the 2013 detail method,
    ''' because that method adds into the totals and T_ arrays that are reset here.
    ''' </summary>
    Public Sub Mostrar_Facturacion_Colaboradores_Resumen_2013(ByVal iNroMeses As Int16)
        Dim i As Integer
        Dim J As Int16
        Dim n As Int16
        Dim Selec As Boolean

        ' ReDim without Preserve gives zeroed arrays indexed 0 to iNroMeses. Slots 1 to iNroMeses
        ' hold per-month totals. Slot 0 gets base and expenses summed over all months by the
        ' detail method.
        ReDim T_iTotalBase(iNroMeses)
        ReDim T_iTotalIRPF(iNroMeses)
        ReDim T_iTotalGastos(iNroMeses)
        ReDim T_iTotalPagar(iNroMeses)

        iTotalNoPagar = 0
        iTotalBase = 0
        iTotalIRPF = 0
        iTotalGastos = 0
        iTotalPagar = 0

        ' The first row added here ends up holding the totals. The detail methods always write to
        ' RowCount - 1, so each collaborator row is appended after it.
        dgvFac.Rows.Clear()
        dgvFac.Rows.Add()

        ' Index 0 is skipped. datos_Facturacion_GRAL is read with the same index, so it needs at
        ' least as many entries as datos_Facturacion_FAC_2013.
        For i = 1 To UBound(datos_Facturacion_FAC_2013)
            Selec = False
            ' Entries with idColab 0 are never listed. A selected option not named in the Select
            ' leaves Selec False, so the grid then holds only the blank totals row.
            If datos_Facturacion_GRAL(i).idColab <> 0 Then
                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES
                        Selec = True
                    Case OPC_FAC_COLAB_MODELO190
                        ' Under the Modelo 190 option, collaborators whose account is "NO PAGAR"
                        ' are left out, so they are neither listed nor counted in iTotalNoPagar.
                        If Trim(datos_Facturacion_GRAL(i).Cuenta) <> "NO PAGAR" Then Selec = True
                End Select
            End If
            If Selec Then


                '########################################################################################
                ' VAMOS CON EL ARRAY GENERAL
                Mostrar_Facturacion_Colaboradores_Resumen_Detalle_2013(i, iNroMeses)
                '########################################################################################

            End If

        Next
        '# TOTALES ##################################################################################################
        StatusStrip_BASE.Text = "Base: " & Trim(iTotalBase)
        StatusStrip_IRPF.Text = "IRPF: " & Trim(iTotalIRPF)
        StatusStrip_GASTOS.Text = "Gastos: " & Trim(iTotalGastos)
        StatusStrip_PAGAR.Text = "A Pagar: " & Trim(iTotalPagar)
        ' Subtracting 1 leaves out the totals row. Rows marked "NO PAGAR" are still included in
        ' this count.
        StatusStrip_COL.Text = "Colaboradores: " & Trim(dgvFac.RowCount - 1)
        StatusStrip_NO.Text = "No Cobran: " & Trim(iTotalNoPagar)

        '# ORDEN ACSC
        dgvFac.Sort(dgvFac.Columns(0), ListSortDirection.Ascending)

        ' The totals are written after the sort, into whichever row the sort left at index 0. The
        ' row added before the loop has an empty name cell.
        dgvFac.Item(0, 0).Value = "TOTAL" : dgvFac.Item(7, 0).Value = String.Format("{0:0.00}", iTotalBase)
        dgvFac.Item(8, 0).Value = String.Format("{0:0.00}", iTotalIRPF)
        dgvFac.Item(9, 0).Value = String.Format("{0:0.00}", iTotalGastos)
        dgvFac.Item(10, 0).Value = String.Format("{0:0.00}", iTotalPagar)
        ' Only columns 0 to 10 get the highlight colours. The month total cells written below only
        ' get the bold font.
        For n = 0 To 10
            dgvFac.Item(n, 0).Style.BackColor = Color.CornflowerBlue
            dgvFac.Item(n, 0).Style.ForeColor = Color.White
            dgvFac.Item(n, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
        Next
        ' Each month uses four columns starting at 11, in the order base, IRPF, expenses, net. For
        ' example, month 2 goes to columns 15, 16, 17 and 18. This matches the K layout used by
        ' the detail methods.
        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
            J = 11
            For i = 1 To iNroMeses
                dgvFac.Item(J, 0).Value = String.Format("{0:0.00}", T_iTotalBase(i))
                dgvFac.Item(J, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                J = J + 1
                dgvFac.Item(J, 0).Value = String.Format("{0:0.00}", T_iTotalIRPF(i))
                dgvFac.Item(J, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                J = J + 1
                dgvFac.Item(J, 0).Value = String.Format("{0:0.00}", T_iTotalGastos(i))
                dgvFac.Item(J, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                J = J + 1
                dgvFac.Item(J, 0).Value = String.Format("{0:0.00}", T_iTotalPagar(i))
                dgvFac.Item(J, 0).Style.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Bold)
                J = J + 1
            Next
        End If

        ' Columns 5 and 6 are hidden, and they are where the detail methods put the IBAN and the
        ' BIC/SWIFT.
        If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_BANKINTER Then
            dgvFac.Columns(5).Visible = False
            dgvFac.Columns(6).Visible = False
        End If

        dgvFac.ClearSelection()

    End Sub


    ''' <summary>
    ''' Appends one row for collaborator i from datos_Facturacion_FAC(i, j). IRPF here comes from
    ''' the stored ImporteIRPF values rather than being computed.
    ''' </summary>
    Public Sub Mostrar_Facturacion_Colaboradores_Resumen_Detalle(ByVal i As Integer, ByVal j As Int16, ByVal iNroMeses As Int16)
        Dim n As Integer
        dgvFac.Rows.Add()
        dgvFac.Item(0, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).nbColab
        ' When j is 0 the row is marked "NO PAGAR" and counted. When j is 1 the account, amounts
        ' and extra fields are filled. Any other j leaves only the name.
        Select Case j
            Case 0
                iTotalNoPagar = iTotalNoPagar + 1
                dgvFac.Item(4, dgvFac.RowCount - 1).Value = "NO PAGAR"
            Case 1
                ' Characters 5, 10 and 13 of Cuenta are skipped as separators. For example,
                ' "1111-2222-33-4444444444" gives "1111", "2222", "33" and "4444444444".
                dgvFac.Item(1, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 1, 4)
                dgvFac.Item(2, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 6, 4)
                dgvFac.Item(3, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 11, 2)
                dgvFac.Item(4, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 14)
                dgvFac.Item(5, dgvFac.RowCount - 1).Value = ""
                dgvFac.Item(5, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).IBAN)

                dgvFac.Item(6, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).BIC_SWIFT)

                If datos_Facturacion_FAC(i, j).ImporteColab > 0 Then
                    Dim iIMPORTE_IRPF As Decimal
                    Dim iIMPORTE_IRPF_INT As Integer
                    Dim iIMPORTE_TOTAL As Decimal
                    Dim sIMPORTE_get As String

                    dgvFac.Item(7, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC(i, j).ImporteColab)

                    iIMPORTE_IRPF = datos_Facturacion_FAC(i, j).ImporteIRPF
                    dgvFac.Item(8, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_IRPF)

                    ' The "0.00" format has no group separator, so stripping both "." and ","
                    ' removes only the decimal mark, whichever one the culture uses. For example,
                    ' "18.52" becomes "1852", the IRPF in whole cents, which also goes into column
                    ' 20.
                    sIMPORTE_get = Replace(dgvFac.Item(8, dgvFac.RowCount - 1).Value, ".", "")
                    sIMPORTE_get = Replace(sIMPORTE_get, ",", "")
                    iIMPORTE_IRPF_INT = Trim(sIMPORTE_get)

                    dgvFac.Item(20, dgvFac.RowCount - 1).Value = sIMPORTE_get

                    If datos_Facturacion_FAC(i, j).ImporteKms > 0 Then
                        dgvFac.Item(9, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC(i, j).ImporteKms)
                    End If

                    ' The net amount subtracts the IRPF in cents divided by 100, which is the same
                    ' rounded value shown in column 8, and then adds expenses.
                    iIMPORTE_TOTAL = datos_Facturacion_FAC(i, j).ImporteColab - iIMPORTE_IRPF_INT / 100 + datos_Facturacion_FAC(i, j).ImporteKms
                    dgvFac.Item(10, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_TOTAL)

                    iTotalBase = iTotalBase + datos_Facturacion_FAC(i, j).ImporteColab
                    iTotalIRPF = iTotalIRPF + (iIMPORTE_IRPF_INT / 100)
                    iTotalGastos = iTotalGastos + datos_Facturacion_FAC(i, j).ImporteKms
                    iTotalPagar = iTotalPagar + iIMPORTE_TOTAL
                End If

                ' In the per-month mode the month columns start at 11, so the address and ID
                ' columns in the Else branch are not filled.
                If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
                    If datos_Facturacion_FAC(i, j).ImporteColab > 0 Then
                        Dim K As Int16
                        Dim iIMPORTE_IRPF As Decimal
                        Dim iIMPORTE_TOTAL As Decimal
                        K = 11
                        For n = 1 To iNroMeses
                            ' A month with no base skips its four columns, so later months stay
                            ' aligned with the header layout.
                            If datos_Facturacion_FAC(i, j).ImporteColab_Mes(n) > 0 Then
                                dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC(i, j).ImporteColab_Mes(n))
                                K = K + 1
                                iIMPORTE_IRPF = datos_Facturacion_FAC(i, j).ImporteIRPF_Mes(n)
                                dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_IRPF)
                                K = K + 1
                                If datos_Facturacion_FAC(i, j).ImporteKms_Mes(n) > 0 Then
                                    dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC(i, j).ImporteKms_Mes(n))
                                End If
                                K = K + 1

                                iIMPORTE_TOTAL = datos_Facturacion_FAC(i, j).ImporteColab_Mes(n) - iIMPORTE_IRPF + datos_Facturacion_FAC(i, j).ImporteKms_Mes(n)
                                dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_TOTAL)

                                T_iTotalBase(n) = T_iTotalBase(n) + datos_Facturacion_FAC(i, j).ImporteColab_Mes(n)
                                T_iTotalIRPF(n) = T_iTotalIRPF(n) + iIMPORTE_IRPF
                                T_iTotalGastos(n) = T_iTotalGastos(n) + datos_Facturacion_FAC(i, j).ImporteKms_Mes(n)
                                T_iTotalPagar(n) = T_iTotalPagar(n) + iIMPORTE_TOTAL
                                K = K + 1

                                ' Slot 0 gathers base and expenses only; IRPF and net are not
                                ' summed there.
                                T_iTotalBase(0) = T_iTotalBase(0) + datos_Facturacion_FAC(i, j).ImporteColab_Mes(n)
                                T_iTotalGastos(0) = T_iTotalGastos(0) + datos_Facturacion_FAC(i, j).ImporteKms_Mes(n)
                            Else
                                K = K + 4
                            End If
                        Next
                    End If
                Else
                    '# PAR TODOS MENOS CUOTAS
                    dgvFac.Item(16, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).idColab
                    Select Case cbTiposFAC.SelectedItem.indice
                        Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES
                            ' The month number comes from the first two characters of
                            ' txt_FechaDesde. For example, "03/..." gives T_MESES(3). If those
                            ' characters are not numeric, CShort throws.
                            dgvFac.Item(11, dgvFac.RowCount - 1).Value = "Opta. Crónicas del mes de " + T_MESES(CShort(Mid(txt_FechaDesde.Text, 1, 2)))
                            dgvFac.Item(30, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).NIF)
                        Case OPC_FAC_COLAB_MODELO190
                            dgvFac.Item(30, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).NIF)
                            dgvFac.Item(31, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Nombre
                            dgvFac.Item(32, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Apellido1
                            dgvFac.Item(33, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Apellido2
                    End Select
                    dgvFac.Item(12, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Direccion)
                    dgvFac.Item(13, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Localidad)
                    dgvFac.Item(14, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).CP)
                    dgvFac.Item(15, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Provincia)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Appends one row for collaborator i from datos_Facturacion_FAC_2013 and adds its amounts to
    ''' the form-level totals. The caller must already have sized the T_ arrays for iNroMeses.
    ''' </summary>
    Public Sub Mostrar_Facturacion_Colaboradores_Resumen_Detalle_2013(ByVal i As Integer, ByVal iNroMeses As Int16)
        Dim n As Integer
        Dim J As Int16
        dgvFac.Rows.Add()
        dgvFac.Item(0, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).nbColab
        ' The trimmed account is compared, but column 4 receives the account text as stored.
        If Trim(datos_Facturacion_GRAL(i).Cuenta) = "NO PAGAR" Then
            iTotalNoPagar = iTotalNoPagar + 1
            dgvFac.Item(4, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Cuenta
        Else
            dgvFac.Item(1, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 1, 4)
            dgvFac.Item(2, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 6, 4)
            dgvFac.Item(3, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 11, 2)
            dgvFac.Item(4, dgvFac.RowCount - 1).Value = Mid(datos_Facturacion_GRAL(i).Cuenta, 14)
            ' The IBAN cell is reset to an empty string before the groups of four are appended to
            ' it.
            dgvFac.Item(5, dgvFac.RowCount - 1).Value = ""
            ' Each group is added with a leading space, so the result starts with a space. For
            ' example, "AB12CDEF" gives " AB12 CDEF".
            For J = 1 To Len(Trim(datos_Facturacion_GRAL(i).IBAN)) Step 4
                dgvFac.Item(5, dgvFac.RowCount - 1).Value = dgvFac.Item(5, dgvFac.RowCount - 1).Value + " " + Mid(datos_Facturacion_GRAL(i).IBAN, J, 4)
            Next

            dgvFac.Item(6, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).BIC_SWIFT)

            If datos_Facturacion_FAC_2013(i).ImporteColab > 0 Then
                dgvFac.Item(7, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC_2013(i).ImporteColab)

                Dim iIMPORTE_IRPF As Decimal
                Dim iIMPORTE_IRPF_INT As Integer
                Dim iIMPORTE_TOTAL As Decimal
                Dim sIMPORTE_get As String

                ' IRPF is 15 percent of the base and is not rounded at this point. Rounding to
                ' cents happens when it is formatted into column 8.
                iIMPORTE_IRPF = (datos_Facturacion_FAC_2013(i).ImporteColab * 15) / 100
                dgvFac.Item(8, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_IRPF)

                sIMPORTE_get = Replace(dgvFac.Item(8, dgvFac.RowCount - 1).Value, ".", "")
                sIMPORTE_get = Replace(sIMPORTE_get, ",", "")
                iIMPORTE_IRPF_INT = Trim(sIMPORTE_get)

                dgvFac.Item(20, dgvFac.RowCount - 1).Value = sIMPORTE_get

                If datos_Facturacion_FAC_2013(i).ImporteKms > 0 Then
                    dgvFac.Item(9, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC_2013(i).ImporteKms)
                End If
                ' The net uses the cents read back from the formatted IRPF, so it subtracts
                ' exactly the amount displayed.
                iIMPORTE_TOTAL = datos_Facturacion_FAC_2013(i).ImporteColab - iIMPORTE_IRPF_INT / 100 + datos_Facturacion_FAC_2013(i).ImporteKms

                dgvFac.Item(10, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_TOTAL)

                iTotalBase = iTotalBase + datos_Facturacion_FAC_2013(i).ImporteColab
                ' The IRPF total adds the rounded cents, and the net subtracts the same rounded IRPF.
                ' With a base of 123.45 the IRPF is 18.5175, so the IRPF total gains 18.52 and the
                ' net total gains 104.93. IRPF plus A Pagar therefore matches Base plus
                ' Gastos.
                iTotalIRPF = iTotalIRPF + (iIMPORTE_IRPF_INT / 100)
                iTotalGastos = iTotalGastos + datos_Facturacion_FAC_2013(i).ImporteKms
                iTotalPagar = iTotalPagar + iIMPORTE_TOTAL

            End If

            If cbTiposFAC.SelectedItem.indice = OPC_FAC_COLAB_RESUMEN_MESES Then
                If datos_Facturacion_FAC_2013(i).ImporteColab > 0 Then
                    Dim K As Int16
                    Dim iIMPORTE_IRPF As Decimal
                    Dim iIMPORTE_TOTAL As Decimal
                    K = 11
                    For n = 1 To iNroMeses
                        If datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n) > 0 Then
                            dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n))
                            K = K + 1
                            ' Math.Round without a mode rounds a half cent to even, so 1.845
                            ' becomes 1.84. The annual column, rounded by the "0.00" format, would
                            ' show 1.85.
                            iIMPORTE_IRPF = Math.Round((datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n) * 15) / 100, 2)
                            dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_IRPF)
                            K = K + 1
                            If datos_Facturacion_FAC_2013(i).ImporteKms_Mes(n) > 0 Then
                                dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", datos_Facturacion_FAC_2013(i).ImporteKms_Mes(n))
                            End If
                            K = K + 1

                            ' The monthly net subtracts the rounded monthly IRPF, so each month's
                            ' base minus IRPF plus expenses equals its net column.
                            iIMPORTE_TOTAL = datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n) - iIMPORTE_IRPF + datos_Facturacion_FAC_2013(i).ImporteKms_Mes(n)
                            dgvFac.Item(K, dgvFac.RowCount - 1).Value = String.Format("{0:0.00}", iIMPORTE_TOTAL)

                            T_iTotalBase(n) = T_iTotalBase(n) + datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n)
                            T_iTotalIRPF(n) = T_iTotalIRPF(n) + iIMPORTE_IRPF
                            T_iTotalGastos(n) = T_iTotalGastos(n) + datos_Facturacion_FAC_2013(i).ImporteKms_Mes(n)
                            T_iTotalPagar(n) = T_iTotalPagar(n) + iIMPORTE_TOTAL
                            K = K + 1

                            T_iTotalBase(0) = T_iTotalBase(0) + datos_Facturacion_FAC_2013(i).ImporteColab_Mes(n)
                            T_iTotalGastos(0) = T_iTotalGastos(0) + datos_Facturacion_FAC_2013(i).ImporteKms_Mes(n)
                        Else
                            ' Skips the four columns of a month with no base, the same as in the
                            ' other detail method.
                            K = K + 4
                        End If
                    Next
                End If
            Else
                '# PAR TODOS MENOS CUOTAS
                dgvFac.Item(16, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).idColab
                Select Case cbTiposFAC.SelectedItem.indice
                    Case OPC_FAC_COLAB_RESUMEN, OPC_FAC_COLAB_RESUMEN_BANKINTER, OPC_FAC_COLAB_RESUMEN_MESES
                        ' Only the summary options other than per-month reach this case, because
                        ' the per-month option takes the If branch above.
                        dgvFac.Item(11, dgvFac.RowCount - 1).Value = "Opta. Crónicas del mes de " + T_MESES(CShort(Mid(txt_FechaDesde.Text, 1, 2)))
                    Case OPC_FAC_COLAB_MODELO190
                        dgvFac.Item(30, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).NIF)
                        dgvFac.Item(31, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Nombre
                        dgvFac.Item(32, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Apellido1
                        dgvFac.Item(33, dgvFac.RowCount - 1).Value = datos_Facturacion_GRAL(i).Apellido2
                End Select
                ' The address fields are filled for every option except per-month, including
                ' Modelo 190.
                dgvFac.Item(12, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Direccion)
                dgvFac.Item(13, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Localidad)
                dgvFac.Item(14, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).CP)
                dgvFac.Item(15, dgvFac.RowCount - 1).Value = Trim(datos_Facturacion_GRAL(i).Provincia)
            End If
        End If
    End Sub

End Class
