Imports System.Data.Odbc
Imports System.Data

Module Modulos_sql_Estadios
    ''' <summary>
    ''' Loads the stadium table into the grid by data binding, so the grid's column names are the
    ''' SQL field names used further down. An iDep of 0 or less lists every sport. sWhere is
    ''' appended right after the existing WHERE clause with only a space, so the caller must start
    ''' it with AND or OR (for example "AND Pais = 'ES'").
    ''' </summary>
    Public Sub Cargar_Estadios_DataGrid(ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String)
        Dim ds As New DataSet
        Dim sSql As String

        sSql = "SELECT idEstadio" & _
               ", nbEstadio" & _
               ", Pais" & _
               ", Localidad" & _
               ", Provincia" & _
               ", Direccion" & _
               ", Telefono" & _
               ", Capacidad" & _
               ", Largo" & _
               ", Ancho" & _
               ", idZonaHoraria" & _
               ", Coordenadas" & _
               ", Fundacion" & _
               ", FechaUltModif" & _
               ", usrAlta" & _
               ", usrModif" & _
               ", idEstadioOpta" & _
               ", idDeporte" & _
               " FROM Estadios "

        ' The always-true idEstadio > 0 test gives the optional filters a WHERE to attach to, and
        ' it also drops rows whose id is 0 or negative.
        sSql += "  WHERE idEstadio > 0"

        If iDep > 0 Then
            ' With iDep = 3 the query gains " AND idDeporte = 3".
            sSql += " AND idDeporte = " & Trim(iDep)
        End If

        If sWhere <> "" Then
            sSql &= " " & sWhere
        End If

        sSql += " ORDER BY nbEstadio"

        ' This stores the adapter in odbcAdapter rather than in a local, unlike the other loaders
        ' here, so the object held there is replaced on every call.
        odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)

        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' On a failed query the method leaves before the grid setup below, so the styling and
            ' column widths are applied only after a successful load.
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' These lookups by name need the bound columns to exist, so they must run after DataSource
        ' is set.
        dgv.Columns("idEstadio").Width = 60
        dgv.Columns("nbEstadio").Width = 200
        dgv.Columns("Pais").Width = 40

        ' Freezing nbEstadio also keeps idEstadio, the column to its left, in place while the user
        ' scrolls sideways.
        dgv.Columns("nbEstadio").Frozen = True

        dgv.Columns("idEstadio").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idEstadio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgv.Columns("Pais").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

    End Sub

    ''' <summary>
    ''' Does two things, chosen by iEqu. With 0, 999999 or 888888 it rebuilds the combo's list of
    ''' stadiums. With any other value it reads that team's stadium and only selects the matching
    ''' item, which needs a list already loaded by an earlier call.
    ''' </summary>
    Public Sub Cargar_Estadios_Combo(ByVal iEqu As Integer, ByVal cbEst As ComboBox)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable

        '20230417-3-
        Select Case iEqu
            Case 0
                sql = "SELECT nbEstadio, EQU.idEstadio, EQU.Pais"
                sql &= " FROM EquiposTemporadas EQU"
                sql &= " LEFT OUTER JOIN Estadios     EST ON EQU.idEstadio = EST.idEstadio"
            ' 999999 lists every stadium. 888888 lists those whose idDeporte is 0 or the current
            ' CodigoDeporte.
            Case 999999
                sql = "SELECT nbEstadio, idEstadio, Pais"
                sql &= " FROM Estadios"
            Case 888888
                sql = "SELECT nbEstadio, idEstadio, Pais"
                sql &= " FROM Estadios"
                sql &= " WHERE idDeporte IN (0," & Trim(CodigoDeporte) & ")"
            ' Any other value is taken as an idEquipo, and the query returns that team's row with
            ' its stadium name, if one is joined.
            Case Else
                sql = "SELECT nbEstadio, EQU.idEstadio, EQU.Pais"
                sql &= " FROM Equipos EQU"
                sql &= " LEFT OUTER JOIN Estadios     EST ON EQU.idEstadio = EST.idEstadio"
                sql &= " WHERE idEquipo = " & Trim(iEqu)
        End Select

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        '040917
        Select Case iEqu
            Case 0, 888888, 999999
                cbEst.Items.Clear()

                For i = 0 To tbl.Rows.Count - 1
                    ' A row whose idEstadio is null (a team with no stadium, left-joined) is added
                    ' with index 0, and a null name becomes an empty string, so such rows still
                    ' get an item.
                    If IsDBNull(tbl.Rows(i).Item(1)) Then
                        cbEst.Items.Add(New addListaIntChar(If(IsDBNull(tbl.Rows(i).Item(0)), "", Trim(tbl.Rows(i).Item(0))), 0, Trim(tbl.Rows(i).Item(2))))
                    Else
                        cbEst.Items.Add(New addListaIntChar(If(IsDBNull(tbl.Rows(i).Item(0)), "", Trim(tbl.Rows(i).Item(0))), tbl.Rows(i).Item(1), Trim(tbl.Rows(i).Item(2))))
                    End If
                Next

            ' This branch does not clear or add items. It walks the existing items and selects the
            ' first whose indice equals the team's idEstadio, and if none matches the selection is
            ' left as it was.
            Case Else
                If tbl.Rows.Count > 0 Then
                    For j As Int16 = 0 To cbEst.Items.Count - 1
                        If cbEst.Items.Item(j).indice = tbl.Rows(0).Item(1) Then
                            cbEst.SelectedIndex = j
                            Exit For
                        End If
                    Next
                End If
        End Select


        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Fills the combo from ConceptosDeportes rather than Estadios. It keeps rows of the current
    ''' CodigoDeporte with IdTipo 11, in IdConcepto order, and each item carries the Descripcion
    ''' text, the IdConcepto value and 0.
    ''' </summary>
    Public Sub Cargar_Estadios_Combo_Ciclismo(ByVal cbEst As ComboBox)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable

        ' The combo is cleared before the query, so a failed query leaves it empty.
        cbEst.Items.Clear()

        sql = "SELECT * FROM ConceptosDeportes"
        sql &= " WHERE IdDeporte = " & Trim(CodigoDeporte)
        sql &= "   AND IdTipo = 11"
        sql &= " ORDER BY IdConcepto"

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To tbl.Rows.Count - 1
            cbEst.Items.Add(New addLista(Trim(tbl.Rows(i).Item("Descripcion")), tbl.Rows(i).Item("IdConcepto"), 0))
        Next

        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Builds combo items that carry the stadium name, its id, and a list of Localidad, Provincia
    ''' and Pais in that order. An iDep of -1 lists every sport. Any other value keeps that sport
    ''' plus sport 0, so 0 itself yields only sport 0 stadiums.
    ''' </summary>
    Public Sub Cargar_Estadios_Combo_Array(ByVal cbEst As ComboBox, ByVal iDep As Int16, ByVal sWhere As String)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable
        Dim arr As ArrayList = New ArrayList


        sql = "SELECT nbEstadio, idEstadio, Localidad, Provincia, Pais"
        sql &= " FROM Estadios"
        sql &= " WHERE idEstadio IS NOT NULL"
        If iDep <> -1 Then
            sql &= " AND idDeporte IN (0," & Trim(iDep) & ")"
        End If
        ' Unlike the grid loaders, this method adds the AND itself, so sWhere must be a bare
        ' condition. For example, "Pais = 'ES'" becomes " AND Pais = 'ES'".
        If Trim(sWhere) <> "" Then
            sql &= " AND " & Trim(sWhere)
        End If
        sql &= " ORDER BY nbEstadio"

        cbEst.Items.Clear()

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To tbl.Rows.Count - 1
            ' A new list is made for each row so that items do not share one list.
            arr = New ArrayList()
            arr.Add(tbl.Rows(i).Item("Localidad"))
            arr.Add(tbl.Rows(i).Item("Provincia"))
            arr.Add(tbl.Rows(i).Item("Pais"))
            cbEst.Items.Add(New addListaIntArray(Trim(tbl.Rows(i).Item("nbEstadio")), tbl.Rows(i).Item("idEstadio"), arr))
        Next

        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Fills an unbound grid by hand, so the grid must already have the columns made by
    ''' Cargar_Estadios_Datagrid_Competiciones_Cabeceras. Column 0 gets the id, column 1 the name,
    ''' and column 2, the button column, the text sTextoBoton.
    ''' </summary>
    Public Sub Cargar_Estadios_Datagrid_Competiciones(ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String, ByVal sTextoBoton As String)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable

        sql = "SELECT idEstadio, nbEstadio"
        sql &= " FROM Estadios"
        sql &= " WHERE idEstadio IS NOT NULL"
        If iDep > 0 Then
            sql &= "   AND idDeporte = " & Trim(iDep)
        End If
        ' As in Cargar_Estadios_DataGrid, sWhere is appended with only a space and must begin with
        ' its own AND or OR.
        If Trim(sWhere) <> "" Then
            sql &= " " & sWhere
        End If

        sql &= " ORDER BY nbEstadio"

        ' Old rows are removed before the query runs, so a failed query leaves the grid empty
        ' rather than stale.
        dgv.Rows.Clear()

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To tbl.Rows.Count - 1
            dgv.Rows.Add()
            dgv.Item(0, dgv.RowCount - 1).Value = tbl.Rows(i).Item("idEstadio")
            dgv.Item(1, dgv.RowCount - 1).Value = tbl.Rows(i).Item("nbEstadio")
            dgv.Item(2, dgv.RowCount - 1).Value = sTextoBoton
        Next

        tbl = Nothing

        ' Rows.Add can leave the first row selected, so it is deselected to show the grid with no
        ' highlighted row.
        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the stadiums linked to competition iCom through EstadiosTemporadas. It fills the same
    ''' three columns as the method above, and sWhere follows the same leading AND or OR rule.
    ''' </summary>
    Public Sub Cargar_Estadios_Datagrid_Competiciones_Compe(ByVal iCom As Integer, ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String, ByVal sTextoBoton As String)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable

        sql = "SELECT EST.idEstadio"
        sql &= ", nbEstadio"
        sql &= ", Pais"
        sql &= " FROM EstadiosTemporadas TEM"
        ' Because of the left join, a EstadiosTemporadas row with no matching stadium comes back
        ' with a null idEstadio and name, and it is still added as a grid row.
        sql &= " LEFT OUTER JOIN Estadios EST ON TEM.idEstadio = EST.idEstadio"
        sql &= " WHERE idCompe =  " & Trim(iCom)
        If Trim(sWhere) <> "" Then
            sql &= " " & sWhere
        End If
        sql &= " ORDER BY nbEstadio"

        dgv.Rows.Clear()

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To tbl.Rows.Count - 1
            dgv.Rows.Add()
            dgv.Item(0, dgv.RowCount - 1).Value = tbl.Rows(i).Item("idEstadio")
            dgv.Item(1, dgv.RowCount - 1).Value = tbl.Rows(i).Item("nbEstadio")
            dgv.Item(2, dgv.RowCount - 1).Value = sTextoBoton
        Next

        tbl = Nothing

        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If
    End Sub

    '20141221
    Public Sub Cargar_Estadios_Datagrid_Calendario(ByVal iCom As Integer, ByVal dgv As DataGridView, ByVal sTextoBoton As String)
        Dim i As Integer
        Dim sql As String
        Dim tbl As DataTable

        ' DISTINCT makes a stadium used by many calendar entries appear once. Calendar rows
        ' without a matching stadium collapse into a single row with a null id and name.
        sql = "SELECT DISTINCT EST.idEstadio, nbEstadio"
        sql &= " FROM Calendario CAL"
        sql &= " LEFT OUTER JOIN Estadios EST ON CAL.idEstadio = EST.idEstadio"
        sql &= " WHERE idCompe =  " & Trim(iCom)
        sql &= " ORDER BY nbEstadio"

        dgv.Rows.Clear()

        tbl = New DataTable
        Try
            Dim odbcAdapter As New OdbcDataAdapter(sql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        For i = 0 To tbl.Rows.Count - 1
            dgv.Rows.Add()
            dgv.Item(0, dgv.RowCount - 1).Value = tbl.Rows(i).Item("idEstadio")
            dgv.Item(1, dgv.RowCount - 1).Value = tbl.Rows(i).Item("nbEstadio")
            dgv.Item(2, dgv.RowCount - 1).Value = sTextoBoton
        Next

        tbl = Nothing

        If dgv.RowCount > 0 Then
            dgv.Rows(0).Selected = False
        End If
    End Sub

    ''' <summary>
    ''' Prepares the unbound grid that the Competiciones and Calendario loaders fill, so it must run
    ''' before them and only once per grid, because each call adds another set of columns.
    ''' </summary>
    Public Sub Cargar_Estadios_Datagrid_Competiciones_Cabeceras(ByVal dgv As DataGridView)
        ' A Visual Basic array declared with upper bound 15 has 16 elements, so the grid gets
        ' columns C0 to C15.
        Dim cCols(15) As DataGridViewColumn
        Dim i As Int16

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        For i = 0 To cCols.Length - 1 Step 1
            ' Only column 2 is a button column. The loaders write sTextoBoton into it as the
            ' button caption.
            If i = 2 Then
                cCols(i) = New DataGridViewButtonColumn
            Else
                cCols(i) = New DataGridViewTextBoxColumn
            End If
            cCols(i).Name = "C" & Trim(i)
            cCols(i).Width = 40
        Next i
        dgv.Columns.AddRange(cCols)

        ' Of the 16 columns, the loaders only fill these first three, which get their own headers
        ' and widths. The rest keep a width of 40 and a header of their name, for example C3.
        dgv.Columns(0).HeaderText = "idEstadio"
        dgv.Columns(1).HeaderText = "nbEstadio"
        dgv.Columns(2).HeaderText = ""

        dgv.Columns(0).Width = 50
        dgv.Columns(1).Width = 245
        dgv.Columns(2).Width = 70

        dgv.Columns(0).DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

End Module
