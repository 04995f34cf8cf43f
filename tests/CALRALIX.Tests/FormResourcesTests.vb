Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Every form of CALRALIX that has a .resx is created (New runs InitializeComponent, which reads
''' all of its resources). Forms are not shown: their Load handlers need the database and the run folder.
''' </summary>
Public Class FormResourcesTests

    <Fact>
    Public Sub Cada_Formulario_Con_Resx_Se_Crea()
        Dim ensamblado As Assembly = Assembly.Load("CALRALIX")
        Dim nombres As String() = ensamblado.GetManifestResourceNames()
        Array.Sort(nombres)
        Dim iFormularios As Integer = 0
        For Each sRecurso As String In nombres
            Dim tipo As Type = ensamblado.GetType(sRecurso.Substring(0, sRecurso.Length - ".resources".Length))
            Assert.True(tipo IsNot Nothing, sRecurso & " names no class")
            If Not GetType(Form).IsAssignableFrom(tipo) Then Continue For
            Try
                Using frm As Form = CType(Activator.CreateInstance(tipo), Form)
                End Using
            Catch ex As Exception
                Assert.Fail(tipo.Name & ": " & If(ex.InnerException, ex).ToString())
            End Try
            iFormularios += 1
        Next
        Assert.True(iFormularios > 0, "no form resources in CALRALIX")
    End Sub

End Class
