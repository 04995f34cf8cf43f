''' <summary>
''' Builds a placeholder fixture schedule for one competition, covering every phase code up to and
''' including a given one. Calendario_Crear_Cuadro calls Calendario_Existe_Cuadro to learn whether
''' rows already exist and whether any carry real teams, records the user's yes/no in the shared
''' varibles_Publices.SiNo, and on yes calls Calendario_Generar_Cuadro. That routine clears
''' Calendario and CalendarioDavis for the phase range, reads each phase's settings from
''' CompeticionesFases, and inserts numbered placeholder matches through
''' Calendario_Crear_Partido_Ronda_MySQL. For competition type 11 it then expands each
''' CalendarioDavis tie into five Calendario rows. All SQL runs on the shared odbcMysql connection,
''' and a failed statement shows a message box and ends the current routine.
''' </summary>
Module Modulos_Calendario
    Function Calendario_Crear_Cuadro(ByVal sCompe As String, ByVal iFas As Short, ByVal iCom As Integer, ByVal iTem As Short, ByVal iTipoCompe As Short) As Boolean
        Dim bRes As Boolean = False
        Dim iExisteCuadro As Short

        '--- En esta función se accede a tablas de tipos de competiciones
        Select Case CodigoDeporte
            Case 1
            Case 12         '--- BALONCESTO
            Case 19         '--- HOCKEY PATINES
            Case 21         '--- HOCKEY HIELO
            Case 33
            Case 42
            Case 72
            Case 112
            Case 119
            Case 121
            Case 133
            Case 136
            Case 142
            Case 172
            Case 212
            Case 219
        End Select

        '--- Comprobar si existe el cuadro para esa fase y partidos sin interrupción
        iExisteCuadro = Modulos_Calendario.Calendario_Existe_Cuadro(iFas, iCom)

        ' Calendario_Existe_Cuadro returns only 0, 1 or 2, so SiNo is always set here before it is
        ' tested: 0 proceeds silently, 1 asks the user, and 2 forces no.
        Select Case iExisteCuadro
            Case 0
                varibles_Publices.SiNo = vbYes
            Case 1
                varibles_Publices.SiNo = MsgBox("YA EXISTE UN CUADRO CREADO, PERO SIN PARTIDOS REALES." & vbCr & vbCr & "¿ DESEA VOLVER A CREARLO ?", vbQuestion + vbYesNo, "")
            Case 2
                MsgBox("NO SE PUEDE GENERAR EL CUADRO. YA EXISTEN PARTIDOS REALES", vbExclamation + vbOKOnly, "")
                varibles_Publices.SiNo = vbNo
        End Select

        ' Regeneration deletes existing rows before inserting, so this test is the only guard
        ' against losing a schedule the user wanted to keep.
        If varibles_Publices.SiNo = vbYes Then
            Modulos_Calendario.Calendario_Generar_Cuadro(iFas, iCom, iTem, iTipoCompe)
        End If

        Select Case CodigoDeporte
            Case 1
            Case 12         '--- BALONCESTO
            Case 19         '--- HOCKEY PATINES
            Case 21         '--- HOCKEY HIELO
            Case 33
            Case 42
            Case 72
            Case 112
            Case 119
            Case 121
            Case 133
            Case 136
            Case 142
            Case 172
            Case 212
            Case 219


        End Select

        Return bRes
    End Function
    ''' <summary>
    ''' Any Calendario row for this competition at or below the phase counts as an existing
    ''' schedule. A failed query returns 2, so nothing is rebuilt.
    ''' </summary>
    Function Calendario_Existe_Cuadro(ByVal iFas As Short, ByVal iCom As Integer) As Short
        '--- RETORNA:    0 SI NO EXISTE, SE PUEDE GENERAR
        '---             1 EXISTE PERO SIN PARTIDOS REALES
        '---             2 EXISTE CON PARTIDOS REALES. NO SE PUEDE GENERAR

        Dim iExiste As Short = 0
        Dim sSql As String
        Dim Rs1 As DataTable
        Dim rs As DataTable

        ' The range test uses <=, so iFas = 3 checks rows for phase codes 1, 2 and 3 together.
        sSql = "SELECT CodFase FROM Calendario "
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(iCom))
        sSql = sSql & "   AND CodFase <= " & Trim(CStr(iFas))
        Rs1 = New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            da.Fill(Rs1)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Return 2
        End Try

        If Rs1.Rows.Count > 0 Then
            iExiste = 1

            ' The placeholder generator writes negative idLoc and idVis values, so a positive id
            ' on either side means a real team has been assigned to that match.
            sSql = "SELECT CodFase FROM Calendario "
            sSql = sSql & " WHERE idCompe = " & Trim(CStr(iCom))
            sSql = sSql & "   AND CodFase <= " & Trim(CStr(iFas))
            sSql = sSql & "   AND (idLoc > 0 OR idVis > 0)"
            rs = New DataTable
            Try
                Dim da As New Odbc.OdbcDataAdapter(sSql, odbcMysql)
                da.Fill(rs)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
                Return 2
            End Try

            ' A match found by the second query raises the status from 1 to 2.
            If rs.Rows.Count > 0 Then
                iExiste = 2
            End If
            rs = Nothing
        End If
        Rs1 = Nothing

        Return iExiste
    End Function
    ''' <summary>
    ''' Clears both calendar tables for the phase range, then regenerates each phase. If a delete
    ''' fails it stops at once, and any rows already removed stay removed.
    ''' </summary>
    Sub Calendario_Generar_Cuadro(ByVal iFas As Short, ByVal iCom As Integer, ByVal iTem As Short, ByVal iTipoCompe As Short)
        Dim rw As DataTable
        Dim sSql As String
        Dim x As Integer

        sSql = "DELETE FROM Calendario "
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(iCom))
        sSql = sSql & "   AND CodFase <= " & Trim(CStr(iFas))

        Try
            Dim cmd1 As New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd1.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' CalendarioDavis is cleared over the same range as Calendario, so the Davis expansion
        ' later reads only ties created in this run.
        sSql = "DELETE FROM CalendarioDavis "
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(iCom))
        sSql = sSql & "   AND CodFase <= " & Trim(CStr(iFas))

        Try
            Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Descending order means phases with larger codes are generated first and code 1 last.
        sSql = "SELECT * FROM CompeticionesFases "
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(iCom))
        sSql = sSql & "   AND CodFase <= " & Trim(CStr(iFas))
        sSql = sSql & " ORDER BY CodFase DESC"

        rw = New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            da.Fill(rw)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' For type 11 the first call writes ties into CalendarioDavis, because it picks that table
        ' from iTipoCompe. The Davis call then reads those ties back and expands them into
        ' Calendario, so the two calls must stay in this order.
        For x = 0 To rw.Rows.Count - 1
            Calendario_Crear_Partido_Ronda_MySQL(rw.Rows(x), iTem, iTipoCompe)

            Select Case iTipoCompe
                Case 11 '--- Si es Davis
                    Calendario_Crear_Partido_Ronda_Davis_MySQL(rw.Rows(x), iTem, iTipoCompe)
            End Select
        Next
        rw = Nothing

    End Sub
    ''' <summary>
    ''' Inserts placeholder matches for one phase row. For each of NJornadas matchdays it creates
    ''' iNumPartidos matches per group, and each match is inserted once for every group, or once
    ''' when NGrupos is 0.
    ''' </summary>
    Sub Calendario_Crear_Partido_Ronda_MySQL(ByVal wRow As DataRow, iTem As Integer, ByVal iTipoCompe As Integer)
        Dim bSigo As Boolean
        Dim iSecuencia As Short
        Dim j As Short
        Dim k As Short
        Dim sGrupoNom As String
        Dim sSql As String
        Dim sFase As String
        Dim iNumPartidos As Short
        Dim tabla_calendario As String

        ' Codes 1 to 4 get their own prefix letter, and every larger code shares "E". The prefix
        ' starts each placeholder team name.
        Select Case wRow("CodFase")
            Case 1 : sFase = "F"
            Case 2 : sFase = "S"
            Case 3 : sFase = "C"
            Case 4 : sFase = "O"
            Case Else : sFase = "E"
        End Select

        Select Case iTipoCompe
            Case 11 : tabla_calendario = "CalendarioDavis"
            Case Else : tabla_calendario = "Calendario"
        End Select

        sSql = "SELECT * FROM " & tabla_calendario
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(wRow("idCompe")))

        For j = 1 To wRow("NJornadas")
            ' This is integer division, so the remainder is dropped. For example, Puesto 10 with
            ' NGrupos 4 gives 2 matches per group.
            If wRow("NGrupos") > 0 Then
                iNumPartidos = wRow("Puesto") \ wRow("NGrupos")
            Else
                iNumPartidos = wRow("Puesto")
            End If

            ' When the count is 0 the message is shown, but the For loop below runs no times, so
            ' that matchday gets no rows.
            If iNumPartidos = 0 Then
                MsgBox("EL NÚMERO DE PARTIDOS DE LA JORNADA ES INCORRECTO. FASE = " & Trim(Array_Titulos_Fases(wRow("CodFase"))))
            End If

            For k = 1 To iNumPartidos
                ' The group label starts at GrupoInicio. TGrupos 1 looks it up in T_LETRAS, 2
                ' formats it as two digits, and any other value looks it up in T_LETRAS_NUM.
                sGrupoNom = ""
                If wRow("NGrupos") > 0 Then
                    Select Case wRow("TGrupos")
                        Case 1 : sGrupoNom = varibles_Publices.T_LETRAS(wRow("GrupoInicio"))
                        Case 2 : sGrupoNom = String.Format("{0:00}", wRow("GrupoInicio"))
                        Case Else : sGrupoNom = varibles_Publices.T_LETRAS_NUM(wRow("GrupoInicio"))
                    End Select
                End If

                bSigo = True
                iSecuencia = 0
                ' iSecuencia counts groups from 0 to NGrupos - 1, so NGrupos = 3 gives three
                ' inserts for the same k and matchday.
                Do While bSigo
                    sSql = "INSERT INTO " & tabla_calendario & " ("
                    sSql = sSql & "idCompe"
                    sSql = sSql & ",idCal"
                    sSql = sSql & ",CodFase"
                    sSql = sSql & ",Jornada"
                    sSql = sSql & ",nbLoc"
                    sSql = sSql & ",nbVis"
                    sSql = sSql & ",idLoc"
                    sSql = sSql & ",idVis"
                    sSql = sSql & ",Grupo"
                    sSql = sSql & ",PuestoFinal"
                    sSql = sSql & ",Orden"
                    sSql = sSql & ",idCalOpta"
                    sSql = sSql & ") VALUES ("
                    sSql = sSql & Trim(CStr(wRow("idCompe")))
                    ' idCal is requested anew for every inserted row rather than computed once per
                    ' phase.
                    sSql = sSql & "," & Trim(CStr(Sacar_Maximo_id_Tabla_Calendario(tabla_calendario, "idCal", wRow("idCompe"))))
                    sSql = sSql & "," & Trim(CStr(wRow("CodFase")))
                    sSql = sSql & "," & Trim(CStr(j))
                    If j Mod 2 <> 0 Then
                        ' Match k pairs positions 2k-1 and 2k. With group label "A", CodFase 3 and
                        ' k = 3, the names are "AC05" and "AC06".
                        sSql = sSql & ",'" & sGrupoNom & sFase & String.Format("{0:00}", (k * 2) - 1) & "'"
                        sSql = sSql & ",'" & sGrupoNom & sFase & String.Format("{0:00}", k * 2) & "'"
                        ' Placeholder ids are -(iSecuencia*10000) - CodFase*1000 - position. For
                        ' example, the second group (iSecuencia 1), CodFase 2 and k = 3 give
                        ' -12005 and -12006. Because they are negative, Calendario_Existe_Cuadro
                        ' treats them as not real.
                        sSql = sSql & "," & Trim(CStr(((0 - (iSecuencia * 10000)) - (wRow("CodFase") * 1000)) - ((k * 2) - 1)))
                        sSql = sSql & "," & Trim(CStr(((0 - (iSecuencia * 10000)) - (wRow("CodFase") * 1000)) - (k * 2)))
                    Else
                        sSql = sSql & ",'" & sGrupoNom & sFase & String.Format("{0:00}", (k * 2) - 1) & "'"
                        sSql = sSql & ",'" & sGrupoNom & sFase & String.Format("{0:00}", k * 2) & "'"
                        sSql = sSql & "," & Trim(CStr(((0 - (iSecuencia * 10000)) - (wRow("CodFase") * 1000)) - ((k * 2) - 1)))
                        sSql = sSql & "," & Trim(CStr(((0 - (iSecuencia * 10000)) - (wRow("CodFase") * 1000)) - (k * 2)))
                    End If
                    sSql = sSql & ",'" & sGrupoNom & "'"
                    ' sGrupoNom is replaced here after the team names and the Grupo column are
                    ' built, so the next group's team names use GrupoInicio + iSecuencia + 1.
                    If wRow("NGrupos") <> 0 Then
                        Select Case wRow("TGrupos")
                            Case 1 : sGrupoNom = varibles_Publices.T_LETRAS(wRow("GrupoInicio") + iSecuencia + 1)
                            Case 2 : sGrupoNom = String.Format("{0:00}", wRow("GrupoInicio") + iSecuencia + 1)
                            Case Else : sGrupoNom = varibles_Publices.T_LETRAS_NUM(wRow("GrupoInicio") + iSecuencia + 1)
                        End Select
                    End If
                    ' When TFases is 3 the bare column name Orden goes into the VALUES list;
                    ' otherwise the match number k is used.
                    sSql = sSql & ",0"          '-- PuestoFinal
                    If wRow("TFases") = 3 Then      ' 3 Fase regular
                        sSql = sSql & ",Orden"
                    Else
                        sSql = sSql & "," & Trim(CStr(k))    ' Orden
                    End If
                    sSql = sSql & ",-1"         ' idCalOpta
                    sSql = sSql & ")"
                    Try
                        Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                        Exit Sub
                    End Try

                    ' With no groups the loop ends after one insert. Otherwise it ends once
                    ' iSecuencia reaches NGrupos.
                    If wRow("NGrupos") = 0 Then
                        bSigo = False
                    Else
                        iSecuencia = iSecuencia + 1
                        If iSecuencia >= wRow("NGrupos") Then
                            bSigo = False
                        End If
                    End If
                Loop
            Next
        Next
    End Sub
    ''' <summary>
    ''' Expands each CalendarioDavis tie of one phase into five Calendario rows, numbered 1 to 5.
    ''' Each row links back to its tie through idCalDavis and copies the tie's matchday and group.
    ''' </summary>
    Sub Calendario_Crear_Partido_Ronda_Davis_MySQL(ByVal wrow As DataRow, ByVal iTem As Short, ByVal iTipoCompe As Short)
        Dim x As Integer
        Dim j As Short
        Dim iEncuentro As Short
        Dim sSql As String
        Dim rs As DataTable
        Dim sFase As String

        Select Case wrow("CodFase")
            Case 1 : sFase = "F"
            Case 2 : sFase = "S"
            Case 3 : sFase = "C"
            Case 4 : sFase = "O"
            Case Else : sFase = "E"
        End Select

        '--- Borrar datos primero
        sSql = "DELETE FROM Calendario"
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(wrow("idCompe")))
        sSql = sSql & "   AND codFase = " & Trim(CStr(wrow("CodFase")))
        Try
            Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        sSql = "SELECT * FROM CalendarioDavis"
        sSql = sSql & " WHERE idCompe = " & Trim(CStr(wrow("idCompe")))
        sSql = sSql & "   AND codFase = " & Trim(CStr(wrow("CodFase")))
        ' Ordering by idCal fixes the tie numbering used in the names below: the first tie read is
        ' tie 1.
        sSql = sSql & "   ORDER BY idCal"

        rs = New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            da.Fill(rs)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' iEncuentro numbers the ties 1, 2, 3 … in read order.
        iEncuentro = 0
        For x = 0 To rs.Rows.Count - 1
            iEncuentro = iEncuentro + 1
            For j = 1 To 5
                sSql = "INSERT INTO Calendario ("
                sSql = sSql & "idCompe"
                sSql = sSql & ",idCal"
                sSql = sSql & ",CodFase"
                sSql = sSql & ",Jornada"
                sSql = sSql & ",nbLoc"
                sSql = sSql & ",nbVis"
                sSql = sSql & ",idLoc"
                sSql = sSql & ",idVis"
                sSql = sSql & ",orden"
                sSql = sSql & ",idCalDavis"
                sSql = sSql & ",Grupo"
                sSql = sSql & ",idCalOpta"
                sSql = sSql & ") VALUES ("
                sSql = sSql & Trim(CStr(rs.Rows(x).Item("idCompe")))
                sSql = sSql & "," & Trim(CStr(Sacar_Maximo_id_Tabla_Calendario("Calendario", "idCal", rs.Rows(x).Item("idCompe"))))
                sSql = sSql & "," & Trim(CStr(rs.Rows(x).Item("CodFase")))
                sSql = sSql & "," & Trim(CStr(rs.Rows(x).Item("Jornada")))
                ' Tie iEncuentro uses positions 2e-1 and 2e, and row j uses 2j-1 and 2j. With
                ' sFase "S", tie 2 and row 3, the names are "S03_05" and "S04_06".
                sSql = sSql & ",'" & sFase & String.Format("{0:00}", iEncuentro * 2 - 1) & "_" & String.Format("{0:00}", j * 2 - 1) & "'"
                sSql = sSql & ",'" & Trim(sFase & String.Format("{0:00}", iEncuentro * 2) & "_" & String.Format("{0:00}", j * 2)) & "'"
                ' Each id is the tie's own id times -10, minus the row number. For example, a tie
                ' idLoc of 7 and j = 2 gives -72.
                sSql = sSql & "," & Trim(CStr(-rs.Rows(x).Item("idLoc") * 10 - j))
                sSql = sSql & "," & Trim(CStr(-rs.Rows(x).Item("idVis") * 10 - j))
                sSql = sSql & "," & Trim(CStr(1))
                sSql = sSql & "," & Trim(CStr(rs.Rows(x).Item("idCal")))
                ' Grupo is the one value sent through a positional ODBC parameter. AddWithValue
                ' below fills this single ?, so only its position matters, not its name.
                sSql = sSql & ",?"
                sSql = sSql & ",-1"         ' idCalOpta
                sSql = sSql & ")"
                Try
                    Dim cmd As New Odbc.OdbcCommand(sSql, odbcMysql)
                    cmd.Parameters.AddWithValue("Grupo", Trim(CStr(rs.Rows(x).Item("Grupo"))))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("sql = " & Trim(sSql) & ", Err: " & ex.ToString)
                    Exit Sub
                End Try

            Next
        Next
        rs = Nothing

    End Sub

End Module
