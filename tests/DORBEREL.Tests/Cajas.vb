''' <summary>The check both test projects make on tool-strip text boxes (CALRALIX.Tests links this file).</summary>
Module Cajas

    ''' <summary>A tool-strip text box keeps its designer width (under Mono it would shrink to its first text) and stays clear of the next item.</summary>
    Public Sub Caja_Visible(caja As ToolStripTextBox, iAncho As Integer)
        Assert.Equal(iAncho, caja.TextBox.Width)
        Dim ts As ToolStrip = caja.Owner
        Dim siguiente = ts.Items.Cast(Of ToolStripItem).Skip(ts.Items.IndexOf(caja) + 1).FirstOrDefault(Function(i) i.Available)
        If siguiente IsNot Nothing Then Assert.True(caja.TextBox.Right <= siguiente.Bounds.Left, siguiente.Name)
    End Sub

End Module
