Imports System.Data.Odbc

Module Modulos_sql_Presidentes

    ''' <summary>
    ''' Fills the grid with Presidentes ordered by name. The query already has a WHERE, so sWhere
    ''' must be empty or start with AND.
    ''' </summary>
    Public Sub Cargar_Presidentes_DataGrid(ByVal dgv As DataGridView, ByVal sWhere As String)

        Dim ds1 As New DataSet
        Dim sqltmp As String

        sqltmp = "SELECT idPresidente"
        sqltmp = sqltmp & ", nbPresidente"
        sqltmp = sqltmp & ", Pais"
        sqltmp = sqltmp & ", Localidad"
        sqltmp = sqltmp & ", Provincia"
        sqltmp = sqltmp & ", FechaNac"
        sqltmp = sqltmp & " FROM Presidentes"
        sqltmp = sqltmp & " WHERE idPresidente IS NOT NULL"

        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbPresidente"

        ' No parameters are bound, so sWhere is the only filter. odbcAdapter is not a local and
        ' keeps this adapter after the call.
        odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)

        Try
            odbcAdapter.Fill(ds1)
            dgv.DataSource = ds1.Tables(0).DefaultView()
        Catch ex As Exception
            ' After an error the method returns before formatting, so the grid keeps its earlier
            ' data and layout.
            MessageBox.Show(ex.Message)
            Return
        End Try

        dgv.RowHeadersVisible = False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.ReadOnly = True

        ' These names are the selected fields, so renaming a field in the SELECT means changing
        ' these lines.
        dgv.Columns("idPresidente").Width = 50
        dgv.Columns("nbPresidente").Width = 265
        dgv.Columns("idPresidente").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idPresidente").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        dgv.ClearSelection()

        Return

    End Sub

End Module
