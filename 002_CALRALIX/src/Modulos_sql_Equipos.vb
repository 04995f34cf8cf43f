Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient

Module Modulos_sql_Equipos

    ''' <summary>
    ''' Lists the teams entered in competition iCom through EquiposTemporadas, each as an addLista
    ''' of name, idEquipo and idTipoEquipo, sorted by name.
    ''' </summary>
    Public Sub Cargar_Equipos_Competicion_Combo(ByVal controlCombo As ComboBox, ByVal iCom As Integer)

        Dim iRow As Integer

        controlCombo.Items.Clear()

        Dim sqltmp As String

        sqltmp = "SELECT EQU.nbEquipo"
        sqltmp = sqltmp & ", EQU.idEquipo"
        sqltmp = sqltmp & ", EQU.idTipoEquipo"
        sqltmp = sqltmp & " FROM EquiposTemporadas TEM"
        ' The join starts from EquiposTemporadas, so the list follows the competition's entries
        ' rather than the whole Equipos table.
        sqltmp = sqltmp & " LEFT OUTER JOIN Equipos EQU ON EQU.idEquipo = TEM.idEquipo"
        sqltmp = sqltmp & " WHERE idCompe = " & Trim(iCom)

        sqltmp = sqltmp & " ORDER BY nbEquipo"

        Dim dt1 As New DataTable

        Try
            Dim dataAdapter1 As New OdbcDataAdapter(sqltmp, odbcMysql)

            dataAdapter1.Fill(dt1)
            dataAdapter1.Dispose()
            dataAdapter1 = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        ' A failed query shows the SQL text with the exception and returns, leaving the combo
        ' cleared.
        For iRow = 0 To dt1.Rows.Count - 1
            controlCombo.Items.Add(New addLista(Trim(dt1.Rows(iRow)("nbEquipo")), _
                                                dt1.Rows(iRow)("idEquipo"), _
                                                dt1.Rows(iRow)("idTipoEquipo")))
        Next iRow

        dt1 = Nothing

        Return

    End Sub

    ''' <summary>
    ''' Lists the teams of sport iDep, limited to one division when iDivision is above 0; the third
    ''' addLista value is always 0 here.
    ''' </summary>
    Public Sub Cargar_Equipos_Division_Combo(ByVal controlCombo As ComboBox, ByVal iDep As Int16, ByVal iDivision As Int16)

        Dim iRow As Integer

        controlCombo.Items.Clear()

        Dim sqltmp As String

        sqltmp = "SELECT nbEquipo"
        sqltmp = sqltmp & ",idEquipo"
        sqltmp = sqltmp & " FROM Equipos"
        sqltmp = sqltmp & " WHERE idDeporte = " & Trim(iDep)

        If iDivision > 0 Then
            ' A division of 0 or less means no division filter.
            sqltmp = sqltmp & "   AND Division = " & Trim(iDivision)
        End If

        sqltmp = sqltmp & " ORDER BY nbEquipo"

        Dim dt1 As New DataTable

        Try
            Dim dataAdapter1 As New OdbcDataAdapter(sqltmp, odbcMysql)

            dataAdapter1.Fill(dt1)
            dataAdapter1.Dispose()
            dataAdapter1 = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        For iRow = 0 To dt1.Rows.Count - 1
            controlCombo.Items.Add(New addLista(Trim(dt1.Rows(iRow)("nbEquipo")), _
                                                dt1.Rows(iRow)("idEquipo"), _
                                                0))
        Next iRow

        dt1 = Nothing

        Return

    End Sub

    ''' <summary>
    ''' Lists the teams of sport iDep with the name of their division, taken from ConceptosDeportes
    ''' rows of idTipo 12 that belong to the same sport or to sport 0.
    ''' </summary>
    Public Sub Cargar_Equipos_Combo(ByVal controlCombo As ComboBox, ByVal iDep As Int16, ByVal sWhere As String, ByVal bTodos As Boolean, ByVal bDivision As Boolean)

        Dim iRow As Integer

        Dim sqltmp As String

        sqltmp = "SELECT idEquipo"
        sqltmp = sqltmp & ", nbEquipo"
        sqltmp = sqltmp & ", idTipoEquipo"
        sqltmp = sqltmp & ", IFNULL(CON.nbConcepto,'') as nbDivision"
        sqltmp = sqltmp & " FROM Equipos EQU"

        sqltmp = sqltmp & " LEFT OUTER JOIN ConceptosDeportes CON ON CON.idConcepto = EQU.Division"
        sqltmp = sqltmp & "                                      AND (CON.idDeporte  = EQU.idDeporte OR CON.idDeporte  = 0)"
        sqltmp = sqltmp & "                                      AND CON.idTipo     = 12"

        sqltmp = sqltmp & " WHERE EQU.idDeporte = " & Trim(iDep)

        If Trim(sWhere) <> "" Then
            ' sWhere follows after one space and must carry its own AND.
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbEquipo"

        controlCombo.Items.Clear()

        Dim dt1 As New DataTable

        Try
            Dim dataAdapter1 As New OdbcDataAdapter(sqltmp, odbcMysql)

            dataAdapter1.Fill(dt1)
            dataAdapter1.Dispose()
            dataAdapter1 = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        Dim sNombre As String

        For iRow = 0 To dt1.Rows.Count - 1
            sNombre = Trim(dt1.Rows(iRow)("nbEquipo"))
            ' Only teams of idTipoEquipo 2 get the division in parentheses, and only when
            ' bDivision is True: a team "X" in division "Y" becomes "X (Y)". Because of the LEFT
            ' JOIN and IFNULL, a missing division shows as "X ()".
            If dt1.Rows(iRow)("idTipoEquipo") = CShort(2) Then
                If bDivision = True Then
                    sNombre = sNombre & " (" & Trim(dt1.Rows(iRow)("nbDivision")) & ")"
                End If
            End If
            controlCombo.Items.Add(New addLista(sNombre, _
                                                    dt1.Rows(iRow)("idEquipo"), _
                                                    dt1.Rows(iRow)("idTipoEquipo")))
        Next iRow

        dt1 = Nothing

        Return

    End Sub

    ''' <summary>
    ''' Binds a detailed team list to dgv: the sport abbreviation and the division, stadium, coach
    ''' and president names come from LEFT OUTER JOINs, with IFNULL turning missing ones into ''. An
    ''' iDep of 0 or less means every sport, and an iTipEqu of -1 means every team type.
    ''' </summary>
    Public Sub Cargar_Equipos_DataGrid(ByVal dgv As DataGridView, _
                                       ByVal iDep As Int16, _
                                       ByVal iTipEqu As Int16, _
                                       ByVal sWhere As String)

        Dim iTipConcepto As Int16

        Dim ds1 As New DataSet

        ' The division name is read from ConceptosDeportes rows of idTipo 12 for team type 2 and
        ' of idTipo 5 for any other type.
        Select Case iTipEqu
            Case 2
                iTipConcepto = 12
                Select Case CodigoDeporte
                    Case 9, 109
                End Select
            Case 1, 3
                iTipConcepto = 5
            Case Else
                iTipConcepto = 5
        End Select


        Dim sqltmp As String

        sqltmp = "SELECT IFNULL(DEP.abrConcepto,'') as nbDeporte"
        sqltmp = sqltmp & ", idEquipo"
        sqltmp = sqltmp & ", nbEquipo"
        sqltmp = sqltmp & ", IFNULL(CON.nbConcepto,'') as nbDivision"
        sqltmp = sqltmp & ", IFNULL(EST.nbEstadio,'') as nbEstadio"
        sqltmp = sqltmp & ", IFNULL(ENT.nbEntrenador,'') as nbEntrenador"
        sqltmp = sqltmp & ", IFNULL(PRE.nbPresidente,'') as nbPresidente"
        sqltmp = sqltmp & ", EQU.Pais"
        sqltmp = sqltmp & ", EQU.Localidad"
        sqltmp = sqltmp & ", EQU.Provincia"
        sqltmp = sqltmp & ", nbEquipoOficial"
        sqltmp = sqltmp & ", idTipoEquipo"
        sqltmp = sqltmp & ", Division"
        sqltmp = sqltmp & ", EQU.idEntrenador"
        sqltmp = sqltmp & ", EQU.idEstadio"
        sqltmp = sqltmp & ", EQU.idPresidente"
        sqltmp = sqltmp & ", EQU.idDeporte"
        sqltmp = sqltmp & ", PaginaWeb"
        sqltmp = sqltmp & ", abrEquipo"
        sqltmp = sqltmp & ", Grupo"
        sqltmp = sqltmp & ", InternacionalRkg"
        sqltmp = sqltmp & ", EQU.Fundacion"
        sqltmp = sqltmp & ", idEquipoOpta"
        sqltmp = sqltmp & ", idEquipoGSM"
        sqltmp = sqltmp & ", idEquipoSDAPI"
        sqltmp = sqltmp & " FROM Equipos EQU"

        sqltmp = sqltmp & " LEFT OUTER JOIN ConceptosDeportes CON ON CON.idConcepto = EQU.Division"
        sqltmp = sqltmp & "                                      AND (CON.idDeporte  = EQU.idDeporte OR CON.idDeporte  = 0)"
        sqltmp = sqltmp & "                                      AND CON.idTipo     = " & Trim(iTipConcepto)

        ' Sport abbreviations come from Conceptos rows of idTipo 4, keyed by the team's idDeporte.
        sqltmp = sqltmp & " LEFT OUTER JOIN Conceptos DEP         ON DEP.idConcepto = EQU.idDeporte"
        sqltmp = sqltmp & "                                      AND DEP.idTipo     = 4"

        sqltmp = sqltmp & " LEFT OUTER JOIN Estadios EST          ON EST.idEstadio  = EQU.idEstadio"
        sqltmp = sqltmp & " LEFT OUTER JOIN Presidentes PRE       ON PRE.idPresidente  = EQU.idPresidente"
        sqltmp = sqltmp & " LEFT OUTER JOIN Entrenadores ENT      ON ENT.idEntrenador  = EQU.idEntrenador"

        ' idEquipo > 0 keeps a WHERE clause always present, so every later filter can start with
        ' AND.
        sqltmp = sqltmp & "  WHERE idEquipo > 0"

        If iDep > 0 Then
            sqltmp = sqltmp & "  AND EQU.idDeporte = " & Trim(iDep)
        End If

        If iTipEqu <> -1 Then
            sqltmp = sqltmp & "  AND idTipoEquipo = " & Trim(iTipEqu)
        End If

        ' sWhere is appended with no separator at all, so it must begin with a space and its own
        ' AND.
        If sWhere <> "" Then
            sqltmp = sqltmp & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbEquipo, nbDivision"

        odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)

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
        Select Case Nivel_Usuario
            Case 99
            Case Else
        End Select

        ' These names exist only because the grid generated its columns from the query aliases; a
        ' failed fill has already returned.
        dgv.Columns("nbDeporte").Width = 50
        dgv.Columns("idEquipo").Width = 50
        dgv.Columns("nbEquipo").Width = 170
        dgv.Columns("nbDivision").Width = 165

        dgv.Columns("idEquipo").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idEquipo").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("nbDeporte").Visible = True
        ' When one sport is selected every row shares it, so its column is hidden.
        If iDep > 0 Then
            dgv.Columns("nbDeporte").Visible = False
        End If

        ' Freezing keeps the sport and team name columns in place while the wide row scrolls
        ' horizontally.
        dgv.Columns("nbDeporte").Frozen = True
        dgv.Columns("nbEquipo").Frozen = True

        If dgv.RowCount > 0 Then
            dgv.Item(0, 0).Selected = False
        End If
        dgv.ClearSelection()

        Return

    End Sub

    ''' <summary>
    ''' Returns a filter for the teams of competition iCom: ids 4 and 7 give " idEquipo IN(4,7)",
    ''' with a leading space and no AND. With no rows it returns " idEquipo = -1" instead of an
    ''' empty IN(), which is not valid SQL. A failed query returns ''.
    ''' </summary>
    Public Function Sacar_Where_Equipos_Temporadas(ByVal iCom As Integer) As String

        Dim iRow As Integer
        Dim sReturn As String = ""
        Dim sWhere As String

        Dim sqltmp As String

        sqltmp = "SELECT * FROM EquiposTemporadas"
        sqltmp = sqltmp & " WHERE idCompe = " & Trim(iCom)

        sReturn = ""

        Dim dt1 As New DataTable

        Try
            Dim dataAdapter1 As New OdbcDataAdapter(sqltmp, odbcMysql)

            dataAdapter1.Fill(dt1)
            dataAdapter1.Dispose()
            dataAdapter1 = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return sReturn
        End Try

        ' Ids are joined with commas, and a comma goes only before each id after the first.
        For iRow = 0 To dt1.Rows.Count - 1
            If sReturn <> "" Then
                sReturn = sReturn & ","
            End If
            sReturn = sReturn & Trim(dt1.Rows(iRow)("idEquipo"))
        Next iRow

        dt1 = Nothing

        If sReturn <> "" Then
            sWhere = " idEquipo IN(" & sReturn & ")"
        Else
            sWhere = " idEquipo = -1"
        End If

        Sacar_Where_Equipos_Temporadas = sWhere

    End Function

    ''' <summary>
    ''' Fills a grid that Sacar_Cabeceras_Equipos has already given its six columns, adding one
    ''' unbound row per team: name, division, sTextoBoton in button column 2, country and idEquipo.
    ''' Column 5 is left empty.
    ''' </summary>
    Public Sub Cargar_Equipos_DataGrid_Generar(ByVal dgv As DataGridView, _
                                               ByVal iDep As Int16, _
                                               ByVal iTipEqu As Int16, _
                                               ByVal sWhere As String, _
                                               ByVal bChecked As Boolean, _
                                               ByVal sTextoBoton As String)

        ' Rows are removed before the query, so a failure leaves the grid empty rather than
        ' showing the previous list.
        dgv.Rows.Clear()

        Dim iTipConcepto As Int16

        Select Case iTipEqu
            Case 2
                iTipConcepto = 12
                ' Same concept choice as Cargar_Equipos_DataGrid, except that for team type 2 a
                ' CodigoDeporte of 9 or 109 switches back to idTipo 5.
                Select Case CodigoDeporte
                    Case 9, 109
                        iTipConcepto = 5
                        '9: Fútbol Sala, 109: Sala Recreativo
                End Select
            Case 1, 3
                iTipConcepto = 5
            Case Else
                iTipConcepto = 5
        End Select

        Dim iRow As Integer
        Dim sqltmp As String

        sqltmp = "SELECT nbEquipo"
        sqltmp = sqltmp & ", IFNULL(CON.nbConcepto,'') as nbDivision"
        sqltmp = sqltmp & ", EQU.Pais"
        sqltmp = sqltmp & ", idEquipo"
        sqltmp = sqltmp & ", idTipoEquipo"
        sqltmp = sqltmp & ", Division"
        sqltmp = sqltmp & ", EQU.idDeporte"
        sqltmp = sqltmp & ", Grupo"
        sqltmp = sqltmp & " FROM Equipos EQU"

        sqltmp = sqltmp & " LEFT OUTER JOIN ConceptosDeportes CON ON CON.idConcepto = EQU.Division"
        sqltmp = sqltmp & "                                      AND (CON.idDeporte  = EQU.idDeporte OR CON.idDeporte  = 0)"
        sqltmp = sqltmp & "                                      AND CON.idTipo     = " & Trim(iTipConcepto)

        sqltmp = sqltmp & "  WHERE idEquipo > 0"

        If iDep > 0 Then
            sqltmp = sqltmp & "  AND EQU.idDeporte = " & Trim(iDep)
        End If

        If iTipEqu <> -1 Then
            sqltmp = sqltmp & "  AND idTipoEquipo = " & Trim(iTipEqu)
        End If

        ' As in Cargar_Equipos_DataGrid, sWhere needs its own leading space and AND; the result of
        ' Sacar_Where_Equipos_Temporadas still needs " AND" in front of it.
        If sWhere <> "" Then
            sqltmp = sqltmp & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbEquipo, nbDivision"

        Dim dt1 As New DataTable

        Try
            Dim dataAdapter1 As New OdbcDataAdapter(sqltmp, odbcMysql)

            dataAdapter1.Fill(dt1)
            dataAdapter1.Dispose()
            dataAdapter1 = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        For iRow = 0 To dt1.Rows.Count - 1
            ' Each value is written to the row just added, the last one at RowCount - 1. This
            ' holds because user-added rows are disabled, so no placeholder row follows it.
            dgv.Rows.Add()
            dgv.Item(2, dgv.RowCount - 1).Value = sTextoBoton 'Modificar
            dgv.Item(0, dgv.RowCount - 1).Value = dt1.Rows(iRow)("nbEquipo")
            dgv.Item(1, dgv.RowCount - 1).Value = dt1.Rows(iRow)("nbDivision")
            dgv.Item(3, dgv.RowCount - 1).Value = dt1.Rows(iRow)("Pais")
            dgv.Item(4, dgv.RowCount - 1).Value = dt1.Rows(iRow)("idEquipo")
        Next iRow
        dt1 = Nothing

        If dgv.RowCount > 0 Then
            dgv.Item(0, 0).Selected = False
        End If

        dgv.ClearSelection()

        Return

    End Sub

    ''' <summary>
    ''' Builds the fixed columns that Cargar_Equipos_DataGrid_Generar writes into by index: six
    ''' columns, all 40 wide, with column 2 a button column. The grid is made read-only, with no row
    ''' headers and no user changes to rows.
    ''' </summary>
    Public Sub Sacar_Cabeceras_Equipos(ByVal dgv As DataGridView)

        Dim icolumnas As Int16 = 6

        Dim col(icolumnas - 1) As DataGridViewColumn

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        For i As Int16 = 0 To col.Length - 1
            If i = 2 Then
                col(i) = New DataGridViewButtonColumn
            Else
                col(i) = New DataGridViewTextBoxColumn
            End If
            ' Each column first gets the name C plus its index; column 0 is later renamed
            ' nbEquipo, while the rest keep names such as C3.
            col(i).Name = "C" & Trim(i)
            col(i).Width = 40
        Next
        dgv.Columns.AddRange(col)

        ' Column 5 gets no header text, and columns 3, 4 and 5 keep the width of 40 set in the
        ' loop.
        dgv.Columns(0).HeaderText = "Equipo"
        dgv.Columns(1).HeaderText = "División"
        dgv.Columns(2).HeaderText = ""
        dgv.Columns(3).HeaderText = "País"
        dgv.Columns(4).HeaderText = "idEquipo"

        dgv.Columns(0).Name = "nbEquipo"
        dgv.Columns(0).Width = 165

        dgv.Columns(1).Width = 100

        dgv.Columns(2).Width = 70


        Return

    End Sub

End Module
