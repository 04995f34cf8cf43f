''' <summary>
''' Shows a player's competition data. On load, the form lines up with frmJug_MDI and copies the
''' player code from the search or maintenance form. Sacar_Competiciones runs only on the form's
''' first activation. Sacar_Estadisticas_Cabeceras rebuilds any grid passed to it as read-only
''' statistics columns.
''' </summary>
Public Class frmJugadores_COMPE
    ''' <summary>
    ''' Activated fires each time the form regains focus, so this flag limits loading to the first
    ''' activation.
    ''' </summary>
    Dim bActivate As Boolean = False

    Private Sub frmJugadores_COMPE_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If Not bActivate Then

            bActivate = True

            Sacar_Competiciones()

        End If

    End Sub

    Private Sub frmJugadores_COMPE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = frmJug_MDI.Top
        Me.Left = frmJug_MDI.Left

        ' Value 6 reads the code from frmJug_BUSCAR; any other value reads it from frmJug_MNTO.
        Select Case iProcedencia

            Case 6
                lbJugador.Text = frmJug_BUSCAR.txt_ncJugador.Text

            Case Else
                lbJugador.Text = frmJug_MNTO.txt_ncJugador.Text

        End Select

    End Sub

    Public Sub Sacar_Competiciones()

    End Sub

    Public Sub Sacar_Estadisticas_Cabeceras(ByVal dataGrid As System.Windows.Forms.DataGridView)

        Dim intColumnas As Integer

        intColumnas = 50

        ' Removes columns from an earlier call, by name, so they must be named c0 to cN-1 as
        ' created below.
        If dataGrid.ColumnCount > 0 Then

            For i As Int16 = 0 To dataGrid.ColumnCount - 1
                dataGrid.Columns.Remove("c" & Trim(i))
            Next

        End If

        dataGrid.RowHeadersVisible = False
        dataGrid.AllowUserToAddRows = False
        dataGrid.AllowUserToDeleteRows = False
        dataGrid.AllowUserToOrderColumns = False
        dataGrid.ReadOnly = True

        ' Runs from 0 to intColumnas + 1, so a value of 50 gives 52 columns, c0 to c51.
        For i As Int16 = 0 To intColumnas + 1
            dataGrid.Columns.Add("c" & Trim(i), "c" & Trim(i))
            dataGrid.Columns(i).Width = 70
            dataGrid.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        'estas son las destacadas
        dataGrid.Columns(0).HeaderText = "Competicion"
        dataGrid.Columns(1).HeaderText = "Jugador"
        dataGrid.Columns(2).HeaderText = "Equipo"
        dataGrid.Columns(3).HeaderText = "Minutos"
        dataGrid.Columns(4).HeaderText = "Partidos"
        dataGrid.Columns(5).HeaderText = "Goles"
        dataGrid.Columns(6).HeaderText = "T.A."
        dataGrid.Columns(7).HeaderText = "T.R"
        dataGrid.Columns(8).HeaderText = "Temporada"

        ' The three text columns are widened and left-aligned, overriding the loop defaults.
        dataGrid.Columns(0).Width = 200
        dataGrid.Columns(1).Width = 150
        dataGrid.Columns(2).Width = 150

        dataGrid.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGrid.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dataGrid.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

    End Sub

End Class
