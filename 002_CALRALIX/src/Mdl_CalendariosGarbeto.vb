' Imports one competition's fixture list from an XML calendar file into database tables through
' the shared ODBC connection odbcMysql. CargarCalendarioGarbeto reads the general data node, makes
' sure the competition row exists through CompeticionDefinida, and deletes that competition's
' Calendario rows. It then walks the Fase, Jor and Par nodes and hands each match to
' AnadirPartido, which also adds any teams, stadiums and per-competition entries that are not yet
' stored. Every insert helper selects by key into a DataSet, adds a row only when nothing came
' back, and saves it through an adapter whose INSERT comes from an OdbcCommandBuilder. Most
' database errors are shown in message boxes rather than raised to the caller.
Imports System.Data.Odbc
Imports System.Xml


Module Mdl_CalendariosGarbeto

    Private XmlConfig As XmlDocument
    Private XmlComp As XmlNodeList
    Private XmlCalendario As XmlDocument
    Private XmlPartido As XmlNodeList
    ''' <summary>
    ''' Holds the Calendario/DG node list first and is then overwritten with the Fase node list,
    ''' which the phase loop iterates.
    ''' </summary>
    Private XmlFase As XmlNodeList
    Private XmlJornada As XmlNodeList
    ''' <summary>
    ''' Division and Temporada are set by CargarCalendarioGarbeto and read by AnadirPartido for the
    ''' season entries. They must be set before any match is added.
    ''' </summary>
    Private Division As Integer
    Private Temporada As Integer


    ''' <summary>
    ''' Loads szFile, registers the competition, clears its stored matches and re-imports every
    ''' match in file order. If the file cannot be loaded, a message is shown and nothing in the
    ''' database changes.
    ''' </summary>
    Public Sub CargarCalendarioGarbeto(szFile As String)
        Dim idCompe As Integer
        Dim idFase As Integer
        Dim Grupo As String
        Dim idJornada As Integer
        Dim idDeporte As Integer
        ' These Int16 counters cap each loop at 32767 nodes; a larger count overflows the
        ' increment.
        Dim i As Int16
        Dim j As Int16
        Dim k As Int16
        Dim sql As String

        Try
            XmlCalendario = New XmlDocument
            XmlCalendario.Load(szFile)
        Catch ex As Exception
            MsgBox("error cargando el archivo de calendario: " & szFile & ". ERROR:" & ex.ToString, MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End Try

        XmlFase = XmlCalendario.SelectNodes("Calendario/DG")
        'obtenemos los datos generales de la competicion
        idDeporte = Trim(XmlFase.Item(0).SelectSingleNode("@DEP").Value)
        ' The competition row may already have been inserted here even if reading @DIV or @TEMP
        ' below then fails.
        idCompe = CompeticionDefinida(XmlFase.Item(0))
        Division = Trim(XmlFase.Item(0).SelectSingleNode("@DIV").Value)
        Temporada = Trim(XmlFase.Item(0).SelectSingleNode("@TEMP").Value)

        ' CompeticionDefinida returns -1 when the competition cannot be looked up or defined.
        ' Division and Temporada are already set by this point.
        If idCompe < 0 Then Exit Sub 'hubo un error al definir la competicion

        'para cada competicion borramos los partidos del calendario
        sql = "DELETE FROM Calendario WHERE idCompe = " & Trim(idCompe)

        Try
            ' ExecuteNonQuery needs odbcMysql to be open already. On failure the import stops
            ' before any phase is read, but the competition row stays.
            Using adocmd As New OdbcCommand(sql, odbcMysql)
                adocmd.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            MsgBox("ERROR AL MODIFICAR EL NOMBRE DEL EQUIPO LOCAL EN CALENDARIO MYSQL" & vbCr & vbCr & ex.Message, MsgBoxStyle.Critical, "")
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Each Fase node supplies the phase id and an optional group, and these apply to all of
        ' its matchdays.
        XmlFase = XmlCalendario.SelectNodes("Calendario/Fase")
        Dim fasesPem As Int16 = XmlFase.Count

        ' A match that AnadirPartido cannot read, such as one with a missing or non-numeric @NES,
        ' is reported and left out; the import goes on with the next one.
        For i = 0 To XmlFase.Count - 1

            ' A phase without a numeric @ID throws out of this Sub. Phases handled before it stay
            ' stored, and the phases after it are not imported.
            idFase = Trim(XmlFase.Item(i).SelectSingleNode("@ID").Value)
            Try
                ' A missing @GR makes SelectSingleNode return Nothing, so .Value throws and the
                ' group falls back to an empty string.
                Grupo = Trim(XmlFase.Item(i).SelectSingleNode("@GR").Value)
            Catch ex As Exception
                Grupo = ""
            End Try

            XmlJornada = XmlFase.Item(i).SelectNodes("Jor")
            For j = 0 To XmlJornada.Count - 1
                ' Unlike match errors, a bad matchday @ID is not caught here and ends the whole
                ' import.
                idJornada = Trim(XmlJornada.Item(j).SelectSingleNode("@ID").Value)

                XmlPartido = XmlJornada.Item(j).SelectNodes("Par")
                For k = 0 To XmlPartido.Count - 1
                    Try
                        AnadirPartido(idDeporte, idCompe, idFase, idJornada, Grupo, XmlPartido.Item(k))
                    Catch ex As Exception
                        MsgBox("No se puede cargar el partido " & (k + 1) & " de la jornada " & idJornada & ". Error: " & ex.ToString, MsgBoxStyle.Critical, "Atención")
                    End Try
                Next k
            Next j
        Next i
    End Sub

    Public Function CompeticionDefinida(ByVal XmlDG As XmlNode) As Integer
        'si no esta definida la competicion la definimos y devolveremos el idcompe, sino devolvemos el idcompe que le corresponda
        Dim idCompe As Integer
        Dim sql As String

        Try
            ' A missing or non-numeric @ID is caught by the outer Catch, which yields -1.
            idCompe = Trim(XmlDG.SelectSingleNode("@ID").Value)
            CompeticionDefinida = idCompe
            sql = "SELECT * FROM Competiciones WHERE idCompe = " & Trim(idCompe)
            Dim adoDA As OdbcDataAdapter
            Dim adoDS As DataSet

            Try
                adoDA = New OdbcDataAdapter(sql, odbcMysql)
                ' Creating the builder attaches it to adoDA, so adoDA.Update below can generate
                ' the INSERT. The odbccmd variable itself is never read. The same pattern is used
                ' in every helper below.
                Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

                adoDS = New DataSet
                adoDA.Fill(adoDS)

            Catch ex As Exception
                CompeticionDefinida = -1
                MsgBox(ex.ToString)
                Exit Function
            End Try
            Dim adoRow As DataRow
            ' An existing competition is left untouched; its stored attributes are not refreshed
            ' from the XML.
            If adoDS.Tables(0).Rows.Count > 0 Then
                CompeticionDefinida = idCompe
            Else
                ' Every attribute read here goes through CInt. One that is missing or not numeric
                ' throws before the row is added, so the outer Catch reports it and returns -1.
                adoRow = adoDS.Tables(0).NewRow
                adoRow("idCompe") = idCompe
                adoRow("idDeporte") = CInt(Trim(XmlDG.SelectSingleNode("@DEP").Value))
                adoRow("nbCompe") = Trim(XmlDG.SelectSingleNode("@DES").Value)
                adoRow("Temporada") = CInt(Trim(XmlDG.SelectSingleNode("@TEMP").Value))
                adoRow("idEstado") = 0
                adoRow("idTipoEquipo") = CInt(Trim(XmlDG.SelectSingleNode("@TEQU").Value))
                adoRow("idTemporada") = 0
                adoRow("idTipoCompe") = CInt(Trim(XmlDG.SelectSingleNode("@TIP").Value))
                adoRow("Division") = CInt(Trim(XmlDG.SelectSingleNode("@DIV").Value))
                adoRow("Pais") = "ZZZ"
                adoRow("opcAgencia") = 0
                adoRow("idCompeUnico") = CInt(Trim(XmlDG.SelectSingleNode("@IDUNICO").Value))
                adoRow("JornadaInicio") = 1
                adoRow("Njornadas") = 99

                ' The detail row is saved only after the competition row has been saved.
                adoDS.Tables(0).Rows.Add(adoRow)

                CompeticionDefinida = idCompe

                Try
                    ' If either save throws, the function returns -1 and the caller stops the
                    ' import. An exception from inside the detail call lands in this same Catch.
                    adoDA.Update(adoDS)
                    DarAltaCompeticionesUIDDetalles(idCompe, adoRow("idCompeUnico"), adoRow("nbCompe"), adoRow("Temporada"), adoRow("idTipoCompe"))
                Catch ex As Exception
                    CompeticionDefinida = -1
                    MsgBox(ex.ToString)
                End Try
            End If

            adoDA = Nothing
            adoDS = Nothing
        Catch ex As Exception
            CompeticionDefinida = -1
            ' The message still names the competition when @DES is present, and shows an empty
            ' name when it is absent.
            MsgBox("No se puede definir la competicion " & Trim(If(XmlDG.SelectSingleNode("@DES") Is Nothing, "", XmlDG.SelectSingleNode("@DES").Value)) & ". Error: " & ex.ToString, MsgBoxStyle.Critical, "Atención")
        End Try
    End Function

    ''' <summary>
    ''' Adds one CompeticionesUID_Detalle row per idCompe when none exists yet. An existing row is
    ''' kept as it is, even if the other arguments differ.
    ''' </summary>
    Public Sub DarAltaCompeticionesUIDDetalles(idCompe As Integer, idCompeUnico As Integer, nbCompe As String, idTemp As Integer, idTipoCompe As Integer)
        Dim sql As String
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet

        sql = "SELECT * FROM CompeticionesUID_Detalle WHERE idCompe = " & Trim(idCompe)

        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow

        ' Rows.Count can only be zero or more, so this branch runs exactly when the select found
        ' nothing.
        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idCompe") = idCompe
            adoRow("idCompeUnico") = idCompeUnico
            adoRow("nbCompe") = nbCompe
            adoRow("Temporada") = idTemp
            adoRow("idTipoCompe") = idTipoCompe
            ' Pads idCompe to at least five digits. For example, 42 becomes "00042", while 123456
            ' stays "123456" because the format does not truncate.
            adoRow("nbDescri") = String.Format("{0:00000}", idCompe)
            adoRow("opcAgencia") = 2
            adoRow("ok") = -1
            adoDS.Tables(0).Rows.Add(adoRow)
            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub

    Public Sub AnadirPartido(ByVal idDeporte As Integer, ByVal idCompe As Integer, ByVal idFase As Integer, ByVal Jornada As Integer, ByVal Grupo As String, ByVal XmlPar As XmlNode)
        Dim sql As String
        Dim idCal As Integer
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet
        idCal = Trim(XmlPar.SelectSingleNode("@ID").Value)
        sql = "SElECT * FROM Calendario WHERE idCompe = " & Trim(idCompe) & " AND idCal = " & Trim(idCal)
        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow
        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idCompe") = idCompe
            adoRow("idCal") = idCal
            adoRow("codFase") = idFase
            adoRow("Jornada") = Jornada
            adoRow("Grupo") = Grupo
            'meter equipos si no estan 
            adoRow("idLoc") = Trim(XmlPar.SelectSingleNode("@CL").Value)
            adoRow("idVis") = Trim(XmlPar.SelectSingleNode("@CV").Value)
            adoRow("nbLoc") = Trim(XmlPar.SelectSingleNode("@EL").Value)
            ' adoRow("idLoc") holds the trimmed string from @CL, and it is converted back to
            ' Integer when passed here. A non-numeric value throws at this call.
            ComprobarEquipo(idDeporte, adoRow("idLoc"), adoRow("nbLoc"))
            ' Uses the module-level Temporada and Division. Calling this Sub before
            ' CargarCalendarioGarbeto sets them stores whatever values they hold.
            AnadirEquipo_Equ_Tem(idCompe, adoRow("idLoc"), adoRow("nbLoc"), Temporada, Division)
            adoRow("nbVis") = Trim(XmlPar.SelectSingleNode("@EV").Value)
            ComprobarEquipo(idDeporte, adoRow("idVis"), adoRow("nbVis"))
            AnadirEquipo_Equ_Tem(idCompe, adoRow("idVis"), adoRow("nbVis"), Temporada, Division)
            adoRow("idEstado") = Trim(XmlPar.SelectSingleNode("@CES").Value)
            ' Rearranges characters 1-2, 4-5 and 7-10 of @FEC, so a DD/MM/YYYY value becomes
            ' YYYYMMDD. The separators are dropped, whatever characters they are.
            adoRow("Fecha") = Mid(Trim(XmlPar.SelectSingleNode("@FEC").Value), 7, 4) & Mid(Trim(XmlPar.SelectSingleNode("@FEC").Value), 4, 2) & Mid(Trim(XmlPar.SelectSingleNode("@FEC").Value), 1, 2)
            adoRow("Hora") = Trim(XmlPar.SelectSingleNode("@HOR").Value)
            adoRow("ResLoc") = Trim(XmlPar.SelectSingleNode("@GL").Value)
            adoRow("ResVis") = Trim(XmlPar.SelectSingleNode("@GV").Value)
            adoRow("PaisLoc") = Trim(XmlPar.SelectSingleNode("@PAISL").Value)
            adoRow("PaisVis") = Trim(XmlPar.SelectSingleNode("@PAISV").Value)
            adoRow("FechaUTC") = Trim(XmlPar.SelectSingleNode("@TUTC").Value)
            'meter estadios si no estan
            adoRow("idEstadio") = CInt(Trim(XmlPar.SelectSingleNode("@NES").Value))
            ' The stadium name from @EST is used only when the stadium is new. An existing
            ' Estadios row keeps its name.
            ComprobarEstadio(idDeporte, adoRow("idEstadio"), Trim(XmlPar.SelectSingleNode("@EST").Value))
            AnadirEstadio_Est_Tem(idDeporte, idCompe, adoRow("idEstadio"), Temporada)
            adoDS.Tables(0).Rows.Add(adoRow)
            ' A failed save is shown but not raised, so the caller does not report that match as
            ' skipped.
            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub

    ''' <summary>
    ''' Adds a stadium with the given id, sport and name when the id is not in Estadios. Pais is
    ''' always the fixed value "ZZZ".
    ''' </summary>
    Public Sub ComprobarEstadio(ByVal idDeporte As Integer, ByVal idEstadio As Integer, ByVal nbEstadio As String)
        Dim sql As String
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet

        sql = "SELECT * FROM Estadios WHERE idEstadio = " & Trim(idEstadio)

        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow

        ' The existence check uses idEstadio alone, so a stadium id already stored under another
        ' sport is reused as it is.
        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idEstadio") = idEstadio
            adoRow("idDeporte") = idDeporte
            adoRow("nbEstadio") = nbEstadio
            adoRow("Pais") = "ZZZ"
            adoDS.Tables(0).Rows.Add(adoRow)
            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub

    ''' <summary>
    ''' Adds a team to Equipos when its id is absent. The name is used only on insert, and Pais and
    ''' idTipoEquipo get fixed values.
    ''' </summary>
    Public Sub ComprobarEquipo(ByVal idDeporte As Integer, ByVal idEquipo As Integer, ByVal nbEquipo As String)
        Dim sql As String
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet

        sql = "SELECT * FROM Equipos WHERE idEquipo = " & Trim(idEquipo)

        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow

        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idEquipo") = idEquipo
            adoRow("idDeporte") = idDeporte
            adoRow("nbEquipo") = nbEquipo
            adoRow("Pais") = "ZZZ"
            adoRow("idTipoEquipo") = 1
            adoDS.Tables(0).Rows.Add(adoRow)

            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub

    ''' <summary>
    ''' Registers a team once per competition in EquiposTemporadas, together with the season,
    ''' division and team name passed in.
    ''' </summary>
    Public Sub AnadirEquipo_Equ_Tem(ByVal idCompe As Integer, ByVal idEquipo As Integer, ByVal nbEquipo As String, ByVal Temp As Integer, ByVal Div As Integer)
        Dim sql As String
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet

        ' The key is idCompe plus idEquipo. A team already registered for the competition keeps
        ' its first name, division and season.
        sql = "SELECT * FROM EquiposTemporadas WHERE idCompe = " & Trim(idCompe) & " AND idEquipo = " & Trim(idEquipo)

        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow

        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idCompe") = idCompe
            adoRow("idEquipo") = idEquipo
            adoRow("Division") = Div
            adoRow("Temporada") = Temp
            adoRow("nbEquipoTem") = nbEquipo
            ' idDeporte is always stored as 0 in this table, whatever sport the competition has.
            adoRow("idDeporte") = 0
            adoDS.Tables(0).Rows.Add(adoRow)
            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub


    ''' <summary>
    ''' Registers a stadium once per competition in EstadiosTemporadas, recording the season and
    ''' sport passed in.
    ''' </summary>
    Public Sub AnadirEstadio_Est_Tem(ByVal idDeporte As Integer, ByVal idCompe As Integer, ByVal idEstadio As Integer, ByVal Temp As Integer)
        Dim sql As String
        Dim adoDA As OdbcDataAdapter
        Dim adoDS As DataSet

        ' The key is idCompe plus idEstadio, so a stadium used by many matches of a competition
        ' gets a single row.
        sql = "SELECT * FROM EstadiosTemporadas WHERE idCompe = " & Trim(idCompe) & " AND idEstadio = " & Trim(idEstadio)

        Try
            adoDA = New OdbcDataAdapter(sql, odbcMysql)
            Dim odbccmd As OdbcCommandBuilder = New OdbcCommandBuilder(adoDA)

            adoDS = New DataSet
            adoDA.Fill(adoDS)

        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        End Try

        Dim adoRow As DataRow

        If adoDS.Tables(0).Rows.Count <= 0 Then
            adoRow = adoDS.Tables(0).NewRow
            adoRow("idCompe") = idCompe
            adoRow("idEstadio") = idEstadio
            adoRow("Temporada") = Temp
            adoRow("idDeporte") = idDeporte
            adoDS.Tables(0).Rows.Add(adoRow)
            Try
                adoDA.Update(adoDS)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End If

        adoDA = Nothing
        adoDS = Nothing
    End Sub

End Module
