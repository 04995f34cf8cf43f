' Lets the user view and edit, for one team picked in a grid, the colours of up to four kits of
' three garments each, kept in the Equipaciones table as six-digit hex codes. On load the
' team-type combo is filled, and its change handler fills the team grid and the competition combo;
' then a 4-by-3 grid of label, colour swatch and text box is built inside four group boxes.
' Picking a grid row resets every swatch and loads that team's stored colours. Clicking a swatch
' opens a colour dialog that writes the code into the matching box, while Enter or leaving a box
' repaints the swatch from its code. Accept checks every code, deletes the team's rows and inserts
' one row per non-empty box.
Imports System.Drawing.Color
Imports System.Data.Odbc


Public Class frmEquipos_EQUIPACION

    ''' <summary>
    ''' The arrays run from 0 to 4 and 0 to 3, but only indices 1..4 (kit) and 1..3 (garment) are
    ''' filled and read, so row or column 0 is always Nothing.
    ''' </summary>
    Dim lbl_equipacion(4, 3) As Label
    Dim txt_equipacion(4, 3) As TextBox
    Dim pic_equipacion(4, 3) As PictureBox
    Dim grp_equipacion(4) As GroupBox

    ''' <summary>
    ''' Shared between the text-box handlers and Cambiar_Color: each handler stores the kit and
    ''' garment of the box that raised the event here before calling Cambiar_Color, which reads
    ''' them.
    ''' </summary>
    Dim indiceGRP As Short          'Indice de la Equipación. Se ha dimensionado en 4
    Dim indicePIC As Short          'Indice de la Prenda. Se ha dimensionado en 3

    Dim T_ALIAS, T_ALIAS_ID As String()
    Dim iColAlias As Short

    Private Sub frmEquipos_EQUIPACION_Load(sender As Object, e As EventArgs) Handles Me.Load

        bBuscar = False

        ' Setting SelectedIndex on the next line raises cbTipoEquipo_SelectedIndexChanged, which
        ' loads the team grid and competition combo for the first type.
        Cargar_Conceptos_Combo(True, cbTipoEquipo, 24, "idConcepto", "", "-1")

        cbTipoEquipo.SelectedIndex = 0

        txtBuscar.Focus()

        ' Creates the swatches and text boxes that Limpiar_Campos, Cambiar_Color and
        ' Mostrar_Datos_Equipaciones index into, so none of those can run before this.
        Crear_Cajas_Texto()

    End Sub

    ''' <summary>
    ''' Builds four group boxes stacked vertically at left 381, with tops 82, 218, 354 and 490 (each
    ''' 126 high plus a 10 gap). Each box holds three columns at left 20, 195 and 370: a label at
    ''' top 30, a swatch at top 50 and a text box at top 100.
    ''' </summary>
    Sub Crear_Cajas_Texto()

        Dim snt, tp As Short
        Dim ulft As Short = 11 + 370
        Dim utp As Short = 40 + 40 + 2
        Dim wdt As Short = 522
        Dim hgt As Short = 126
        Dim lft As Short = 20
        Dim tpIni As Short = 30

        Dim il, ic As Short

        ' grp_equipacion was declared with upper bound 4, so Length - 1 gives 4 and the loop fills
        ' indices 1 to 4.
        For il = 1 To grp_equipacion.Length - 1
            grp_equipacion(il) = New GroupBox
            Me.Controls.Add(grp_equipacion(il))
            grp_equipacion(il).Tag = Trim(il)
            grp_equipacion(il).Left = ulft
            grp_equipacion(il).Top = utp
            grp_equipacion(il).Width = wdt
            grp_equipacion(il).Height = hgt
            grp_equipacion(il).Name = "GroupBox" & Trim(il)
            grp_equipacion(il).Text = "Equipación (" & Trim(il) & ")"
            grp_equipacion(il).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            snt = lft
            tp = tpIni
            'Primera fila de Etiquetas
            For ic = 1 To 3
                lbl_equipacion(il, ic) = New Label
                grp_equipacion(il).Controls.Add(lbl_equipacion(il, ic))
                lbl_equipacion(il, ic).Tag = Trim(il) & Trim(ic)
                lbl_equipacion(il, ic).AutoSize = True
                lbl_equipacion(il, ic).Left = snt
                lbl_equipacion(il, ic).Top = tp
                lbl_equipacion(il, ic).Name = "label_" & Trim(il) & "_" & Trim(ic)
                lbl_equipacion(il, ic).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                lbl_equipacion(il, ic).ForeColor = Color.Gray
                Select Case ic
                    Case 1
                        lbl_equipacion(il, ic).Text = "Pantalón"
                    Case 2
                        lbl_equipacion(il, ic).Text = "Camiseta"
                    Case 3
                        lbl_equipacion(il, ic).Text = "Línea"
                End Select
                snt = snt + 175
            Next ic

            'Segunda fila de Images Pictures
            snt = lft
            tp = tpIni + 20
            For ic = 1 To 3
                pic_equipacion(il, ic) = New PictureBox
                grp_equipacion(il).Controls.Add(pic_equipacion(il, ic))

                ' Every swatch shares one click handler, which tells them apart by the
                ' "kit,garment" Tag set below.
                AddHandler pic_equipacion(il, ic).Click, AddressOf pic_equipacion_Click

                pic_equipacion(il, ic).Tag = Trim(il) & "," & Trim(ic)
                pic_equipacion(il, ic).Left = snt
                pic_equipacion(il, ic).Top = tp
                pic_equipacion(il, ic).Height = 45
                pic_equipacion(il, ic).Name = "pic_" & Trim(il) & "_" & Trim(ic)

                ' New swatches copy picModelo's colour and image, which is the same "no colour"
                ' look that Limpiar_Campos and Cambiar_Color restore.
                pic_equipacion(il, ic).BackColor = picModelo.BackColor
                pic_equipacion(il, ic).Image = picModelo.Image
                pic_equipacion(il, ic).SizeMode = PictureBoxSizeMode.CenterImage
                pic_equipacion(il, ic).BorderStyle = BorderStyle.FixedSingle
                snt = snt + 175
            Next ic

            'Tercera fila de Text Box
            snt = lft
            tp = tpIni
            For ic = 1 To 3
                txt_equipacion(il, ic) = New TextBox
                grp_equipacion(il).Controls.Add(txt_equipacion(il, ic))

                ' Enter and loss of focus both repaint the swatch from the typed code through the
                ' same Tag-based lookup.
                AddHandler txt_equipacion(il, ic).KeyPress, AddressOf txt_equipacion_KeyPress
                AddHandler txt_equipacion(il, ic).LostFocus, AddressOf txt_equipacion_LostFocus


                txt_equipacion(il, ic).Tag = Trim(il) & "," & Trim(ic)
                txt_equipacion(il, ic).AutoSize = True
                txt_equipacion(il, ic).Left = snt
                ' tp was reset to tpIni, so the boxes sit 70 pixels below the label row, under the
                ' 45-pixel-high swatches that start at 50.
                txt_equipacion(il, ic).Top = tp + 70
                txt_equipacion(il, ic).Name = "TEXTO_" & Trim(il) & "_" & Trim(ic)
                txt_equipacion(il, ic).ForeColor = Color.Black
                txt_equipacion(il, ic).Text = ""
                txt_equipacion(il, ic).TextAlign = HorizontalAlignment.Center
                txt_equipacion(il, ic).ForeColor = Color.Gray
                txt_equipacion(il, ic).BringToFront()

                snt = snt + 175
            Next ic
            ' Moves the next group box down by its height plus a 10-pixel gap.
            utp = utp + hgt + 10
        Next il


    End Sub
    
    Private Sub pic_equipacion_Click(sender As Object, e As EventArgs)

        ' A Tag that is not "number,number" makes the conversions below throw, and the Catch shows
        ' the message instead.
        Dim etqids As String = CType(sender, PictureBox).Tag        'String "Grupo,Prenda"
        Dim Arr_ids() As String
        Try
            Arr_ids = Split(etqids, ",")            'String en Array: con los dos códigos

            Dim id_Grp, id_pic As Short
            id_Grp = CShort(Arr_ids(0))                'Código del Grupo
            id_pic = CShort(Arr_ids(1))                'Código de la Prenda
            'Se selecciona el Grupo y la Prenda

            ColorDialog1.Color = pic_equipacion(Arr_ids(0), Arr_ids(1)).BackColor

            ColorDialog1.AllowFullOpen = True
            ' Cancelling the dialog leaves the swatch and text box unchanged.
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                pic_equipacion(id_Grp, id_pic).BackColor = ColorDialog1.Color
                ' Clearing the placeholder image lets the chosen BackColor show across the whole
                ' swatch.
                pic_equipacion(id_Grp, id_pic).Image = Nothing

                Dim colorRGB As String
                colorRGB = String.Format("#{0:X2}{1:X2}{2:X2}", pic_equipacion(id_Grp, id_pic).BackColor.R, _
                                         pic_equipacion(id_Grp, id_pic).BackColor.G, _
                                         pic_equipacion(id_Grp, id_pic).BackColor.B)
                ' The Name of a color made from its ARGB value (not a known color's name) is eight
                ' lowercase hex digits with alpha first, so removing two characters leaves RRGGBB
                ' without '#'. Example: R=26, G=43, B=60 gives "#1A2B3C", Name "ff1a2b3c", text "1a2b3c".
                txt_equipacion(id_Grp, id_pic).Text = Color.FromArgb(ColorTranslator.FromHtml(colorRGB).ToArgb()).Name.Remove(0, 2)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Sub txt_equipacion_KeyPress(sender As Object, e As KeyPressEventArgs)

        ' Only Enter triggers a repaint; other keys are typed normally.
        If e.KeyChar = Chr(13) Then
            Dim G_P As String
            Dim Arr_grp_pic() As String

            G_P = CType(sender, TextBox).Tag        'Se obtiene el código del Grupo y la prenda

            Arr_grp_pic = Split(G_P, ",")           'Se separa el Grupo de la Prenda
            indiceGRP = Arr_grp_pic(0)
            indicePIC = Arr_grp_pic(1)

            Cambiar_Color()

            ' Marks Enter as handled so the key is not processed further by the text box.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Repaints on every loss of focus, so a code typed without pressing Enter still updates the
    ''' swatch.
    ''' </summary>
    Sub txt_equipacion_LostFocus(sender As Object, e As EventArgs)

        Dim G_P As String
        Dim Arr_grp_pic() As String

        G_P = CType(sender, TextBox).Tag        'Se obtiene el código del Grupo y la prenda

        Arr_grp_pic = Split(G_P, ",")           'Se separa el Grupo de la Prenda
        indiceGRP = Arr_grp_pic(0)
        indicePIC = Arr_grp_pic(1)

        Cambiar_Color()

    End Sub

    ''' <summary>
    ''' An empty box puts the placeholder look back. Otherwise "#" is added in front of the text and
    ''' it is parsed as an HTML colour. For example "1a2b3c" gives R=26, G=43, B=60. Text that does
    ''' not parse shows the error and leaves the swatch as it was.
    ''' </summary>
    Sub Cambiar_Color()
        'CAMBIAR EL COLOR DE FONDO SEGÚN EL CÓDIGO DEL CUADRO DE TEXTO

        If txt_equipacion(indiceGRP, indicePIC).Text = "" Then
            pic_equipacion(indiceGRP, indicePIC).Image = picModelo.Image
            pic_equipacion(indiceGRP, indicePIC).BackColor = picModelo.BackColor
        Else
            Try
                pic_equipacion(indiceGRP, indicePIC).BackColor = ColorTranslator.FromHtml("#" & txt_equipacion(indiceGRP, indicePIC).Text)
                pic_equipacion(indiceGRP, indicePIC).Image = Nothing
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub

    Sub Cambiar_de_Deporte()

        Limpiar_Campos()

        ' A sport code of 0 or less means all sports. In that case the competition combo is not
        ' reloaded, and the grid is reloaded only when no search is active.
        If CodigoDeporte > 0 Then         'Diferente de TODOS
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)

            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
        Else                                'Todas
            If bBuscar = False Then
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Selects the combo item whose indice equals iTipoEqu, falling back to the first item. Each
    ''' change of selection reloads the grid through cbTipoEquipo_SelectedIndexChanged, so the team
    ''' search below runs on the reloaded rows. When iEqu is found, it selects that row, scrolls to
    ''' it and shows its kits.
    ''' </summary>
    Sub Cambiar_de_Equipo(iEqu As Integer, iTipoEqu As Short)

        ' Resetting to -1 first makes the next assignment a real change. The handler ignores the
        ' -1 step because of its >= 0 guard.
        cbTipoEquipo.SelectedIndex = -1
        For i As Short = 0 To cbTipoEquipo.Items.Count - 1
            If cbTipoEquipo.Items(i).indice = iTipoEqu Then
                cbTipoEquipo.SelectedIndex = i
                Exit For
            End If
        Next

        ' No item matched iTipoEqu, so the first type is used instead.
        If cbTipoEquipo.SelectedIndex = -1 Then
            cbTipoEquipo.SelectedIndex = 0
        End If

        If iEqu > 0 Then
            For i As Short = 0 To dgvEqu.RowCount - 1
                ' iRowEquipo is set here because Mostrar_Datos_Equipaciones reads the team row
                ' from it.
                If dgvEqu.Rows(i).Cells("idEquipo").Value = iEqu Then
                    iRowEquipo = i
                    dgvEqu.Rows(iRowEquipo).Selected = True
                    dgvEqu.FirstDisplayedScrollingRowIndex = iRowEquipo
                    Limpiar_Campos()
                    Mostrar_Datos_Equipaciones()
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub cbTipoEquipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipoEquipo.SelectedIndexChanged

        If cbTipoEquipo.SelectedIndex >= 0 Then

            Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, "")
            Cargar_Competiciones_Combo(cbCompe, CodigoDeporte, 0, "Temporada", cbTipoEquipo.SelectedItem.indice, "", True)

        End If

    End Sub

    Private Sub cbCompe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCompe.SelectedIndexChanged

        Dim fil As String = ""

        ' The value -99 stands for all seasons, which leaves the grid as it is. Any other
        ' competition limits the grid to the teams listed for it in EquiposTemporadas.
        If cbCompe.SelectedItem.indice <> -99 Then              'Todas las temporadas
            Dim sqltmp As String
            Dim dt As DataTable
            Dim ind As Integer

            sqltmp = "SELECT * " _
                     & "FROM EquiposTemporadas"

            sqltmp = sqltmp & " WHERE idCompe = ?"

            fil = ""

            dt = New DataTable
            Try
                Dim da As New OdbcDataAdapter(sqltmp, odbcMysql)
                da.SelectCommand.Parameters.AddWithValue("@idCompe", Trim(cbCompe.SelectedItem.indice))
                da.Fill(dt)
                da.Dispose()
            Catch ex As System.Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                Exit Sub
            End Try

            ' Joins the team ids with commas. For example, ids 4, 7 and 9 give "4,7,9", which
            ' becomes " AND idEquipo IN(4,7,9)" and is passed as the grid's extra filter.
            For ind = 0 To dt.Rows.Count - 1
                If fil <> "" Then fil = fil & ","
                fil = fil & Trim(dt.Rows(ind).Item("idEquipo"))
            Next
            dt = Nothing

            If fil <> "" Then
                fil = " AND idEquipo IN(" & fil & ")"
                Cargar_Equipos_DataGrid(dgvEqu, CodigoDeporte, cbTipoEquipo.SelectedItem.indice, fil)
            Else
                ' With no teams for the competition the grid keeps its previous contents.
                MsgBox("NO SE HAN ENCONTRADO EQUIPOS EN ESTA COMPETICIÓN", MsgBoxStyle.Exclamation, "")
            End If

        End If

    End Sub

    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click

        Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvEqu)

    End Sub

    ''' <summary>
    ''' Clears the form's fields, re-enables Accept and restores all twelve swatches to the
    ''' placeholder. Callers run this before loading a team so that kits with no stored row show as
    ''' empty.
    ''' </summary>
    Sub Limpiar_Campos()

        Limpiar_Campos_Formulario(Me)

        Activar_Desactivar_Botones(True)

        For j As Short = 1 To 4
            For i As Short = 1 To 3
                pic_equipacion(j, i).Image = picModelo.Image
                pic_equipacion(j, i).BackColor = picModelo.BackColor
            Next
        Next

    End Sub

    Sub Activar_Desactivar_Botones(bActivo As Boolean)

        btnAceptar.Enabled = bActivo

    End Sub

    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged

        ' Searches the nbEquipo column of the grid on every keystroke.
        Buscar_en_Datagrid(dgvEqu, txtBuscar.Text, "nbEquipo")

    End Sub

    ''' <summary>
    ''' Takes the name and id from grid row iRowEquipo, then reads that team's Equipaciones rows
    ''' ordered by kit and garment.
    ''' </summary>
    Sub Mostrar_Datos_Equipaciones()
        txt_nbEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("nbEquipo").Value
        txt_idEquipo.Text = dgvEqu.Rows(iRowEquipo).Cells("idEquipo").Value


        Dim sqltmp As String
        Dim dt As DataTable
        Dim ind As Integer
        Dim iEqa, iPre As Short
        Dim codHtml As String

        sqltmp = "SELECT * " _
           & "FROM Equipaciones"
        sqltmp = sqltmp & " WHERE idEquipo = ?"
        sqltmp += " ORDER BY idEquipacion, idPrenda"

        dt = New DataTable
        Try
            Dim da As New OdbcDataAdapter(sqltmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idEquipo", Trim(txt_idEquipo.Text))
            da.Fill(dt)
            da.Dispose()
        Catch ex As System.Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' idEquipacion and idPrenda are used directly as array indices, so stored values must lie
        ' within 1..4 and 1..3.
        For ind = 0 To dt.Rows.Count - 1
            iEqa = dt.Rows(ind)("idEquipacion")
            iPre = dt.Rows(ind)("idPrenda")
            pic_equipacion(iEqa, iPre).Image = Nothing
            codHtml = dt.Rows(ind)("codColorHtml")
            ' Reads the code as three hex pairs in RRGGBB order. For example "1a2b3c" gives
            ' FromArgb(26, 43, 60). The code itself is shown unchanged in the text box.
            pic_equipacion(iEqa, iPre).BackColor = _
            Color.FromArgb( _
                Convert.ToInt32(Mid(codHtml, 1, 2), 16), _
                Convert.ToInt32(Mid(codHtml, 3, 2), 16), _
                Convert.ToInt32(Mid(codHtml, 5, 2), 16))
            txt_equipacion(iEqa, iPre).Text = codHtml
        Next
        dt = Nothing

    End Sub

    Private Sub dgvEqu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellClick


        ' Clicking a column header gives RowIndex -1, which the check below skips.
        iRowEquipo = e.RowIndex
        If iRowEquipo >= 0 Then
            Limpiar_Campos()

            Mostrar_Datos_Equipaciones()

        End If

    End Sub

    Private Sub dgvEqu_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvEqu.CellContentClick

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click

        Limpiar_Campos()

        dgvEqu.ClearSelection()
    End Sub

    ''' <summary>
    ''' Every non-empty box is validated before anything is written, so one bad code stops the save
    ''' with the database untouched.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click

        Dim sqltmp As String

        For iEqa As Short = 1 To 4
            For iPre As Integer = 1 To 3
                If Trim(txt_equipacion(iEqa, iPre).Text) <> "" AndAlso Not Codigo_Color_Valido(txt_equipacion(iEqa, iPre).Text) Then
                    MsgBox("CÓDIGO DE COLOR NO VÁLIDO: " & txt_equipacion(iEqa, iPre).Text, MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
            Next
        Next

        ' The team's kits are replaced as a whole: all its rows are deleted, then only the
        ' non-empty boxes are inserted again. A box left empty therefore removes that garment's
        ' colour.
        sqltmp = "DELETE FROM Equipaciones"
        sqltmp = sqltmp & " WHERE idEquipo = ?"

        Try
            Dim cmd As New OdbcCommand(sqltmp, odbcMysql)
            cmd.Parameters.AddWithValue("@idEquipo", Trim(txt_idEquipo.Text))
            cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        Dim colHTML As Integer

        For iEqa As Short = 1 To 4
            For iPre As Integer = 1 To 3
                If Trim(txt_equipacion(iEqa, iPre).Text) <> "" Then
                    sqltmp = "INSERT INTO Equipaciones ("
                    sqltmp += "idEquipo"
                    sqltmp += ",idEquipacion"
                    sqltmp += ",idPrenda"
                    sqltmp += ",codColor"
                    sqltmp += ",codColorHtml"

                    sqltmp += ") VALUES ("
                    sqltmp += "?"
                    sqltmp += ",?"
                    sqltmp += ",?"
                    ' Reverses the byte order of the RRGGBB text and parses it as hex. For example
                    ' "1A2B3C" becomes "3C2B1A", which is 3943194, stored in codColor next to the
                    ' original text in codColorHtml.
                    colHTML = Convert.ToInt32(Mid(txt_equipacion(iEqa, iPre).Text, 5, 2) & Mid(txt_equipacion(iEqa, iPre).Text, 3, 2) & Mid(txt_equipacion(iEqa, iPre).Text, 1, 2), 16)
                    sqltmp += ",?"
                    sqltmp += ",?"
                    sqltmp += ")"

                    Try
                        Dim cmd As New OdbcCommand(sqltmp, odbcMysql)
                        cmd.Parameters.AddWithValue("@idEquipo", Trim(txt_idEquipo.Text))
                        cmd.Parameters.AddWithValue("@idEquipacion", Trim(iEqa))
                        cmd.Parameters.AddWithValue("@idPrenda", Trim(iPre))
                        cmd.Parameters.AddWithValue("@codColor", Trim(colHTML))
                        cmd.Parameters.AddWithValue("@codColorHtml", Trim(txt_equipacion(iEqa, iPre).Text))
                        cmd.ExecuteNonQuery()
                    Catch ex As System.Exception
                        MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                        ' A failed insert ends the save. Rows already inserted stay, and the
                        ' success message is not shown.
                        Exit Sub
                    End Try


                End If
            Next
        Next

        MsgBox("EQUIPACIONES ACTUALIZADAS", MsgBoxStyle.Information, "")

    End Sub

    ''' <summary>
    ''' Accepts a code when it has at least six characters and the first six are hex digits. For
    ''' example "1a2B3c" passes, while "12G456" fails at the third character and "abc" fails on
    ''' length.
    ''' </summary>
    Private Function Codigo_Color_Valido(codigo As String) As Boolean
        If Len(codigo) < 6 Then Return False
        For k As Integer = 0 To 5
            If Not Uri.IsHexDigit(codigo(k)) Then Return False
        Next
        Return True
    End Function


End Class
