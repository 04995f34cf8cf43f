''' <summary>
''' Maintains the phases of the competition currently open on frmCom_MNTO, stored as rows of
''' CompeticionesFases keyed by idCompe and codFase. Load fills the option combos and then reads the
''' stored phases into dgvFases and into cbFases_Cuadro. Clicking a grid row copies its values back
''' into the combos by matching each item's indice. The buttons validate with Chequear_Campos, then
''' write through Grabar_Competiciones_Fases or delete, and reload the grid. The combos depend on
''' each other: the phase type decides which victory and group controls are enabled, phase code plus
''' type decide the cb_Puesto list, and the group type decides the labels in cb_GrupoInicio.
''' Competition type 6 locks the phase type and disables groups.
''' </summary>
Public Class frmCompeticiones_FASES

    ''' <summary>
    ''' Order matters here: cb_TFases and cb_TGrupos must be filled before the grid is loaded,
    ''' because the grid turns stored codes into names by searching those combos' items.
    ''' </summary>
    Private Sub frmCompeticiones_FASES_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.Left = frmCom_MDI.Left
        Me.Top = frmCom_MDI.Top

        ' The competition id is shown padded to five digits, e.g. 42 becomes "00042", so
        ' txt_idCompe must hold text that CInt can convert.
        Me.Text = "F A S E S   DE   C O M P E T I C I Ó N   " & String.Format("{0:00000}", CInt(frmCom_MNTO.txt_idCompe.Text)) & " - " & frmCom_MNTO.txt_nbCompe.Text

        ' Both phase combos come from the shared concept loader with different arguments; the code
        ' list is ordered by idConcepto descending and the type list ascending.
        Call Cargar_Conceptos_Combo(True, Me.cb_CodFase, 22, "idConcepto DESC", "", "-1")
        Call Cargar_Conceptos_Combo(True, Me.cb_TFases, 21, "idConcepto", "", "-1")

        Me.cb_Grupos.Items.Clear()
        ' Other methods compare this indice with 0 (no groups) and 1 (groups);
        ' Grabar_Competiciones_Fases writes zeros to all four group columns when it is 0.
        Me.cb_Grupos.Items.Add(New addLista("Fase SIN Grupos", 0, 0))
        Me.cb_Grupos.Items.Add(New addLista("Fase CON Grupos", 1, 0))

        Me.cb_NJornadas.Items.Clear()
        Me.cb_NVictorias.Items.Clear()
        Me.cb_NGrupos.Items.Clear()
        Me.cb_NClasificados.Items.Clear()

        ' For competition type 6, NJornadas gets only the odd values 1,3,5,7,9,11 and NVictorias
        ' gets 1 to 6, while NGrupos and NClasificados stay empty because groups are disabled.
        If frmCom_MNTO.cb_idTipoCompe.SelectedItem.indice = 6 Then
            For x As Int16 = 1 To 11 Step 2
                Me.cb_NJornadas.Items.Add(New addLista(Trim(x), x, 0))
                ' x runs 1,3,5,7,9,11, so stopping before 7 adds the pairs (1,2),(3,4),(5,6),
                ' giving victories 1 to 6.
                If x < 7 Then
                    Me.cb_NVictorias.Items.Add(New addLista(Trim(x), x, 0))
                    Me.cb_NVictorias.Items.Add(New addLista(Trim(x + 1), x + 1, 0))
                End If
            Next

        Else
            ' Other competition types get 1 to 50 jornadas, groups and qualifiers, with matching
            ' indice and text.
            For x As Int16 = 1 To 50
                Me.cb_NJornadas.Items.Add(New addLista(Trim(x), x, 0))
                Me.cb_NGrupos.Items.Add(New addLista(Trim(x), x, 0))
                Me.cb_NClasificados.Items.Add(New addLista(Trim(x), x, 0))
            Next

            ' Each odd x adds itself and the next even number, so NVictorias holds 1 to 12.
            For x As Int16 = 1 To 11 Step 2
                Me.cb_NVictorias.Items.Add(New addLista(Trim(x), x, 0))
                Me.cb_NVictorias.Items.Add(New addLista(Trim(x + 1), x + 1, 0))
            Next
        End If


        ' For type 6, victories are enabled and the phase type is forced to the item whose indice
        ' is 6 and then locked, so the user cannot pick any other type.
        If frmCom_MNTO.cb_idTipoCompe.SelectedItem.indice = 6 Then
            Me.cb_NVictorias.Enabled = True
            Me.lblNVictorias.Enabled = True
            Me.cb_Grupos.Enabled = False
            Me.lblGrupos.Enabled = False

            ' Setting index 0 fires cb_Grupos_SelectedIndexChanged, which disables gBoxGrupos for
            ' the "SIN Grupos" item.
            Me.cb_Grupos.SelectedIndex = 0

            For x As Int16 = 0 To Me.cb_TFases.Items.Count - 1
                If Me.cb_TFases.Items.Item(x).indice = 6 Then
                    ' Selecting the type fires cb_TFases_SelectedIndexChanged, which runs
                    ' Comprobar_Tipo_Fases; the puesto list is not built yet because no phase code
                    ' is selected.
                    Me.cb_TFases.SelectedIndex = x
                    Exit For
                End If
            Next
            Me.cb_TFases.Enabled = False
            Me.lblTFases.Enabled = False
        Else
            Me.cb_NVictorias.Enabled = False
            Me.lblNVictorias.Enabled = False
            Me.cb_Grupos.Enabled = True
            Me.lblGrupos.Enabled = True
            Me.cb_TFases.Enabled = True
            Me.lblTFases.Enabled = True
        End If

        ' Group-type indices 1 to 4 are the cases that cb_TGrupos_SelectedIndexChanged and
        ' Sacar_Fases_Competicion decode into group labels.
        Me.cb_TGrupos.Items.Clear()
        Me.cb_TGrupos.Items.Add(New addLista("A-Z", 1, 0))
        Me.cb_TGrupos.Items.Add(New addLista("1-10", 2, 0))
        Me.cb_TGrupos.Items.Add(New addLista("A,A1,A2..,B,B1...", 3, 0))
        Me.cb_TGrupos.Items.Add(New addLista("1,1A,2A..,2,2A,2B...", 4, 0))

        ' The phase list for generating the cuadro and the grid both come from the same query on
        ' the current competition.
        Call Sacar_Fases_Competicion_combo()
        Call Sacar_Fases_Competicion()
    End Sub


    ''' <summary>
    ''' Enables the group details box only for the "CON Grupos" item (indice 1).
    ''' </summary>
    Private Sub cb_Grupos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_Grupos.SelectedIndexChanged
        Dim x As Object

        ' Clearing the combo fires this handler with index -1 and SelectedItem Nothing, so that
        ' case must return before indice is read.
        If Me.cb_Grupos.SelectedIndex < 0 Then
            Exit Sub
        End If

        x = Me.cb_Grupos.SelectedItem.indice
        If x = 0 Then
            Me.gBoxGrupos.Enabled = False
        ElseIf x = 1 Then
            Me.gBoxGrupos.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Proposes a default number of victories from the number of jornadas, as y = jornadas / 2 + 1.
    ''' </summary>
    Private Sub cb_NJornadas_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_NJornadas.SelectedIndexChanged
        Dim y As Integer

        If Me.cb_NJornadas.SelectedIndex < 0 Then
            Exit Sub
        End If

        ' "/" gives a Double and assigning it to an Integer rounds half to even, so 7 gives 3.5,
        ' rounded to 4, and y becomes 5; 5 gives 2.5, rounded to 2, so y is 3.
        y = Me.cb_NJornadas.SelectedItem.indice / 2
        y = y + 1
        ' One jornada always means one victory.
        If Me.cb_NJornadas.SelectedItem.indice = 1 Then
            y = 1
        End If
        ' The default is applied only while no victory count is selected, so a value chosen by the
        ' user or restored from the grid is not overwritten. If no item has indice y, nothing is
        ' selected.
        If Me.cb_NVictorias.SelectedIndex < 0 Then
            Me.cb_NVictorias.SelectedIndex = -1
            For x As Int16 = 0 To Me.cb_NVictorias.Items.Count - 1
                If Me.cb_NVictorias.Items.Item(x).indice = y Then
                    Me.cb_NVictorias.SelectedIndex = x
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' A type change first applies the enablement rules, then rebuilds the puesto list only when a
    ''' phase code is also selected, because that list depends on both.
    ''' </summary>
    Private Sub cb_TFases_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_TFases.SelectedIndexChanged

        If Me.cb_TFases.SelectedIndex < 0 Then
            Exit Sub
        End If

        Call Comprobar_Tipo_Fases()

        If Me.cb_CodFase.SelectedIndex < 0 Then
            Exit Sub
        End If

        Me.cb_Puesto.Width = Me.cb_TFases.Width

        Call Rellenar_Puestos_Fases()

    End Sub
    ''' <summary>
    ''' Resets everything to the no-groups, no-victories state and then enables only what the
    ''' selected type uses. Types 1 and 2 add nothing, type 6 adds victories, and type 3 adds
    ''' groups.
    ''' </summary>
    Public Sub Comprobar_Tipo_Fases()
        Dim sTpFase As Object

        Me.cb_NVictorias.Enabled = False
        Me.lblNVictorias.Enabled = False
        Me.gBoxGrupos.Enabled = False
        Me.lblGrupos.Enabled = False
        Me.cb_Grupos.Enabled = False
        ' Index 0 fires the cb_Grupos handler, which disables the group box; type 3 below
        ' re-enables it.
        Me.cb_Grupos.SelectedIndex = 0

        sTpFase = Me.cb_TFases.SelectedItem.indice
        If sTpFase = 1 Or sTpFase = 2 Then
            'eliminatorias
        ElseIf sTpFase = 6 Then
            Me.cb_NVictorias.Enabled = True
            Me.lblNVictorias.Enabled = True
        ElseIf sTpFase = 3 Then
            Me.gBoxGrupos.Enabled = True
            Me.cb_Grupos.Enabled = True
            Me.lblGrupos.Enabled = True
            ' For type 3 the groups choice is cleared so that the user must decide, and
            ' Chequear_Campos requires it. The -1 makes the cb_Grupos handler return early, so the
            ' box keeps the enabled state set just above.
            Me.cb_Grupos.SelectedIndex = -1
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds cb_Puesto and its label from the phase type and phase code. It needs both
    ''' selections and returns silently if either is missing.
    ''' </summary>
    Public Sub Rellenar_Puestos_Fases()
        Dim sCodFase As Object
        Dim sTpFase As Object
        Dim x As Int16
        Dim i As Object

        If Me.cb_CodFase.SelectedIndex < 0 Then
            Exit Sub
        End If
        If Me.cb_TFases.SelectedIndex < 0 Then
            Exit Sub
        End If

        sTpFase = Me.cb_TFases.SelectedItem.indice
        ' Types 1, 2 and 6 use a list of ranked positions when the phase code is 1 or 2; every
        ' other code gets a numeric count of qualifiers.
        If sTpFase = 1 Or sTpFase = 2 Or sTpFase = 6 Then
            Me.cb_Puesto.Width = Me.cb_TFases.Width
            sCodFase = Me.cb_CodFase.SelectedItem.indice
            If sCodFase = 1 Then
                Me.lblPuesto.Text = "Puestos en juego"
                Me.cb_Puesto.Items.Clear()
                ' In this list and the next, each item's indice is half the last position named,
                ' e.g. "Hasta puesto 16º" stores 8 and "Puestos 1º y 2º" stores 1.
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º y 2º", 1, 0))
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º, 2º,3º y 4º", 2, 0))
                Me.cb_Puesto.Items.Add(New addLista("Hasta puesto 8º", 4, 0))
                Me.cb_Puesto.Items.Add(New addLista("Hasta puesto 12º", 6, 0))
                Me.cb_Puesto.Items.Add(New addLista("Hasta puesto 16º", 8, 0))
                Me.cb_Puesto.Items.Add(New addLista("Hasta puesto 20º", 10, 0))
                Me.cb_Puesto.Items.Add(New addLista("Hasta puesto 24º", 12, 0))

            ElseIf sCodFase = 2 Then
                Me.lblPuesto.Text = "Puestos con semifinales"
                Me.cb_Puesto.Items.Clear()
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º hasta 4º", 2, 0))
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º hasta 8º", 4, 0))
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º hasta 16º", 8, 0))
                Me.cb_Puesto.Items.Add(New addLista("Puestos 1º hasta 24º", 12, 0))
            Else
                Me.cb_Puesto.Width = Me.cb_NJornadas.Width
                Me.lblPuesto.Text = "Nº Clasificados"
                Me.cb_Puesto.Items.Clear()
                ' Items are added from 0 upward, so an item's list index equals its indice, and
                ' the preselections below rely on this.
                For x = 0 To 256
                    Me.cb_Puesto.Items.Add(New addLista(Trim(x), x, 0))
                Next
                i = Me.cb_CodFase.SelectedItem.indice
                ' Phase code 3 defaults to 4 qualifiers and code 4 defaults to 8; any other code
                ' defaults to 0.
                If i = 3 Then
                    Me.cb_Puesto.SelectedIndex = 4
                ElseIf i = 4 Then
                    Me.cb_Puesto.SelectedIndex = 8
                Else
                    Me.cb_Puesto.SelectedIndex = 0
                End If
            End If

        Else
            ' Types outside 1, 2 and 6 use cb_Puesto for the number of matches per jornada, 0 to
            ' 256, starting at 0. Chequear_Campos compares this value with the number of groups.
            Me.cb_Puesto.Width = Me.cb_NJornadas.Width
            Me.lblPuesto.Text = "Nº partidos jornada"
            Me.cb_Puesto.Items.Clear()
            For x = 0 To 256
                Me.cb_Puesto.Items.Add(New addLista(Trim(x), x, 0))
            Next

            Me.cb_Puesto.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns, loads every phase of the current competition ordered by CodFase
    ''' descending, and writes one grid row per phase. Columns 0 to 9 hold readable values. Columns
    ''' 30 to 33 keep the raw codes that dgvFases_CellClick uses to reselect the combos.
    ''' </summary>
    Public Sub Sacar_Fases_Competicion()
        Dim sqltmp As String
        Dim RowsAfect As Integer
        Dim i As Int16
        Dim n As Int16
        Dim dt As DataTable
        Dim mDataAdapter As System.Data.Odbc.OdbcDataAdapter

        Call Sacar_Fases_Competicion_Cabeceras(Me.dgvFases)

        sqltmp = "SELECT * FROM CompeticionesFases"
        sqltmp = sqltmp & " WHERE idCompe = ?"
        sqltmp = sqltmp & " ORDER BY CodFase DESC"

        Me.dgvFases.Rows.Clear()
        dt = New DataTable
        Try
            mDataAdapter = New Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            ' ODBC binds "?" placeholders by position, so the parameter name is ignored and only
            ' the order counts; the id is passed as text.
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@idCompe", frmCom_MNTO.txt_idCompe.Text)
            mDataAdapter.Fill(dt)
            mDataAdapter.Dispose()
        Catch ex As Exception
            ' If the query fails, the grid keeps its fresh columns with no rows.
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' An empty result gives -1, so the loop does not run.
        RowsAfect = dt.Rows.Count - 1
        For x As Integer = 0 To RowsAfect
            Me.dgvFases.Rows.Add()

            Me.dgvFases(0, Me.dgvFases.Rows.Count - 1).Value = Trim(Array_Titulos_Fases(dt.Rows(x)("CodFase")))

            ' The type name is found by matching the stored code against cb_TFases; if no item
            ' matches, the cell stays empty.
            For n = 0 To Me.cb_TFases.Items.Count - 1
                If Me.cb_TFases.Items.Item(n).indice = dt.Rows(x)("TFases") Then
                    Me.dgvFases(1, Me.dgvFases.Rows.Count - 1).Value = Me.cb_TFases.Items.Item(n).nombre
                    Exit For
                End If
            Next
            Me.dgvFases(2, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("NJornadas"))
            Me.dgvFases(3, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("NVictorias"))
            Me.dgvFases(4, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("NGrupos"))

            For n = 0 To Me.cb_TGrupos.Items.Count - 1
                If Me.cb_TGrupos.Items.Item(n).indice = dt.Rows(x)("TGrupos") Then
                    Me.dgvFases(5, Me.dgvFases.Rows.Count - 1).Value = Me.cb_TGrupos.Items.Item(n).nombre
                    Exit For
                End If
            Next

            ' The raw number is written first and stays for group types 2 and 0; the cases below
            ' replace it with a label.
            Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("GrupoInicio"))
            Select Case dt.Rows(x)("TGrupos")
                Case 1 ' A-Z
                    Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(T_LETRAS(dt.Rows(x)("GrupoInicio")))
                ' Decodes the same numbering that cb_TGrupos_SelectedIndexChanged builds for type
                ' 3: 11 letters, each followed by its nine numbered sub-groups, giving 10 numbers
                ' per letter. For example, 13 is T_LETRAS(2) followed by 2 (11 is the plain second
                ' letter and 12 its first sub-group). Values above 110 leave "?".
                Case 3 ' A,A1,B,B1
                    Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = "?"
                    i = 0
                    For n = 1 To 11
                        i = i + 1
                        If i = dt.Rows(x)("GrupoInicio") Then
                            Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(T_LETRAS(n))
                            Exit For
                        Else
                            For m = 1 To 9
                                i = i + 1
                                If i = dt.Rows(x)("GrupoInicio") Then
                                    Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(T_LETRAS(n)) + Trim(m)
                                    ' This Exit For leaves only the inner loop. The outer loop
                                    ' keeps counting, but i is already past the stored value, so
                                    ' no later match can overwrite the cell.
                                    Exit For
                                End If
                            Next m
                        End If
                    Next n
                ' Decodes the type 4 numbering: 9 numbers, each followed by 11 lettered
                ' sub-groups, giving 12 per number. For example, 14 is "2" followed by
                ' T_LETRAS(1), because 13 is the plain "2". Values above 108 leave "?".
                Case 4 ' 1,1A,2,2A
                    Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = "?"
                    i = 0
                    For n = 1 To 9
                        i = i + 1
                        If i = dt.Rows(x)("GrupoInicio") Then
                            Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(n)
                            Exit For
                        Else
                            For m = 1 To 11
                                i = i + 1
                                If i = dt.Rows(x)("GrupoInicio") Then
                                    Me.dgvFases(6, Me.dgvFases.Rows.Count - 1).Value = Trim(n) + Trim(T_LETRAS(m))
                                    Exit For
                                End If
                            Next m
                        End If
                    Next n
            End Select

            Me.dgvFases(7, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("NClasificados"))
            Me.dgvFases(8, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("Puesto"))
            Me.dgvFases(9, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("DesFase"))

            ' The raw codes are stored as text and later compared with combo indices in
            ' dgvFases_CellClick.
            Me.dgvFases(30, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("CodFase"))
            Me.dgvFases(31, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("TFases"))

            Me.dgvFases(32, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("TGrupos"))
            Me.dgvFases(33, Me.dgvFases.Rows.Count - 1).Value = Trim(dt.Rows(x)("GrupoInicio"))

        Next x
        dt = Nothing

        ' Clears the default selection on the first cell so that no phase appears chosen until the
        ' user clicks one.
        If Me.dgvFases.Rows.Count > 0 Then
            Me.dgvFases(0, 0).Selected = False
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the grid as read-only with columns named c0 to c50. The array bound is inclusive,
    ''' so there are 51 columns. Only columns 0 to 9 and 30 to 33 get header text.
    ''' </summary>
    Public Sub Sacar_Fases_Competicion_Cabeceras(ByVal DataGrid As DataGridView)
        Dim Num_Columnas As Integer
        Num_Columnas = 50
        Dim i As Short
        Dim col(Num_Columnas) As DataGridViewColumn

        If DataGrid.ColumnCount > 0 Then
            For i = 0 To DataGrid.ColumnCount - 1
                ' Columns are removed by their "c" name, so this depends on the naming used below.
                ' The loop bound is evaluated once, so removing columns while the count shrinks
                ' does not change the number of passes.
                DataGrid.Columns.Remove("c" & Trim(i))
            Next
        End If
        DataGrid.RowHeadersVisible = False
        DataGrid.AllowUserToAddRows = False
        DataGrid.AllowUserToDeleteRows = False
        DataGrid.AllowUserToOrderColumns = False
        DataGrid.ReadOnly = True

        'Cabeceras con espacio "head0 , head1. etc."
        For i = 0 To Num_Columnas
            col(i) = New DataGridViewTextBoxColumn() 'create new column
            col(i).Name = "c" & Trim(i)
            col(i).Width = 70
        Next

        DataGrid.Columns.AddRange(col)
        DataGrid.Columns(0).HeaderText = "Fase"
        DataGrid.Columns(1).HeaderText = "Tipo"
        DataGrid.Columns(2).HeaderText = "Nº Jornadas"
        DataGrid.Columns(3).HeaderText = "Nº Victorias"
        DataGrid.Columns(4).HeaderText = "Nº Grupos"
        DataGrid.Columns(5).HeaderText = "Tipo Grupos"
        DataGrid.Columns(6).HeaderText = "Primer Grupo"
        DataGrid.Columns(7).HeaderText = "Clasificados/Grupo"
        DataGrid.Columns(8).HeaderText = "Puesto"
        DataGrid.Columns(9).HeaderText = "Nombre fase"
        DataGrid.Columns(30).HeaderText = "CodFase"
        DataGrid.Columns(31).HeaderText = "TFases"
        DataGrid.Columns(32).HeaderText = "TGrupos"
        DataGrid.Columns(33).HeaderText = "GrupoInicio"

        DataGrid.Columns(0).Width = 100
        DataGrid.Columns(1).Width = 200

    End Sub

    ''' <summary>
    ''' Loads the clicked phase into the editing combos and switches the form to modify/delete mode.
    ''' The row index is kept in iRowCompeFas.
    ''' </summary>
    Private Sub dgvFases_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFases.CellClick

        If Me.dgvFases.CurrentCell Is Nothing Then Exit Sub
        iRowCompeFas = Me.dgvFases.CurrentCell.RowIndex

        ' Each combo is first cleared and then set to the item whose indice equals the cell text;
        ' the late-bound comparison converts the text to a number.
        Me.cb_TFases.SelectedIndex = -1
        ' The type goes first because its handler runs Comprobar_Tipo_Fases. The code goes next
        ' because its handler builds the cb_Puesto list that the puesto selection at the end
        ' searches.
        For x As Int16 = 0 To Me.cb_TFases.Items.Count - 1
            If Me.cb_TFases.Items.Item(x).indice = Me.dgvFases(31, iRowCompeFas).Value Then
                Me.cb_TFases.SelectedIndex = x
                Exit For
            End If
        Next
        Me.cb_CodFase.SelectedIndex = -1
        For x As Int16 = 0 To Me.cb_CodFase.Items.Count - 1
            If Me.cb_CodFase.Items.Item(x).indice = Me.dgvFases(30, iRowCompeFas).Value Then
                Me.cb_CodFase.SelectedIndex = x
                Exit For
            End If
        Next

        Me.cb_NJornadas.SelectedIndex = -1
        For x As Int16 = 0 To Me.cb_NJornadas.Items.Count - 1
            ' Selecting jornadas may let its handler propose a victory count, but the stored count
            ' is restored right after.
            If Me.cb_NJornadas.Items.Item(x).indice = Me.dgvFases(2, iRowCompeFas).Value Then
                Me.cb_NJornadas.SelectedIndex = x
                Exit For
            End If
        Next
        Me.cb_NVictorias.SelectedIndex = -1
        For x As Int16 = 0 To Me.cb_NVictorias.Items.Count - 1
            If Me.cb_NVictorias.Items.Item(x).indice = Me.dgvFases(3, iRowCompeFas).Value Then
                Me.cb_NVictorias.SelectedIndex = x
                Exit For
            End If
        Next

        ' Re-applies the enablement rules for the type. This resets cb_Grupos to the no-groups
        ' item, so the block below must run after it.
        Call Comprobar_Tipo_Fases()

        Me.cb_NGrupos.SelectedIndex = -1
        Me.cb_TGrupos.SelectedIndex = -1
        Me.cb_GrupoInicio.SelectedIndex = -1
        Me.cb_NClasificados.SelectedIndex = -1
        ' A stored group count of "0" is what Grabar_Competiciones_Fases writes for a phase
        ' without groups.
        If Me.dgvFases(4, iRowCompeFas).Value = "0" Then
            Me.cb_Grupos.SelectedIndex = 0
        Else
            ' Index 1 enables the group box through the cb_Grupos handler.
            Me.cb_Grupos.SelectedIndex = 1
            For x As Int16 = 0 To Me.cb_NGrupos.Items.Count - 1
                If Me.cb_NGrupos.Items.Item(x).indice = Me.dgvFases(4, iRowCompeFas).Value Then
                    Me.cb_NGrupos.SelectedIndex = x
                    Exit For
                End If
            Next
            ' Selecting the group type fires its handler, which fills cb_GrupoInicio, so it has to
            ' come before the start group is restored.
            For x As Int16 = 0 To Me.cb_TGrupos.Items.Count - 1
                If Me.cb_TGrupos.Items.Item(x).indice = Me.dgvFases(32, iRowCompeFas).Value Then
                    Me.cb_TGrupos.SelectedIndex = x
                    Exit For
                End If
            Next
            For x As Int16 = 0 To Me.cb_GrupoInicio.Items.Count - 1
                If Me.cb_GrupoInicio.Items.Item(x).indice = Me.dgvFases(33, iRowCompeFas).Value Then
                    Me.cb_GrupoInicio.SelectedIndex = x
                    Exit For
                End If
            Next
            For x As Int16 = 0 To Me.cb_NClasificados.Items.Count - 1
                If Me.cb_NClasificados.Items.Item(x).indice = Me.dgvFases(7, iRowCompeFas).Value Then
                    Me.cb_NClasificados.SelectedIndex = x
                    Exit For
                End If
            Next
        End If

        Me.cb_Puesto.SelectedIndex = -1
        For x As Int16 = 0 To Me.cb_Puesto.Items.Count - 1
            If Me.cb_Puesto.Items.Item(x).indice = Me.dgvFases(8, iRowCompeFas).Value Then
                Me.cb_Puesto.SelectedIndex = x
                Exit For
            End If
        Next

        ' Editing mode: adding is disabled until Limpiar_Campos restores the add mode.
        Me.btnAceptar.Enabled = False
        Me.btnModificar.Enabled = True
        Me.btnEliminar.Enabled = True

    End Sub

    Private Sub dgvFases_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFases.CellContentClick

    End Sub

    ''' <summary>
    ''' Refills cb_GrupoInicio with the labels for the chosen group type. Each item's indice is a
    ''' running number that is stored as GrupoInicio and decoded the same way in
    ''' Sacar_Fases_Competicion.
    ''' </summary>
    Private Sub cb_TGrupos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_TGrupos.SelectedIndexChanged
        Dim i As Int16

        If Me.cb_TGrupos.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim n As Integer = 0
        cb_GrupoInicio.Items.Clear()
        Select Case Me.cb_TGrupos.SelectedItem.indice
            Case 1
                ' Type 1 has one item per T_LETRAS entry from 1 to its upper bound, and its indice
                ' is that position.
                For x As Int16 = 1 To UBound(T_LETRAS)
                    cb_GrupoInicio.Items.Add(New addLista(Trim(T_LETRAS(x)), x, 0))
                Next
            Case 2
                For x As Int16 = 1 To 11
                    cb_GrupoInicio.Items.Add(New addLista(Trim(x), x, 0))
                Next
            ' Type 3 has 110 items: each of 11 letters, then that letter with suffixes 1 to 9. For
            ' example, indice 11 is the plain T_LETRAS(2).
            Case 3
                For i = 1 To 11
                    n = n + 1
                    cb_GrupoInicio.Items.Add(New addLista(Trim(T_LETRAS(i)), n, 0))
                    For y As Int16 = 1 To 9
                        n = n + 1
                        cb_GrupoInicio.Items.Add(New addLista(Trim(T_LETRAS(i)) & Trim(y), n, 0))
                    Next
                Next
            ' Type 4 has 108 items: each number 1 to 9, then that number with T_LETRAS(1) to
            ' T_LETRAS(11). For example, indice 13 is "2".
            Case 4
                For x As Int16 = 1 To 9
                    n = n + 1
                    cb_GrupoInicio.Items.Add(New addLista(Trim(x), n, 0))
                    For y As Int16 = 1 To 11
                        n = n + 1
                        cb_GrupoInicio.Items.Add(New addLista(Trim(x) & Trim(T_LETRAS(y)), n, 0))
                    Next
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Cancel discards the edit and returns the form to add mode.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click

        Call Limpiar_Campos()

    End Sub
    ''' <summary>
    ''' Clears top-level text boxes, combos and check boxes, and those inside group boxes one level
    ''' down, except a combo named "cbDep". Setting combos to -1 fires their handlers, which return
    ''' early on a negative index.
    ''' </summary>
    Public Sub Limpiar_Campos()
        Dim ctl As Object
        Dim ctlL2 As Object
        For Each ctl In Me.Controls
            '      '-Si el control es del tipo 'TextBox'...
            If TypeOf ctl Is TextBox Then
                ctl.Text = "" '-deja el texto en blanco
            End If
            If TypeOf ctl Is ComboBox Then
                ctl.selectedindex = -1
            End If
            If TypeOf ctl Is CheckBox Then
                ctl.checked = False
            End If
            If TypeOf ctl Is GroupBox Then
                If ctl.HasChildren Then
                    For Each ctlL2 In ctl.Controls
                        If TypeOf ctlL2 Is TextBox Then
                            ctlL2.Text = ""
                        End If
                        If TypeOf ctlL2 Is ComboBox Then
                            If ctlL2.name <> "cbDep" Then
                                ctlL2.selectedindex = -1
                            End If
                        End If
                        If TypeOf ctlL2 Is CheckBox Then
                            ctlL2.checked = False
                        End If
                    Next
                End If
            End If
        Next
        ' The loop cleared the type 6 defaults, so they are applied again as in Load: no groups,
        ' and the type fixed to the item with indice 6.
        If frmCom_MNTO.cb_idTipoCompe.SelectedItem.indice = 6 Then
            Me.cb_Grupos.SelectedIndex = 0
            For x As Int16 = 0 To Me.cb_TFases.Items.Count - 1
                If Me.cb_TFases.Items.Item(x).indice = 6 Then
                    Me.cb_TFases.SelectedIndex = x
                    Exit For
                End If
            Next
        End If
        ' Back to add mode: only Aceptar is enabled.
        Me.btnAceptar.Enabled = True
        Me.btnModificar.Enabled = False
        Me.btnEliminar.Enabled = False
    End Sub

    ''' <summary>
    ''' Adds a phase after validation. The phase combo is reloaded too, because the saved code may
    ''' be new to it.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click

        If Chequear_Campos("A") = False Then Exit Sub

        If Grabar_Competiciones_Fases("A") = False Then Exit Sub

        ' Both lists are reloaded only after a successful save; the form's fields are left as
        ' entered.
        Call Sacar_Fases_Competicion()
        Call Sacar_Fases_Competicion_combo()

        MsgBox("FASE DADA DE ALTA", vbInformation, "")
    End Sub

    ''' <summary>
    ''' Saves the phase shown in the combos; after a successful save the grid is reloaded and the
    ''' form returns to add mode.
    ''' </summary>
    Private Sub btnModificar_Click(sender As System.Object, e As System.EventArgs) Handles btnModificar.Click

        If Chequear_Campos("M") = False Then Exit Sub

        If Grabar_Competiciones_Fases("M") = False Then Exit Sub

        Call Sacar_Fases_Competicion()

        MsgBox("FASE MODIFICADA", vbInformation, "")

        Call Limpiar_Campos()
    End Sub

    ''' <summary>
    ''' Deletes the row with the current competition id and the phase code selected in cb_CodFase,
    ''' after a yes/no confirmation. SiNo is shared, not local.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles btnEliminar.Click
        Dim sqltmp As String
        Dim affectedRows As Integer

        SiNo = MsgBox("SE VA A ELIMIAR LA FASE" & vbCr & vbCr & "¿ ESTAS SEGURO ?", vbQuestion + vbYesNo)
        If SiNo = vbNo Then
            Exit Sub
        End If

        sqltmp = "DELETE FROM CompeticionesFases"
        sqltmp = sqltmp & " WHERE idCompe = ?"
        ' The phase code is inserted as a literal from the selected item, while the id goes
        ' through the positional parameter.
        sqltmp = sqltmp & "   AND codFase = " & Trim(Me.cb_CodFase.SelectedItem.indice)
        Try
            Using CmdOdbc1 As New Odbc.OdbcCommand(sqltmp, odbcMysql)
            CmdOdbc1.Parameters.AddWithValue("@idCompe", frmCom_MNTO.txt_idCompe.Text)
            affectedRows = CmdOdbc1.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        ' After the success message, the grid and the cuadro phase combo are both reloaded so that
        ' the deleted phase disappears from both.
        MsgBox("FASE ELIMINADA", vbInformation, "")

        Call Sacar_Fases_Competicion()
        Call Sacar_Fases_Competicion_combo()
    End Sub

    ''' <summary>
    ''' Returns True only after the write runs without an exception. It chooses UPDATE or INSERT by
    ''' first looking for a row with the same idCompe and codFase, whatever the mode argument is.
    ''' </summary>
    Public Function Grabar_Competiciones_Fases(ByVal sMovimiento As String)
        Dim affectedRows As Integer
        Dim sqltmp As String
        Dim rsTmp As DataTable
        ' Holds the values for the "?" placeholders in the order they appear in the SQL, because
        ' ODBC binds them by position.
        Dim lParametros As New List(Of String)

        Grabar_Competiciones_Fases = False

        sqltmp = "SELECT * FROM CompeticionesFases"
        sqltmp = sqltmp & " WHERE idCompe = ?"
        sqltmp = sqltmp & "   AND codFase = " & Trim(Me.cb_CodFase.SelectedItem.indice)

        rsTmp = New DataTable
        Try
            Dim mDataAdapter As New Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@idCompe", frmCom_MNTO.txt_idCompe.Text)
            mDataAdapter.Fill(rsTmp)
            mDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Function
        End Try
        If rsTmp.Rows.Count > 0 Then
            ' The update sets only the columns whose combos have a selection, so an unselected
            ' field keeps its stored value. The id is bound twice, once in SET and once in WHERE.
            sqltmp = "UPDATE CompeticionesFases SET "
            sqltmp = sqltmp & "idCompe=?"
            lParametros.Add(Trim(frmCom_MNTO.txt_idCompe.Text))

            If Me.cb_CodFase.SelectedIndex <> -1 Then
                sqltmp = sqltmp & ",CodFase=" & Trim(Me.cb_CodFase.SelectedItem.indice)
            End If
            If Me.cb_TFases.SelectedIndex <> -1 Then
                sqltmp = sqltmp & ",TFases=" & Trim(Me.cb_TFases.SelectedItem.indice)
            End If
            If Me.cb_NJornadas.SelectedIndex <> -1 Then
                sqltmp = sqltmp & ",NJornadas=" & Trim(Me.cb_NJornadas.SelectedItem.indice)
            End If
            If Me.cb_NVictorias.SelectedIndex <> -1 Then
                sqltmp = sqltmp & ",NVictorias=" & Trim(Me.cb_NVictorias.SelectedItem.indice)
            End If

            ' This needs a cb_Grupos selection. Comprobar_Tipo_Fases sets the no-groups item
            ' except for type 3, where Chequear_Campos requires a choice. Choosing no groups
            ' zeroes all four group columns.
            Select Case Me.cb_Grupos.SelectedItem.indice
                Case 0
                    sqltmp = sqltmp & ",NGrupos=0"
                    sqltmp = sqltmp & ",TGrupos=0"
                    sqltmp = sqltmp & ",GrupoInicio=0"
                    sqltmp = sqltmp & ",NClasificados=0"
                Case 1
                    If Me.cb_NGrupos.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & ",NGrupos=" & Trim(Me.cb_NGrupos.SelectedItem.indice)
                    End If
                    If Me.cb_TGrupos.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & ",TGrupos=" & Trim(Me.cb_TGrupos.SelectedItem.indice)
                    End If
                    If Me.cb_GrupoInicio.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & ",GrupoInicio=" & Trim(Me.cb_GrupoInicio.SelectedItem.indice)
                    End If
                    If Me.cb_NClasificados.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & ",NClasificados=" & Trim(Me.cb_NClasificados.SelectedItem.indice)
                    End If
            End Select

            If Me.cb_Puesto.SelectedIndex <> -1 Then
                sqltmp = sqltmp & ",Puesto=" & Trim(Me.cb_Puesto.SelectedItem.indice)
            End If

            sqltmp = sqltmp & " WHERE idCompe = ?"
            lParametros.Add(frmCom_MNTO.txt_idCompe.Text)
            sqltmp = sqltmp & "   AND codFase = " & Trim(Me.cb_CodFase.SelectedItem.indice)
        Else
            ' The insert writes every column and uses 0 for any combo without a selection, so the
            ' column list and the value list must stay in the same order.
            sqltmp = "INSERT INTO CompeticionesFases ("
            sqltmp = sqltmp & "idCompe"
            sqltmp = sqltmp & ",CodFase"
            sqltmp = sqltmp & ",TFases"
            sqltmp = sqltmp & ",NJornadas"
            sqltmp = sqltmp & ",NVictorias"
            sqltmp = sqltmp & ",NGrupos"
            sqltmp = sqltmp & ",TGrupos"
            sqltmp = sqltmp & ",GrupoInicio"
            sqltmp = sqltmp & ",NClasificados"
            sqltmp = sqltmp & ",Puesto"
            sqltmp = sqltmp & ") VALUES ("

            sqltmp = sqltmp & "?"
            lParametros.Add(Trim(frmCom_MNTO.txt_idCompe.Text))
            If Me.cb_CodFase.SelectedIndex <> -1 Then
                sqltmp = sqltmp & "," & Trim(Me.cb_CodFase.SelectedItem.indice)
            Else
                sqltmp = sqltmp & ",0"
            End If
            If Me.cb_TFases.SelectedIndex <> -1 Then
                sqltmp = sqltmp & "," & Trim(Me.cb_TFases.SelectedItem.indice)
            Else
                sqltmp = sqltmp & ",0"
            End If
            If Me.cb_NJornadas.SelectedIndex <> -1 Then
                sqltmp = sqltmp & "," & Trim(Me.cb_NJornadas.SelectedItem.indice)
            Else
                sqltmp = sqltmp & ",0"
            End If
            If Me.cb_NVictorias.SelectedIndex <> -1 Then
                sqltmp = sqltmp & "," & Trim(Me.cb_NVictorias.SelectedItem.indice)
            Else
                sqltmp = sqltmp & ",0"
            End If

            ' Exactly four values fill NGrupos, TGrupos, GrupoInicio and NClasificados in both
            ' branches, which keeps the VALUES list aligned with the column list.
            Select Case Me.cb_Grupos.SelectedItem.indice
                Case 0
                    sqltmp = sqltmp & ",0"
                    sqltmp = sqltmp & ",0"
                    sqltmp = sqltmp & ",0"
                    sqltmp = sqltmp & ",0"
                Case 1
                    If Me.cb_NGrupos.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & "," & Trim(Me.cb_NGrupos.SelectedItem.indice)
                    Else
                        sqltmp = sqltmp & ",0"
                    End If
                    If Me.cb_TGrupos.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & "," & Trim(Me.cb_TGrupos.SelectedItem.indice)
                    Else
                        sqltmp = sqltmp & ",0"
                    End If
                    If Me.cb_GrupoInicio.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & "," & Trim(Me.cb_GrupoInicio.SelectedItem.indice)
                    Else
                        sqltmp = sqltmp & ",0"
                    End If
                    If Me.cb_NClasificados.SelectedIndex <> -1 Then
                        sqltmp = sqltmp & "," & Trim(Me.cb_NClasificados.SelectedItem.indice)
                    Else
                        sqltmp = sqltmp & ",0"
                    End If
            End Select

            If Me.cb_Puesto.SelectedIndex <> -1 Then
                sqltmp = sqltmp & "," & Trim(Me.cb_Puesto.SelectedItem.indice)
            Else
                sqltmp = sqltmp & ",0"
            End If

            sqltmp = sqltmp & ")"

        End If
        rsTmp = Nothing

        Try
            Using CmdOdbc1 As New Odbc.OdbcCommand(sqltmp, odbcMysql)
            For Each sParametro As String In lParametros
                ' The names become @p0, @p1 and so on; only the order in which they are added
                ' matters to ODBC.
                CmdOdbc1.Parameters.AddWithValue("@p" & Trim(CmdOdbc1.Parameters.Count), sParametro)
            Next
            affectedRows = CmdOdbc1.ExecuteNonQuery()
            Grabar_Competiciones_Fases = True
            End Using
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first gap: it shows a message, focuses
    ''' that control and returns False. Code, jornadas and type are always required; the others
    ''' depend on the type, code and groups choice.
    ''' </summary>
    Public Function Chequear_Campos(ByVal sMov As String) As Boolean
        Dim sTpFase As Object

        Chequear_Campos = False

        If Me.cb_CodFase.SelectedIndex < 0 Then
            MsgBox("Debe de introducir la FASE de la competición", vbExclamation + vbOKOnly, "")
            Me.cb_CodFase.Focus()
            Exit Function
        End If

        If Me.cb_NJornadas.SelectedIndex < 0 Then
            MsgBox("Debe de introducir el NÚMERO de JORNADAS", vbExclamation + vbOKOnly, "")
            Me.cb_NJornadas.Focus()
            Exit Function
        End If

        If Me.cb_TFases.SelectedIndex < 0 Then
            MsgBox("Debe de introducir el TIPO de ELIMINATORIAS", vbExclamation + vbOKOnly, "")
            Me.cb_TFases.Focus()
            Exit Function
        Else
            sTpFase = Me.cb_TFases.SelectedItem.indice
            ' Type 6 needs a victory count; type 3, which the code's own comment marks as matches
            ' with groups and qualifiers, needs the groups choice.
            If sTpFase = 6 Then
                If Me.cb_NVictorias.SelectedIndex < 0 Then
                    MsgBox("Debe de introducir el NÚMERO de VICTORIAS", vbExclamation + vbOKOnly, "")
                    Me.cb_NVictorias.Focus()
                    Exit Function
                End If

            ElseIf sTpFase = 3 Then 'tipo partidos con grupos mas clasificados
                If Me.cb_Grupos.SelectedIndex < 0 Then
                    MsgBox("Debe de indicar si la fase tiene GRUPOS", vbExclamation + vbOKOnly, "")
                    Me.cb_Grupos.Focus()
                    Exit Function
                End If
            End If
        End If

        ' The variable now holds the phase code. Codes 1 and 2 are the ones that
        ' Rellenar_Puestos_Fases gives ranked position lists, so they must have one selected.
        sTpFase = Me.cb_CodFase.SelectedItem.indice
        If sTpFase = 1 Or sTpFase = 2 Then
            If Me.cb_Puesto.SelectedIndex < 0 Then
                MsgBox("Debe de indicar el PUESTO que se juegan", vbExclamation + vbOKOnly, "")
                Me.cb_Puesto.Focus()
                Exit Function
            End If
        End If

        ' With groups, all four group fields are required.
        If Me.cb_Grupos.SelectedItem.indice = 1 Then
            If Me.cb_NGrupos.SelectedIndex < 0 Then
                MsgBox("Debe de indicar el NÚMERO de GRUPOS", vbExclamation + vbOKOnly, "")
                Me.cb_NGrupos.Focus()
                Exit Function
            End If
            If Me.cb_TGrupos.SelectedIndex < 0 Then
                MsgBox("Debe de indicar el TIPO de GRUPOS", vbExclamation + vbOKOnly, "")
                Me.cb_TGrupos.Focus()
                Exit Function
            End If
            If Me.cb_GrupoInicio.SelectedIndex < 0 Then
                MsgBox("Debe de indicar el GRUPO de INICIO", vbExclamation + vbOKOnly, "")
                Me.cb_GrupoInicio.Focus()
                Exit Function
            End If
            If Me.cb_NClasificados.SelectedIndex < 0 Then
                MsgBox("Debe de indicar el NÚMERO de CLASIFICADOS", vbExclamation + vbOKOnly, "")
                Me.cb_NClasificados.Focus()
                Exit Function
            End If

            ' The group count may not exceed the cb_Puesto value. For example, 4 groups with the
            ' default of 0 matches per jornada is rejected, while 4 groups with 8 matches passes.
            If Me.cb_NGrupos.SelectedItem.indice > Me.cb_Puesto.SelectedItem.indice Then
                MsgBox("El Número de partidos por Jornada debe de ser el TOTAL DE LA JORNADA no del grupo", vbExclamation + vbOKOnly, "")
                Me.cb_NClasificados.Focus()
                Exit Function

            End If

        End If
        Chequear_Campos = True

    End Function
    ''' <summary>
    ''' Fills cbFases_Cuadro with the phases already stored for this competition, ordered by code
    ''' descending. Each uses the name and indice of the cb_CodFase item with the same code, and
    ''' stored codes with no such item are skipped.
    ''' </summary>
    Public Sub Sacar_Fases_Competicion_combo()
        Dim sqltmp As String
        Dim rowsAfect As Integer
        Dim dt As DataTable
        Dim mDataAdapter As System.Data.Odbc.OdbcDataAdapter

        sqltmp = "SELECT * FROM CompeticionesFases"
        sqltmp = sqltmp & " WHERE idCompe = ?"
        sqltmp = sqltmp & " ORDER BY CodFase DESC"

        Me.cbFases_Cuadro.Items.Clear()
        dt = New DataTable
        Try
            mDataAdapter = New Data.Odbc.OdbcDataAdapter(sqltmp, odbcMysql)
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@idCompe", frmCom_MNTO.txt_idCompe.Text)
            mDataAdapter.Fill(dt)
            mDataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        rowsAfect = dt.Rows.Count - 1
        For x As Integer = 0 To rowsAfect
            For y As Int16 = 0 To Me.cb_CodFase.Items.Count - 1
                If Me.cb_CodFase.Items.Item(y).indice = dt.Rows(x)("CodFase") Then
                    Me.cbFases_Cuadro.Items.Add(New addLista(Me.cb_CodFase.Items.Item(y).nombre, Me.cb_CodFase.Items.Item(y).indice, 0))
                    Exit For
                End If
            Next y
        Next x
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Builds the cuadro starting from the phase chosen in cbFases_Cuadro. If no phase with code 1
    ''' is stored, the user must confirm twice before generation goes ahead.
    ''' </summary>
    Private Sub btnGenerar_Cuadro_Click(sender As Object, e As System.EventArgs) Handles btnGenerar_Cuadro.Click
        Dim sFaseIni As String = ""

        If Me.cbFases_Cuadro.SelectedIndex < 0 Then
            MsgBox("DEBE ELEGIR A PARTIR DE QUE FASE SE CREARÁ EL CUADRO", vbExclamation, "")
            Exit Sub
        End If

        Dim bHayFinal As Boolean = False
        For x As Int16 = 0 To Me.cbFases_Cuadro.Items.Count - 1
            ' Code 1 is the phase whose absence triggers the "FASE FINAL NO ESTÁ DEFINIDA"
            ' warning.
            If Me.cbFases_Cuadro.Items.Item(x).indice = 1 Then
                bHayFinal = True
                Exit For
            End If
        Next
        If bHayFinal = False Then
            SiNo = MsgBox("LA FASE FINAL NO ESTÁ DEFINIDA" & vbCr & vbCr & "¿ DESEAS GENERAR EL CUADRO SIN LA FINAL ?", vbQuestion + vbYesNo)
            If SiNo = vbNo Then
                Exit Sub
            End If

            SiNo = MsgBox("¿ ESTÁS SEGURO QUE QUIERES GENERAR EL CUADRO SIN LA FINAL ?", vbQuestion + vbYesNo)
            If SiNo = vbNo Then
                Exit Sub
            End If
        End If

        ' Fills T_LETRAS_NUM from 1 to 110 in the same order as the type 3 start-group numbering,
        ' so a stored GrupoInicio number indexes its label directly.
        Dim d As Int16 = 0
        For n As Int16 = 1 To 11
            d = d + 1
            T_LETRAS_NUM(d) = T_LETRAS(n)
            For x As Int16 = 1 To 9
                d = d + 1
                T_LETRAS_NUM(d) = T_LETRAS(n) + Trim(x)
            Next
        Next

        ' Passes an empty sFaseIni, the chosen phase code, and the competition id, season and type
        ' taken from frmCom_MNTO.
        Call Calendario_Crear_Cuadro(sFaseIni, Me.cbFases_Cuadro.SelectedItem.indice, frmCom_MNTO.txt_idCompe.Text, frmCom_MNTO.txt_Temporada.Text, frmCom_MNTO.cb_idTipoCompe.SelectedItem.indice)
        MsgBox("CUADRO GENERADO", vbInformation, "")
    End Sub

    ''' <summary>
    ''' A code change rebuilds the puesto list; Rellenar_Puestos_Fases returns early while no type
    ''' is selected.
    ''' </summary>
    Private Sub cb_CodFase_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cb_CodFase.SelectedIndexChanged
        Call Rellenar_Puestos_Fases()
    End Sub
End Class
