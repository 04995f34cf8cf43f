Module Modulos_sql_Calendario
    '***********************************************************************************
    '***********************************************************************************
    Public Sub Sacar_Calendario_Competicion(ByVal dgv As DataGridView, _
                                            ByVal iCom As Integer, _
                                            ByVal sFecha As String)
        '*******************************************************************************
        Dim ds As New DataSet

        sql = "SELECT Jornada "
        sql += ", codFase"
        sql += ", nbLoc"
        sql += ", nbVis"
        sql += ", CONCAT(SUBSTRING(Fecha,7,2) ,'-', SUBSTRING(Fecha,5,2), '-' , SUBSTRING(Fecha,1,4)) AS Fecha"
        sql += ", Hora "
        sql += ", idCal"
        sql += ", idLoc"
        sql += ", idVis"
        sql += ", IFNULL(Localidad,'') as Localidad"
        sql += ", IFNULL(Provincia,'') as Provincia"
        sql += " FROM Calendario CAL"
        sql += " LEFT OUTER JOIN Estadios EQU ON EQU.idEstadio = CAL.idEstadio"
        sql += " WHERE idCompe = " & Trim(iCom)
        If Trim(sFecha) <> "" Then
            sql += " AND Fecha = ?"
        End If

        odbcAdapter = New System.Data.Odbc.OdbcDataAdapter(sql, odbcMysql)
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
End Module
