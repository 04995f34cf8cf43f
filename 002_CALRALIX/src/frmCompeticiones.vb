''' <summary>
''' Acts as an MDI container for five competition child forms and keeps only one of them visible at
''' a time, switched from the tool strip. On load it creates the children, shows each once, leaves
''' only the maintenance form visible, fills the sport grid and re-selects the sport whose code is
''' already in CodigoDeporte. Choosing a sport, from the grid or the shortcut button, stores its
''' code and name in the shared CodigoDeporte and NombreDeporte and tells the child forms to reload
''' through their Cambiar_de_Deporte. The sport code also decides which of the titles and points
''' menu items are enabled, and whether generation is allowed. The children must exist before
''' Cambiar_Deporte runs, and load ensures this by creating them first.
''' </summary>
Public Class frmCompeticiones
    Private Sub frmCompeticiones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmCompeticiones_MDI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opens at the same screen position as frmMenu.
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        '-----------------------------------------------------------------------------
        frmCom_MNTO = New frmCompeticiones_MNTO
        ' Every load creates new child instances and puts them in these shared variables,
        ' replacing any earlier ones.
        frmCom_GEN = New frmCompeticiones_GENERAR
        frmCom_HIS = New frmCompeticiones_HIS
        frmCom_CLF = New frmCompeticiones_CLASI
        frmCom_PUN = New frmCompeticiones_PUNTOS
        '-----------------------------------------------------------------------------
        Me.IsMdiContainer = True
        '-----------------------------------------------------------------------------
        frmCom_MNTO.MdiParent = Me
        frmCom_HIS.MdiParent = Me
        frmCom_GEN.MdiParent = Me
        frmCom_CLF.MdiParent = Me
        frmCom_PUN.MdiParent = Me
        '-----------------------------------------------------------------------------
        For i As Integer = 0 To (Me.MdiChildren.Length - 1)
            ' After the MdiParent assignments, MdiChildren holds the five forms. Each is shown
            ' once here, so Reorganizar_Formularios later only has to toggle Visible.
            Me.MdiChildren(i).Show()
        Next
        bBuscar = False
        '-----------------------------------------------------------------------------
        Reorganizar_Formularios(frmCom_MNTO, "menuFrmMNTO")
        '-----------------------------------------------------------------------------
        Inicializar_Carga_Formulario()
        '-----------------------------------------------------------------------------
        Modulos.Cargar_Deportes_DataGrid(dgvDep, "", True)
        '-----------------------------------------------------------------------------
        For i As Int16 = 0 To dgvDep.RowCount - 1
            ' Column 1 holds the sport code and column 0 its name, the same layout Cambiar_Deporte
            ' reads. If no row matches, no sport change runs and the children are not reloaded.
            If dgvDep.Item(1, i).Value = CodigoDeporte Then
                Call Cambiar_Deporte(i)
                Exit For
            End If
        Next
        '-----------------------------------------------------------------------------
        If Not NombreDeporte = "" Then
            ' The stored name is shown even when no grid row matched the code.
            txtDep.Text = NombreDeporte
        End If
        '-----------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Hides every child, then shows the first one whose Name equals Formulario.Name. For example,
    ''' calling it with frmCom_HIS and "menuFrmHIS" leaves only the history form visible, disables
    ''' that button and sets the title to "HISTÓRICO COMPETICIONES". A form name not listed in the
    ''' Select keeps the current title.
    ''' </summary>
    Public Sub Reorganizar_Formularios(ByVal Formulario As Form, sNombreBoton As String)
        '--------------------------------------------------------------------------
        For i As Integer = 0 To (Me.MdiChildren.Length - 1)
            Me.MdiChildren(i).Visible = False
        Next
        For i As Integer = 0 To (Me.MdiChildren.Length - 1)
            If Me.MdiChildren(i).Name = Formulario.Name Then
                Me.MdiChildren(i).Visible = True
                Exit For
            End If
        Next
        Me.Cursor = Cursors.WaitCursor

        ' All items are re-enabled before the named one is disabled, so the button that was
        ' disabled by the previous switch comes back.
        For i As Integer = 0 To (ToolStripCOM.Items.Count - 1)
            ToolStripCOM.Items(i).Enabled = True
            If ToolStripCOM.Items(i).Name = sNombreBoton Then
                ToolStripCOM.Items(i).Enabled = False
            End If
        Next
        Select Case Formulario.Name
            Case "frmCompeticiones_MNTO"
                Me.Text = "MANTENIMIENTO COMPETICIONES"
            Case "frmCompeticiones_HIS"
                Me.Text = "HISTÓRICO COMPETICIONES"
            Case "frmCompeticiones_GENERAR"
                Me.Text = "GENERAR COMPETICIONES"
            Case "frmCompeticiones_CLASI"
                Me.Text = "TÍTULOS COMPETICIONES"
            Case "frmCompeticiones_PUNTOS"
                Me.Text = "PUNTOS COMPETICIONES"
        End Select
        '--------------------------------------------------------------------------
        Formulario.Top = 0
        Formulario.Left = 0
        Me.Cursor = Cursors.Default
        '--------------------------------------------------------------------------
    End Sub
    ' MODULOS Y FUNCIONES PUBLICAS DE ESTE FORMULARIO

    Public Sub Inicializar_Carga_Formulario()
        '--------------------------------------------------------------------------
    End Sub
    Private Sub menuFrmMNTO_Click(sender As Object, e As EventArgs) Handles menuFrmMNTO.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripButton).Name
        ' Passes the clicked button's own name, so the button for the form now in view is
        ' disabled.
        Reorganizar_Formularios(frmCom_MNTO, sNombreBoton)
    End Sub

    Private Sub ToomenuFrmGENERAR_Click(sender As Object, e As EventArgs) Handles menuFrmGENERAR.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripButton).Name
        ' For these codes generation is refused with a message, and the current form stays in
        ' view. For example, code 72 shows the message, while code 10 switches to the generation
        ' form.
        Select Case CodigoDeporte
            Case 12, 19, 72, 112, 119, 172, 212, 219, 272
                MsgBox("EN ESTE DEPORTE NO HACE FALTA GENERAR LA COMPETICIÓN", vbInformation, "")
            Case Else
                Reorganizar_Formularios(frmCom_GEN, sNombreBoton)
        End Select
    End Sub

    Private Sub menuFrmHIS_Click(sender As Object, e As EventArgs) Handles menuFrmHIS.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripButton).Name
        Reorganizar_Formularios(frmCom_HIS, sNombreBoton)
    End Sub

    Private Sub menuCbDep_Click(sender As Object, e As EventArgs) Handles menuCbDep.Click
        ' The grid is also hidden again by Cambiar_Deporte once a sport is picked.
        If dgvDep.Visible Then
            dgvDep.Visible = False
        Else
            dgvDep.Visible = True
        End If
    End Sub
    Private Sub dgvDep_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellClick
        iRowDep = e.RowIndex
        Me.Cursor = Cursors.WaitCursor
        ' RowIndex is -1 for header clicks, so those are ignored.
        If iRowDep >= 0 Then
            Call Cambiar_Deporte(iRowDep)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvDep_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDep.CellContentClick

    End Sub
    '=====================================================================================================
    Public Sub Cambiar_Deporte(iRowDep As Int16)

        dgvDep.Visible = False
        CodigoDeporte = dgvDep.Item(1, iRowDep).Value
        NombreDeporte = dgvDep.Item(0, iRowDep).Value
        txtDep.Text = NombreDeporte
        ' The maintenance, generation and history forms reload for every sport. The points and
        ' titles forms reload only when their menu item is enabled below.
        frmCom_MNTO.Cambiar_de_Deporte()
        frmCom_GEN.Cambiar_de_Deporte()
        frmCom_HIS.Cambiar_de_Deporte()
        ' Both items are disabled first, so at most one is re-enabled. For example, code 10
        ' enables only Puntos, code 9 leaves both disabled, and code 5 falls to Case Else, which
        ' enables Títulos and reloads the titles form.
        mnuFrmTitulos.Enabled = False
        menuFrmPuntos.Enabled = False
        Select Case CodigoDeporte
            Case 10, 11, 111
                menuFrmPuntos.Enabled = True
                frmCom_PUN.Cambiar_de_Deporte()
            Case 9, 12, 19, 72, 109, 112, 119, 172, 211, 212, 219, 272
            Case Else
                mnuFrmTitulos.Enabled = True
                frmCom_CLF.Cambiar_de_Deporte()
        End Select

    End Sub

    Private Sub menuCbFutbol_Click(sender As Object, e As EventArgs) Handles menuCbFutbol.Click

        ' Selects and scrolls to the first row whose code column is 1, after switching to that
        ' sport. If no row has code 1, nothing changes.
        dgvDep.ClearSelection()
        For i As Int16 = 0 To dgvDep.RowCount - 1
            If dgvDep.Item(1, i).Value = 1 Then
                Cambiar_Deporte(i)
                dgvDep.Rows(i).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = i
                Exit For
            End If
        Next
        '----------------------------------------------------------------------------
    End Sub

    Private Sub Util_Asignar_Fechas_Click(sender As Object, e As EventArgs) Handles Util_Asignar_Fechas.Click
        ' Sets the shared iProcedencia to 10 before opening the modal utility form. The other
        ' utility item opens the same form class with 11. The form is disposed and the reference
        ' cleared once it closes.
        iProcedencia = 10
        frmCom_UTL = New frmCompeticiones_UTIL
        frmCom_UTL.ShowDialog()
        frmCom_UTL.Dispose()
        frmCom_UTL = Nothing
    End Sub

    Private Sub Util_idCompeOpta_Click(sender As Object, e As EventArgs) Handles Util_idCompeOpta.Click
        iProcedencia = 11
        frmCom_UTL = New frmCompeticiones_UTIL
        frmCom_UTL.ShowDialog()
        frmCom_UTL.Dispose()
        frmCom_UTL = Nothing
    End Sub

    Private Sub mnuFrmTitulos_Click(sender As Object, e As EventArgs) Handles mnuFrmTitulos.Click
        Dim sNombreBoton As String
        ' These two handlers cast sender to ToolStripMenuItem, unlike the button handlers above.
        sNombreBoton = CType(sender, ToolStripMenuItem).Name
        Reorganizar_Formularios(frmCom_CLF, sNombreBoton)
    End Sub

    Private Sub menuFrmPuntos_Click(sender As Object, e As EventArgs) Handles menuFrmPuntos.Click
        Dim sNombreBoton As String
        sNombreBoton = CType(sender, ToolStripMenuItem).Name
        Reorganizar_Formularios(frmCom_PUN, sNombreBoton)
    End Sub

    Private Sub MnLCompeSDAPI_Click(sender As Object, e As EventArgs) Handles MnLCompeSDAPI.Click
        ' Opens a modal list form and disposes it after it closes.
        Dim frmCom As New FrmCompeticionesLista
        Call frmCom.ShowDialog
        frmCom.Dispose()
    End Sub
End Class    'frmCompeticiones
