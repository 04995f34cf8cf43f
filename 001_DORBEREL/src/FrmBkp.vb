''' <summary>
''' Lists the three latest seasons, each keyed by its start year plus "0701", and passes the chosen
''' key to MoverPlanificacionAntigua.
''' </summary>
Public Class FrmBkp

    Private Sub FrmBkp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterToParent()
        TxtH.Text = "Esta operación movera todo la planificacion de la temporada elegida y anteriores a un historico" & _
                       " y no estara disponible para el trabajo normal de AGENCIA. Asegurate de bien porque no" & _
                       " se puede volver atras sin intervención de un técnico."

        Dim nTemp As String
        Dim i As Int16
        Dim temporada As String
        Dim Temp As Short = My.Computer.Clock.LocalTime.Year
        Dim Mes As Short = My.Computer.Clock.LocalTime.Month
        ' Before June, the season counts from the previous year. For example, in March 2025 Temp
        ' becomes 2024.
        If Mes < 6 Then
            Temp -= 1
        End If
        ' With Temp 2024 the entries are 2023 - 2024 (key 20230701), 2022 - 2023 and 2021 - 2022.
        For i = 0 To 2
            temporada = "Temporada " & Trim(CStr(Temp - i - 1)) & " - " & Trim(CStr(Temp - i))
            nTemp = Trim(Temp - i - 1) & "0701"
            CbTem.Items.Add(New addListaChar(temporada, nTemp))
        Next

    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        ' With no season selected, nothing is moved and no message is shown.
        If CbTem.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Reads the key stored with the selected item.
        Dim nTemp As String = CbTem.SelectedItem.indice
        MoverPlanificacionAntigua(nTemp)

        MsgBox("Proceso Finalizado", MsgBoxStyle.Information, "")
    End Sub


End Class
