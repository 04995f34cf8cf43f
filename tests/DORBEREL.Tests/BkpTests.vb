''' <summary>
''' Mover planificación a histórico (FrmBkp): the season list and moving the chosen season
''' and earlier ones out of Agencia_Planificacion. Own rows: planning of competition 99095.
''' </summary>
Public Class BkpTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh instance, so the constructor runs before every test and removes rows
    ''' of competition 99095 left by an earlier run.
    ''' </summary>
    Public Sub New()
        Abrir_Base()
        Borrar_Filas()
    End Sub

    <Fact>
    Public Sub Aceptar_mueve_la_temporada_elegida_y_las_anteriores()
        Using frm As New FrmBkp()
            frm.Show()
            ' iAnno is the year the current season ends: in months 1 to 5 of year Y it is Y - 1,
            ' and from month 6 on it is Y.
            Dim iAnno As Integer = Now.Year - If(Now.Month < 6, 1, 0)
            Assert.Equal("Temporada " & (iAnno - 1) & " - " & iAnno, frm.CbTem.Items(0).ToString())
            ' The third season back starts on 1 July of iAnno - 3, so choosing it moves every row
            ' dated up to 30 June of iAnno - 2.
            Dim sInicio As String = frm.CbTem.Items(2).indice
            Assert.Equal((iAnno - 3) & "0701", sInicio)
            ' The three dates are: one well before that limit, the last day of the chosen season,
            ' and the first day of the next season, which must stay.
            Ejecutar("INSERT INTO Agencia_Planificacion (idCompe, Fecha) VALUES (99095, ?), (99095, ?), (99095, ?)", (iAnno - 4) & "0101", (iAnno - 2) & "0630", (iAnno - 2) & "0701")
            Using c As New Contestador
                ' This first click happens before any season is chosen; the single recorded text
                ' shows that it brings up no message box.
                frm.BtnAceptar.PerformClick()
                frm.CbTem.SelectedIndex = 2
                frm.BtnAceptar.PerformClick()
                Assert.Equal({"Proceso Finalizado"}, c.Textos)
            End Using
            Assert.Equal({(iAnno - 2) & "0701"}, Fechas("Agencia_Planificacion"))
            Assert.Equal({(iAnno - 4) & "0101", (iAnno - 2) & "0630"}, Fechas("Agencia_Planificacion_Historico"))
        End Using
    End Sub

    ''' <summary>
    ''' Dates come back as strings sorted ascending, so they can be compared with the expected
    ''' arrays in order.
    ''' </summary>
    Private Shared Function Fechas(sTabla As String) As String()
        Return Leer("SELECT Fecha FROM " & sTabla & " WHERE idCompe = 99095 ORDER BY Fecha").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Agencia_Planificacion WHERE idCompe = 99095")
        Ejecutar("DELETE FROM Agencia_Planificacion_Historico WHERE idCompe = 99095")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Borrar_Filas()
    End Sub

End Class
