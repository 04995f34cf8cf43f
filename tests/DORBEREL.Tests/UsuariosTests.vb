''' <summary>
''' Definir Usuarios (FrmUsuarios): the list of users on opening, adding one, picking one
''' loads its data and Modificar rewrites it; the required fields. Own rows: users 'TestDorUsu…'.
''' </summary>
Public Class UsuariosTests
    Implements IDisposable

    Private frm As FrmUsuarios

    ''' <summary>
    ''' The user is inserted before the form opens so it appears in LstUser from the start; level 88
    ''' is checked again after Modificar.
    ''' </summary>
    Public Sub New()
        Abrir_Base()
        Borrar_Filas()
        Ejecutar("INSERT INTO Documentadores (nbDoc, Movil, Password, NivelAcceso, Empleado, idTipoDoc) VALUES ('TestDorUsuUno', '600111222', 'clave1', 88, 1, 2)")
        frm = New FrmUsuarios()
        frm.Show()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Anadir_elegir_y_modificar_un_usuario()
        Assert.True(Fila("TestDorUsuUno") >= 0)
        frm.TxtNB.Text = "TestDorUsuDos"
        frm.cbTipo.SelectedIndex = 0
        frm.TxtPass.Text = "clave2"
        frm.BtnAnadir.PerformClick()
        ' The form gives a new user NivelAcceso 99.
        Assert.Equal(99, CInt(Leer("SELECT NivelAcceso FROM Documentadores WHERE nbDoc = 'TestDorUsuDos'").Rows(0)(0)))
        Assert.True(Fila("TestDorUsuDos") >= 0)

        ' Selecting a user loads its data and turns BtnAnadir into Modificar, so the next press
        ' rewrites that user.
        frm.LstUser.SelectedIndex = Fila("TestDorUsuUno")
        Assert.Equal("600111222", frm.TxtMovil.Text)
        Assert.Equal("Usuario", frm.cbTipo.Text)
        Assert.Equal("Modificar", frm.BtnAnadir.Text)
        frm.TxtPass.Text = "nueva"
        frm.BtnAnadir.PerformClick()
        Dim usu As DataRow = Leer("SELECT Movil, Password, NivelAcceso FROM Documentadores WHERE nbDoc = 'TestDorUsuUno'").Rows(0)
        ' Only the password changes; the mobile number and level 88 are kept.
        Assert.Equal({"600111222", "nueva", "88"}, usu.ItemArray.Select(Function(v) CStr(v)).ToArray())
    End Sub

    <Fact>
    Public Sub Anadir_exige_nombre_tipo_y_clave()
        ' Each press lacks one more field, giving three messages in order, and nothing is
        ' inserted.
        Using c As New Contestador
            frm.BtnAnadir.PerformClick()
            frm.TxtNB.Text = "TestDorUsuTres"
            frm.BtnAnadir.PerformClick()
            frm.cbTipo.SelectedIndex = 1
            frm.BtnAnadir.PerformClick()
            Assert.Equal({"Hay que poner un nombre", "Hay que eligir un tipo de usuario", "Hay que poner una contraseña"}, c.Textos)
        End Using
        Assert.Equal(0, Leer("SELECT * FROM Documentadores WHERE nbDoc = 'TestDorUsuTres'").Rows.Count)
    End Sub

    ''' <summary>
    ''' Matches on the item's text; returns -1 if the name is not listed.
    ''' </summary>
    Private Function Fila(sNombre As String) As Integer
        For i As Integer = 0 To frm.LstUser.Items.Count - 1
            If frm.LstUser.Items(i).ToString() = sNombre Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The LIKE pattern removes both the inserted user and any added through the form.
    ''' </summary>
    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Documentadores WHERE nbDoc LIKE 'TestDorUsu%'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
        Borrar_Filas()
    End Sub

End Class
