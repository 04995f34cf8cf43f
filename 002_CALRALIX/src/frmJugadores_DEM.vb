' Lets the user choose a position (demarcación) for one player and saves it to the Jugadores
' table. On load the form centres itself, fills the combo with concepts for the current sport and
' preselects the player's current idDemarcacion. Accepting updates the row through odbcMysql,
' records the choice in idDemarcacionNew only on success, then closes.
Imports System.Data.Odbc

Public Class frmJugadores_DEM
    Private Sub frmJugadores_DEM_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Uses frmJug_MDI's position but frmMenuActivo's size; for example, 800 minus 400 divided
        ' by 2 puts the form 200 pixels right of frmJug_MDI.Left.
        Me.Left = frmJug_MDI.Left + ((frmMenuActivo.Width - Me.Width) \ 2)
        Me.Top = frmJug_MDI.Top + ((frmMenuActivo.Height - Me.Height) \ 2)
        ' Stays -1 unless Aceptar saves a chosen position.
        idDemarcacionNew = -1
        lb_nbJugador.Text = nbJugador
        Cargar_Conceptos_Deportes_Combo(cb_idDemarcacion, 1, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")

        'cargando datos si van cargados
        For i As Int16 = 0 To cb_idDemarcacion.Items.Count - 1
            ' Stops at the first matching item; with no match, the selection is left as the combo
            ' was filled.
            If cb_idDemarcacion.Items.Item(i).indice = idDemarcacion Then
                cb_idDemarcacion.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim sql As String

        ' This guard makes SelectedItem non-null before indice is read below.
        If cb_idDemarcacion.SelectedIndex < 0 Then
            MsgBox("DEBE INDICAR LA DEMARCACIÓN", MsgBoxStyle.Exclamation, "")
            cb_idDemarcacion.Focus()
            Return
        End If

        sql = "UPDATE  Jugadores  SET "
        sql = sql & "idDemarcacion=?"
        sql = sql & " WHERE idJugador = ?"

        ' ODBC binds ? markers by position, so parameters must be added in this order.
        Dim cmd As OdbcCommand = New OdbcCommand(sql, odbcMysql)
        cmd.Parameters.AddWithValue("idDemarcacion", Trim(cb_idDemarcacion.SelectedItem.indice))
        cmd.Parameters.AddWithValue("idJugador", Trim(idJugador))

        Try
            cmd.ExecuteNonQuery()
            idDemarcacionNew = cb_idDemarcacion.SelectedItem.indice
        Catch ex As Exception
            ' On failure the form stays open and idDemarcacionNew keeps its earlier value.
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        Finally
            cmd.Dispose()
        End Try
        Close()
    End Sub
End Class
