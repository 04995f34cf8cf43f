''' <summary>
''' Shared helpers that read and write the MySQL database through the global ODBC connection
''' odbcMysql and fill shared arrays and combo boxes for the forms. The main routine picks the next
''' free id for a table inside a per-sport range from the Rangos table, and Sacar_Rangos returns
''' that same range as a BETWEEN fragment. Other routines return the next id within one competition,
''' load sports and time zones into combo boxes as addLista items, and make sure an administrator
''' row exists in Documentadores. Every query failure is shown in a message box, and the routine
''' then returns its default value.
''' </summary>
Module Modulos_Generales

    ''' <summary>
    ''' Index counts rounds back from the final: 1 is the final, 4 is Octavos and 10 is the first
    ''' round. Index 0 holds an empty title. Array_Titulos_Fases must allow index 11 or this raises
    ''' an out-of-range error.
    ''' </summary>
    Sub Cargar_Titulos_Fases()
        Array_Titulos_Fases(11) = "(No usar)Preliminar"
        Array_Titulos_Fases(10) = "1ª Ronda"
        Array_Titulos_Fases(9) = "2ª Ronda"
        Array_Titulos_Fases(8) = "3ª Ronda"
        Array_Titulos_Fases(7) = "4ª Ronda"
        Array_Titulos_Fases(6) = "5ª Ronda"
        Array_Titulos_Fases(5) = "6ª Ronda"
        Array_Titulos_Fases(4) = "Octavos"
        Array_Titulos_Fases(3) = "Cuartos"
        Array_Titulos_Fases(2) = "Semifinales"
        Array_Titulos_Fases(1) = "Final"
        Array_Titulos_Fases(0) = ""
    End Sub


    ''' <summary>
    ''' Returns the next id for sTabla inside the [Desde, Hasta] range stored in Rangos for
    ''' sTablaRangos and sport iDep, or -1 after a message box. Example: range 1000–2000 with
    ''' current max 1500 gives 1501. With an empty table, iTabla becomes 999 and the result is 1000.
    ''' With max 2000, 2001 exceeds Hasta and the result is -1.
    ''' </summary>
    Function Sacar_Maximo_id_Tabla_con_Rangos(ByVal sTabla As String, ByVal sCampoID As String, ByVal sWhere As String, ByVal sTablaRangos As String, ByVal iDep As Short) As Integer

        Dim iTabla As Integer
        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter

        Dim iRangoDesde As Integer = 0
        Dim iRangoHasta As Integer = 0

        Dim iMaxReg As Integer

        ' Preset so that each Exit Function in the Catch blocks returns -1.
        Sacar_Maximo_id_Tabla_con_Rangos = -1

        sqltmp = "SELECT * FROM Rangos"
        sqltmp = sqltmp & " WHERE Tabla = ?"
        sqltmp = sqltmp & "   AND idDeporte = " & Trim(iDep)
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            ' The range key is sTablaRangos, which can differ from sTabla, the table being
            ' searched.
            da.SelectCommand.Parameters.AddWithValue("@Tabla", If(sTablaRangos, ""))
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Function
        End Try
        ' With no Rangos row, both bounds stay 0, so the next query looks only at id 0. On an
        ' empty table that yields iTabla = -1 and the "no ranges" message.
        If rs.Rows.Count > 0 Then
            iRangoDesde = rs.Rows(0).Item("Desde")
            iRangoHasta = rs.Rows(0).Item("Hasta")
        End If
        rs = Nothing

        ' sWhere is appended right after the BETWEEN clause, so it must begin with a connective
        ' such as AND.
        sqltmp = "SELECT MAX(" & sCampoID & ")" & " FROM " & sTabla
        sqltmp = sqltmp & " WHERE " & sCampoID & " BETWEEN " & Trim(iRangoDesde) & " AND " & Trim(iRangoHasta)
        If sWhere <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        iTabla = -1
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Function
        End Try
        If rs.Rows.Count > 0 Then
            ' MAX returns one row holding NULL when nothing matches, so the NULL test, not the row
            ' count, detects an empty range.
            If Not (IsDBNull(rs.Rows(0).Item(0))) Then
                ' SOLO EN CASO DE QUE HAYA REGISTROS EN LA TABLA
                iTabla = rs.Rows(0).Item(0)
            Else
                ' SI NO HAY REGISTROS EN LA TABLA HAY QUE DAR UN VALOR INICIAL 
                iTabla = iRangoDesde - 1
            End If
        End If
        rs = Nothing

        ' SACO EL ULTIMO REGISTRO GRABADO FUERA DE RANGOS PARA OTROS DEPORTES
        If UCase(sTabla) = "COMPETICIONES" Then
            ' For competitions, the highest idCompeUnico for the sport (excluding 10001) can push
            ' iTabla above the range maximum. In that case the later Hasta check rejects it.
            sqltmp = "SELECT MAX(idCompeUnico) FROM CompeticionesUID"
            sqltmp = sqltmp & " WHERE idDeporte = " & Trim(iDep)
            sqltmp = sqltmp & " AND idCompeUnico <> 10001 " ' 10001 = IVT
            rs = New DataTable
            Try
                da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                da.Fill(rs)
                da.Dispose()
            Catch myerror As Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
                Exit Function
            End Try
            If rs.Rows.Count > 0 Then
                If Not (IsDBNull(rs.Rows(0).Item(0))) Then
                    If rs.Rows(0).Item(0) > iTabla Then
                        iTabla = rs.Rows(0).Item(0)
                    End If
                End If
            End If
            rs = Nothing
        End If

        If iTabla = -1 Then
            MsgBox("NO EXISTEN RANGOS SUFICIENTES EN LA TABLA '" & UCase(sTabla) & "'", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, "")
            Sacar_Maximo_id_Tabla_con_Rangos = -1
            Exit Function
        Else
            ' The last usable id is Hasta itself. Once iTabla reaches Hasta, no id is left.
            If iTabla + 1 > iRangoHasta Then
                MsgBox("NO EXISTEN RANGOS SUFICIENTES EN LA TABLA '" & UCase(sTabla), MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, "")
                Sacar_Maximo_id_Tabla_con_Rangos = -1
                Exit Function
            Else
                ' COMPRUEBO QUE NO EXISTE EL MAX(ID)+1 ENTRE LOS RANGOS
                sqltmp = "SELECT * FROM " & sTabla
                ' This check searches the whole table without the range or sWhere, so an id
                ' already used by any row counts as taken.
                sqltmp = sqltmp & " WHERE " & sCampoID & " = " & Trim(iTabla + 1)
                rs = New DataTable
                Try
                    da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
                    da.Fill(rs)
                    da.Dispose()
                Catch myerror As Exception
                    MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
                    Exit Function
                End Try
                If rs.Rows.Count > 0 Then
                    MsgBox("RANGOS. EL MAX(ID) DE LA TABLA " & Chr(39) & UCase(sTabla) & Chr(39) & " ENTRE LOS RANGOS YA EXISTE EN LA BB.DD." & UCase(sTabla), MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, "")
                    Sacar_Maximo_id_Tabla_con_Rangos = -1
                    rs = Nothing
                    Exit Function
                End If
                rs = Nothing

                ' Reached only when iTabla + 1 <= Hasta. The only else case left in practice is
                ' iTabla below Desde, such as the Desde - 1 start value for an empty range.
                If iTabla >= iRangoDesde And iTabla <= iRangoHasta Then
                    iMaxReg = iTabla + 1
                Else
                    ' SI ES MENOS QUE EL RANGO DESDE, SE INICIALIZA EL RANGO DESDE.
                    ' EJ.: SI EL RANGO DE EQUIPOS ES DE 1000 A 2000, Y DE IVT YA SE HAN DADO DE ALTA 5.000 EQUIPOS
                    ' EL SIGUIENTE ID (PARA EL RESTO DE DEPORTES, YA ESTARA MAS ALLA DE 5.000, Y SI EL RANGO DESDE 
                    ' DE ESOS DEPORTES ESTA POR DEBAJO, SE QUEDAN METIDOS EN DICHO RANGO. EL PROCEDIMIENTO SIGUIENTE 
                    ' LO (RE)SOLUCIONA.
                    If iTabla < iRangoDesde Then
                        iMaxReg = iRangoDesde
                    ElseIf iTabla > iRangoHasta Then
                        iMaxReg = iTabla + 1
                        Dim sAsunto As String = "[Rangos] Rangos insuficientes"
                        ' The body lists the table, the range bounds, the computed id, the current
                        ' sport from CodigoDeporte and Array_Deportes, and Nom_Usuario. It is
                        ' handed to Enviar_Correo.
                        Dim sCuerpo As String = " Tabla = " & sTabla & " - " & " Desde: " & Trim(iRangoDesde) & "  Hasta: " & Trim(iRangoHasta) & vbCrLf & vbCrLf
                        sCuerpo = sCuerpo & " Último grabado = " & Trim(iMaxReg) & vbCrLf & vbCrLf
                        sCuerpo = sCuerpo & " Deporte = " & Trim(CodigoDeporte) & " - " & Trim(Array_Deportes(CodigoDeporte).sDes) & vbCrLf & vbCrLf
                        sCuerpo = sCuerpo & " Usuario = " & Trim(Nom_Usuario) & vbCrLf & vbCrLf
                        sCuerpo = sCuerpo & " ¡¡ Comprobar !!"
                        Enviar_Correo(False, sAsunto, sCuerpo)
                    End If

                End If
            End If
        End If

        ' iMaxReg is assigned on every path that reaches here, so the result lies inside the
        ' range.
        Sacar_Maximo_id_Tabla_con_Rangos = iMaxReg

    End Function

    ''' <summary>
    ''' Returns "BETWEEN Desde AND Hasta" for the table and sport, for the caller to put after a
    ''' field name. It returns an empty string when there is no Rangos row or the query fails, so
    ''' callers must check for "" before building a WHERE.
    ''' </summary>
    Function Sacar_Rangos(ByVal sTabla As String, ByVal iDep As Short) As String

        Dim sWhere As String = ""
        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter

        sqltmp = "SELECT * FROM Rangos"
        sqltmp = sqltmp & " WHERE Tabla = ?"
        sqltmp = sqltmp & "   AND idDeporte = " & Trim(iDep)
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@Tabla", If(sTabla, ""))
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Return sWhere
        End Try
        If rs.Rows.Count > 0 Then
            sWhere = "BETWEEN " & Trim$(CStr(rs.Rows(0).Item("Desde"))) & " AND " & Trim$(CStr(rs.Rows(0).Item("Hasta")))
        End If
        rs = Nothing

        Sacar_Rangos = sWhere

    End Function

    ''' <summary>
    ''' Returns MAX(sCampoID) + 1 among the rows of competition iCom. Example: max 7 returns 8. It
    ''' returns 1 when the competition has no rows or the query fails.
    ''' </summary>
    Function Sacar_Maximo_id_Tabla_Calendario(ByVal sTabla As String, ByVal sCampoID As String, ByVal iCom As Integer) As Integer

        Dim iTabla As Integer = 1
        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter

        sqltmp = "SELECT MAX(" & sCampoID & ")" & " FROM " & sTabla
        sqltmp = sqltmp & " WHERE idCompe = " & Trim$(CStr(iCom))
        iTabla = 1
        ' Preset so the Catch path returns 1 instead of 0.
        Sacar_Maximo_id_Tabla_Calendario = iTabla
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Function
        End Try

        If rs.Rows.Count > 0 Then
            If Not (IsDBNull(rs.Rows(0).Item(0))) Then iTabla = rs.Rows(0).Item(0) + 1
        End If
        rs = Nothing

        Sacar_Maximo_id_Tabla_Calendario = iTabla

    End Function

    ''' <summary>
    ''' Concepts with IdTipo = 4 are listed by name. Each item carries the trimmed nbConcepto as
    ''' text and idConcepto as value.
    ''' </summary>
    Sub Sacar_Deportes_Combo(ByVal cbCombo As ComboBox)

        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter
        Dim i As Integer

        ' Cleared before querying, so a failed query leaves the combo empty rather than stale.
        cbCombo.Items.Clear()
        sqltmp = "SELECT * FROM Conceptos "
        sqltmp = sqltmp & " WHERE IdTipo = 4"
        sqltmp = sqltmp & " ORDER BY nbConcepto"
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Sub
        End Try
        For i = 0 To rs.Rows.Count - 1
            cbCombo.Items.Add(New addLista(Trim$(CStr(rs.Rows(i).Item("nbConcepto"))), rs.Rows(i).Item("idConcepto"), 0))
        Next
        rs = Nothing

    End Sub

    ''' <summary>
    ''' A blank sPais lists every zone. Otherwise the Pais parameter is bound only when the
    ''' placeholder was added, keeping the query and its parameters matched.
    ''' </summary>
    Sub Cargar_ZonaHoraria_Combo(ByVal controlCombo As ComboBox, ByVal sPais As String)

        Dim sqltmp As String
        Dim rs As DataTable
        Dim da As System.Data.Odbc.OdbcDataAdapter
        Dim i As Integer
        Dim sZonaHoraria As String

        controlCombo.Items.Clear()
        sqltmp = "SELECT * FROM TimeZones"
        If Trim(sPais) <> "" Then sqltmp = sqltmp & " WHERE Pais = ?"
        sqltmp = sqltmp & " ORDER BY Pais_Zona"
        rs = New DataTable
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            If Trim(sPais) <> "" Then da.SelectCommand.Parameters.AddWithValue("@Pais", Trim(sPais))
            da.Fill(rs)
            da.Dispose()
        Catch myerror As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & myerror.ToString)
            Exit Sub
        End Try
        For i = 0 To rs.Rows.Count - 1
            sZonaHoraria = " ( UTC" & Trim$(CStr(rs.Rows(i).Item("UTCInvierno"))) & " )"
            ' InStr returns 0 when there is no minus sign, so values without a sign get a plus.
            ' Example: "-3" shows as " ( UTC-3 )" and "1" as " ( UTC+1 )".
            If InStr(rs.Rows(i).Item("UTCInvierno"), "-") = 0 Then sZonaHoraria = " ( UTC+" & Trim$(CStr(rs.Rows(i).Item("UTCInvierno"))) & " )"
            controlCombo.Items.Add(New addLista(Trim$(CStr(rs.Rows(i).Item("Pais_Zona"))) & sZonaHoraria, rs.Rows(i).Item("idZona"), 0))
        Next
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Inserts an "Administrador" row with NivelAcceso 99 only when no row at that level exists.
    ''' The id is taken from Sacar_Maximo_id_Tabla before the check, so it is computed even when
    ''' nothing is inserted.
    ''' </summary>
    Sub DarAltaAdmin()

        Dim sqltmp As String
        Dim ds As DataSet
        Dim mynewrow As DataRow
        Dim da As System.Data.Odbc.OdbcDataAdapter

        Dim iIdDoc As Integer = Sacar_Maximo_id_Tabla("Documentadores", "idDoc", "")
        sqltmp = "SELECT *  FROM Documentadores"
        sqltmp = sqltmp & " WHERE NivelAcceso = 99"
        Try
            da = New System.Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            Dim cb As System.Data.Odbc.OdbcCommandBuilder
            ' The command builder, tied to the adapter's SELECT, supplies the INSERT that
            ' da.Update runs for the new row. It must exist before Update is called.
            cb = New System.Data.Odbc.OdbcCommandBuilder(da)
            ds = New DataSet()
            da.Fill(ds)
        Catch myerror As Exception
            MsgBox(myerror.ToString)
            Exit Sub
        End Try

        ' Every column is set explicitly, with empty strings for contact fields, so the generated
        ' INSERT supplies a value for each one.
        If ds.Tables(0).Rows.Count <= 0 Then
            mynewrow = ds.Tables(0).NewRow()
            mynewrow("idDoc") = iIdDoc
            mynewrow("nbDoc") = "Administrador"
            mynewrow("idTipoDoc") = 2
            mynewrow("Direccion") = ""
            mynewrow("Movil") = ""
            mynewrow("Telefono") = ""
            mynewrow("eMail") = ""
            mynewrow("NivelAcceso") = 99
            mynewrow("Empleado") = 1
            ds.Tables(0).Rows.Add(mynewrow)
            Try
                da.Update(ds)
            Catch myerror As Exception
                MsgBox(myerror.ToString)
            End Try
        End If

        da = Nothing
        ds = Nothing

    End Sub


End Module
