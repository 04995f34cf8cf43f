Imports Xunit

''' <summary>
''' The CNC calendar import (FrmCargaCNC → Mdl_CalendariosGarbeto.CargarCalendarioGarbeto,
''' once per chosen file). Own rows: competition 992301 of sport 992, teams 992311-992313, stadium
''' 992321; files CNC_992301*.xml in the run folder.
''' </summary>
Public Class CargaCNCTests

    ''' <summary>
    ''' CompeticionesTests.Borrar_Filas already covers competition 992301 with its calendar and
    ''' season rows. The teams, the stadium and its season rows are cleared here.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        CompeticionesTests.Borrar_Filas()
        Ejecutar("DELETE FROM Equipos WHERE idEquipo BETWEEN 992311 AND 992313")
        Ejecutar("DELETE FROM Estadios WHERE idEstadio = 992321")
        Ejecutar("DELETE FROM EstadiosTemporadas WHERE idCompe = 992301")
    End Sub

    Private Shared Function Fichero(ByVal sNombre As String, ByVal sPartidos As String) As String
        ' The file is written in the current folder and handed to the loader as a full path.
        Dim sPath As String = IO.Path.GetFullPath(sNombre)
        ' Competition 992301 of sport 992, season 2099, unique id 992301, with every match in
        ' round 1 of phase 0, group A.
        IO.File.WriteAllText(sPath, "<Calendario><DG ID=""992301"" DEP=""992"" DES=""TESTCJA CNC"" TEMP=""2099"" TEQU=""1"" TIP=""1"" DIV=""1"" IDUNICO=""992301""/>" &
                             "<Fase ID=""0"" GR=""A""><Jor ID=""1"">" & sPartidos & "</Jor></Fase></Calendario>")
        Return sPath
    End Function

    Private Shared Function Partido(ByVal id As Integer, ByVal idLoc As Integer, ByVal idVis As Integer) As String
        ' Local and visitor names are "TESTCJA E" plus the id, all on 15/03/2099 at stadium
        ' 992321. Partido(1, 992311, 992312) is the match the first test expects as idCal 1, with
        ' nbLoc "TESTCJA E992311" and date 20990315.
        Return "<Par ID=""" & id & """ CL=""" & idLoc & """ CV=""" & idVis & """ EL=""TESTCJA E" & idLoc & """ EV=""TESTCJA E" & idVis & """ CES=""0"" FEC=""15/03/2099"" HOR=""2000""" &
               " GL=""0"" GV=""0"" PAISL=""ESP"" PAISV=""ESP"" TUTC=""2099-03-15T19:00"" NES=""992321"" EST=""TESTCJA ESTADIO""/>"
    End Function

    <Fact>
    Public Sub Carga_un_calendario_y_al_recargarlo_lo_reemplaza()
        Conectar()
        Borrar_Filas()
        Try
            CargarCalendarioGarbeto(Fichero("CNC_992301.xml", Partido(1, 992311, 992312)))
            Assert.Equal("TESTCJA CNC:992:1", Valor("SELECT CONCAT(nbCompe, ':', idDeporte, ':', idTipoCompe) FROM Competiciones WHERE idCompe = 992301"))
            ' The unique id is taken from IDUNICO, and opcAgencia is 2 for this load.
            Assert.Equal("992301:2", Valor("SELECT CONCAT(idCompeUnico, ':', opcAgencia) FROM CompeticionesUID_Detalle WHERE idCompe = 992301"))
            Assert.Equal("A:TESTCJA E992311:20990315:992321", Valor("SELECT CONCAT(Grupo, ':', nbLoc, ':', Fecha, ':', idEstadio) FROM Calendario WHERE idCompe = 992301 AND idCal = 1"))
            ' One season row for each team of the single match.
            Assert.Equal(2, CInt(Valor("SELECT COUNT(*) FROM EquiposTemporadas WHERE idCompe = 992301")))
            Assert.Equal("TESTCJA ESTADIO", Valor("SELECT nbEstadio FROM Estadios WHERE idEstadio = 992321"))

            ' The same competition loaded again: its calendar is the new file's only.
            CargarCalendarioGarbeto(Fichero("CNC_992301b.xml", Partido(2, 992313, 992311)))
            ' Match 1 of the first file is gone; only idCal 2, with local 992313, remains.
            Assert.Equal("2:992313", Valor("SELECT GROUP_CONCAT(idCal, ':', idLoc) FROM Calendario WHERE idCompe = 992301"))
            ' The second load created 992313 and kept 992311 and 992312.
            Assert.Equal(3, CInt(Valor("SELECT COUNT(*) FROM Equipos WHERE idEquipo BETWEEN 992311 AND 992313 AND idDeporte = 992")))
        Finally
            Borrar_Filas()
        End Try
    End Sub

    <Fact>
    Public Sub Fichero_no_xml_no_carga_nada_y_partido_incompleto_se_salta()
        Conectar()
        Borrar_Filas()
        Try
            Using reloj As New EquiposTests.Mensajes
                ' The element is cut off before its end; afterwards not even the competition row
                ' exists.
                IO.File.WriteAllText("CNC_992301c.xml", "<Calendario><DG ID=""992301""")
                CargarCalendarioGarbeto(IO.Path.GetFullPath("CNC_992301c.xml"))
            End Using
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM Competiciones WHERE idCompe = 992301")))

            ' A match without its state (CES) is reported and left out; the matches around it load.
            Dim sPath As String = Fichero("CNC_992301d.xml", Partido(1, 992311, 992312) & Replace(Partido(2, 992313, 992311), " CES=""0""", "") & Partido(3, 992312, 992313))
            Using msg As New EquiposTests.Mensajes
                CargarCalendarioGarbeto(sPath)
                Assert.Single(msg.Textos)
            End Using
            ' The skipped match leaves a gap, so only idCal 1 and 3 are stored.
            Assert.Equal("1,3", Valor("SELECT GROUP_CONCAT(idCal ORDER BY idCal) FROM Calendario WHERE idCompe = 992301"))
        Finally
            Borrar_Filas()
        End Try
    End Sub

End Class
