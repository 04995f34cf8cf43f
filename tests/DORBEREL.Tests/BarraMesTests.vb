''' <summary>
''' The mm-aaaa month boxes on the toolbars of FACTURACIÓN (frmFacturacion) and INCIDENCIAS PAGOS Y
''' COBROS (frmPagosCobros). Mono sizes a ToolStripTextBox to its text (nothing when empty) and
''' then shrinks the box to that, so the designer width is kept as the TextBox's MinimumSize.
''' </summary>
Public Class BarraMesTests

    <Fact>
    Public Sub Las_cajas_de_mes_tienen_su_ancho_y_no_tapan_lo_siguiente()
        Abrir_Base()
        Using fac As New frmFacturacion(), pag As New frmPagosCobros()
            fac.Show() : pag.Show()
            Application.DoEvents()
            For Each ts In {fac.ToolStrip1, pag.ToolStrip1}
                Dim desde = CType(ts.Items("txt_FechaDesde"), ToolStripTextBox), hasta = CType(ts.Items("txt_FechaHasta"), ToolStripTextBox)
                For Each caja In {desde, hasta}
                    Caja_Visible(caja, 80)
                    ' a click in the middle of the box reaches its TextBox
                    Assert.Same(caja.TextBox, ts.GetChildAtPoint(New Point(caja.Bounds.Left + 40, caja.TextBox.Top + 10)))
                Next
            Next
        End Using
    End Sub

End Class
