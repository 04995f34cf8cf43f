' Fills a combo box from ClasificacionesXml, optionally filtered by sport, with each item carrying
' nbTabla, idTabla and siglasProducto.
Imports System.Data.Odbc

Module Modulos_sql_XmlClasificaciones


    Public Sub Cargar_Tablas_XmlClasificacion(ByVal controlCombo As ComboBox, ByVal iDep As Short)
        Dim i As Integer
        Dim dt As DataTable
        Dim sqlTmp As String

        sqlTmp = "SELECT * FROM ClasificacionesXml"
        Select Case iDep
            ' Both -99 and -1 mean all sports and add no WHERE clause. iDep=5 gives "WHERE
            ' idDeporte = 5".
            Case -99, -1
            Case Else
                sqlTmp = sqlTmp & " WHERE idDeporte = " & Trim(iDep)
        End Select
        sqlTmp = sqlTmp & " ORDER BY nbTabla"

        controlCombo.Items.Clear()
        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i = 0 To dt.Rows.Count - 1

            controlCombo.Items.Add(New addListaIntChar(Trim(dt.Rows(i)("nbTabla")), CInt(dt.Rows(i)("idTabla")), Trim(dt.Rows(i)("siglasProducto"))))
        Next
        dt = Nothing

    End Sub

End Module
