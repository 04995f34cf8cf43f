' Totals what is owed to collaborators for a billing period, with one method for chronicle work
' and one for photo work, and stores the results in the form's shared arrays. Each method reads
' paid rows from Agencia_Planificacion over ODBC and loads the collaborator into datos_Colaborador
' through Sacar_Colaborador. It then adds amounts into datos_Facturacion_FAC, indexed by
' collaborator id and pay flag, with monthly sub-totals. Name, address and bank data are copied
' into datos_Facturacion_GRAL. Every amount is added with +=, so whatever the arrays already hold
' is kept, and running a method twice counts its rows twice.
Imports System.Data.Odbc

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds collaborator fees, kilometre amounts and IRPF withholding for chronicle rows. Within
    ''' each group of rows sharing paying collaborator, date, idCompe and idCal, at most one fee is
    ''' counted.
    ''' </summary>
    Public Sub Facturacion_Colaboradores_Resumen_Cronicas()

        Dim ImporteKM As Decimal
        Dim bHay_imp_Kms As Boolean
        Dim bHay_imp_Colab As Boolean
        Dim iMes_Fac_CRO As Short
        Dim codigoColab As Integer
        Dim paso As Integer
        Dim sqltmp As String
        Dim dtFacturas As DataTable
        Dim daDetalleFacturas As OdbcDataAdapter
        Dim fecha_ant As String
        Dim idcolab_ant As Integer
        Dim idCompeAnt As Integer
        Dim idCalAnt As Integer
        Dim iPago As Short
        Dim iParada As Integer
        Dim iParada2 As Integer

        Dim importe_irpf As Decimal

        ' The DISTINCT drops rows that match on every selected column. The ORDER BY keeps each
        ' payer's rows together by date and match, which the change detection in the loop relies
        ' on.
        sqltmp = " SELECT DISTINCT idColaborador"
        sqltmp += "         , idColaboradorPago"
        sqltmp += "         , Fecha"
        sqltmp += "         , idCompe"
        sqltmp += "         , idCal"
        sqltmp += "         , idTipoProducto"
        sqltmp += "         , chkPagar"
        sqltmp += "         , PrecioColab"
        sqltmp += "         , FechaPago"
        sqltmp += "         , ImporteKm"
        sqltmp += "         , chkPagarKm"
        sqltmp += "         , porIRPF"
        sqltmp += " FROM Agencia_Planificacion"
        sqltmp = sqltmp & " WHERE FechaPago BETWEEN ? AND ?"
        sqltmp = sqltmp & "   AND idTipoProducto IN(" & Trim(CStr(eTipoProducto.cronicas)) & ")"
        sqltmp = sqltmp & "   AND idEstado = " & 7 'Solo los que estén pagados
        sqltmp += " ORDER BY idColaboradorPago, Fecha, idCompe, idCal"

        ' These hold the previous row's keys. Starting at 0 and "" makes the first row count as a
        ' change.
        idcolab_ant = 0
        idCompeAnt = 0
        idCalAnt = 0
        fecha_ant = ""

        dtFacturas = New DataTable
        Try
            daDetalleFacturas = New OdbcDataAdapter(sqltmp, odbcMysql)
            ' ODBC placeholders are positional and these names are ignored, so the start value
            ' must be added before the end value. Only the first six characters of each period
            ' string are compared with FechaPago.
            daDetalleFacturas.SelectCommand.Parameters.AddWithValue("@desde", Mid(sDesdeFAC, 1, 6))
            daDetalleFacturas.SelectCommand.Parameters.AddWithValue("@hasta", Mid(sHastaFAC, 1, 6))
            daDetalleFacturas.Fill(dtFacturas)
            daDetalleFacturas.Dispose()
        Catch ex As Exception
            ' If the read fails, the method stops before touching any totals.
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        daDetalleFacturas = Nothing

        For paso = 0 To dtFacturas.Rows.Count - 1

            ' A new paying collaborator clears the date and match keys, so the price lookup below
            ' runs again for that payer's first row.
            If idcolab_ant <> dtFacturas.Rows(paso).Item("idColaboradorPago") Then
                fecha_ant = ""
                idCompeAnt = 0
                idCalAnt = 0
                bHay_imp_Colab = True
            End If

            If fecha_ant <> dtFacturas.Rows(paso).Item("Fecha") Then
                idCompeAnt = 0
                idCalAnt = 0
                bHay_imp_Colab = True
            End If

            ' When the match or calendar differs from the previous row, the expected price is
            ' fetched again and the group is reopened for counting. Rows that repeat the same pair
            ' reuse the last looked-up price.
            If Not (idCompeAnt = dtFacturas.Rows(paso).Item("idCompe") And idCalAnt = dtFacturas.Rows(paso).Item("idCal")) Then
                ImporteKM = Buscar_Precio_Colaborador(dtFacturas.Rows(paso).Item("idColaborador"), dtFacturas.Rows(paso).Item("Fecha"), dtFacturas.Rows(paso).Item("idCompe"), dtFacturas.Rows(paso).Item("idCal"), dtFacturas.Rows(paso).Item("idTipoProducto"))
                bHay_imp_Colab = True
            End If

            If dtFacturas.Rows(paso).Item("idColaborador") = 610 Then
                iParada = 0
            End If

            ' A row is counted only if it is marked to pay, its PrecioColab equals the looked-up
            ' price, and its group has not yet been counted. Clearing bHay_imp_Colab closes the
            ' group. Example: two rows with the same payer, date, idCompe 5 and idCal 3, each
            ' priced 40 with a lookup of 40, add 40 once, not 80.
            bHay_imp_Kms = False
            If dtFacturas.Rows(paso).Item("chkPagar") = 1 AndAlso dtFacturas.Rows(paso).Item("PrecioColab") = ImporteKM Then
                If bHay_imp_Colab = True Then
                    bHay_imp_Kms = True
                    bHay_imp_Colab = False
                End If
            End If

            ' Loads the paying collaborator into the shared datos_Colaborador. Its idColab then
            ' becomes the first index into both billing arrays.
            Call Sacar_Colaborador(CInt(dtFacturas.Rows(paso).Item("idColaboradorPago")), True)
            iPago = CShort(dtFacturas.Rows(paso).Item("chkPagar"))
            codigoColab = datos_Colaborador.idColab

            ' These flags are set for every row, counted or not. A collaborator with both paid and
            ' unpaid rows ends with both NoPagar and SiPagar true.
            If dtFacturas.Rows(paso).Item("chkPagar") = 0 Then
                datos_Facturacion_GRAL(codigoColab).NoPagar = True
            ElseIf dtFacturas.Rows(paso).Item("chkPagar") = 1 Then
                If dtFacturas.Rows(paso).Item("idColaborador") = 610 Then
                    iParada2 = 0
                End If
                datos_Facturacion_GRAL(codigoColab).SiPagar = True
            End If

            datos_Facturacion_GRAL(codigoColab).idColab = datos_Colaborador.idColab
            datos_Facturacion_GRAL(codigoColab).nbColab = datos_Colaborador.nbColab
            datos_Facturacion_GRAL(codigoColab).Nombre = datos_Colaborador.Nombre
            datos_Facturacion_GRAL(codigoColab).Apellido1 = datos_Colaborador.Apellido1
            datos_Facturacion_GRAL(codigoColab).Apellido2 = datos_Colaborador.Apellido2
            datos_Facturacion_GRAL(codigoColab).Direccion = datos_Colaborador.Direccion
            datos_Facturacion_GRAL(codigoColab).Localidad = datos_Colaborador.Localidad
            datos_Facturacion_GRAL(codigoColab).Provincia = datos_Colaborador.Provincia
            datos_Facturacion_GRAL(codigoColab).CP = datos_Colaborador.CP
            datos_Facturacion_GRAL(codigoColab).NIF = datos_Colaborador.NIF

            ' Picks the slot in the per-month arrays that matches the row's payment date.
            iMes_Fac_CRO = Sacar_Indice_Array_Facturacion_Meses(dtFacturas.Rows(paso).Item("FechaPago"))

            If dtFacturas.Rows(paso).Item("chkPagar") = 1 Then
                If bHay_imp_Kms Then
                    ' Kilometres are added only for a counted row with a positive amount and its
                    ' own kilometre pay flag set.
                    If dtFacturas.Rows(paso).Item("ImporteKm") > 0 And dtFacturas.Rows(paso).Item("chkPagarKm") = 1 Then
                        datos_Facturacion_FAC(codigoColab, iPago).ImporteKms += dtFacturas.Rows(paso).Item("ImporteKm")
                        datos_Facturacion_FAC(codigoColab, iPago).ImporteKms_Mes(iMes_Fac_CRO) += dtFacturas.Rows(paso).Item("ImporteKm")
                    End If
                    datos_Facturacion_FAC(codigoColab, iPago).ImporteColab += dtFacturas.Rows(paso).Item("PrecioColab")
                    datos_Facturacion_FAC(codigoColab, iPago).ImporteColab_Mes(iMes_Fac_CRO) += dtFacturas.Rows(paso).Item("PrecioColab")


                    ' porcen_IRPF is not a local variable, so the shared value is overwritten
                    ' here. A zero rate falls back to 15%. Example: PrecioColab 120 with porIRPF 0
                    ' gives 120 × 15 / 100 = 18 withheld.
                    porcen_IRPF = CDec(dtFacturas.Rows(paso).Item("PorIRPF"))

                    If porcen_IRPF = 0 Then porcen_IRPF = 15

                    importe_irpf = (dtFacturas.Rows(paso).Item("PrecioColab") * porcen_IRPF) / 100

                    datos_Facturacion_FAC(codigoColab, iPago).ImporteIRPF += importe_irpf
                    datos_Facturacion_FAC(codigoColab, iPago).ImporteIRPF_Mes(iMes_Fac_CRO) += importe_irpf

                    ' Bank details are copied only when a row is actually counted.
                    datos_Facturacion_GRAL(codigoColab).Cuenta = datos_Colaborador.Cuenta
                    datos_Facturacion_GRAL(codigoColab).IBAN = datos_Colaborador.IBAN
                    datos_Facturacion_GRAL(codigoColab).BIC_SWIFT = datos_Colaborador.BIC_SWIFT
                End If
            End If

            ' Saves this row's keys so the next row can detect a change of payer, date or match.
            idcolab_ant = dtFacturas.Rows(paso).Item("idColaboradorPago")
            idCompeAnt = dtFacturas.Rows(paso).Item("idCompe")
            idCalAnt = dtFacturas.Rows(paso).Item("idCal")
            fecha_ant = dtFacturas.Rows(paso).Item("Fecha")

        Next

        dtFacturas = Nothing

    End Sub
    ''' <summary>
    ''' Adds fees, IRPF and kilometre amounts for photo-type rows. Unlike chronicles, every fetched
    ''' row is counted; there is no grouping, no ordering and no price check. Rows are keyed by
    ''' idColaborador.
    ''' </summary>
    Public Sub Facturacion_Colaboradores_Resumen_Fotos()

        Dim bHay_imp_Kms As Boolean
        Dim importe_irpf As Decimal
        Dim codigoColab As Integer
        Dim iMes_Fac_CRO As Short
        Dim iPago As Short
        Dim paso As Integer
        Dim sqltmp As String
        Dim dtFacturas As DataTable
        Dim dtDatosPrecio As DataTable
        Dim daDetalleFacturas As OdbcDataAdapter
        Dim iParada As Integer
        Dim lstParametros As List(Of String)

        'Recupero los datos planificados de fotos del mes en curso y que estén PAGADOS.
        sqltmp = "SELECT * FROM Agencia_Planificacion"
        sqltmp = sqltmp & " WHERE FechaPago BETWEEN ? AND ?"
        ' Covers three product types. The chkPagar = 1 filter means iPago is 1 for every row and
        ' the pay branch below runs for each one.
        sqltmp = sqltmp & "   AND idTipoProducto IN(" & Trim(CStr(eTipoProducto.fotos)) & "," & Trim(CStr(eTipoProducto.eventos_fotos_estudio)) & "," & Trim(CStr(eTipoProducto.otras_fotos)) & ")"
        sqltmp += "   AND chkPagar = 1"
        sqltmp += "   AND idEstado = " & 7 'Solo los que estén pagados

        dtFacturas = New DataTable
        Try
            daDetalleFacturas = New OdbcDataAdapter(sqltmp, odbcMysql)
            daDetalleFacturas.SelectCommand.Parameters.AddWithValue("@desde", Mid(sDesdeFAC, 1, 6))
            daDetalleFacturas.SelectCommand.Parameters.AddWithValue("@hasta", Mid(sHastaFAC, 1, 6))
            daDetalleFacturas.Fill(dtFacturas)
            daDetalleFacturas.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        daDetalleFacturas = Nothing

        For paso = 0 To dtFacturas.Rows.Count - 1

            If dtFacturas.Rows(paso).Item("idColaborador") = 1708 Then
                iParada = 0
            End If

            bHay_imp_Kms = False

            Call Sacar_Colaborador(CInt(dtFacturas.Rows(paso).Item("idColaborador")), True)
            iPago = CShort(dtFacturas.Rows(paso).Item("chkPagar"))
            codigoColab = datos_Colaborador.idColab

            ' Only paid rows reach here, so NoPagar is never set by this method.
            datos_Facturacion_GRAL(codigoColab).SiPagar = True

            iMes_Fac_CRO = Sacar_Indice_Array_Facturacion_Meses(dtFacturas.Rows(paso).Item("FechaPago"))

            If dtFacturas.Rows(paso).Item("chkPagar") = 1 Then 'Siempre tiene que estar marcado el pago el Colaborador.
                datos_Facturacion_FAC(codigoColab, iPago).ImporteColab += dtFacturas.Rows(paso).Item("PrecioColab")
                datos_Facturacion_FAC(codigoColab, iPago).ImporteColab_Mes(iMes_Fac_CRO) += dtFacturas.Rows(paso).Item("PrecioColab")

                ' The same rule as for chronicles: the shared porcen_IRPF defaults to 15% when the
                ' row's rate is zero.
                porcen_IRPF = CDec(dtFacturas.Rows(paso).Item("PorIRPF"))

                If porcen_IRPF = 0 Then porcen_IRPF = 15

                importe_irpf = (dtFacturas.Rows(paso).Item("PrecioColab") * porcen_IRPF) / 100

                datos_Facturacion_FAC(codigoColab, iPago).ImporteIRPF += importe_irpf
                datos_Facturacion_FAC(codigoColab, iPago).ImporteIRPF_Mes(iMes_Fac_CRO) += importe_irpf

                bHay_imp_Kms = True
            End If

            'Fotos. El importe KM lo represesnta en la mayoria de colaboraciones sin hacer recepción y montadora.
            'Si hay recepción y montadora en el mismo día suele cobrar un importe por Colaboración.
            'Resto de Reporteros cobra km solo por dia y si a mayores esa misma noche va a recepción y montadora, después de pasar 
            'por el photocall, cobra una cantidad fija.
            'En casos de un trabajo por fotos no realiza la recepción y montadora en el mismo día y cobraría km.
            If (dtFacturas.Rows(paso).Item("ImporteKm") > 0 And dtFacturas.Rows(paso).Item("chkPagarKm") = 1) Then

                ' The first kilometre amount for this collaborator and pay flag is taken directly.
                ' After that, a row's kilometres are added only if a matching product-type-1 row
                ' exists for the same collaborator, place and date.
                If datos_Facturacion_FAC(codigoColab, iPago).ImporteKms > 0 Then
                    'Las colaboraciones de fotos que sean mas de 1 día con un mismo reportero y mismo pago, solo cobra el importe una vez.
                    'Solo lo cobra una vez las fotos de día y una vez de noche, etc. Solo cobrara 1 vez una colaboración a 2 salas porque son 
                    'dos días.
                    '********************************************************************************************
                    'SACAR EL IMPORTE KMS SI ES QUE EN EL ARRAY NO ESTAN GRABADO.
                    '********************************************************************************************
                    lstParametros = New List(Of String)
                    ' The lookup is limited to product type 1, the same collaborator and the paid
                    ' state. Place is matched either by names or by match identifiers.
                    sqltmp = "SELECT * FROM Agencia_Planificacion"
                    sqltmp += " WHERE idTipoProducto= " & Trim(CStr(1))
                    sqltmp += "   AND idColaborador = " & Trim(CStr(dtFacturas.Rows(paso).Item("IdColaborador")))

                    ' An idCal of -1 means the row is matched on nbLoc and nbVis. Any other value
                    ' is matched on idCompe and idCal.
                    Select Case dtFacturas.Rows(paso).Item("idCal")
                        Case Is = -1
                            sqltmp += "   AND nbLoc     = ?"
                            sqltmp += "   AND nbVis     = ?"
                            lstParametros.Add(Trim(CStr(dtFacturas.Rows(paso).Item("nbLoc"))))
                            lstParametros.Add(Trim(CStr(dtFacturas.Rows(paso).Item("nbVis"))))
                        Case Else
                            sqltmp += "   AND idCompe       = " & Trim(CStr(dtFacturas.Rows(paso).Item("idCompe")))
                            sqltmp += "   AND idCal         = " & Trim(CStr(dtFacturas.Rows(paso).Item("idCal")))
                    End Select

                    ' The date is always the last parameter. For the -1 case the bound order is
                    ' nbLoc, nbVis, then Fecha, matching the placeholder order.
                    sqltmp += "   AND Fecha         = ?"
                    lstParametros.Add(Trim(CStr(dtFacturas.Rows(paso).Item("Fecha"))))
                    sqltmp += "   AND idEstado        = 7"

                    dtDatosPrecio = New DataTable
                    Try
                        daDetalleFacturas = New OdbcDataAdapter(sqltmp, odbcMysql)
                        ' Parameters are bound in list order, and ODBC binds placeholders by
                        ' position, not by name.
                        For Each sParametro As String In lstParametros
                            daDetalleFacturas.SelectCommand.Parameters.AddWithValue("@p", sParametro)
                        Next
                        daDetalleFacturas.Fill(dtDatosPrecio)
                        daDetalleFacturas.Dispose()
                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                        ' A failure here leaves the totals already added for earlier rows in
                        ' place.
                        Exit Sub
                    End Try
                    daDetalleFacturas = Nothing

                    ' When no matching row is found, this row's kilometres are skipped, but its
                    ' fee and IRPF stay counted.
                    If dtDatosPrecio.Rows.Count > 0 Then
                        datos_Facturacion_FAC(codigoColab, iPago).ImporteKms += dtFacturas.Rows(paso).Item("ImporteKm")
                        datos_Facturacion_FAC(codigoColab, iPago).ImporteKms_Mes(iMes_Fac_CRO) += dtFacturas.Rows(paso).Item("ImporteKm")
                        bHay_imp_Kms = True
                    End If
                    dtDatosPrecio = Nothing
                Else
                    datos_Facturacion_FAC(codigoColab, iPago).ImporteKms += dtFacturas.Rows(paso).Item("ImporteKm")
                    datos_Facturacion_FAC(codigoColab, iPago).ImporteKms_Mes(iMes_Fac_CRO) += dtFacturas.Rows(paso).Item("ImporteKm")
                    bHay_imp_Kms = True
                End If
            End If

            ' Because the query limits to chkPagar = 1, this flag is already true for every row.
            ' The collaborator's personal and bank data are therefore copied each time.
            If bHay_imp_Kms Then

                datos_Facturacion_GRAL(codigoColab).idColab = datos_Colaborador.idColab
                datos_Facturacion_GRAL(codigoColab).nbColab = datos_Colaborador.nbColab
                datos_Facturacion_GRAL(codigoColab).Cuenta = datos_Colaborador.Cuenta
                datos_Facturacion_GRAL(codigoColab).IBAN = datos_Colaborador.IBAN
                datos_Facturacion_GRAL(codigoColab).BIC_SWIFT = datos_Colaborador.BIC_SWIFT
                datos_Facturacion_GRAL(codigoColab).Nombre = datos_Colaborador.Nombre
                datos_Facturacion_GRAL(codigoColab).Apellido1 = datos_Colaborador.Apellido1
                datos_Facturacion_GRAL(codigoColab).Apellido2 = datos_Colaborador.Apellido2
                datos_Facturacion_GRAL(codigoColab).Direccion = datos_Colaborador.Direccion
                datos_Facturacion_GRAL(codigoColab).Localidad = datos_Colaborador.Localidad
                datos_Facturacion_GRAL(codigoColab).Provincia = datos_Colaborador.Provincia
                datos_Facturacion_GRAL(codigoColab).CP = datos_Colaborador.CP
                datos_Facturacion_GRAL(codigoColab).NIF = datos_Colaborador.NIF

            End If

        Next

        dtFacturas = Nothing

    End Sub

End Class
