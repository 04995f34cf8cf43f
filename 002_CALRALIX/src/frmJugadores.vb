''' <summary>
''' Holds the player screens as MDI children of this form and switches between them, keeping every
''' screen on the sport picked in the sport grid. Load builds the children and shows each of them
''' once, then selects the current sport and opens the screen matching iProcedencia. After that,
''' each toolstrip button sets iProcedencia and calls Reorganizar_Formularios, which shows one
''' child, hides the rest and greys out that button. Cambiar_Deporte stores CodigoDeporte and
''' NombreDeporte, passes the change to each child, and can move to the maintenance screen when the
''' new sport does not suit the screen that is open.
''' </summary>
Public Class frmJugadores
    Private Sub frmJugadores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iActividad As Integer = 0

        Top = frmMenu.Top
        Left = frmMenu.Left

        Me.IsMdiContainer = True
        '
        ' Close all MDI child forms
        For idForm As Integer = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(idForm).Dispose()
        Next
        '

        frmJug_MNTO = New frmJugadores_MNTO
        ' Maintenance and search are the same form type. Each gets its own Name, because
        ' Reorganizar_Formularios tells children apart only by Name.
        frmJug_BUSCAR = New frmJugadores_MNTO
        frmJug_SEL = New frmJugadores_SEL
        frmJug_MOTOR = New frmJugadores_MOTOR_CIC

        frmJug_MNTO.MdiParent = Me
        frmJug_MNTO.Name = "frmJug_MNTO"

        frmJug_BUSCAR.MdiParent = Me
        frmJug_BUSCAR.Name = "frmJug_BUSCAR"

        frmJug_SEL.MdiParent = Me
        frmJug_MOTOR.MdiParent = Me

        ' Each child is shown once here; afterwards screens are switched only by toggling Visible
        ' (the dorsal screen is made by its own button).
        For idForm As Integer = 0 To Me.MdiChildren.Length - 1
            Me.MdiChildren(idForm).Show()
        Next

        Modulos.Cargar_Deportes_DataGrid(dgvDep, "", True)

        ' Column 1 of the sport grid holds the code and column 0 the name. The first row whose
        ' code equals CodigoDeporte is applied through Cambiar_Deporte.
        For row As Int16 = 0 To dgvDep.RowCount - 1
            If dgvDep.Item(1, row).Value = CodigoDeporte Then
                Cambiar_Deporte(row)
                Exit For
            End If
        Next

        ' If no row matched, the stored name is still shown.
        If NombreDeporte <> "" Then
            txtDep.Text = NombreDeporte
        End If

        Select Case iProcedencia

            Case 5
                ' A blank team id on the team form leaves iActividad at 0.
                If Trim(frmEqu_MNTO.txt_idEquipo.Text) = "" Then
                Else
                    iActividad = CInt(frmEqu_MNTO.txt_idEquipo.Text)
                End If

                ' The team-type item's indice picks the screen: with 1, maintenance loads that
                ' team; with 2, selection loads it. Any other value opens nothing.
                Select Case frmEqu_MNTO.cbTipoEquipo.SelectedItem.indice
                    Case 1
                        Me.Reorganizar_Formularios(frmJug_MNTO, "menuFrmJUG")
                        frmJug_MNTO.Cambiar_de_Equipo(iActividad, CShort(frmEqu_MNTO.cbTipoEquipo.SelectedItem.indice))
                        frmJug_MNTO.Inicializar_Carga_Formulario()
                    Case 2
                        Me.Reorganizar_Formularios(frmJug_SEL, "menuFrmJUG_Seleccion")
                        frmJug_SEL.Cambiar_de_Equipo(iActividad)
                End Select

            Case 6
                Me.Reorganizar_Formularios(frmJug_BUSCAR, "menuFrmJUG_Buscar")


        End Select

    End Sub
    ''' <summary>
    ''' Compares each child's Name with Formulario.Name, so a child that shares a name would be
    ''' shown too.
    ''' </summary>
    Public Sub Reorganizar_Formularios(ByVal Formulario As Form, ByVal sNombreBoton As String)
        Dim i As Integer

        Dim intToolStrip As Integer
        Dim strToolStrip As String

        For i = 0 To Me.MdiChildren.Length - 1
            If Me.MdiChildren(i).Name = Formulario.Name Then
                Me.MdiChildren(i).Visible = True
            Else
                Me.MdiChildren(i).Visible = False
            End If
        Next

        'SE REORGANIZA EL TOOLSTRIP, PARA LLAMAR AL NUEVO FORMULARIO
        For intToolStrip = 0 To Me.ToolStrip.Items.Count - 1

            ' Turns every button back on, then turns off only the button named sNombreBoton, so
            ' the screen that is open cannot be opened again.
            Me.ToolStrip.Items.Item(intToolStrip).Enabled = True

            strToolStrip = Me.ToolStrip.Items.Item(intToolStrip).Name

            If strToolStrip = sNombreBoton Then
                Me.ToolStrip.Items.Item(intToolStrip).Enabled = False
            End If
        Next
        ' Puts the shown child at the top-left corner of this parent.
        Formulario.Top = 0
        Formulario.Left = 0
    End Sub
    Public Sub Cambiar_Deporte(ByVal iRowDep As Int16)

        dgvDep.Visible = False
        ' Stores the code before the children are told, so they read the new sport.
        CodigoDeporte = CInt(dgvDep.Item(1, iRowDep).Value)
        NombreDeporte = dgvDep.Item(0, iRowDep).Value
        txtDep.Text = NombreDeporte

        ' The numbers passed to maintenance and search are the same ones this form uses as
        ' iProcedencia for those screens.
        frmJug_MNTO.Cambiar_de_Deporte(5)
        frmJug_BUSCAR.Cambiar_de_Deporte(6)
        frmJug_MOTOR.Cambiar_de_Deporte()
        frmJug_SEL.Cambiar_de_Deporte()

        ' For example, with iProcedencia 8 (selection) and code 10, the list matches and
        ' maintenance opens. With code 1 the method returns and selection stays. With iProcedencia
        ' 9 (motor), code 109 keeps motor open, while code 1 opens maintenance.
        Select Case iProcedencia
            Case 8
                Select Case CodigoDeporte
                    Case 9, 10, 11, 109, 111, 211

                    Case Else
                        Exit Sub
                End Select
                Me.Reorganizar_Formularios(frmJug_MNTO, "menuFrmJUG")
            Case 9
                Select Case CodigoDeporte
                    Case 9, 10, 11, 109, 111, 211
                        Exit Sub
                    Case Else

                End Select
                Me.Reorganizar_Formularios(frmJug_MNTO, "menuFrmJUG")
        End Select
    End Sub
    Private Sub menuFrmJUG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFrmJUG.Click
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name

        iProcedencia = 5

        ' Uses the team type chosen on maintenance. Type 2 reloads selection with the team id from
        ' the team form, or with 0 when that id is blank.
        Select Case frmJug_MNTO.cbTipoEquipo.SelectedItem.indice
            Case 1
                frmJug_MDI.Reorganizar_Formularios(frmJug_MNTO, "menuFrmJUG")
                frmJug_MNTO.Inicializar_Carga_Formulario()
            Case 2
                frmJug_SEL.Cambiar_de_Equipo(If(Trim(frmEqu_MNTO.txt_idEquipo.Text) = "", 0, CInt(frmEqu_MNTO.txt_idEquipo.Text)))
        End Select
    End Sub
    Private Sub menuFrmJUG_Buscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFrmJUG_Buscar.Click
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name

        iProcedencia = 6
        Me.Reorganizar_Formularios(frmJug_BUSCAR, sNombreBoton)

        ' Reloads search every time its button is used.
        frmJug_BUSCAR.Inicializar_Carga_Formulario()
    End Sub
    Private Sub menuFrmJUG_Seleccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFrmJUG_Seleccion.Click
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name

        ' Codes in this list belong to the motor-and-cycling option, so the general selection
        ' screen refuses them.
        Select Case CodigoDeporte
            Case 9, 10, 11, 109, 111, 211
                MsgBox("UTILIZAR LA OPCIÓN PARA MOTOR Y CICLISMO", MsgBoxStyle.Exclamation, "")
                Exit Sub
            Case Else

        End Select

        iProcedencia = 8
        Me.Reorganizar_Formularios(frmJug_SEL, "menuFrmJUG_Seleccion")
    End Sub
    Private Sub menuFrmJUG_CambioDorsales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFrmJUG_CambioDorsales.Click
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name

        Select Case CodigoDeporte
            Case 9, 109
                ' Made anew on each use, as MOTOR's button does, so its Load takes the current
                ' sport; a screen left from an earlier use is closed first.
                For Each frm As Form In Me.MdiChildren
                    ' The type check closes only dorsal screens and leaves the four fixed children
                    ' open.
                    If TypeOf frm Is frmJugadores_DORSAL Then frm.Dispose()
                Next
                frmJug_DORSAL = New frmJugadores_DORSAL
                frmJug_DORSAL.MdiParent = Me
                frmJug_DORSAL.Show()
                Me.Reorganizar_Formularios(frmJug_DORSAL, sNombreBoton)
            ' Only codes 9 and 109 reach the dorsal screen.
            Case Else
                MsgBox("ESTA OPCIÓN ES SÓLO PARA CICLISMO", MsgBoxStyle.Exclamation, "")
                Exit Sub
        End Select

    End Sub
    Private Sub menuCbDep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCbDep.Click

        ' Shows or hides the sport grid, which Cambiar_Deporte hides again after a choice.
        If dgvDep.Visible = True Then
            dgvDep.Visible = False
        Else
            dgvDep.Visible = True
        End If
    End Sub
    Private Sub dgvDep_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDep.CellClick
        iRowDep = CShort(e.RowIndex)
        Me.Cursor = Cursors.WaitCursor
        ' Clicking a header gives RowIndex -1, which is skipped. The wait cursor stays while every
        ' child reloads.
        If iRowDep >= 0 Then Me.Cambiar_Deporte(iRowDep)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub dgvDep_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDep.CellContentClick

    End Sub
    Private Sub menuCbFutbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCbFutbol.Click
        dgvDep.ClearSelection()

        ' Picks the first row whose code is 1, then selects that row and scrolls to it so the
        ' choice is visible in the grid.
        For row As Int16 = 0 To dgvDep.RowCount - 1
            If dgvDep.Item(1, row).Value = 1 Then
                Cambiar_Deporte(row)
                dgvDep.Rows.Item(row).Selected = True
                dgvDep.FirstDisplayedScrollingRowIndex = row
                Exit For
            End If
        Next
    End Sub
    Private Sub menuFrmJUG_Motor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFrmJUG_Motor.Click
        Dim sNombreBoton As String = DirectCast(sender, System.Windows.Forms.ToolStripButton).Name

        Select Case CodigoDeporte
            ' An empty branch lets the listed codes go on, and every other code is refused.
            Case 9, 10, 11, 109, 111, 211
            Case Else
                MsgBox("ESTA OPCIÓN ES SÓLO PARA MOTOR Y CICLISMO", MsgBoxStyle.Exclamation, "")
                Exit Sub
        End Select

        iProcedencia = 9
        Me.Reorganizar_Formularios(frmJug_MOTOR, sNombreBoton)

    End Sub

End Class
