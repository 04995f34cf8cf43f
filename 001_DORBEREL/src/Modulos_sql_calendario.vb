''' <summary>
''' Reads and updates match dates in Calendario. The first routine fills a read-only grid with one
''' competition's fixtures, optionally limited to a single day. The second rewrites a fixture's
''' date, and its time if given, in both Calendario and Agencia_Planificacion, then patches the
''' matching rows of the open planning grid. Both take dates as dd-mm-yyyy and convert them with
''' Formatear_Fechas to the yyyymmdd form that the SUBSTRING expression shows the Fecha column
''' holds.
''' </summary>
Module Modulos_sql_Calendario
    '***********************************************************************************
    '***********************************************************************************
    Public Sub Sacar_Calendario_Competicion(ByVal dgv As DataGridView, _
                                            ByVal iCom As Integer, _
                                            ByVal sFecha As String)
        '*******************************************************************************
        Dim ds As New DataSet

        ' sql is not declared in this routine, so this assigns a variable that lives outside it.
        sql = "SELECT Jornada "
        sql += ", codFase"
        sql += ", nbLoc"
        sql += ", nbVis"
        ' The stored yyyymmdd value is shown as dd-mm-yyyy; for example, 20240315 becomes
        ' 15-03-2024.
        sql += ", CONCAT(SUBSTRING(Fecha,7,2) ,'-', SUBSTRING(Fecha,5,2), '-' , SUBSTRING(Fecha,1,4)) AS Fecha"
        sql += ", Hora "
        sql += ", idCal"
        sql += ", idLoc"
        sql += ", idVis"
        sql += ", IFNULL(Localidad,'') as Localidad"
        sql += ", IFNULL(Provincia,'') as Provincia"
        sql += " FROM Calendario CAL"
        ' The left join keeps fixtures that have no stadium, and for them Localidad and Provincia
        ' come out as empty text.
        sql += " LEFT OUTER JOIN Estadios EQU ON EQU.idEstadio = CAL.idEstadio"
        sql += " WHERE idCompe = " & Trim(iCom)
        If Trim(sFecha) <> "" Then
            ' In WHERE, Fecha is the stored column, not the display alias, which is why the
            ' parameter is converted to yyyymmdd below.
            sql += " AND Fecha = ?"
        End If

        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sql, odbcMysql)
        ' The parameter is added under the same test as the ?, so placeholders and parameters
        ' always match in count.
        If Trim(sFecha) <> "" Then
            odbcAdapter.SelectCommand.Parameters.AddWithValue("@Fecha", Formatear_Fechas(sFecha, "D-M-A", "AMD"))
        End If

        Try
            odbcAdapter.Fill(ds)
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        dgv.Columns("nbLoc").Width = 200
        dgv.Columns("nbVis").Width = 200
        dgv.Columns("Fecha").Width = 200
        dgv.Columns("Hora").Width = 200
    End Sub
    '***********************************************************************************
    ' Cambia la fecha (dd-mm-yyyy) y, si se da, la hora del partido idCompe/idCal en el
    ' calendario y en su planificacion, y en las filas del cuadro de planificacion abierto.
    '***********************************************************************************
    Public Sub Planificacion_Modificar_Fecha_Hora(ByVal sFecha As String, ByVal sHora As String, _
                                                  ByVal idCompe As Integer, ByVal idCal As Integer, _
                                                  ByVal idCompeUnico As Integer)
        Dim cmd As Odbc.OdbcCommand
        Dim sSql As String = ""
        ' The date is converted once and used for both tables and for the grid's Fecha cell.
        Dim sFechaAMD As String = Formatear_Fechas(sFecha, "D-M-A", "AMD")

        Try
            ' Calendario is updated before Agencia_Planificacion. An error on the second table
            ' leaves the first change in place and skips the grid update.
            For Each sTabla As String In {"Calendario", "Agencia_Planificacion"}
                sSql = "UPDATE " & sTabla & " SET Fecha = ?"
                ' The Hora clause and its parameter are added under the same test, so the
                ' positional order stays Fecha, optional Hora, idCompe, idCal.
                If Trim(sHora) <> "" Then sSql += ", Hora = ?"
                sSql += " WHERE idCompe = ? AND idCal = ?"
                cmd = New Odbc.OdbcCommand(sSql, odbcMysql)
                cmd.Parameters.AddWithValue("@Fecha", sFechaAMD)
                If Trim(sHora) <> "" Then cmd.Parameters.AddWithValue("@Hora", Trim(sHora))
                cmd.Parameters.AddWithValue("@idCompe", idCompe)
                cmd.Parameters.AddWithValue("@idCal", idCal)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' When frmPlan_MDI is Nothing only the database is changed.
        If frmPlan_MDI Is Nothing Then Exit Sub
        For Each fila As DataGridViewRow In frmPlan_MDI.dgvPla.Rows
            ' Both cells are read through Val, so empty cells count as 0.
            If Val(fila.Cells("idCompe").Value & "") = idCompe And Val(fila.Cells("idCal").Value & "") = idCal Then
                ' Dia takes the dd-mm-yyyy text and Fecha the yyyymmdd form, so the row matches
                ' what the database now holds.
                fila.Cells("Dia").Value = sFecha
                fila.Cells("Fecha").Value = sFechaAMD
                If Trim(sHora) <> "" Then fila.Cells("Hora").Value = Trim(sHora)
            End If
        Next
    End Sub
End Module
