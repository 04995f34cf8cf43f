Imports System.Data.Odbc

Module Modulos_sql_Jugadores

    ''' <summary>
    ''' Bound grid of players. With iEqu > 0 the players of that team (iTipEqu 2: of that national
    ''' team, idEquipoSeleccion); otherwise every player of the sport CodigoDeporte. sWhere is
    ''' appended and must start with AND. bCongelar freezes Dorsal, DorsalSeleccion and nbJugador.
    ''' </summary>
    Public Sub Cargar_Jugadores_DataGrid(ByVal dgv As DataGridView, ByVal iEqu As Integer, ByVal iTipEqu As Int16, _
                                         ByVal sWhere As String, ByVal bCongelar As Boolean)

        Dim ds1 As New DataSet
        Dim sqltmp As String

        ' Dorsal, DorsalSeleccion and nbJugador must stay the first three columns. Setting Frozen
        ' on a DataGridView column also freezes every column to its left, so bCongelar only pins
        ' these three while they lead the grid.
        sqltmp = "SELECT JUG.Dorsal"
        sqltmp = sqltmp & ", JUG.DorsalSeleccion"
        sqltmp = sqltmp & ", JUG.nbJugador"
        ' The position comes from ConceptosDeportes rows of idTipo 1 for the player's own sport.
        ' LEFT JOIN plus IFNULL keep players with no position or no team and show an empty name
        ' for them.
        sqltmp = sqltmp & ", IFNULL(DEM.nbConcepto,'') as nbDemarcacion"
        sqltmp = sqltmp & ", IFNULL(EQU.nbEquipo,'') as nbEquipo"
        sqltmp = sqltmp & ", IFNULL(EQU.abrEquipo,'') as abrEquipo"
        sqltmp = sqltmp & ", JUG.idJugador, JUG.ncJugador, JUG.abrJugador, JUG.idEquipo, JUG.idEquipoPlantilla"
        sqltmp = sqltmp & ", JUG.idDeporte, JUG.Pais, JUG.PaisNac, JUG.LocalidadNac, JUG.ProvinciaNac, JUG.FechaNac"
        sqltmp = sqltmp & ", JUG.Altura, JUG.Peso, JUG.idDemarcacion, JUG.idDemarcacionDet, JUG.InternacionalNro"
        sqltmp = sqltmp & ", JUG.InternacionalDebut, JUG.idJugadorGSM, JUG.idJugadorOpta, JUG.idConcepto2"
        sqltmp = sqltmp & " FROM Jugadores JUG"
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = JUG.idEquipo"
        sqltmp = sqltmp & " LEFT OUTER JOIN ConceptosDeportes DEM ON DEM.idConcepto = JUG.idDemarcacion"
        sqltmp = sqltmp & "                                    AND DEM.idTipo = 1"
        sqltmp = sqltmp & "                                    AND DEM.idDeporte = JUG.idDeporte"
        ' This condition gives the query a WHERE, so each later filter, including the caller's
        ' sWhere, can be appended starting with AND.
        sqltmp = sqltmp & " WHERE JUG.idJugador IS NOT NULL"

        ' Each path adds exactly one placeholder, which matches the single parameter bound below.
        ' For example, iEqu 12 with iTipEqu 2 filters idEquipoSeleccion = 12, and iEqu 0 filters
        ' idDeporte = CodigoDeporte.
        If iEqu > 0 Then
            If iTipEqu = 2 Then
                sqltmp = sqltmp & " AND JUG.idEquipoSeleccion = ?"
            Else
                sqltmp = sqltmp & " AND JUG.idEquipo = ?"
            End If
        Else
            sqltmp = sqltmp & " AND JUG.idDeporte = ?"
        End If

        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY JUG.nbJugador"

        ' odbcAdapter is not a local, so after the call it still holds this adapter. ODBC matches
        ' ? placeholders by position, so the parameter name "id" has no effect.
        odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
        odbcAdapter.SelectCommand.Parameters.AddWithValue("id", If(iEqu > 0, iEqu, CodigoDeporte))

        ' If Fill fails, the message is shown and the method returns before the formatting below,
        ' so the grid keeps its previous data and layout.
        Try
            odbcAdapter.Fill(ds1)
            dgv.DataSource = ds1.Tables(0).DefaultView()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' These columns are found by the names the SELECT produces, so renaming a field or alias
        ' in the query breaks these lines.
        dgv.Columns("Dorsal").Width = 40
        dgv.Columns("DorsalSeleccion").Width = 40
        dgv.Columns("nbJugador").Width = 200
        dgv.Columns("idJugador").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idJugador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("Dorsal").Frozen = bCongelar
        dgv.Columns("DorsalSeleccion").Frozen = bCongelar
        dgv.Columns("nbJugador").Frozen = bCongelar

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Fifteen unbound columns in the COL_JUG_SEL_* layout (VARIBLES_PUBLICES), column 5 the
    ''' button. Earlier columns are removed first, so it can be called again for the same grid.
    ''' </summary>
    Public Sub Cargar_Jugadores_Seleccion_Datagrid_Cabeceras(ByVal dgv As DataGridView, ByVal bReadOnly As Boolean)

        ' The two arrays are parallel and follow the COL_JUG_SEL_* indices. The fill routine
        ' writes cells by those indices, so adding or moving a name means updating both arrays and
        ' the constants together.
        Dim sNombres() As String = {"Dorsal", "Demarcacion", "nbJugador", "nbEquipoPlantilla", "nbEquipo", "Boton", "FechaNac", "Altura", _
                                    "Peso", "InternacionalNro", "idJugador", "DorsalSeleccion", "idEquipo", "idEquipoPlantilla", "idDemarcacion"}
        Dim sCabeceras() As String = {"Dorsal", "Dem.", "Jugador", "Plantilla", "Equipo", "", "F.Nac.", "Altura", _
                                      "Peso", "Internac.", "idJugador", "Dorsal Sel.", "idEquipo", "idPlantilla", "idDem."}
        Dim col(sNombres.Length - 1) As DataGridViewColumn

        ' DataSource is cleared first because rows of a data-bound grid cannot be removed with
        ' Rows.Clear. This lets a grid filled earlier by Cargar_Jugadores_DataGrid be turned into
        ' this unbound layout.
        dgv.DataSource = Nothing
        dgv.Rows.Clear()
        dgv.Columns.Clear()

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = bReadOnly

        ' Every column starts at 50 px. The lines after AddRange widen only the visible text
        ' columns, so the id columns keep 50.
        For i As Short = 0 To col.Length - 1
            ' Only the column at index COL_JUG_SEL_BTN becomes a button column; the other fourteen
            ' are text columns.
            If i = COL_JUG_SEL_BTN Then
                col(i) = New DataGridViewButtonColumn
            Else
                col(i) = New DataGridViewTextBoxColumn
            End If
            col(i).Name = sNombres(i)
            col(i).HeaderText = sCabeceras(i)
            col(i).Width = 50
        Next
        dgv.Columns.AddRange(col)

        dgv.Columns(COL_JUG_SEL_DOR).Width = 40
        dgv.Columns(COL_JUG_SEL_DEM).Width = 35
        dgv.Columns(COL_JUG_SEL_JUG).Width = 200
        dgv.Columns(COL_JUG_SEL_PLA).Width = 120
        dgv.Columns(COL_JUG_SEL_EQU).Width = 120
        dgv.Columns(COL_JUG_SEL_BTN).Width = 70
        dgv.Columns(COL_JUG_SEL_FECHANAC).Width = 70

        dgv.Columns(COL_JUG_SEL_IDJUG).DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns(COL_JUG_SEL_IDJUG).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Players of sport iDep (all sports if 0 or less) filtered by sWhere, one row each in the
    ''' Cabeceras layout. With iEqu > 0 the number shown is DorsalSeleccion for the players called up
    ''' by that national team (idEquipoSeleccion) and Dorsal for the rest.
    ''' </summary>
    Public Sub Cargar_Jugadores_Seleccion_Datagrid(ByVal dgv As DataGridView, ByVal iDep As Integer, ByVal iEqu As Integer, _
                                                   ByVal sEqu As String, ByVal sWhere As String, ByVal sTextoBoton As String)
        ' -1 as iEquFiltro means no team filter. iEqu only decides which number is shown, so
        ' players of every team of the sport still appear.
        Cargar_Jugadores_Seleccion(dgv, iDep, iEqu, -1, sWhere, sTextoBoton)
    End Sub

    ''' <summary>
    ''' Players of sport iDep (all when 0) and of team iEquFiltro when above 0; with iEquDorsal above
    ''' 0 the number shown is DorsalSeleccion for the players called up by that national team.
    ''' </summary>
    Private Sub Cargar_Jugadores_Seleccion(ByVal dgv As DataGridView, ByVal iDep As Integer, ByVal iEquDorsal As Integer, _
                                           ByVal iEquFiltro As Integer, ByVal sWhere As String, ByVal sTextoBoton As String)

        Dim sqltmp As String
        Dim valores As New List(Of Object)

        ' Values go into valores in the same order as their ? placeholders appear in the text. The
        ' dorsal placeholder sits in the SELECT, before every WHERE placeholder, so it must be
        ' added first. For example, iEquDorsal 7 and iDep 1 give {7, 1}.
        If iEquDorsal > 0 Then
            sqltmp = "SELECT IF(JUG.idEquipoSeleccion = ?, JUG.DorsalSeleccion, JUG.Dorsal) as Dorsal"
            valores.Add(iEquDorsal)
        Else
            sqltmp = "SELECT JUG.Dorsal"
        End If
        ' The first four columns vary by caller, and the shared tail starts with a comma, so it
        ' must be appended right after them.
        sqltmp = sqltmp & ", JUG.idDemarcacion, JUG.idEquipo, JUG.idEquipoPlantilla"
        sqltmp = sqltmp & Sacar_Select_Jugadores_Seleccion()
        sqltmp = sqltmp & " FROM Jugadores JUG"
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = JUG.idEquipo"
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos PLA ON PLA.idEquipo = JUG.idEquipoPlantilla"
        sqltmp = sqltmp & " WHERE JUG.idJugador IS NOT NULL"
        ' When iDep is 0 or less, no sport filter and no value are added, so players of all sports
        ' are listed.
        If iDep > 0 Then
            sqltmp = sqltmp & " AND JUG.idDeporte = ?"
            valores.Add(iDep)
        End If
        If iEquFiltro > 0 Then
            sqltmp = sqltmp & " AND JUG.idEquipo = ?"
            valores.Add(iEquFiltro)
        End If
        ' sWhere is pasted in as text, not bound, so it must be a complete condition that starts
        ' with AND.
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If
        sqltmp = sqltmp & " ORDER BY JUG.nbJugador"

        Llenar_Jugadores_Seleccion_Datagrid(dgv, sqltmp, sTextoBoton, valores)

    End Sub

    ''' <summary>
    ''' Players registered in competition iCom (JugadoresTemporadas), of team iEqu when above 0:
    ''' number, team, squad and position come from the registration.
    ''' </summary>
    Public Sub Cargar_Jugadores_Seleccion_Datagrid_Competicion(ByVal iCom As Integer, ByVal dgv As DataGridView, ByVal iEqu As Integer, _
                                                               ByVal sWhere As String, ByVal sTextoBoton As String)

        Dim sqltmp As String
        ' iCom goes in first because TEM.idCompe = ? is the first placeholder. The team value, if
        ' any, follows it.
        Dim valores As New List(Of Object) From {iCom}

        sqltmp = "SELECT TEM.Dorsal"
        ' NULLIF turns a position of 0 into NULL, so IFNULL falls back to the player's own
        ' position. For example, idPuesto 0 with idDemarcacion 3 gives 3, and idPuesto 5 gives 5.
        sqltmp = sqltmp & ", IFNULL(NULLIF(TEM.idPuesto,0), JUG.idDemarcacion) as idDemarcacion"
        sqltmp = sqltmp & ", TEM.idEquipo, TEM.idEquipoPlantilla"
        sqltmp = sqltmp & Sacar_Select_Jugadores_Seleccion()
        sqltmp = sqltmp & " FROM JugadoresTemporadas TEM"
        ' The INNER JOIN drops registrations whose player row does not exist. Teams and squads use
        ' LEFT JOINs, so missing ones only show as empty names.
        sqltmp = sqltmp & " INNER JOIN Jugadores JUG ON JUG.idJugador = TEM.idJugador"
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = TEM.idEquipo"
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos PLA ON PLA.idEquipo = TEM.idEquipoPlantilla"
        sqltmp = sqltmp & " WHERE TEM.idCompe = ?"
        If iEqu > 0 Then
            sqltmp = sqltmp & " AND TEM.idEquipo = ?"
            valores.Add(iEqu)
        End If
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If
        sqltmp = sqltmp & " ORDER BY JUG.nbJugador"

        Llenar_Jugadores_Seleccion_Datagrid(dgv, sqltmp, sTextoBoton, valores)

    End Sub

    ''' <summary>
    ''' Players for the lists screen: of team iEqu when above 0, sIdsListas (" AND idJugador IN(...)")
    ''' limits them to the list's items.
    ''' </summary>
    Public Sub Cargar_Jugadores_Listas_Datagrid(ByVal dgv As DataGridView, ByVal iDep As Integer, ByVal iEqu As Integer, _
                                                ByVal sWhere As String, ByVal sIdsListas As String, ByVal sTextoBoton As String)
        ' -1 as iEquDorsal always shows JUG.Dorsal, while iEqu becomes the team filter. When both
        ' sWhere and sIdsListas are empty the joined text is one space, which the Trim test skips.
        Cargar_Jugadores_Seleccion(dgv, iDep, -1, iEqu, sWhere & " " & sIdsListas, sTextoBoton)
    End Sub

    Public Sub Cargar_Jugadores_Listas_Datagrid_Competicion(ByVal iCom As Integer, ByVal dgv As DataGridView, ByVal iEqu As Integer, _
                                                            ByVal sWhere As String, ByVal sTextoBoton As String)
        ' Lists the same players as the selection grid for a competition, with the same columns
        ' and filters.
        Cargar_Jugadores_Seleccion_Datagrid_Competicion(iCom, dgv, iEqu, sWhere, sTextoBoton)
    End Sub

    ''' <summary>
    ''' The fill routine reads the columns of this tail by name, including the nbEquipo and
    ''' nbEquipoPlantilla aliases, so every query that uses it must also join EQU and PLA.
    ''' </summary>
    Private Function Sacar_Select_Jugadores_Seleccion() As String
        Dim sqltmp As String
        sqltmp = ", JUG.nbJugador, JUG.FechaNac, JUG.Altura, JUG.Peso, JUG.InternacionalNro, JUG.idJugador, JUG.DorsalSeleccion"
        sqltmp = sqltmp & ", IFNULL(EQU.nbEquipo,'') as nbEquipo"
        sqltmp = sqltmp & ", IFNULL(PLA.nbEquipo,'') as nbEquipoPlantilla"
        Return sqltmp
    End Function

    Private Sub Llenar_Jugadores_Seleccion_Datagrid(ByVal dgv As DataGridView, ByVal sqltmp As String, ByVal sTextoBoton As String, ByVal valores As List(Of Object))

        Dim dt As DataTable
        Dim i As Integer
        Dim iRow As Integer

        ' Cells are written by COL_JUG_SEL_* index, so the grid must already have the Cabeceras
        ' layout. The rows are cleared before the query, so a failed query leaves the grid empty.
        dgv.Rows.Clear()
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sqltmp, odbcMysql)
            For Each v As Object In valores
                ' Every parameter gets the name "?"; only the order of valores decides which
                ' placeholder each value fills.
                da.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To dt.Rows.Count - 1
            iRow = dgv.Rows.Add()
            dgv(COL_JUG_SEL_DOR, iRow).Value = Trim(dt.Rows(i).Item("Dorsal"))
            ' The position id fills both the Dem. column and the hidden idDem. column, so the
            ' visible column shows the id, not a position name.
            dgv(COL_JUG_SEL_DEM, iRow).Value = Trim(dt.Rows(i).Item("idDemarcacion"))
            dgv(COL_JUG_SEL_JUG, iRow).Value = Trim(dt.Rows(i).Item("nbJugador"))
            dgv(COL_JUG_SEL_PLA, iRow).Value = Trim(dt.Rows(i).Item("nbEquipoPlantilla"))
            dgv(COL_JUG_SEL_EQU, iRow).Value = Trim(dt.Rows(i).Item("nbEquipo"))
            ' Every row's button shows the same caller-supplied text.
            dgv(COL_JUG_SEL_BTN, iRow).Value = sTextoBoton
            dgv(COL_JUG_SEL_FECHANAC, iRow).Value = Trim(dt.Rows(i).Item("FechaNac"))
            dgv(COL_JUG_SEL_ALTURA, iRow).Value = Trim(dt.Rows(i).Item("Altura"))
            dgv(COL_JUG_SEL_PESO, iRow).Value = Trim(dt.Rows(i).Item("Peso"))
            dgv(COL_JUG_SEL_NROINT, iRow).Value = Trim(dt.Rows(i).Item("InternacionalNro"))
            dgv(COL_JUG_SEL_IDJUG, iRow).Value = Trim(dt.Rows(i).Item("idJugador"))
            dgv(COL_JUG_SEL_DORSEL, iRow).Value = Trim(dt.Rows(i).Item("DorsalSeleccion"))
            dgv(COL_JUG_SEL_IDEQU, iRow).Value = Trim(dt.Rows(i).Item("idEquipo"))
            dgv(COL_JUG_SEL_IDPLA, iRow).Value = Trim(dt.Rows(i).Item("idEquipoPlantilla"))
            dgv(COL_JUG_SEL_IDDEM, iRow).Value = Trim(dt.Rows(i).Item("idDemarcacion"))
        Next i
        dt = Nothing

        dgv.ClearSelection()

    End Sub

End Module
