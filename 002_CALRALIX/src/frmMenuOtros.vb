''' <summary>
''' Sub-menu of frmMenu OTROS (level 99): opens the screens no other menu opens.
''' </summary>
Public Class frmMenuOtros
    Private Sub frmMenuOtros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
    End Sub

    Private Sub btnConceptos_Click(sender As Object, e As EventArgs) Handles btnConceptos.Click
        Dim frmNew As New frmConceptos
        frmNew.ShowDialog()
    End Sub

    Private Sub btnRangos_Click(sender As Object, e As EventArgs) Handles btnRangos.Click
        Dim frmNew As New frmRangos
        frmNew.ShowDialog()
    End Sub

    Private Sub btnAlias_Click(sender As Object, e As EventArgs) Handles btnAlias.Click
        ' frmAlias_COMPE, opened from frmAlias, reads frmALI (position and sport).
        frmALI = New frmAlias
        frmALI.ShowDialog()
        frmALI = Nothing
    End Sub

    Private Sub btnCalendarioRanking_Click(sender As Object, e As EventArgs) Handles btnCalendarioRanking.Click
        Dim frmNew As New frmOtros_Calendario_Ranking
        frmNew.ShowDialog()
    End Sub
End Class
