' Accumulates per-collaborator payment totals for a billing period from Agencia_Planificacion rows
' in state 7 whose FechaPago lies between the first six characters of Variables_publices.sDesdeFAC
' and sHastaFAC. The chronicles pass walks rows sorted by payer, Fecha, idCompe and idCal and
' counts at most one fee per run of equal keys, checked against Buscar_Precio_Colaborador. The
' photos pass counts every paid photo row and decides kilometre amounts through a second query.
' Both passes load the collaborator into the shared datos_Colaborador through Sacar_Colaborador,
' use its idColab to index datos_Facturacion_GRAL and datos_Facturacion_FAC_2013, and add into a
' total and a month slot chosen by Sacar_Indice_Array_Facturacion_Meses. Nothing here clears those
' arrays, so each call adds onto whatever earlier calls left.
Imports System.Data.Odbc

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Public Sub Facturacion_Colaboradores_Resumen_Cronicas_2013()
        Dim sqlTmp As String
        Dim dt As DataTable
        Dim idColaborador As Integer
        Dim idColaboradorPago As Integer
        Dim idCompe As Integer
        Dim idCal As Integer
        Dim indice As Short
        Dim PrecioColab As Decimal
        Dim cont As Integer
        ' Buscar is True from the start of a group until one row of that group is counted; after
        ' that, later rows in the same group are skipped.
        Dim Buscar As Boolean
        Dim ColabBuscado As Boolean
        Dim dbMyClient As OdbcDataAdapter
        Dim Fecha As String

        ' DISTINCT merges rows that match in all eleven selected columns, so two planning rows
        ' differing only in other columns are counted once.
        sqlTmp = " SELECT DISTINCT idColaborador"
        sqlTmp = sqlTmp & "         , idColaboradorPago"
        sqlTmp = sqlTmp & "         , Fecha"
        sqlTmp = sqlTmp & "         , idCompe"
        sqlTmp = sqlTmp & "         , idCal"
        sqlTmp = sqlTmp & "         , idTipoProducto"
        sqlTmp = sqlTmp & "         , chkPagar"
        sqlTmp = sqlTmp & "         , PrecioColab"
        sqlTmp = sqlTmp & "         , FechaPago"
        sqlTmp = sqlTmp & "         , ImporteKm"
        sqlTmp = sqlTmp & "         , chkPagarKm"
        sqlTmp = sqlTmp & " FROM Agencia_Planificacion"
        ' ODBC placeholders are positional, so @Desde must be added before @Hasta because the
        ' names are not matched; BETWEEN includes both ends.
        sqlTmp = sqlTmp & " WHERE FechaPago BETWEEN ? AND ?"
        sqlTmp = sqlTmp & "   AND idTipoProducto IN(" & Trim(CStr(cteCronica)) & ")"
        sqlTmp = sqlTmp & "   AND idEstado = 7"
        sqlTmp = sqlTmp & " ORDER BY idColaboradorPago, Fecha, idCompe, idCal"

        ' Starting with 0 and an empty Fecha makes the first row count as a new payer.
        idColaboradorPago = 0
        idCompe = 0
        idCal = 0
        Fecha = ""

        dt = New DataTable
        Try
            dbMyClient = New OdbcDataAdapter(sqlTmp, odbcMysql)
            dbMyClient.SelectCommand.Parameters.AddWithValue("@Desde", Mid(Variables_publices.sDesdeFAC, 1, 6))
            dbMyClient.SelectCommand.Parameters.AddWithValue("@Hasta", Mid(Variables_publices.sHastaFAC, 1, 6))
            dbMyClient.Fill(dt)
            dbMyClient.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            If dbMyClient IsNot Nothing Then dbMyClient.Dispose()
            Exit Sub
        End Try
        dbMyClient = Nothing

        For cont = 0 To dt.Rows.Count - 1
            If idColaboradorPago <> dt.Rows(cont)("idColaboradorPago") Then
                Fecha = ""
                idCompe = 0
                idCal = 0
                Buscar = True
            End If

            If Fecha <> dt.Rows(cont)("Fecha") Then
                idCompe = 0
                idCal = 0
                Buscar = True
            End If

            ' The resets above set idCompe and idCal to 0, so a row with both equal to 0 right
            ' after a payer or date change skips the lookup and keeps the PrecioColab from the
            ' previous lookup.
            If Not (idCompe = dt.Rows(cont)("idCompe") And idCal = dt.Rows(cont)("idCal")) Then
                PrecioColab = Buscar_Precio_Colaborador(dt.Rows(cont)("idColaborador"), dt.Rows(cont)("Fecha"), dt.Rows(cont)("idCompe"), dt.Rows(cont)("idCal"), dt.Rows(cont)("idTipoProducto"))
                Buscar = True
            End If

            ' Example: in a group where the lookup gives 20 and the stored prices are 15 then 20,
            ' the first row fails the price test and leaves Buscar True, so the second row is
            ' counted. With 20 then 20, only the first row counts.
            ColabBuscado = False
            If dt.Rows(cont)("chkPagar") = 1 Then
                If dt.Rows(cont)("PrecioColab") = PrecioColab Then
                    If Buscar = True Then
                        ColabBuscado = True
                        Buscar = False
                    End If
                End If
            End If

            ' Identity fields are copied for every row, counted or not, so a payer whose rows are
            ' all skipped still gets a GRAL entry.
            Sacar_Colaborador(dt.Rows(cont)("idColaboradorPago"), True)
            idColaborador = datos_Colaborador.idColab
            datos_Facturacion_GRAL(idColaborador).idColab = datos_Colaborador.idColab
            datos_Facturacion_GRAL(idColaborador).nbColab = datos_Colaborador.nbColab
            datos_Facturacion_GRAL(idColaborador).Nombre = datos_Colaborador.Nombre
            datos_Facturacion_GRAL(idColaborador).Apellido1 = datos_Colaborador.Apellido1
            datos_Facturacion_GRAL(idColaborador).Apellido2 = datos_Colaborador.Apellido2
            datos_Facturacion_GRAL(idColaborador).Direccion = datos_Colaborador.Direccion
            datos_Facturacion_GRAL(idColaborador).Localidad = datos_Colaborador.Localidad
            datos_Facturacion_GRAL(idColaborador).Provincia = datos_Colaborador.Provincia
            datos_Facturacion_GRAL(idColaborador).CP = datos_Colaborador.CP
            datos_Facturacion_GRAL(idColaborador).NIF = datos_Colaborador.NIF

            indice = Sacar_Indice_Array_Facturacion_Meses(dt.Rows(cont)("FechaPago"))
            ' Cuenta keeps whatever the last relevant row wrote. A counted paid row puts back the
            ' bank account, and any row with chkPagar other than 1 writes "NO PAGAR", so row order
            ' decides the final value.
            If dt.Rows(cont)("chkPagar") = 1 Then
                If ColabBuscado Then
                    ' Kilometres are added only for the counted row of a group, and only when the
                    ' amount is positive and chkPagarKm is 1.
                    If dt.Rows(cont)("ImporteKm") > 0 And dt.Rows(cont)("chkPagarKm") = 1 Then
                        datos_Facturacion_FAC_2013(idColaborador).ImporteKms = datos_Facturacion_FAC_2013(idColaborador).ImporteKms + dt.Rows(cont)("ImporteKm")
                        datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) = datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) + dt.Rows(cont)("ImporteKm")
                    End If
                    datos_Facturacion_FAC_2013(idColaborador).ImporteColab = datos_Facturacion_FAC_2013(idColaborador).ImporteColab + dt.Rows(cont)("PrecioColab")
                    datos_Facturacion_FAC_2013(idColaborador).ImporteColab_Mes(indice) = datos_Facturacion_FAC_2013(idColaborador).ImporteColab_Mes(indice) + dt.Rows(cont)("PrecioColab")

                    datos_Facturacion_GRAL(idColaborador).Cuenta = datos_Colaborador.Cuenta
                    datos_Facturacion_GRAL(idColaborador).IBAN = datos_Colaborador.IBAN
                    datos_Facturacion_GRAL(idColaborador).BIC_SWIFT = datos_Colaborador.BIC_SWIFT

                End If
            Else
                datos_Facturacion_GRAL(idColaborador).Cuenta = "NO PAGAR"
            End If

            ' These keys drive the group-change tests on the next row and must be set after the
            ' accumulation above.
            idColaboradorPago = dt.Rows(cont)("idColaboradorPago")
            idCompe = dt.Rows(cont)("idCompe")
            idCal = dt.Rows(cont)("idCal")
            Fecha = dt.Rows(cont)("Fecha")
        Next
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Rows are neither sorted nor grouped here and prices are not checked. The collaborator comes
    ''' from idColaborador, not idColaboradorPago. The query already limits rows to chkPagar = 1, so
    ''' the chkPagar test inside the loop passes for every row it gets.
    ''' </summary>
    Public Sub Facturacion_Colaboradores_Resumen_Fotos_2013()
        Dim sqlTmp As String
        Dim dt As DataTable
        Dim dtFotos As DataTable
        Dim idColaborador As Integer
        Dim indice As Short
        Dim cont As Integer
        Dim ColabBuscado As Boolean
        Dim dbMyClient As OdbcDataAdapter
        Dim parametros As List(Of String)
        Dim valor As String

        ' SELECT * is needed because the kilometre lookup reads nbLoc, nbVis, Fecha, idCompe and
        ' idCal from each row.
        sqlTmp = "SELECT * FROM Agencia_Planificacion"
        sqlTmp = sqlTmp & " WHERE FechaPago BETWEEN ? AND ?"
        sqlTmp = sqlTmp & "   AND idTipoProducto IN(" & Trim(CStr(cteGaleriaFOTOS)) & ","
        sqlTmp = sqlTmp & Trim(CStr(cteEltdiarioFOTOS)) & ","
        sqlTmp = sqlTmp & Trim(CStr(cteAgenc_Int_Fotos)) & ")"
        sqlTmp = sqlTmp & "   AND chkPagar = 1"
        sqlTmp = sqlTmp & "   AND idEstado = 7"
        dt = New DataTable
        Try
            dbMyClient = New OdbcDataAdapter(sqlTmp, odbcMysql)
            dbMyClient.SelectCommand.Parameters.AddWithValue("@Desde", Mid(Variables_publices.sDesdeFAC, 1, 6))
            dbMyClient.SelectCommand.Parameters.AddWithValue("@Hasta", Mid(Variables_publices.sHastaFAC, 1, 6))
            dbMyClient.Fill(dt)
            dbMyClient.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            If dbMyClient IsNot Nothing Then dbMyClient.Dispose()
            Exit Sub
        End Try
        dbMyClient = Nothing

        For cont = 0 To dt.Rows.Count - 1
            ColabBuscado = False

            Sacar_Colaborador(dt.Rows(cont)("idColaborador"), True)
            idColaborador = datos_Colaborador.idColab

            indice = Sacar_Indice_Array_Facturacion_Meses(dt.Rows(cont)("FechaPago"))
            If dt.Rows(cont)("chkPagar") = 1 Then
                datos_Facturacion_FAC_2013(idColaborador).ImporteColab = datos_Facturacion_FAC_2013(idColaborador).ImporteColab + dt.Rows(cont)("PrecioColab")
                datos_Facturacion_FAC_2013(idColaborador).ImporteColab_Mes(indice) = datos_Facturacion_FAC_2013(idColaborador).ImporteColab_Mes(indice) + dt.Rows(cont)("PrecioColab")
                ColabBuscado = True
            End If

            'Sacamos el Importe Kilometrico
            If dt.Rows(cont)("ImporteKm") > 0 And dt.Rows(cont)("chkPagarKm") = 1 Then
                ' If this collaborator already has kilometres in the array, from this loop or from
                ' any earlier pass, the amount is added only when a state-7 row of idTipoProducto
                ' 1 exists for the same collaborator and Fecha. Otherwise it is added at once.
                ' Example: a first kilometre row of 12 adds 12 directly, and a second row of 8 is
                ' added only if the lookup returns at least one row.
                If datos_Facturacion_FAC_2013(idColaborador).ImporteKms > 0 Then
                    parametros = New List(Of String)
                    sqlTmp = "SELECT * FROM Agencia_Planificacion"
                    sqlTmp = sqlTmp & " WHERE idTipoProducto= " & Trim(CStr(1))
                    sqlTmp = sqlTmp & "   AND idColaborador = " & Trim(CStr(dt.Rows(cont)("IdColaborador")))
                    ' An idCal of -1 makes the match use nbLoc and nbVis instead of idCompe and
                    ' idCal.
                    Select Case dt.Rows(cont)("idCal")
                        Case -1
                            ' Values must go into parametros in the same order as their ?
                            ' placeholders (nbLoc, nbVis, then Fecha), because the "?" name passed
                            ' to AddWithValue is not used for matching.
                            sqlTmp = sqlTmp & "   AND nbLoc     = ?"
                            parametros.Add(Trim(CStr(dt.Rows(cont)("nbLoc"))))
                            sqlTmp = sqlTmp & "   AND nbVis     = ?"
                            parametros.Add(Trim(CStr(dt.Rows(cont)("nbVis"))))
                        Case Else
                            sqlTmp = sqlTmp & "   AND idCompe       = " & Trim(CStr(dt.Rows(cont)("idCompe")))
                            sqlTmp = sqlTmp & "   AND idCal         = " & Trim(CStr(dt.Rows(cont)("idCal")))
                    End Select
                    sqlTmp = sqlTmp & "   AND Fecha         = ?"
                    parametros.Add(Trim(CStr(dt.Rows(cont)("Fecha"))))
                    sqlTmp = sqlTmp & "   AND idEstado        = 7"
                    dtFotos = New DataTable
                    Try
                        dbMyClient = New OdbcDataAdapter(sqlTmp, odbcMysql)
                        For Each valor In parametros
                            dbMyClient.SelectCommand.Parameters.AddWithValue("?", valor)
                        Next
                        dbMyClient.Fill(dtFotos)
                        dbMyClient.Dispose()
                    Catch ex As Exception
                        MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
                        If dbMyClient IsNot Nothing Then dbMyClient.Dispose()
                        Exit Sub
                    End Try
                    dbMyClient = Nothing

                    If dtFotos.Rows.Count > 0 Then
                        datos_Facturacion_FAC_2013(idColaborador).ImporteKms = datos_Facturacion_FAC_2013(idColaborador).ImporteKms + dt.Rows(cont)("ImporteKm")
                        datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) = datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) + dt.Rows(cont)("ImporteKm")
                        ColabBuscado = True
                    End If

                    dtFotos = Nothing
                Else
                    datos_Facturacion_FAC_2013(idColaborador).ImporteKms = datos_Facturacion_FAC_2013(idColaborador).ImporteKms + dt.Rows(cont)("ImporteKm")
                    datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) = datos_Facturacion_FAC_2013(idColaborador).ImporteKms_Mes(indice) + dt.Rows(cont)("ImporteKm")
                    ColabBuscado = True
                End If
            End If

            ' The GRAL entry is filled only when this row added a fee or kilometres. Here Cuenta
            ' always comes from the bank data, while the chronicles pass can write "NO PAGAR".
            If ColabBuscado Then
                datos_Facturacion_GRAL(idColaborador).idColab = datos_Colaborador.idColab
                datos_Facturacion_GRAL(idColaborador).nbColab = datos_Colaborador.nbColab
                datos_Facturacion_GRAL(idColaborador).Cuenta = datos_Colaborador.Cuenta
                datos_Facturacion_GRAL(idColaborador).IBAN = datos_Colaborador.IBAN
                datos_Facturacion_GRAL(idColaborador).BIC_SWIFT = datos_Colaborador.BIC_SWIFT
                datos_Facturacion_GRAL(idColaborador).Nombre = datos_Colaborador.Nombre
                datos_Facturacion_GRAL(idColaborador).Apellido1 = datos_Colaborador.Apellido1
                datos_Facturacion_GRAL(idColaborador).Apellido2 = datos_Colaborador.Apellido2
                datos_Facturacion_GRAL(idColaborador).Direccion = datos_Colaborador.Direccion
                datos_Facturacion_GRAL(idColaborador).Localidad = datos_Colaborador.Localidad
                datos_Facturacion_GRAL(idColaborador).Provincia = datos_Colaborador.Provincia
                datos_Facturacion_GRAL(idColaborador).CP = datos_Colaborador.CP
                datos_Facturacion_GRAL(idColaborador).NIF = datos_Colaborador.NIF
            End If

        Next
        dt = Nothing
    End Sub
    Public Sub Facturacion_Colaboradores_Desglose()

    End Sub

    Public Sub Facturacion_Colaboradores_Comprobar_Errores()

    End Sub


End Class
