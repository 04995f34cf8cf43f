''' <summary>
''' Fills a read-only DataGridView with teams and builds team filters for a competition.
''' Cargar_Equipos_DataGrid builds one SELECT over Equipos, LEFT JOINed to the division, sport,
''' stadium, president and coach tables. It adds optional sport, team-type and caller-supplied
''' conditions, runs the query through the shared odbcMysql connection and formats the resulting
''' columns. Sacar_Where_Equipos_Temporadas reads EquiposTemporadas for one competition and turns
''' its team ids into an idEquipo condition string.
''' </summary>
Module Modulos_sql_Equipos


    ''' <summary>
    ''' An iDep of zero or less means every sport, and an iTipEqu of -1 means every team type.
    ''' sWhere is appended verbatim after the built conditions.
    ''' </summary>
    Public Sub Cargar_Equipos_DataGrid(ByVal dgv As DataGridView,
                                       ByVal iDep As Int16,
                                       ByVal iTipEqu As Int16,
                                       ByVal sWhere As String)


        Dim ds As New DataSet
        ' Fixed type code compared with CON.idTipo, so that only division concepts of this type
        ' can join.
        Dim iTipDiv As Int16 = 5
        Dim sSql As String
        ' IFNULL turns names with no LEFT JOIN match into empty text, so the grid shows blanks
        ' instead of nulls.
        sSql = "SELECT IFNULL(DEP.abrConcepto,'') as nbDeporte"
        sSql = sSql & ", idEquipo"
        sSql = sSql & ", nbEquipo"
        sSql = sSql & ", IFNULL(CON.nbConcepto,'') as nbDivision"
        sSql = sSql & ", IFNULL(EST.nbEstadio,'') as nbEstadio"
        sSql = sSql & ", IFNULL(ENT.nbEntrenador,'') as nbEntrenador"
        sSql = sSql & ", IFNULL(PRE.nbPresidente,'') as nbPresidente"
        sSql = sSql & ", EQU.Pais"
        sSql = sSql & ", EQU.Localidad"
        sSql = sSql & ", EQU.Provincia"
        sSql = sSql & ", nbEquipoOficial"
        sSql = sSql & ", idTipoEquipo"
        sSql = sSql & ", Division"
        sSql = sSql & ", EQU.idEntrenador"
        sSql = sSql & ", EQU.idEstadio"
        sSql = sSql & ", EQU.idPresidente"
        sSql = sSql & ", EQU.idDeporte"
        sSql = sSql & ", PaginaWeb"
        sSql = sSql & ", abrEquipo"
        sSql = sSql & ", Grupo"
        sSql = sSql & ", InternacionalRkg"
        sSql = sSql & ", EQU.Fundacion"
        sSql = sSql & ", idEquipoOpta"
        sSql = sSql & " FROM Equipos EQU"
        sSql = sSql & " LEFT OUTER JOIN ConceptosDeportes CON ON CON.idConcepto = EQU.Division"
        ' A division concept matches either when it belongs to the team's sport or when its
        ' idDeporte is 0, which makes it shared across sports.
        sSql = sSql & "                                      AND (CON.idDeporte  = EQU.idDeporte OR CON.idDeporte  = 0)"
        sSql = sSql & "                                      AND CON.idTipo     = " & Trim(iTipDiv)
        sSql = sSql & " LEFT OUTER JOIN Conceptos DEP         ON DEP.idConcepto = EQU.idDeporte"
        sSql = sSql & "                                      AND DEP.idTipo     = 4"
        sSql = sSql & " LEFT OUTER JOIN Estadios EST          ON EST.idEstadio  = EQU.idEstadio"
        sSql = sSql & " LEFT OUTER JOIN Presidentes PRE       ON PRE.idPresidente  = EQU.idPresidente"
        sSql = sSql & " LEFT OUTER JOIN Entrenadores ENT      ON ENT.idEntrenador  = EQU.idEntrenador"
        ' This base condition lets every optional filter below start with " AND".
        sSql = sSql & "  WHERE idEquipo > 0"
        If iDep > 0 Then
            sSql = sSql & "  AND EQU.idDeporte = " & Trim(iDep)
        End If
        If iTipEqu <> -1 Then
            sSql = sSql & "  AND idTipoEquipo = " & Trim(iTipEqu)
        End If
        ' sWhere gets no separator, so it must carry its own leading space and connector, as in "
        ' AND Grupo = 'A'".
        If sWhere <> "" Then
            sSql = sSql & sWhere
        End If
        sSql = sSql & " ORDER BY nbEquipo, nbDivision"
        ' odbcAdapter is not declared in this method, so this assignment replaces an adapter
        ' variable that lives outside it.
        odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)
        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch sqlException As Exception
            MessageBox.Show(sqlException.Message)
            Return
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        Select Case Nivel_Usuario
            Case Is = 1

            Case Is = 2

            Case Is = 99   'ADMINISTRADOR
        End Select

        dgv.Columns("nbDeporte").Width = 50
        dgv.Columns("idEquipo").Width = 50
        dgv.Columns("nbEquipo").Width = 170
        dgv.Columns("nbDivision").Width = 165

        dgv.Columns("idEquipo").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idEquipo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns("nbDeporte").Visible = True
        ' When the grid is filtered to one sport, every row would show the same abbreviation, so
        ' the column is hidden.
        If iDep > 0 Then
            dgv.Columns("nbDeporte").Visible = False
        End If

        ' A frozen DataGridView column also freezes every column to its left. Freezing nbEquipo
        ' therefore keeps the first three columns in view during horizontal scrolling.
        dgv.Columns("nbDeporte").Frozen = True
        dgv.Columns("nbEquipo").Frozen = True
        ' Clearing the first cell and then the whole selection leaves no row highlighted after
        ' loading.
        If dgv.RowCount > 0 Then
            dgv.Item(0, 0).Selected = False
        End If
        dgv.ClearSelection()

    End Sub


    ''' <summary>
    ''' Joins every idEquipo registered for competition iCom. For example, rows 7 and 12 give "
    ''' idEquipo IN(7,12)". No rows give " idEquipo = -1", which avoids an empty "IN()". The text
    ''' has no leading AND.
    ''' </summary>
    Public Function Sacar_Where_Equipos_Temporadas(ByVal iCom As Integer) As String

        Sacar_Where_Equipos_Temporadas = ""
        Dim sSql, sWhere As String
        sWhere = ""
        sSql = "SELECT * FROM EquiposTemporadas"
        sSql = sSql & " WHERE idCompe = " & Trim(iCom)
        Dim tbl As New DataTable
        Dim odbcAdapter As Odbc.OdbcDataAdapter
        Try
            odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            ' A query error returns an empty string, which is different from the no-rows result.
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Return ""
        End Try
        odbcAdapter = Nothing
        Dim i As Integer

        For i = 0 To tbl.Rows.Count - 1
            If sWhere <> "" Then
                sWhere = sWhere & ","
            End If
            sWhere = sWhere & Trim(tbl.Rows(i)("idEquipo"))
        Next i
        tbl = Nothing
        If sWhere <> "" Then
            sWhere = " idEquipo IN(" & sWhere & ")"
        Else
            sWhere = " idEquipo = -1"
        End If
        Sacar_Where_Equipos_Temporadas = sWhere

    End Function


End Module
