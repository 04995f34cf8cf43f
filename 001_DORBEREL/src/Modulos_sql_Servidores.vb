' Reads the machines marked as transmitters (Servidor not -1 and Transmisor = 1) from Maquinas,
' sorted by name, into either a bound grid or a combo, both through the shared connection
' odbcMysql. The toolstrip and server-drive helpers run no query; they supply the fixed drive
' "c:".
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Data.odbc
Module Modulos_sql_Servidores

    Public Sub Sacar_Maquinas_Transmisor_Datagrid(ByVal dgv As DataGridView)
        Dim ds As New DataSet

        Dim sSQL As String

        sSQL = "SELECT UPPER(nbMaquina) as Maquina, DiscoDat as nbTransmisor FROM Maquinas"
        sSQL = sSQL & " WHERE Servidor <> -1"
        sSQL = sSQL & "   AND Transmisor = 1"
        sSQL = sSQL & " ORDER BY nbMaquina"
        ' Replaces the shared odbcAdapter. If the query fails, the grid keeps its previous source.
        odbcAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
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
        ' Column 1 is nbTransmisor by SELECT order; it stays in the bound data but is hidden.
        dgv.Columns(1).Visible = False

        dgv.Columns("Maquina").Width = 170
        dgv.ClearSelection()
    End Sub
    Public Sub Sacar_Maquinas_Transmisor_Combo(ByVal controlCombo As ComboBox)
        Dim oDt_Maquinas As DataTable
        Dim iR As Integer
        Dim oOdbcDataAdapter As OdbcDataAdapter
        Dim sSQL As String

        sSQL = "SELECT nbMaquina, DiscoDat, idMaquina FROM Maquinas"
        sSQL = sSQL & " WHERE Servidor <> -1"
        sSQL = sSQL & "   AND Transmisor = 1"
        sSQL = sSQL & " ORDER BY nbMaquina"

        ' The combo is emptied before the query runs, so on error it is left empty.
        controlCombo.Items.Clear()
        controlCombo.Text = ""
        oDt_Maquinas = New DataTable
        Try
            oOdbcDataAdapter = New OdbcDataAdapter(sSQL, odbcMysql)
            oOdbcDataAdapter.Fill(oDt_Maquinas)
            oOdbcDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        oOdbcDataAdapter = Nothing

        With oDt_Maquinas
            For iR = 0 To .Rows.Count - 1
                ' Each item carries the uppercased name as its text, plus idMaquina and DiscoDat;
                ' no item is preselected.
                controlCombo.Items.Add(New addListaIntChar(UCase(.Rows(iR).Item("nbMaquina")), .Rows(iR).Item("idMaquina"), .Rows(iR).Item("DiscoDat")))
            Next

        End With
        oDt_Maquinas = Nothing

    End Sub
    Public Sub Sacar_Maquinas_Transmisor_Combo_ToolStrip(ByVal controlCombo As ToolStripComboBox)
        ' Adds one entry without clearing the combo, so each call appends another "C:".
        controlCombo.Items.Add(New addListaIntChar(UCase("c:"), 0, "c:"))
    End Sub
    Public Function Sacar_Unidad_Servidor() As String
        Dim sDisco As String

        sDisco = "c:"
        Sacar_Unidad_Servidor = sDisco
        Exit Function

    End Function

End Module
