Imports System.IO

''' <summary>
''' Assigning redactors to the planned crónicas (frmPlanificar_Redactores) and the
''' crónica templates it writes under Unidad_Cronicas\Cronicas\Plantillas\Día_dd\redactor\ (in the
''' run folder, under the Windows name). Rows of DatosPlanificar, crónica and photos planned.
''' </summary>
Public Class RedactoresTests
    Implements IDisposable

    Const PLANTILLA As String = "c:\Cronicas\Plantillas\Día_19\ZZ REDACTOR 9941\Local B - Visitante B_[9941].rtf"

    ''' <summary>
    ''' The order of steps matters here. The rows and the month names are set up first, then any
    ''' stale template is removed, and only then is the form shown. A search with the same date in
    ''' both boxes fills dgvPla with that single day before any test runs.
    ''' </summary>
    Public Sub New()
        Crear(True)
        Cargar_Deportes()   ' as frmMenu does at start
        T_MESES = {"", "Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        If File.Exists(PLANTILLA) Then File.Delete(PLANTILLA)
        frmPlan_RED = New frmPlanificar_Redactores()
        frmPlan_RED.Show()
        frmPlan_RED.txt_FechaDesde.Text = DIA
        frmPlan_RED.txt_FechaHasta.Text = DIA
        frmPlan_RED.btnBuscar.PerformClick()
    End Sub

    ''' <summary>
    ''' Selects the combo item whose late-bound indice equals idDoc; if none matches, the previous
    ''' selection stays. It then clicks the nbRedactor cell of the crónica row ("C") of competition
    ''' 9941, which is what copies the redactor into the grid.
    ''' </summary>
    Private Sub Clic_Redactor(idDoc As Integer)
        For i As Integer = 0 To frmPlan_RED.cbRedactores.Items.Count - 1
            If frmPlan_RED.cbRedactores.Items(i).indice = idDoc Then frmPlan_RED.cbRedactores.SelectedIndex = i
        Next
        Clic_Celda(frmPlan_RED.dgvPla, Fila(frmPlan_RED.dgvPla, 9941, "C"), "nbRedactor")
    End Sub

    ''' <summary>Only crónicas are listed; a redactor is assigned and saved, then removed and saved.</summary>
    <Fact>
    Public Sub Asignar_y_quitar_redactor()
        ' -1 means no photo row ("F") is listed for 9941, although one is planned.
        Assert.Equal(-1, Fila(frmPlan_RED.dgvPla, 9941, "F"))
        Caja_Visible(frmPlan_RED.txt_FechaDesde, 80) : Caja_Visible(frmPlan_RED.txt_FechaHasta, 80)
        ' Yes answers the removal question, so the second save goes through.
        Using c As New Contestador With {.Respuesta = DialogResult.Yes}
            Clic_Redactor(9941)
            Assert.Equal("ZZ REDACTOR 9941", frmPlan_RED.dgvPla("nbRedactor", Fila(frmPlan_RED.dgvPla, 9941, "C")).Value)
            frmPlan_RED.btnActualizar.PerformClick()
            Assert.Equal(9941, CInt(Leer("SELECT idRedactor FROM Agencia_Planificacion WHERE idCompe = 9941 AND SiglasProducto = 'T4C'").Rows(0)(0)))

            Clic_Redactor(-1)
            frmPlan_RED.btnActualizar.PerformClick()
            ' The texts come in order: the first save, the question raised by clicking with -1,
            ' then the second save.
            Assert.Equal({"ACTUALIZACIÓN REALIZADA", "¿ DESEAS QUITAR AL REDACTOR ?", "ACTUALIZACIÓN REALIZADA"}, c.Textos)
        End Using
        Assert.Equal(0, CInt(Leer("SELECT idRedactor FROM Agencia_Planificacion WHERE idCompe = 9941 AND SiglasProducto = 'T4C'").Rows(0)(0)))
    End Sub

    ''' <summary>The template of the assigned crónica, signed by the agency or, with Firma, by the collaborator.</summary>
    <Fact>
    Public Sub Plantillas_de_cronicas_por_dia_y_redactor()
        ' The assignment is written directly in the database, so the next search lists the crónica
        ' as already assigned.
        Ejecutar("UPDATE Agencia_Planificacion SET idRedactor = 9941 WHERE idCompe = 9941")
        frmPlan_RED.cbMaquinas.SelectedIndex = 0   ' Unidad Crónicas "C:"
        Using c As New Contestador
            ' Firma 0 signs the piece " Elvitra / Burgos", and Firma 1 signs it with the
            ' collaborator's name and the agency in parentheses. Each pass searches again so the
            ' form rereads the flag, and each pass overwrites the same PLANTILLA.
            For Each iFirma As Integer In {0, 1}
                Ejecutar("UPDATE Agencia_Colaboradores SET Firma = ? WHERE idColaborador = 99411", iFirma)
                frmPlan_RED.btnBuscar.PerformClick()
                frmPlan_RED.btn_Word.PerformClick()
                Dim rtf As New RichTextBox
                rtf.LoadFile(PLANTILLA, RichTextBoxStreamType.RichText)
                Assert.StartsWith("Elvitra" & vbLf & "19 DE FEBRERO DE 2030" & vbLf & vbLf & "FUTBOL: Liga Test 9941" & vbLf & vbLf & "LOCAL B" & vbLf & "VISITANTE B", rtf.Text)
                Assert.Contains(If(iFirma = 0, vbLf & " Elvitra / Burgos" & vbLf, vbLf & "Ana Cronista T4 (Elvitra) / Burgos" & vbLf), rtf.Text)
            Next
            Assert.Contains("EL PROCESO HA TERMINADO" & vbCr & vbCr & "GENERADAS    1    PLANTILLAS" & vbCr & vbCr & "FALTAN POR GENERAR    0", c.Textos)
        End Using
        Assert.Equal("c:", Unidad_Cronicas)
    End Sub

    ''' <summary>
    ''' The form is disposed and the shared reference cleared before Borrar removes the rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        frmPlan_RED.Dispose()
        frmPlan_RED = Nothing
        Borrar()
    End Sub

End Class
