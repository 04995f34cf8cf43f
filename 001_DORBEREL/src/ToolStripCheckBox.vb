''' <summary>
''' CheckBox que se puede poner en un ToolStrip (chkRefresh de la planificacion).
''' </summary>
Public Class ToolStripCheckBox
    Inherits ToolStripControlHost

    Public Sub New()
        MyBase.New(New CheckBox())
    End Sub

    Public Property Checked As Boolean
        Get
            Return CType(Control, CheckBox).Checked
        End Get
        Set(value As Boolean)
            CType(Control, CheckBox).Checked = value
        End Set
    End Property
End Class
