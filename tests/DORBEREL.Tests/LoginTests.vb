''' <summary>
''' Start and log-in (frmMenu → FrmSelUser): the user list holds the seeded administrator; a user
''' with no password sets it at the first log-in; a user with one must type it (any case), a wrong
''' one is refused; frmMenu then shows the level's buttons (GroupBox3 only for level 99).
''' Own rows: Documentadores 9031 (level 99, no password) and 9032 (level 88, password).
''' </summary>
Public Class LoginTests
    Implements IDisposable

    Private frm As frmMenu

    Public Sub New()
        Abrir_Base()
        Borrar_Filas()
        Ejecutar("INSERT INTO Documentadores (idDoc, nbDoc, idTipoDoc, Empleado, Password, NivelAcceso) VALUES (9031, 'TEST LOGIN NUEVO', 2, 1, '', 99), (9032, 'TEST LOGIN USUARIO', 2, 1, 'Secreta', 88)")
    End Sub

    <Fact>
    Public Sub Primer_acceso_fija_la_clave_y_abre_el_menu_del_nivel()
        Dim usuarios As New List(Of String)
        Using c As New Contestador
            c.Paso = Sub(f)
                         Dim sel = TryCast(f, FrmSelUser)
                         If sel Is Nothing Then Exit Sub
                         For Each it In sel.cbDocumentadores.Items : usuarios.Add(it.nombre) : Next
                         Elegir(sel, "TEST LOGIN NUEVO")
                         sel.txtNueva.Text = "nueva1" : sel.txtConfirmar.Text = "NUEVA1"
                         sel.btnAceptar.PerformClick()
                     End Sub
            Arrancar_Menu()
        End Using

        Assert.Contains("ADMINISTRADOR", usuarios)
        Assert.Equal("nueva1", CStr(Leer("SELECT Password FROM Documentadores WHERE idDoc = 9031").Rows(0)(0)))
        Assert.Equal(99, Nivel_Usuario)
        Assert.True(frm.GroupBox3.Visible)
    End Sub

    <Fact>
    Public Sub Segundo_acceso_rechaza_la_clave_erronea_y_acepta_la_buena()
        Dim intentos As New List(Of Boolean)
        Using c As New Contestador
            c.Paso = Sub(f)
                         Dim sel = TryCast(f, FrmSelUser)
                         If sel Is Nothing Then Exit Sub
                         Elegir(sel, "TEST LOGIN USUARIO")
                         sel.txtPassword.Text = If(intentos.Count = 0, "mala", "SECRETA")
                         sel.btnAceptar.PerformClick()
                         intentos.Add(sel.Visible)
                     End Sub
            Arrancar_Menu()
            Assert.Equal({True, False}, intentos)
            Assert.Single(c.Textos)
            Assert.Contains("I N C O R R E C T A", c.Textos(0))
        End Using

        Assert.Equal("Secreta", CStr(Leer("SELECT Password FROM Documentadores WHERE idDoc = 9032").Rows(0)(0)))
        Assert.Equal(88, Nivel_Usuario)
        Assert.False(frm.GroupBox3.Visible)
    End Sub

    <Fact>
    Public Sub Clave_nueva_que_no_se_guarda_no_deja_entrar()
        Using sel As New FrmSelUser()
            sel.Show()
            Elegir(sel, "TEST LOGIN NUEVO")
            ' The user is removed after being picked, so the password cannot be stored.
            Borrar_Filas()
            sel.txtNueva.Text = "nueva1" : sel.txtConfirmar.Text = "nueva1"
            Using c As New Contestador
                sel.btnAceptar.PerformClick()
                Assert.Equal({"ERROR AL LEER LA TABLA DE DOCUMENTADORES"}, c.Textos)
            End Using
            Assert.True(sel.Visible)
        End Using
    End Sub

    Private Shared Sub Elegir(sel As FrmSelUser, sNombre As String)
        For i As Integer = 0 To sel.cbDocumentadores.Items.Count - 1
            If sel.cbDocumentadores.Items(i).nombre = sNombre Then sel.cbDocumentadores.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Shows frmMenu as the program starts it; its first paint opens FrmSelUser.</summary>
    Private Sub Arrancar_Menu()
        frm = New frmMenu()
        frm.Show()
        Dim limite As DateTime = DateTime.Now.AddSeconds(30)
        ' The first paint ends by writing the server ("Local") in the status bar.
        Do While Not frm.StatusStripCAL.Items(3).Text.StartsWith("Local") AndAlso DateTime.Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Private Shared Sub Borrar_Filas()
        Ejecutar("DELETE FROM Documentadores WHERE idDoc IN(9031, 9032)")
    End Sub

    ''' <summary>frmMenu's FormClosing ends the program, so the menu is only hidden.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Hide()
        Borrar_Filas()
    End Sub

End Class
