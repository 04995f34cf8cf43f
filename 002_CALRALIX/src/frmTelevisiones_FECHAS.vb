''' <summary>
''' Asks for a single date: FormatoPro 1 makes it a start date defaulting to today, and 2 makes it
''' an end date defaulting to three months ahead. On accept it stores the date as a yyyyMMdd string
''' in FechaIni or FechaFin and closes. Any other FormatoPro sets neither value.
''' </summary>
Public Class frmTelevisiones_FECHAS
    Private Sub FrmFechas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToParent()

        Select Case FormatoPro
            Case 1
                LbFecha.Text = "Selecciona fecha de inicio desde la que se incluirá la programación"
                Dim hoy As Date = Today
                DateTimePicker1.Value = Today
            Case 2
                LbFecha.Text = "Selecciona fecha de fin hasta la que se incluirá la programación"
                ' DateSerial rolls overflow forward, so from 15 November, month 14 becomes 15
                ' February of the next year.
                Dim datFech As Date = DateSerial(Today.Year, Today.Month + 3, Today.Day)
                DateTimePicker1.Value = datFech
        End Select


    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        Select Case FormatoPro
            Case 1
                'PARA TOMAR VALOR DE FECHA SELECCIONADA ANTERIOR
                FechaIni = String.Format("{0:0000}", DateTimePicker1.Value.Date.Year)
                ' Zero padding keeps the string at eight digits, so 5 March 2024 gives "2024",
                ' "03", "05", which makes "20240305".
                FechaIni = FechaIni & String.Format("{0:00}", DateTimePicker1.Value.Date.Month)
                FechaIni = FechaIni & String.Format("{0:00}", DateTimePicker1.Value.Date.Day)

            Case 2
                'PARA TOMAR VALOR DE FECHA SELECCIONADA ANTERIOR
                FechaFin = String.Format("{0:0000}", DateTimePicker1.Value.Date.Year)
                FechaFin = FechaFin & String.Format("{0:00}", DateTimePicker1.Value.Date.Month)
                FechaFin = FechaFin & String.Format("{0:00}", DateTimePicker1.Value.Date.Day)

        End Select
        Me.Close()
    End Sub
End Class
