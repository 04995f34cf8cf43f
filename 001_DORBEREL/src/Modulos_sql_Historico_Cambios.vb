''' <summary>
''' Records edits in Historico_Cambios. Registrar_Cambios flattens one DataGridView row into
''' "column=value" text joined by "|". It then inserts that text through the shared odbcMysql
''' connection, together with the table name, the key text and a stamp built from the date, time,
''' user id and machine.
''' </summary>
Module Modulos_sql_Historico_Cambios


    Public Sub Registrar_Cambios(ByVal DataGrid As DataGridView,
                                 ByVal wRow As DataRow,
                                 ByVal iRow As Int16,
                                 ByVal sTabla As String,
                                 ByVal idxTabla As String)
        ' Guarda en Historico_Cambios la fila iRow del grid tal como estaba antes del cambio
        ' (columna=valor separados por |), con la tabla, su clave (ej. "idColaborador=5") y el sello
        ' del usuario.
        Dim sDatos As String = ""
        Dim cmd As Odbc.OdbcCommand
        Dim sql As String

        ' An index outside the grid's rows exits without logging anything.
        If iRow < 0 Or iRow >= DataGrid.RowCount Then Exit Sub
        For Each col As DataGridViewColumn In DataGrid.Columns
            ' Appending "" turns a null cell into empty text before Trim. Columns id=5 and
            ' zona=Norte give "id=5|zona=Norte".
            sDatos = sDatos & IIf(sDatos = "", "", "|") & col.Name & "=" & Trim(DataGrid.Item(col.Index, iRow).Value & "")
        Next

        ' ODBC binds the "?" placeholders by position. The parameters below must therefore be
        ' added in column order, and their "@" names play no part in binding.
        sql = "INSERT INTO Historico_Cambios (Tabla, Clave, Datos, usrCambio) VALUES (?, ?, ?, ?)"
        Try
            cmd = New Odbc.OdbcCommand(sql, odbcMysql)
            cmd.Parameters.AddWithValue("@Tabla", sTabla)
            cmd.Parameters.AddWithValue("@Clave", idxTabla)
            cmd.Parameters.AddWithValue("@Datos", sDatos)
            ' The stamp is the date text, then the hour and minute as HHmm, then the user id and
            ' machine, all cut to 50 characters. For example, 9:05 gives "0905".
            cmd.Parameters.AddWithValue("@usrCambio", Mid(sFechaHoy & "-" & Format(My.Computer.Clock.LocalTime.Hour, "00") & Format(My.Computer.Clock.LocalTime.Minute, "00") & "-" & Trim(Nid_Usuario) & "-" & Trim(Maquina), 1, 50))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Failure is only shown in a message box, and no exception reaches the caller.
            MsgBox("sql = " & sql & ", Err: " & ex.ToString)
        End Try
    End Sub


    Public Sub Registrar_Cambios_Bajas(ByVal wrow As DataRow,
                                       ByVal sTabla As String,
                                       ByVal idxTabla As String)

    End Sub


    Public Sub Registrar_Cambios_Bajas_Mvto(ByVal sTabla As String,
                                            ByVal idxTabla As String)


    End Sub


    '**************************** Subrutina Registrar_Cambios_ArrayList **************************************
    Public Sub Registrar_Cambios_ArrayList(arrayCampos As ArrayList,
                                            ByVal arrayValores As ArrayList,
                                            ByVal sTabla As String,
                                            ByVal idxTabla As String)

    End Sub


    Public Sub Registrar_Cambios_GetRows(ByVal rsDes As Object,
                                          ByVal wRow As DataRow,
                                          ByVal sTabla As String,
                                          ByVal idx_Tabla As String)


    End Sub

End Module
