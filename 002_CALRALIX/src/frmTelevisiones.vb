Public Class frmTelevisiones
    'AQUI CONTROLO LAS VENTANAS MDI PRINCIPALES
    Private Sub frmTelevisiones_MDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top                           '/28/03/2011
        Me.Left = frmMenu.Left                         '/28/03/2011

        ' Runs before the children are created, so their Load handlers, fired by Show below, run
        ' after it.
        Call Modulos.Cargar_Array_Estados()
        IsMdiContainer = True                          '7/06/2011

        Dim i As Integer

        For i = 0 To Me.MdiChildren.Length - 1        '/30/08/2010
            Me.MdiChildren(i).Dispose()               '/30/08/2010
        Next i                                        '/30/08/2010

        'Creamos los formularios MDI
        frmTeles_MNTO = New frmTelevisiones_MNTO
        frmTeles_SERV = New frmTelevisiones_SERV
        frmTeles_PROG = New frmTelevisiones_PROG

        ' MdiParent must be set before Show so each child opens inside this window.
        frmTeles_MNTO.MdiParent = Me
        frmTeles_SERV.MdiParent = Me
        frmTeles_PROG.MdiParent = Me


        'Los mostramos
        For i = 0 To Me.MdiChildren.Length - 1
            ' Reorganizar_Formularios below hides all but the programming screen, so that one is
            ' seen first.
            Me.MdiChildren(i).Show()
        Next i

        'Llamamos al método que los redimensiona. La llamamos con el nombre 
        'del menu invocado
        Reorganizar_Formularios(frmTeles_PROG, "menuFrmPROG")
    End Sub
    ''' <summary>
    ''' Shows only the given child, disables the toolbar button named sNombreBoton so the current
    ''' screen cannot be picked again, and sets the title. Children are matched by Name, which must
    ''' be unique.
    ''' </summary>
    Public Sub Reorganizar_Formularios(ByVal Formulario As Form, ByVal sNombreBoton As String)
        'Aquí redimensiono los formularios MDI dentro del MDIparent
        Dim i As Integer
        'Primero rendimensionamos el formulario pasado como parámetro
        For i = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(i).Name = Formulario.Name Then
                Me.MdiChildren(i).Visible = True
            Else
                Me.MdiChildren(i).Visible = False
            End If
        Next i
        'Ahora cambiamos las propiedades en la barra de herramientas
        For i = 0 To Me.ToolStripTV.Items.Count - 1
            ' Every item is re-enabled first so the button disabled last time becomes usable
            ' again.
            Me.ToolStripTV.Items(i).Enabled = True
            If Me.ToolStripTV.Items.Item(i).Name = sNombreBoton Then
                Me.ToolStripTV.Items(i).Enabled = False
            End If
        Next
        'Ahora cambiamos el título del form dependiendo del formulario cargado
        Select Case Formulario.Name
            ' A Name not listed here leaves the previous title.
            Case "frmTelevisiones_PROG"
                Me.Text = "PROGRAMACIÓN DE TELEVISIONES"
            Case "frmTelevisiones_MNTO"
                Me.Text = "MANTENIMIENTO DE TELEVISIONES"
            Case "frmTelevisiones_SERV"
                Me.Text = "TELEVISIONES CON SERVICIOS ESPECIALES"
        End Select

        'y por úlimo posicionamos la ventana
        Formulario.Top = 0
        Formulario.Left = 0
    End Sub

    Private Sub menuFrmMNTO_Click(sender As Object, e As EventArgs) Handles menuFrmMNTO.Click
        'Llamamos al método que los redimensiona. La llamamos con el nombre 
        'del menu invocado
        Dim Nombre As String = CType(sender, ToolStripButton).Name
        Reorganizar_Formularios(frmTeles_MNTO, Nombre)
    End Sub

    Private Sub menuFrmPROG_Click(sender As Object, e As EventArgs) Handles menuFrmPROG.Click
        'Llamamos al método que los redimensiona. La llamamos con el nombre 
        'del menu invocado
        Dim Nombre As String = CType(sender, ToolStripButton).Name
        Reorganizar_Formularios(frmTeles_PROG, Nombre)
    End Sub

    Private Sub menuFrmSERV_Click(sender As Object, e As EventArgs) Handles menuFrmSERV.Click
        'Llamamos al método que los redimensiona. La llamamos con el nombre 
        'del menu invocado
        Dim Nombre As String = CType(sender, ToolStripButton).Name
        Reorganizar_Formularios(frmTeles_SERV, Nombre)
    End Sub

    Private Sub menuXML_Click(sender As Object, e As EventArgs) Handles menuXML.Click

    End Sub

    Private Sub menuXml_TV_Click(sender As Object, e As EventArgs) Handles menuXml_TV.Click

    End Sub


End Class
