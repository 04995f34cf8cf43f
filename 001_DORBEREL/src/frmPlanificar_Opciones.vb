' An options dialog for the planning grid row selected by the shared index iRowPla on
' frmPlan_MDI.dgvPla. On load it reads that row's idEspecial, Excluido and TP cells to set the
' button captions and decide which buttons are enabled. The buttons open the collaborator or
' photographer planning dialog or the specials dialog through shared form variables, or toggle
' exclusion by inserting into or deleting from Agencia_PartidosExcluidos over the shared odbcMysql
' connection. Exclusion changes are written back to the grid row. Every action path closes this
' dialog, except when the database command fails.
Imports System.Data.Odbc
Public Class frmPlanificar_Opciones

    Private Sub frmPlanificar_Opciones_Load(sender As Object, e As EventArgs) Handles Me.Load
        '-----------------------------------------
        ' CENTRAR EL FORMULARIO 
        ' DENTRO DE SU CONTENEDOR PADRE
        '-----------------------------------------
        Me.Top = frmPlan_MDI.Top + (frmPlan_MDI.Height - Me.Height) / 2
        Me.Left = frmPlan_MDI.Left + (frmPlan_MDI.Width - Me.Width) / 2

        btn_Excluir.Enabled = False

        '-----------------------------------------
        ' PARTIDO ESPECIAL
        '-----------------------------------------
        Dim ies As Short
        ' A zero idEspecial means the row has no special yet. The chosen mode goes into the shared
        ' iOpcion_Especiales before btn_Especiales_Click opens frmEspeciales.
        ies = frmPlan_MDI.dgvPla.Item("idEspecial", iRowPla).Value
        If ies = 0 Then 'NO ES ESPECIAL - LO VOY A DAR DE ALTA
            btn_Especiales.Text = "ESPECIALES (ALTA)"
            iOpcion_Especiales = OPC_ESP_ALTA
        Else 'YA FUE DADO DE ALTA - LO VOY A MODIFICAR/EXCLUIR
            btn_Especiales.Text = "ESPECIALES (MODIFICAR)"
            iOpcion_Especiales = OPC_ESP_MODIF
        End If

        '-----------------------------------------
        ' SI PARTIDO ESTA EXCLUIDO
        '-----------------------------------------
        Dim iExcluido As Int32
        iExcluido = frmPlan_MDI.dgvPla.Item("Excluido", iRowPla).Value
        ' An excluded row may only be re-included, so the other three planning buttons are
        ' disabled for it.
        If iExcluido = 0 Then
            btn_Excluir.Text = "EXCLUIR PARTIDO"
            btn_Excluir.Enabled = True
        Else
            btn_Excluir.Text = "INCLUIR PARTIDO"
            btn_Excluir.Enabled = True

            btn_Colaborador.Enabled = False   'No dejar ver Colaboradores
            btn_Fotografo.Enabled = False    'No dejar ver Fotografos
            btn_Especiales.Enabled = False

        End If
        '-----------------------------------------
        ' SI TIENE PARTIDO ESPECIAL NO PERMITIRLE EXCLUIRLO
        '-----------------------------------------
        Dim idEspecial As Short
        ' This runs after the exclusion block so that it overrides it. For example, with
        ' Excluido=1 and idEspecial=5, all four buttons end up disabled.
        idEspecial = frmPlan_MDI.dgvPla.Item("idEspecial", iRowPla).Value
        If Not idEspecial = 0 Then
            btn_Excluir.Enabled = False
        End If

        '-----------------------------------------
        ' SI ES UN PARTIDO COLABORADOR  
        '-----------------------------------------
        Dim sTipoProducto As Object
        ' TP is read as Object and compared with string codes. "C" and "PR" hide the photographer
        ' option, "F" hides the collaborator option, and any other code leaves both as set above.
        sTipoProducto = frmPlan_MDI.dgvPla.Item("TP", iRowPla).Value
        If sTipoProducto = "C" OrElse sTipoProducto = "PR" Then
            btn_Fotografo.Enabled = False    'No dejar ver Fotografos
            '-----------------------------------------
            ' SI ES UN PARTIDO FOTOGRAFO 
            '-----------------------------------------
        ElseIf sTipoProducto = "F" Then
            btn_Colaborador.Enabled = False   'No dejar ver Colaboradores
        End If


    End Sub

    Private Sub btn_Colaborador_Click(sender As Object, e As EventArgs) Handles btn_Colaborador.Click
        '-----------------------------------------
        ' PLANIFICAR COLABORADOR
        '-----------------------------------------
        'MDI FORM
        frmPlan_COL = New FrmPlanificar_Colaboradores()
        ' Both planning buttons share FrmPlanificar_Colaboradores and differ only in this type
        ' value. Once the modal dialog returns, the reference is cleared and this dialog closes.
        frmPlan_COL.iTipoColaborador = TIPO_COL_CRO
        frmPlan_COL.ShowDialog()
        frmPlan_COL = Nothing
        Me.Close()
    End Sub

    Private Sub btn_Fotografo_Click(sender As Object, e As EventArgs) Handles btn_Fotografo.Click
        '-----------------------------------------
        ' COLOCAR EN PLANIFICACION 
        ' LA OPCION DE CARGAR FOTOGRAFO
        '-----------------------------------------
        'MDI FORM
        frmPlan_COL = New FrmPlanificar_Colaboradores()
        frmPlan_COL.iTipoColaborador = TIPO_COL_FOT
        frmPlan_COL.ShowDialog()
        frmPlan_COL = Nothing
        Me.Close()
    End Sub

    Private Sub btn_Excluir_Click(sender As Object, e As EventArgs) Handles btn_Excluir.Click
        '-----------------------------------------
        ' EXCLUIR PARTIDO
        '-----------------------------------------

        'SI EXCLUIDO=0 EXCLUIR PARTIDO
        'SI EXCLUIDO=1 INCLUIR PARTIDO
        '-----------------------------------------
        Dim iExcluido As Int32
        ' The flag is read again at click time rather than reused from Load, so it reflects the
        ' grid's current value.
        iExcluido = frmPlan_MDI.dgvPla.Item("Excluido", iRowPla).Value
        If iExcluido = 0 Then

            Dim idColaborador As Int32
            idColaborador = frmPlan_MDI.dgvPla.Item("idColaborador", iRowPla).Value
            ' A nonzero idColaborador means a collaborator is already planned, and exclusion is
            ' refused until it is unplanned.
            If idColaborador = 0 Then
                Excluir_Partido()
            Else
                MsgBox("ESTE SERVICIO ESTÁ PLANIFICADO" & vbCr & vbCr &
                   "PARA EXCLUIRLO DEBE DESPLANIFICARLO PRIMERO", MsgBoxStyle.Exclamation, "")
            End If
        Else
            Incluir_Partido()
        End If

    End Sub


    Private Sub btn_Especiales_Click(sender As Object, e As EventArgs) Handles btn_Especiales.Click
        '------------------------------------
        'AGREGAR - MODIFICAR PARTIDO ESPECIAL
        '------------------------------------
        'FRM PADRE
        frmESP = New frmEspeciales()
        frmESP.ShowDialog()
        frmESP = Nothing
        Me.Close()
    End Sub


    Public Sub Excluir_Partido()
        '------------------------------------
        'EXCLUIR UN SERVICIO DETERMINADO
        '------------------------------------
        Dim odbccmd As OdbcCommand
        Dim rows As Integer
        Dim sql As String
        Dim valores As New List(Of String)

        ' ODBC binds ? placeholders by position, so the order of valores must match the column
        ' list. TipoEquipoLV is written as the literal 0 rather than as a parameter, so six values
        ' fill seven columns.
        sql = "INSERT INTO Agencia_PartidosExcluidos ("
        sql += "idCompe"
        sql += ",idCliente"
        sql += ",idCal"
        sql += ",idLoc"
        sql += ",idVis"
        sql += ",idTipoProducto"
        sql += ",TipoEquipoLV"
        sql += ") VALUES ("
        sql += "?"
        ' Trim turns each cell value into a string, so every parameter is bound as a string.
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value))
        sql += ",?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCliente", iRowPla).Value))
        sql += ",?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCal", iRowPla).Value))
        sql += ",?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idLoc", iRowPla).Value))
        sql += ",?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idVis", iRowPla).Value))
        sql += ",?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idTipoProducto", iRowPla).Value))
        sql += "," & 0
        sql += ")"

        Try
            odbccmd = New OdbcCommand(sql, odbcMysql)
            For Each valor As String In valores
                odbccmd.Parameters.AddWithValue("?", valor)
            Next

            rows = odbccmd.ExecuteNonQuery()
            odbccmd = Nothing
        Catch ex As Exception
            odbccmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        If rows > 0 Then
            ' The Excluido cell receives the idCompe text rather than 1. Load and
            ' btn_Excluir_Click compare only against 0, so any nonzero value here reads as
            ' excluded.
            frmPlan_MDI.dgvPla.Item("Excluido", iRowPla).Value = Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value)
            'Aviso
            Dim resp As Integer
            resp = MsgBox("PARTIDO EXCLUDIO", MsgBoxStyle.Information, "")
        End If

        ' The dialog closes even when rows is 0, in which case the grid is left unchanged.
        Me.Close()

    End Sub

    Public Sub Incluir_Partido()
        '------------------------------------
        'Incluir UN SERVICIO EXCLUIDO
        '------------------------------------
        Dim odbccmd As OdbcCommand
        Dim rows As Integer
        Dim sql As String
        Dim valores As New List(Of String)

        ' The delete matches only idCompe, idCliente, idCal and idTipoProducto, not idLoc or
        ' idVis. Every exclusion row sharing those four keys is therefore removed.
        sql = "DELETE FROM Agencia_PartidosExcluidos"

        sql += " WHERE idCompe = ?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCompe", iRowPla).Value))
        sql += "   AND idCliente = ?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCliente", iRowPla).Value))
        sql += "   AND idCal = ?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idCal", iRowPla).Value))
        sql += "   AND idTipoProducto = ?"
        valores.Add(Trim(frmPlan_MDI.dgvPla.Item("idTipoProducto", iRowPla).Value))

        Try
            odbccmd = New OdbcCommand(sql, odbcMysql)
            For Each valor As String In valores
                odbccmd.Parameters.AddWithValue("?", valor)
            Next

            rows = odbccmd.ExecuteNonQuery()
            odbccmd = Nothing
        Catch ex As Exception
            odbccmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        If rows > 0 Then
            'Aviso
            Dim resp As Integer
            resp = MsgBox("PARTIDO INCLUIDO", MsgBoxStyle.Information, "")
        End If

        ' Unlike Excluir_Partido, the grid reset runs whatever the row count. With rows=0,
        ' Excluido still becomes 0 and the Estado cell turns white, even though no message is
        ' shown.
        frmPlan_MDI.dgvPla.Item("Excluido", iRowPla).Value = 0
        frmPlan_MDI.dgvPla.Item("Estado", iRowPla).Style.BackColor = Color.White
        Me.Close()

    End Sub

End Class
