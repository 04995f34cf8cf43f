Imports System.Data.Odbc

''' <summary>
''' Read-only list of the competitions whose results come from SDAPI: those with an idCompeSDAPI
''' in Garbeto_Gsm. Opened from frmCompeticiones, "Listar Competiciones con Resultados SDAPI".
''' </summary>
Public Class FrmCompeticionesLista
    Private Sub FrmCompeticionesLista_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts the form's top-left corner on the MDI main form's corner, so the list opens over
        ' that window and not at the default position.
        Me.Top = frmCom_MDI.Top
        Me.Left = frmCom_MDI.Left

        Cargar_Competiciones_SDAPI_DataGrid(dgvCompe)
    End Sub

    Public Sub Cargar_Competiciones_SDAPI_DataGrid(ByVal dgv As DataGridView)
        Dim sql As String
        Dim ds As New DataSet

        ' The LEFT JOIN keeps competitions that have no sport row of idTipo 4 in Conceptos, and
        ' IFNULL then shows an empty Deporte for them instead of NULL.
        sql = "SELECT COM.idCompe, COM.nbCompe, IFNULL(DEP.nbConcepto,'') as Deporte, COM.Temporada, GSM.idCompeSDAPI"
        sql = sql & " FROM Garbeto_Gsm GSM"
        sql = sql & " INNER JOIN Competiciones COM ON COM.idCompe = GSM.idCompe"
        sql = sql & " LEFT OUTER JOIN Conceptos DEP ON DEP.idConcepto = COM.idDeporte"
        sql = sql & "                              AND DEP.idTipo = 4"
        ' IFNULL turns a NULL id into '', so this one test drops rows whose SDAPI id is NULL as
        ' well as rows where it is empty.
        sql = sql & " WHERE IFNULL(GSM.idCompeSDAPI,'') <> ''"
        sql = sql & " ORDER BY COM.idDeporte, COM.nbCompe"
        Try
            Dim da As New OdbcDataAdapter(sql, odbcMysql)
            da.Fill(ds)
            da.Dispose()
            ' Binding the view makes the grid create one column per selected field, which is what
            ' lets the lines below find columns by alias. If the query fails, the handler exits
            ' before any of that setup.
            dgv.DataSource = ds.Tables(0).DefaultView
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        dgv.Columns("idCompe").Width = 60
        dgv.Columns("nbCompe").Width = 350
        dgv.Columns("Deporte").Width = 180
        dgv.Columns("idCompe").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idCompe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' RowCount counts only data rows here because AllowUserToAddRows was set to False above,
        ' so no new-row placeholder adds one to the total.
        txtTotal.Text = Trim(dgv.RowCount)
        dgv.ClearSelection()
    End Sub
End Class
