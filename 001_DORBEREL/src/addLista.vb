''' <summary>
''' Combo and list items: the text shown (nombre) with the keys the forms read back through
''' SelectedItem (indice, indice2). ToString gives the text the combo displays.
''' </summary>
Public Class addLista
    Public nombre As String
    Public indice As Integer
    Public indice2 As Integer

    Public Sub New(ByVal sNombre As String, ByVal iIndice As Integer, Optional ByVal iIndice2 As Integer = 0)
        nombre = sNombre
        indice = iIndice
        indice2 = iIndice2
    End Sub

    Public Overrides Function ToString() As String
        Return nombre
    End Function
End Class

''' <summary>Item with one text key.</summary>
Public Class addListaChar
    Public nombre As String
    Public indice As String

    Public Sub New(ByVal sNombre As String, ByVal sIndice As String)
        nombre = sNombre
        indice = sIndice
    End Sub

    Public Overrides Function ToString() As String
        Return nombre
    End Function
End Class

''' <summary>Item with a numeric key and a text second key.</summary>
Public Class addListaIntChar
    Public nombre As String
    Public indice As Integer
    Public indice2 As String

    Public Sub New(ByVal sNombre As String, ByVal iIndice As Integer, ByVal sIndice2 As String)
        nombre = sNombre
        indice = iIndice
        indice2 = sIndice2
    End Sub

    Public Overrides Function ToString() As String
        Return nombre
    End Function
End Class

''' <summary>Item with two text keys.</summary>
Public Class addListaCharChar
    Public nombre As String
    Public indice As String
    Public indice2 As String

    Public Sub New(ByVal sNombre As String, ByVal sIndice As String, ByVal sIndice2 As String)
        nombre = sNombre
        indice = sIndice
        indice2 = sIndice2
    End Sub

    Public Overrides Function ToString() As String
        Return nombre
    End Function
End Class

''' <summary>Item with a numeric key and a list of values as second key (read as indice2(0)...).</summary>
Public Class addListaIntArray
    Public nombre As String
    Public indice As Integer
    Public indice2 As ArrayList

    Public Sub New(ByVal sNombre As String, ByVal iIndice As Integer, ByVal aIndice2 As ArrayList)
        nombre = sNombre
        indice = iIndice
        indice2 = aIndice2
    End Sub

    Public Overrides Function ToString() As String
        Return nombre
    End Function
End Class
