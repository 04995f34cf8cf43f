Imports System.Data.Odbc
Module Modulos_sql_Arbitros

    ''' <summary>
    ''' Loads referees into a data-bound grid. The SELECT starts from a WHERE that is always true,
    ''' so each optional filter can be added as " AND ...". It is filled through the shared
    ''' odbcAdapter and the odbcMysql connection and bound as a DataView. Grid formatting runs only
    ''' after a successful fill, because the lookups by column name need the bound columns to exist.
    ''' </summary>
    Public Sub Cargar_Arbitros_Datagrid(ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String)

        Dim ds As New DataSet
        Dim SqlTMP As String
        SqlTMP = "SELECT idArbitro"
        SqlTMP = SqlTMP & ", nbArbitro"
        SqlTMP = SqlTMP & ", ncArbitro"
        SqlTMP = SqlTMP & ", Division"
        SqlTMP = SqlTMP & ", Colegio"
        SqlTMP = SqlTMP & ", Pais"
        SqlTMP = SqlTMP & ", Localidad"
        SqlTMP = SqlTMP & ", Provincia"
        SqlTMP = SqlTMP & ", FechaNac"
        SqlTMP = SqlTMP & ", Profesion"
        SqlTMP = SqlTMP & ", InternacionalNro"
        SqlTMP = SqlTMP & ", idDeporte"
        SqlTMP = SqlTMP & ", idArbitroOpta"
        SqlTMP = SqlTMP & ", idTipoArbitro"
        SqlTMP = SqlTMP & ", Observaciones"
        SqlTMP = SqlTMP & " FROM Arbitros"
        SqlTMP = SqlTMP & " WHERE idArbitro IS NOT NULL"
        If iDep > 0 Then
            ' A sport id of zero or below adds no filter. For iDep = 3 this appends "AND idDeporte
            ' = 3".
            SqlTMP = SqlTMP & "   AND idDeporte = " & Trim(CStr(iDep))
        End If
        If Trim(sWhere) <> "" Then
            ' sWhere is added as written, after the sport filter and before ORDER BY, so callers
            ' must start it with a connective such as "AND ...".
            SqlTMP = SqlTMP & " " & sWhere
        End If
        SqlTMP = SqlTMP & " ORDER BY nbArbitro"

        ' Assigns the module-shared odbcAdapter variable rather than a local one, so any adapter
        ' held there before is replaced.
        odbcAdapter = New OdbcDataAdapter(SqlTMP, odbcMysql)

        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch x As Exception
            MessageBox.Show(x.Message)
            ' When the query fails, the grid keeps whatever DataSource and layout it had before.
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True
        Dim NivelUsuario As Int16
        NivelUsuario = Nivel_Usuario

        ' These lookups use the column names produced by the SELECT, so renaming a selected column
        ' breaks them.
        dgv.Columns("idArbitro").Width = 50
        dgv.Columns("nbArbitro").Width = 265

        dgv.Columns("idArbitro").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idArbitro").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Leaves no row highlighted after binding.
        dgv.ClearSelection()

    End Sub
    ''' <summary>
    ''' Fills an unbound grid whose columns must already exist from
    ''' Cargar_Arbitros_Datagrid_Competiciones_Cabeceras. Cells are written by index, and column 2,
    ''' the button column there, receives sTextoBoton as its caption. ncArbitro and Division are
    ''' selected but not shown.
    ''' </summary>
    Public Sub Cargar_Arbitros_Datagrid_Competiciones(ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String, ByVal sTextoBoton As String)

        Dim dt As DataTable
        Dim i As Integer
        Dim SqlTMP As String

        SqlTMP = "SELECT idArbitro"
        SqlTMP = SqlTMP & ", nbArbitro"
        SqlTMP = SqlTMP & ", ncArbitro"
        SqlTMP = SqlTMP & ", Division"
        SqlTMP = SqlTMP & ", Colegio"
        SqlTMP = SqlTMP & ", Pais"
        SqlTMP = SqlTMP & " FROM Arbitros"
        SqlTMP = SqlTMP & " WHERE idArbitro IS NOT NULL"

        If iDep > 0 Then
            SqlTMP = SqlTMP & "   AND idDeporte = " & Trim(CStr(iDep))
        End If
        If Trim(sWhere) <> "" Then
            SqlTMP = SqlTMP & " " & sWhere
        End If
        SqlTMP = SqlTMP & " ORDER BY nbArbitro"

        ' Rows are cleared before the query runs, so a failed query leaves the grid empty.
        dgv.Rows.Clear()

        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        ' Rows are added one at a time. RowCount - 1 points at the row just added because the
        ' header routine sets AllowUserToAddRows to False, so no placeholder row sits at the end.
        For i = 0 To dt.Rows.Count - 1
            dgv.Rows.Add()
            dgv(0, dgv.RowCount - 1).Value = dt.Rows(i).Item("idArbitro")
            dgv(1, dgv.RowCount - 1).Value = dt.Rows(i).Item("nbArbitro")
            dgv(4, dgv.RowCount - 1).Value = dt.Rows(i).Item("Pais")
            dgv(3, dgv.RowCount - 1).Value = dt.Rows(i).Item("Colegio")
            dgv(2, dgv.RowCount - 1).Value = sTextoBoton

        Next i
        dt = Nothing
        ' The guard is needed because Rows(0) does not exist when the query returns nothing. The
        ' assignment removes the highlight on the first row left by adding rows.
        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If


    End Sub
    ''' <summary>
    ''' Lists the referees attached to competition iCom in ArbitrosTemporadas, using the same column
    ''' layout as Cargar_Arbitros_Datagrid_Competiciones plus Division in column 5. The LEFT JOIN
    ''' keeps TEM rows whose referee has no Arbitros row, and those rows reach the grid with DBNull
    ''' cells.
    ''' </summary>
    Public Sub Cargar_Arbitros_Datagrid_Competiciones_Compe(ByVal iCom As Int32, ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String, ByVal sTextoBoton As String)

        Dim dt As DataTable
        Dim i As Integer
        Dim SqlTMP As String

        SqlTMP = "SELECT ARB.idArbitro"
        SqlTMP = SqlTMP & ", nbArbitro"
        SqlTMP = SqlTMP & ", ncArbitro"
        SqlTMP = SqlTMP & ", Division"
        SqlTMP = SqlTMP & ", Colegio"
        SqlTMP = SqlTMP & ", Pais"
        SqlTMP = SqlTMP & " FROM ArbitrosTemporadas TEM"
        SqlTMP = SqlTMP & " LEFT OUTER JOIN Arbitros ARB ON TEM.idArbitro = ARB.idArbitro"
        ' idCompe is the base condition here, so sWhere again has to begin with "AND". For iCom =
        ' 12 this gives "WHERE idCompe = 12".
        SqlTMP = SqlTMP & " WHERE idCompe =  " & Trim(CStr(iCom))
        If Trim(sWhere) <> "" Then
            SqlTMP = SqlTMP & " " & sWhere
        End If
        SqlTMP = SqlTMP & " ORDER BY nbArbitro"

        dgv.Rows.Clear()
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        For i = 0 To dt.Rows.Count - 1
            dgv.Rows.Add()
            dgv(0, dgv.RowCount - 1).Value = dt.Rows(i).Item("idArbitro")
            dgv(1, dgv.RowCount - 1).Value = dt.Rows(i).Item("nbArbitro")
            dgv(4, dgv.RowCount - 1).Value = dt.Rows(i).Item("Pais")
            dgv(3, dgv.RowCount - 1).Value = dt.Rows(i).Item("Colegio")
            dgv(5, dgv.RowCount - 1).Value = dt.Rows(i).Item("Division")
            dgv(2, dgv.RowCount - 1).Value = sTextoBoton

        Next i
        dt = Nothing
        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If


    End Sub
    ''' <summary>
    ''' Builds the fixed set of columns that the Competiciones and Calendario fill routines write
    ''' into by index. It must run once before any of them.
    ''' </summary>
    Public Sub Cargar_Arbitros_Datagrid_Competiciones_Cabeceras(ByVal dgv As DataGridView)
        Dim i As Int16

        ' An upper bound of 15 gives 16 columns, with indices 0 to 15.
        Dim dgvc(15) As DataGridViewColumn

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        For i = 0 To dgvc.Length - 1
            ' Only index 2 is a button column; every other column is plain text.
            If i = 2 Then
                dgvc(i) = New DataGridViewButtonColumn
            Else
                dgvc(i) = New DataGridViewTextBoxColumn
            End If
            ' Columns are named "C0" to "C15" and each starts 40 wide. The fill routines use only
            ' the indices, never these names.
            dgvc(i).Name = "C" & Trim(CStr(i))
            dgvc(i).Width = 40
        Next i

        dgv.Columns.AddRange(dgvc)

        dgv.Columns(0).HeaderText = "idArbitro"
        dgv.Columns(1).HeaderText = "nbArbitro"
        ' The button header stays blank; each button's caption is set per cell from sTextoBoton.
        dgv.Columns(2).HeaderText = ""
        dgv.Columns(4).HeaderText = "País"
        dgv.Columns(3).HeaderText = "Colegio"

        dgv.Columns(0).Width = 50
        dgv.Columns(1).Width = 245
        dgv.Columns(2).Width = 70

        dgv.Columns(0).DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


    End Sub
    ''' <summary>
    ''' Loads the referees of match idCal in the active competition iCompe_ACTIVA into the shared
    ''' Datos_Arbitros array, one slot per row, in idOrden order.
    ''' </summary>
    Public Sub Get_Arbitros_Partido(ByVal idCal As Int16)
        Dim dt As DataTable
        Dim SqlTMP As String
        Dim i As Int16
        Dim iArb As Int16

        ' ReDim without Preserve throws away the earlier contents. An upper bound of 3 gives four
        ' slots, all reset to 0 and "" so that slots left unfilled, or a failed load, read as
        ' empty.
        ReDim Datos_Arbitros(3)
        For i = 0 To 3
            Datos_Arbitros(i).idArbitro = 0
            Datos_Arbitros(i).nbArbitro = ""
        Next i

        SqlTMP = "SELECT CAL.idArbitro as idArbitro"
        ' IFNULL turns a referee id with no Arbitros row into an empty name instead of DBNull.
        SqlTMP = SqlTMP & ", IFNULL(ARB.nbArbitro,'') as nbArbitro"
        SqlTMP = SqlTMP & "  FROM CalendarioArbitros CAL"
        SqlTMP = SqlTMP & " LEFT OUTER JOIN Arbitros  ARB ON CAL.idArbitro = ARB.idArbitro"
        SqlTMP = SqlTMP & " WHERE idCompe = " & iCompe_ACTIVA.ToString
        SqlTMP = SqlTMP & "   AND idCal   = " & idCal.ToString
        SqlTMP = SqlTMP & " ORDER BY idOrden"

        ' Starts at -1 so the first row lands in slot 0. With two rows, slots 0 and 1 are filled
        ' and slots 2 and 3 stay empty. A fifth row would index past slot 3 and throw.
        iArb = -1
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        For i = 0 To dt.Rows.Count - 1
            iArb += 1
            Datos_Arbitros(iArb).idArbitro = dt.Rows(i).Item("idArbitro")
            Datos_Arbitros(iArb).nbArbitro = dt.Rows(i).Item("nbArbitro")

        Next i

        dt = Nothing

    End Sub
    ''' <summary>
    ''' Fills the same indexed grid layout with every referee used anywhere in competition iCom's
    ''' calendar.
    ''' </summary>
    Public Sub Cargar_Arbitros_Datagrid_Calendario(ByVal iCom As Int32, ByVal dgv As DataGridView, ByVal sTextoBoton As String)

        Dim dt As DataTable
        Dim i As Integer
        Dim SqlTMP As String
        Dim j As Int16

        ' Also resets Datos_Arbitros to four empty slots, so calling this after
        ' Get_Arbitros_Partido discards that routine's result.
        ReDim Datos_Arbitros(3)
        For j = 0 To 3
            Datos_Arbitros(j).idArbitro = 0
            Datos_Arbitros(j).nbArbitro = ""
        Next j

        ' DISTINCT collapses a referee assigned to several matches into one row. There is no ORDER
        ' BY, so the database decides the row order.
        SqlTMP = "SELECT DISTINCT CAL.idArbitro as idArbitro"
        SqlTMP = SqlTMP & ", IFNULL(ARB.nbArbitro,'') as nbArbitro"
        SqlTMP = SqlTMP & ", IFNULL(ARB.Pais,'') as Pais"
        SqlTMP = SqlTMP & ", IFNULL(ARB.Colegio,'') as Colegio"
        SqlTMP = SqlTMP & "  FROM CalendarioArbitros CAL"
        SqlTMP = SqlTMP & " LEFT OUTER JOIN Arbitros  ARB ON CAL.idArbitro = ARB.idArbitro"
        SqlTMP = SqlTMP & " WHERE idCompe = " & iCom.ToString

        dgv.Rows.Clear()
        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(SqlTMP, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & SqlTMP & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        For i = 0 To dt.Rows.Count - 1
            dgv.Rows.Add()
            dgv(0, dgv.RowCount - 1).Value = dt.Rows(i).Item("idArbitro")
            dgv(1, dgv.RowCount - 1).Value = dt.Rows(i).Item("nbArbitro")
            dgv(4, dgv.RowCount - 1).Value = dt.Rows(i).Item("Pais")
            dgv(3, dgv.RowCount - 1).Value = dt.Rows(i).Item("Colegio")
            dgv(2, dgv.RowCount - 1).Value = sTextoBoton

        Next i
        dt = Nothing
        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If


    End Sub

End Module
