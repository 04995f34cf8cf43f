Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient

Module Modulos_sql_Documentadores
    Public Sub Cargar_Documentadores_Datagrid(ByVal dgv As DataGridView,
                                      ByVal sWhere As String)

        ' The query always has a WHERE clause, so sWhere is appended after one space and must
        ' begin with its own AND; a blank or all-space sWhere adds nothing.
        Dim ds1 As New DataSet
        Dim sqltmp As String

        sqltmp = "SELECT idDoc"
        sqltmp = sqltmp & ", nbDoc"
        sqltmp = sqltmp & ", Direccion"
        sqltmp = sqltmp & ", Telefono"
        sqltmp = sqltmp & ", Movil"
        sqltmp = sqltmp & ", eMail"
        sqltmp = sqltmp & ", Empleado"
        sqltmp = sqltmp & ", PASSWORD"
        sqltmp = sqltmp & ", NivelAcceso"
        sqltmp = sqltmp & ", idTipoDoc"
        sqltmp = sqltmp & " FROM Documentadores"
        sqltmp = sqltmp & " WHERE idDoc IS NOT NULL"

        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " " & sWhere
        End If

        sqltmp = sqltmp & " ORDER BY nbDoc"

        odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)

        Try
            odbcAdapter.Fill(ds1)
            ' Binding to the table's DefaultView makes the grid build its columns from the
            ' selected field names, which the width and style lines below look up by name; on
            ' failure the method returns before those lookups.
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

        dgv.Columns("idDoc").Width = 50
        dgv.Columns("nbDoc").Width = 265
        dgv.Columns("idDoc").DefaultCellStyle.BackColor = Color.SkyBlue
        dgv.Columns("idDoc").DefaultCellStyle.Alignment = Windows.Forms.DataGridViewContentAlignment.MiddleCenter

        ' Only a Nivel_Usuario of 99 leaves the Password column visible; every other level hides
        ' it.
        Select Case Nivel_Usuario
            Case 99
            Case Else
                dgv.Columns("Password").Visible = False
        End Select

        ' Clears the selection so no row appears picked after binding.
        dgv.ClearSelection()

        Return

    End Sub

End Module
