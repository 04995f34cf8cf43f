Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient

Module Modulos_sql_Entrenadores
    ''' <summary>
    ''' Fills a grid that already has its rows rather than binding it: each grid row is keyed by the
    ''' coach type in column 3, and each coach of team iEqu with idEstado 0 is written into the row
    ''' whose type matches, setting columns 1, 2, 4, 5 and 6. Grid rows with no matching coach keep
    ''' their previous values.
    ''' </summary>
    Public Sub Cargar_Entrenadores_Equipos_Datagrid(ByVal dgv As DataGridView, ByVal iEqu As Integer)

        Dim iRow As Integer

        Dim sqltmp As String = ""

        ' The LEFT OUTER JOIN keeps assignments whose coach is missing from Entrenadores; IFNULL
        ' turns their name into '' and a null type into 0.
        sqltmp = "SELECT IFNULL(ENT.nbEntrenador,'') as nbEntrenador"
        sqltmp = sqltmp & ", EQU.idEntrenador"
        sqltmp = sqltmp & ", IFNULL(idTipoEntrenador,0) AS idTipoEntrenador"
        sqltmp = sqltmp & ", FechaAlta"
        sqltmp = sqltmp & ", FechaBaja"
        sqltmp = sqltmp & ", idEstado"
        sqltmp = sqltmp & " FROM EntrenadoresEquipos EQU"
        sqltmp = sqltmp & " LEFT OUTER JOIN Entrenadores ENT ON EQU.idEntrenador = ENT.idEntrenador"
        sqltmp = sqltmp & " WHERE idEquipo = " & Trim(iEqu)
        sqltmp = sqltmp & "   AND idEstado = 0"
        sqltmp = sqltmp & " ORDER BY idTipoEntrenador"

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
            For x As Int16 = 0 To dgv.RowCount - 1
                ' Exit For stops at the first grid row with the same type; since results come
                ' ordered by idTipoEntrenador, a second coach of an equal type overwrites that
                ' same row.
                If dt1.Rows(iRow)("idTipoEntrenador") = dgv.Item(3, x).Value Then
                    dgv.Item(1, x).Value = Trim(dt1.Rows(iRow)("nbEntrenador"))
                    dgv.Item(4, x).Value = Trim(dt1.Rows(iRow)("idEntrenador"))
                    ' Dates are reformatted through Formatear_Fechas with the arguments "AMD" and
                    ' "D-M-A"; an empty date leaves the grid cell as it was.
                    If Trim(dt1.Rows(iRow)("FechaAlta")) <> "" Then
                        dgv.Item(2, x).Value = Formatear_Fechas(Trim(dt1.Rows(iRow)("FechaAlta")), "AMD", "D-M-A")
                    End If
                    If Trim(dt1.Rows(iRow)("FechaBaja")) <> "" Then
                        dgv.Item(5, x).Value = Formatear_Fechas(Trim(dt1.Rows(iRow)("FechaBaja")), "AMD", "D-M-A")
                    End If
                    dgv.Item(6, x).Value = Trim(dt1.Rows(iRow)("idEstado"))
                    Exit For
                End If
            Next x
        Next iRow

        dt1 = Nothing

        Return

    End Sub

    ''' <summary>
    ''' Binds every coach that passes the optional sport filter and the sWhere fragment to dgv,
    ''' sorted by name, and sets the widths of the id and name columns.
    ''' </summary>
    Public Sub Cargar_Entrenadores_Datagrid(ByVal dgv As DataGridView, ByVal iDep As Int16, ByVal sWhere As String)

        Dim ds1 As New DataSet
        Dim iDep2 As Int16

        ' iDep2 pairs a sport with its counterpart 100 apart: 1 gives 101, and 109 gives 9. With
        ' iDep 0 or less it stays 0 and no sport filter is added.
        If iDep > 0 Then
            'Buscamos tb. fútbol recreativo o sala recreativo
            If iDep > 100 Then
                iDep2 = iDep - 100
            Else
                iDep2 = iDep + 100
            End If
        End If

        Dim sqltmp As String

        sqltmp = "SELECT idEntrenador"
        sqltmp = sqltmp & ", nbEntrenador"
        sqltmp = sqltmp & ", ncEntrenador"
        sqltmp = sqltmp & ", Pais"
        sqltmp = sqltmp & ", Localidad"
        sqltmp = sqltmp & ", Provincia"
        sqltmp = sqltmp & ", FechaNac"
        sqltmp = sqltmp & ", idEntrenadorOpta"
        sqltmp = sqltmp & ", idDeporte"
        sqltmp = sqltmp & ", idTipoEntrenador"
        sqltmp = sqltmp & " FROM Entrenadores"
        sqltmp = sqltmp & " WHERE idEntrenador IS NOT NULL"

        If iDep > 0 Then
            sqltmp = sqltmp & "   AND idDeporte IN(" & Trim(iDep) & ", " & Trim(iDep2) & ")"
        End If

        ' sWhere follows after one space, so it must start with its own AND.
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbEntrenador"

        ' Assigns the odbcAdapter variable declared outside this module, replacing any adapter it
        ' held from an earlier call.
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

        dgv.Columns("idEntrenador").Width = 50
        dgv.Columns("nbEntrenador").Width = 265
        dgv.Columns("idEntrenador").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idEntrenador").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

        Return

    End Sub

    ''' <summary>
    ''' Unlike the grid version, this also accepts idDeporte 0 in the sport filter and puts the AND
    ''' before sWhere itself, so sWhere here is a bare condition. The combo is cleared before the
    ''' query, so a failed query leaves it empty.
    ''' </summary>
    Public Sub Cargar_Entrenadores_Combo(ByVal controlCombo As ComboBox, ByVal iDep As Int16, ByVal sWhere As String)

        Dim iRow As Integer
        Dim iDep2 As Int16

        If iDep > 0 Then
            'Buscamos tb. fútbol recreativo o sala recreativo
            If iDep > 100 Then
                iDep2 = iDep - 100
            Else
                iDep2 = iDep + 100
            End If
        End If

        controlCombo.Items.Clear()

        Dim sqltmp As String

        sqltmp = "SELECT * FROM Entrenadores"
        sqltmp = sqltmp & " WHERE idEntrenador IS NOT NULL"

        If iDep > 0 Then
            sqltmp = sqltmp & "   AND idDeporte IN(0, " & Trim(iDep) & ", " & Trim(iDep2) & ")"
        End If

        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " AND " & Trim(sWhere)
        End If

        sqltmp = sqltmp & " ORDER BY nbEntrenador"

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
            ' Each item is an addLista built from the trimmed name and the idEntrenador passed
            ' twice.
            controlCombo.Items.Add(New addLista(Trim(dt1.Rows(iRow)("nbEntrenador")), _
                                                dt1.Rows(iRow)("idEntrenador"), _
                                                dt1.Rows(iRow)("idEntrenador")))
        Next iRow

        dt1 = Nothing

        Return

    End Sub

End Module
