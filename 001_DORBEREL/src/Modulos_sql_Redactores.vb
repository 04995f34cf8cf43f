''' <summary>
''' Fills a ToolStripComboBox with staff from Documentadores whose idTipoDoc is 2, 3 or 4, ordered
''' by name. It can first add a caller-defined "all" entry.
''' </summary>
Module Modulos_sql_Redactores


    ''' <summary>
    ''' nbTodos and idTodos set the text and value of the optional first entry.
    ''' </summary>
    Public Sub Cargar_Redactores_Combo(ByVal cb As ToolStripComboBox,
                                           ByVal bTodos As Boolean,
                                           ByVal nbTodos As String,
                                           ByVal idTodos As Int16)

        Dim sSql As String

        sSql = "SELECT * FROM Documentadores"
        sSql = sSql & " WHERE Empleado = 1"
        ' Trim turns each literal number into text for the IN list.
        sSql = sSql & "  AND idTipoDoc IN(" & Trim(2) & "," & Trim(3) & "," & Trim(4) & ")"
        sSql = sSql & " ORDER BY nbDoc"

        cb.Items.Clear()
        If bTodos = True Then
            cb.Items.Add(New addLista(nbTodos, idTodos, 0))
        End If
        Dim tbl As New DataTable
        Dim odbcAdapter As Odbc.OdbcDataAdapter
        Try
            odbcAdapter = New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            odbcAdapter.Fill(tbl)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            Return
        End Try
        odbcAdapter = Nothing
        Dim i As Integer
        For i = 0 To tbl.Rows.Count - 1

            ' Each item takes nbDoc as its text and idDoc as its value.
            cb.Items.Add(New addLista(CStr(tbl.Rows(i)("nbDoc")), CInt(tbl.Rows(i)("idDoc")), 0))
        Next i
        tbl = Nothing
    End Sub

End Module
