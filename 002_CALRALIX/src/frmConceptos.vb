' Maintains concept records in two tables, Conceptos and ConceptosDeportes, plus titles. The types
' that group concepts are themselves Conceptos rows with a negative idTipo. The table combo picks
' the kind of record and the types combo, filled from those negative rows, picks a type; sport
' concepts need a sport picked first. The choices land in the text boxes txtidTipo, txtidDep and
' txtIdConcepto, which the save, lookup and delete routines read to build their SQL by string
' concatenation on the shared odbcMysql connection. Clicking a grid row copies its key back into
' those boxes, so a later save updates that record, while an empty id makes the save compute the
' next free one. Branches compare the table combo's position with eTabla members, so the order of
' the combo items must match those members.
Imports System.Data.Odbc

Public Class frmConceptos

    ''' <summary>
    ''' Sets up the form before it is first shown; the order of steps matters because setting
    ''' cbTabla.SelectedIndex at the end fires cbTabla_SelectedIndexChanged, which loads the types
    ''' combo and shows GrupoTipos.
    ''' </summary>
    Private Sub frmConceptos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' inicializaciones varias

        ' posición inicial del formulario
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' grupo de títulos
        grpTit.Top = GrupoTipos.Top
        ' grpTit is placed over the types group so that title mode in cbTabla_SelectedIndexChanged
        ' can swap one for the other in the same spot; it starts hidden.
        grpTit.Left = GrupoTipos.Left
        grpTit.Visible = False

        'tablas
        cbTabla.Items.Clear()
        ' Sacar_Conceptos_Conceptos and Sacar_Conceptos_ConceptosDeportes use each item's Nombre
        ' as the table in their SELECT, and Grabar_Conceptos passes its indice to GetNewConceptoId
        ' as the table kind; the order the items are added also fixes the SelectedIndex values
        ' compared with eTabla everywhere.
        cbTabla.Items.Add(New addLista("Conceptos", eTabla.Conceptos, 0))
        cbTabla.Items.Add(New addLista("ConceptosDeportes", eTabla.ConceptosDeportes, 0))
        'oculto los grupos de deportes y tipos
        GrupoDeportes.Visible = False
        GrupoTipos.Visible = False

        ' Fires cbTabla_SelectedIndexChanged, which fills cbTipos with the types for the Conceptos
        ' table.
        cbTabla.SelectedIndex = 0

        ' conceptos
        cbTipo.Items.Clear()

    End Sub

    ''' <summary>
    ''' Saves according to the selected table, then empties the edit boxes and reloads the grid. The
    ''' boxes are emptied on every path, including when the save routine left early on a validation
    ''' message, a declined overwrite or a SQL error, so the user has to pick the record again from
    ''' the grid.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        'graba el registro

        'de lo que sea necesario
        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos
                Grabar_Conceptos()
            Case eTabla.ConceptosDeportes
                Grabar_Conceptos_Deportes()
            Case eTabla.Titulos
                Grabar_Titulos_Conceptos()
        End Select

        txtDescri.Text = ""
        txtDescriCorta.Text = ""
        txtIdConcepto.Text = ""

        'se vuelve a cargar
        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos
                Sacar_Conceptos_Conceptos()
            Case eTabla.ConceptosDeportes
                Sacar_Conceptos_ConceptosDeportes()
        End Select

    End Sub

    ''' <summary>
    ''' Upserts one Conceptos row keyed by idTipo and idConcepto: an empty id is first replaced by
    ''' the next free number for the chosen type, then an existing row is overwritten only after the
    ''' user confirms, and otherwise a new row is inserted.
    ''' </summary>
    Sub Grabar_Conceptos()

        Dim sqlTmp As String

        'grabar conceptos
        Dim TablaTmp As DataTable

        'saco el nuevo id
        If Trim(txtIdConcepto.Text) = "" Then
            If cbTipos.SelectedIndex < 0 Then
                MsgBox("HAY QUE ELEGIR UN TIPO.", MsgBoxStyle.Critical, "Atención")
                Exit Sub
            End If
            ' GetNewConceptoId returns MAX(idConcepto) + 1 within this type, for example 12 gives
            ' 13, or 1 when the type has no rows; the value is written back to the box so the
            ' check and the SQL below use it.
            txtIdConcepto.Text = Trim(GetNewConceptoId(cbTabla.SelectedItem.indice, cbTipos.SelectedItem.indice))
        End If

        ' The id is concatenated into the SQL without quotes, so it must parse as a whole number;
        ' txtidTipo is not checked here and comes from the types combo through
        ' cbTit_SelectedIndexChanged.
        If Not ConceptoIdValido() Then Exit Sub

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
        sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' A match means the key is already taken, and the Yes/No answer decides between an UPDATE
        ' and giving up.
        If TablaTmp.Rows.Count > 0 Then
            'ya existe
            SiNo = MsgBox("YA EXISTE ESTE CONCEPTO" & Chr(13) & Chr(13) & "¿ DESEA MODIFICARLO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)

            'si no lo quiere modificar, me voy
            If SiNo = MsgBoxResult.No Then
                TablaTmp = Nothing
                Exit Sub
            End If

            ' The SET writes the key columns with the same values as the WHERE, so only the two
            ' text columns actually change.
            sqlTmp = "UPDATE Conceptos SET "
            sqlTmp = sqlTmp & "idTipo=" & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & ",idConcepto=" & Trim(txtIdConcepto.Text)
            ' Text values go through FormatMysqlText and inside single quotes, while ids are
            ' placed as bare numbers.
            sqlTmp = sqlTmp & ",nbConcepto='" & FormatMysqlText(Trim(txtDescri.Text)) & "'"
            sqlTmp = sqlTmp & ",abrConcepto='" & FormatMysqlText(Trim(txtDescriCorta.Text)) & "'"

            sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)

        Else
            sqlTmp = "INSERT INTO Conceptos ("
            sqlTmp = sqlTmp & "idTipo"
            sqlTmp = sqlTmp & ",idConcepto"
            sqlTmp = sqlTmp & ",nbConcepto"
            sqlTmp = sqlTmp & ",abrConcepto"
            sqlTmp = sqlTmp & ") VALUES ("
            sqlTmp = sqlTmp & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & "," & Trim(txtIdConcepto.Text)
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txtDescri.Text)) & "'"
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txtDescriCorta.Text)) & "'"
            sqlTmp = sqlTmp & ")"

        End If

        TablaTmp = Nothing

        ' Runs the UPDATE or INSERT built above; on failure the SQL and the error are shown, and
        ' the id box keeps its value.
        Try
            Dim DBCmd As OdbcCommand
            DBCmd = New OdbcCommand(sqlTmp, odbcMysql)
            DBCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Emptying the id makes the next save compute a fresh id instead of overwriting this
        ' record.
        txtIdConcepto.Text = ""
        MsgBox("CONCEPTO ACTUALIZADO", MsgBoxStyle.Information, "")

    End Sub

    Sub Grabar_Conceptos_Deportes()

        Dim sqlTmp As String

        'grabar conceptos de deportes
        Dim TablaTmp As DataTable

        'valido que he elegido un deporte
        If cbDep.SelectedIndex < 0 Then
            MsgBox("HAY QUE ELEGIR UN DEPORTE.", MsgBoxStyle.Critical, "Atención")
            Exit Sub
        End If

        'saco el nuevo id
        If Trim(txtIdConcepto.Text) = "" Then
            If cbTipos.SelectedIndex < 0 Then
                MsgBox("HAY QUE ELEGIR UN TIPO.", MsgBoxStyle.Critical, "Atención")
                Exit Sub
            End If
            ' The new id is numbered within the sport in txtidDep, the same sport the row is
            ' written with.
            txtIdConcepto.Text = Trim(GetNewConceptoId(cbTabla.SelectedItem.indice, cbTipos.SelectedItem.indice, CInt(Trim(txtidDep.Text))))
        End If

        If Not ConceptoIdValido() Then Exit Sub

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM ConceptosDeportes"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
        sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)
        sqlTmp = sqlTmp & "   AND idDeporte = " & Trim(txtidDep.Text)

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If TablaTmp.Rows.Count > 0 Then
            'ya existe
            SiNo = MsgBox("YA EXISTE ESTE CONCEPTO" & Chr(13) & Chr(13) & "¿ DESEA MODIFICARLO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)

            'si no lo quiere modificar, me voy
            If SiNo = MsgBoxResult.No Then
                TablaTmp = Nothing
                Exit Sub
            End If

            sqlTmp = "UPDATE ConceptosDeportes SET "
            sqlTmp = sqlTmp & "idDeporte=" & Trim(txtidDep.Text)
            sqlTmp = sqlTmp & ",idTipo=" & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & ",idConcepto=" & Trim(txtIdConcepto.Text)
            sqlTmp = sqlTmp & ",nbConcepto='" & FormatMysqlText(Trim(txtDescri.Text)) & "'"

            sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)
            sqlTmp = sqlTmp & "   AND idDeporte = " & Trim(txtidDep.Text)

        Else
            sqlTmp = "INSERT INTO ConceptosDeportes ("
            sqlTmp = sqlTmp & "idDeporte"
            sqlTmp = sqlTmp & ",idTipo"
            sqlTmp = sqlTmp & ",idConcepto"
            sqlTmp = sqlTmp & ",nbConcepto"
            sqlTmp = sqlTmp & ") VALUES ("
            sqlTmp = sqlTmp & Trim(txtidDep.Text)
            sqlTmp = sqlTmp & "," & Trim(txtidTipo.Text)
            ' The id also passes through FormatMysqlText here but is still not quoted, so it has
            ' to stay the plain integer that ConceptoIdValido accepted.
            sqlTmp = sqlTmp & "," & FormatMysqlText(Trim(txtIdConcepto.Text))
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txtDescri.Text)) & "'"
            sqlTmp = sqlTmp & ")"

        End If

        TablaTmp = Nothing

        Try
            Dim DBCmd As OdbcCommand
            DBCmd = New OdbcCommand(sqlTmp, odbcMysql)
            DBCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Unlike Grabar_Conceptos, the id box is left as it is; btnAceptar_Click empties it right
        ' after this returns.
        MsgBox("CONCEPTO ACTUALIZADO", MsgBoxStyle.Information, "")

    End Sub

    ''' <summary>
    ''' Saves a title. Titles live in Conceptos under the negative idTipo (cbTipo.SelectedIndex + 1)
    ''' * -1, so the second entry of cbTipo (index 1) is stored as idTipo -2. The id must be typed
    ''' by the user, because no next id is computed here.
    ''' </summary>
    Sub Grabar_Titulos_Conceptos()
        'grabar títulos deportes
        Dim sqlTmp As String
        Dim TablaTmp As DataTable

        If Not ConceptoIdValido() Then Exit Sub

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idConcepto = " & Trim(txtIdConcepto.Text)
        ' For example, with cbTipo at index 0 this looks for idTipo -1.
        sqlTmp = sqlTmp & "   AND idTipo = " & Trim(CStr((cbTipo.SelectedIndex + 1) * -1))

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try


        If TablaTmp.Rows.Count > 0 Then
            'ya existe
            SiNo = MsgBox("YA EXISTE ESTE CONCEPTO" & Chr(13) & Chr(13) & "¿ DESEA MODIFICARLO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)

            'si no lo quiere modificar, me voy
            If SiNo = MsgBoxResult.No Then
                TablaTmp = Nothing
                Exit Sub
            End If

            sqlTmp = "UPDATE Conceptos SET "
            sqlTmp = sqlTmp & "idTipo=" & Trim(CStr((cbTipo.SelectedIndex + 1) * -1))
            sqlTmp = sqlTmp & ",idConcepto=" & Trim(txtIdConcepto.Text)
            sqlTmp = sqlTmp & ",nbConcepto='" & FormatMysqlText(Trim(txtDescri.Text)) & "'"
            sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
            sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)

        Else

            sqlTmp = "INSERT INTO Conceptos ("
            sqlTmp = sqlTmp & "idTipo"
            sqlTmp = sqlTmp & ",idConcepto"
            sqlTmp = sqlTmp & ",nbConcepto"
            sqlTmp = sqlTmp & ") VALUES ("
            sqlTmp = sqlTmp & Trim(CStr((cbTipo.SelectedIndex + 1) * -1))
            sqlTmp = sqlTmp & "," & Trim(txtIdConcepto.Text)
            sqlTmp = sqlTmp & ",'" & FormatMysqlText(Trim(txtDescri.Text)) & "'"
            sqlTmp = sqlTmp & ")"

        End If

        TablaTmp = Nothing

        Try
            Dim DBCmd As OdbcCommand
            DBCmd = New OdbcCommand(sqlTmp, odbcMysql)
            DBCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        MsgBox("TÍTULO ACTUALIZADO", MsgBoxStyle.Information, "")

    End Sub

    ''' <summary>
    ''' Loads the description fields of one Conceptos row found by idTipo and idConcepto; the boxes
    ''' are emptied first so that a missing row leaves them blank.
    ''' </summary>
    Sub Buscar_Conceptos()

        Dim sqlTmp As String
        Dim TablaTmp As DataTable

        If Not ConceptoIdValido() Then Exit Sub

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
        sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)

        txtDescri.Text = ""
        txtDescriCorta.Text = ""

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If TablaTmp.Rows.Count > 0 Then
            'existe
            txtDescri.Text = TablaTmp.Rows(0).Item("Descripcion")
            ' DescCorta may be NULL in the database; that case becomes an empty box instead of
            ' trying to convert DBNull to text.
            If IsDBNull(TablaTmp.Rows(0).Item("DescCorta")) = False Then txtDescriCorta.Text = TablaTmp.Rows(0).Item("DescCorta") Else txtDescriCorta.Text = ""
        End If

        TablaTmp = Nothing

    End Sub

    ''' <summary>
    ''' Looks up a title by idTitulo = cbTipo.SelectedIndex + 1 within the type in txtidTipo, shows
    ''' its Titulo text, and reports "no existe" when no row matches.
    ''' </summary>
    Sub Buscar_Titulos_Conceptos()

        'sólo para títulos de conceptos, es diferente por el "idTitulo"
        Dim sqlTmp As String
        Dim TablaTmp As DataTable

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
        sqlTmp = sqlTmp & "   AND idTitulo = " & Trim(CStr(cbTipo.SelectedIndex + 1))

        txtDescri.Text = ""
        txtDescriCorta.Text = ""

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If TablaTmp.Rows.Count > 0 Then
            'existe
            txtDescri.Text = TablaTmp.Rows(0).Item("Titulo")
        Else
            MsgBox("no existe")
        End If

        TablaTmp = Nothing

    End Sub

    ''' <summary>
    ''' Loads the description of one ConceptosDeportes row by type, id and sport; the id is
    ''' validated first because it is concatenated into the query.
    ''' </summary>
    Sub Buscar_Conceptos_Deportes()

        Dim sqlTmp As String
        Dim TablaTmp As DataTable

        If Not ConceptoIdValido() Then Exit Sub

        'lo primero miro si ya existe.
        sqlTmp = "SELECT * FROM ConceptosDeportes"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
        sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)
        sqlTmp = sqlTmp & "   AND idDeporte = " & Trim(txtidDep.Text)

        txtDescri.Text = ""

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If TablaTmp.Rows.Count > 0 Then
            'existe
            txtDescri.Text = TablaTmp.Rows(0).Item("Descripcion")
        End If

        TablaTmp = Nothing

    End Sub

    ''' <summary>
    ''' Switches the form between table kinds. Each change first resets the controls to the plain
    ''' Conceptos layout, then enables what the chosen kind needs and loads its first combo.
    ''' </summary>
    Private Sub cbTabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTabla.SelectedIndexChanged
        'selección de tabla
        cbTipo.Enabled = False
        txtIdConcepto.Enabled = True
        cbDep.Enabled = False
        grpTit.Visible = False
        GrupoTipos.Visible = True

        'actualizo los combos deportes, y tipos
        Select Case cbTabla.SelectedIndex
            ' Sport concepts need a sport first; the types combo is hidden and emptied below until
            ' cbDep_SelectedIndexChanged shows it and fills it.
            Case eTabla.ConceptosDeportes
                GrupoDeportes.Visible = True
                cbDep.Enabled = True

            ' Title mode swaps GrupoTipos for grpTit and empties the id, so a new title starts
            ' from an empty key.
            Case eTabla.Titulos

                cbTipo.Enabled = True
                txtIdConcepto.Text = ""
                grpTit.Visible = True
                GrupoTipos.Visible = False

            Case eTabla.Conceptos

        End Select

        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos, eTabla.ConceptosDeportes


                Select Case cbTabla.SelectedIndex
                    Case eTabla.Conceptos
                        Sacar_Titulos_Conceptos()
                    Case eTabla.ConceptosDeportes
                        'combo de deportes
                        Cargar_Conceptos_Combo(True, cbDep, 4, "nbConcepto", "[TODOS],[Genérico]", "-999999,0")
                        GrupoTipos.Visible = False
                        ' Clearing leaves SelectedIndex at -1, so cbTit_SelectedIndexChanged loads
                        ' nothing until a type is picked.
                        cbTipos.Items.Clear()
                End Select
            Case eTabla.Titulos
                Sacar_Titulos_Conceptos()
        End Select

    End Sub

    ''' <summary>
    ''' Fills cbTipos with the types of the current table kind. Types are Conceptos rows whose
    ''' idTipo is minus (table position + 1), so index 0 reads idTipo -1 and index 1 reads -2. Each
    ''' entry's label pads the id to three digits, for example id 7 named Ventas becomes
    ''' "007-Ventas", and its indice is idConcepto, which later serves as the idTipo of real
    ''' concepts.
    ''' </summary>
    Sub Sacar_Titulos_Conceptos()

        Dim sqlTmp As String
        Dim TablaTmp As DataTable
        Dim I As Integer

        'segun el tipo de conceptos elegido, saco los títulos correspondientes
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(CStr((cbTabla.SelectedIndex + 1) * -1))
        sqlTmp = sqlTmp & " ORDER BY nbConcepto"

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' Clearing drops the previous selection, so the grid is not reloaded for an old type.
        cbTipos.Items.Clear()

        For I = 0 To TablaTmp.Rows.Count - 1
            cbTipos.Items.Add(New addLista(String.Format("{0:000}", TablaTmp.Rows(I).Item("idConcepto")) + "-" + TablaTmp.Rows(I).Item("nbConcepto"), TablaTmp.Rows(I).Item("idConcepto"), 0))
        Next

        TablaTmp = Nothing

    End Sub

    ''' <summary>
    ''' The selected type's id goes into txtidTipo, which the saves, lookups and deletes for both
    ''' concept tables use as idTipo, and the grid is then reloaded for that type.
    ''' </summary>
    Private Sub cbTit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipos.SelectedIndexChanged
        ' cambia el combo de tipos (sale esto cuando el combo de tablas está con conceptos o conceptos-deportes)
        ' y al salir un tipo, saco sus conceptos

        If cbTipos.SelectedIndex < 0 Then Exit Sub

        'obtengo el id del tipo
        txtidTipo.Text = Trim(cbTipos.SelectedItem.indice)

        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos
                Sacar_Conceptos_Conceptos()
            Case eTabla.ConceptosDeportes
                Sacar_Conceptos_ConceptosDeportes()
        End Select
    End Sub

    ''' <summary>
    ''' Lists the concepts of the selected type from the table named by the table combo. Column 1
    ''' gets idConcepto and column 2 gets nbConcepto, while column 0, the sport name, is hidden
    ''' because these rows have no sport.
    ''' </summary>
    Sub Sacar_Conceptos_Conceptos()

        Dim sqlTmp As String
        Dim dTable As DataTable
        Dim I As Integer

        If cbTipos.SelectedIndex < 0 Then Exit Sub

        'segun el tipo de conceptos elegido, saco los conceptos correspondientes
        sqlTmp = "SELECT * FROM " & Trim(cbTabla.SelectedItem.Nombre)
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(cbTipos.SelectedItem.indice)
        sqlTmp = sqlTmp & " ORDER BY nbConcepto"

        'saco el query
        dgvCon.RowHeadersVisible = False
        dgvCon.AllowUserToAddRows = False
        dgvCon.AllowUserToDeleteRows = False
        dgvCon.AllowUserToOrderColumns = False
        ' Rows are added one by one below rather than bound, so the old list has to be cleared
        ' first.
        dgvCon.Rows.Clear()

        dTable = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(dTable)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        'las pongo en la tabla
        For I = 0 To dTable.Rows.Count - 1
            dgvCon.Rows.Add()
            ' dgvCon.Rows.Count - 1 is the row just added, because AllowUserToAddRows is off and
            ' no blank new-row line sits at the end.
            dgvCon(1, dgvCon.Rows.Count - 1).Value = dTable.Rows(I).Item("idConcepto")
            dgvCon(2, dgvCon.Rows.Count - 1).Value = dTable.Rows(I).Item("nbConcepto")
        Next

        dTable = Nothing

        dgvCon.Columns(0).Visible = False

    End Sub

    ''' <summary>
    ''' Lists sport concepts, filtered by sport and, when a type is chosen, by type, sorted by sport
    ''' and then name. Column 3 keeps idDeporte so that dgvCon_CellClick can restore the full key of
    ''' a clicked row.
    ''' </summary>
    Sub Sacar_Conceptos_ConceptosDeportes()

        Dim sqlTmp As String
        Dim TablaTmp As DataTable
        Dim I As Integer

        'segun el deporte y el tipo elegidos, saco los conceptos correspondientes
        sqlTmp = "SELECT * FROM " & Trim(cbTabla.SelectedItem.nombre)

        If cbDep.SelectedIndex >= 0 Then
            If cbDep.SelectedItem.indice <> -999999 Then
                sqlTmp = sqlTmp & " WHERE idDeporte =" & Trim(cbDep.SelectedItem.indice)
            Else
                ' aquí elijo los deportes más el concepto genérico
                sqlTmp = sqlTmp & " WHERE idDeporte < 400"
            End If
        Else
            sqlTmp = sqlTmp & " WHERE idDeporte < 400"
        End If

        ' The type filter is optional; with no type chosen, the list covers every type allowed by
        ' the sport filter.
        If cbTipos.SelectedIndex > -1 Then
            sqlTmp = sqlTmp & " AND idTipo =" & Trim(cbTipos.SelectedItem.indice)
        End If

        sqlTmp = sqlTmp & " ORDER BY idDeporte, nbConcepto"

        ' Column 0 holds the sport name, shown for sport concepts.
        dgvCon.Columns(0).Visible = True

        'saco el query
        dgvCon.RowHeadersVisible = False
        dgvCon.AllowUserToAddRows = False
        dgvCon.AllowUserToDeleteRows = False
        dgvCon.AllowUserToOrderColumns = False
        dgvCon.Rows.Clear()

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        'las pongo en la tabla
        For I = 0 To TablaTmp.Rows.Count - 1
            dgvCon.Rows.Add()

            'nombre del deporte (si es 0 es el genérico)
            If TablaTmp.Rows(I).Item("idDeporte") = 0 Then
                dgvCon(0, dgvCon.Rows.Count - 1).Value = "Genérico = 0"
            Else
                dgvCon(0, dgvCon.Rows.Count - 1).Value = Array_Deportes(TablaTmp.Rows(I).Item("idDeporte")).sDes
            End If

            dgvCon(1, dgvCon.Rows.Count - 1).Value = TablaTmp.Rows(I).Item("idConcepto")
            dgvCon(2, dgvCon.Rows.Count - 1).Value = TablaTmp.Rows(I).Item("nbConcepto")
            dgvCon(3, dgvCon.Rows.Count - 1).Value = TablaTmp.Rows(I).Item("idDeporte")

        Next

        TablaTmp = Nothing

    End Sub

    ''' <summary>
    ''' Lists the titles of the type chosen in cbTipo, which are Conceptos rows with idTipo =
    ''' -(index + 1), ordered by id and with the sport column hidden.
    ''' </summary>
    Sub Sacar_Conceptos_Titulos()
        'de acuerdo con el tipo de concepto que ha cambiado en el combo
        ' tengo que sacar el listado de títulos de concepto.

        Dim sqlTmp As String
        Dim TablaTmp As DataTable
        Dim I As Integer

        'segun el tipo de conceptos elegido, saco los títulos correspondientes
        sqlTmp = "SELECT * FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(CStr((cbTipo.SelectedIndex + 1) * -1))
        sqlTmp = sqlTmp & " ORDER BY idConcepto"

        'saco el query
        dgvCon.RowHeadersVisible = False
        dgvCon.AllowUserToAddRows = False
        dgvCon.AllowUserToDeleteRows = False
        dgvCon.AllowUserToOrderColumns = False
        dgvCon.Rows.Clear()

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        'las pongo en la tabla
        For I = 0 To TablaTmp.Rows.Count - 1
            dgvCon.Rows.Add()
            dgvCon(1, dgvCon.Rows.Count - 1).Value = TablaTmp.Rows(I).Item("idConcepto")
            dgvCon(2, dgvCon.Rows.Count - 1).Value = TablaTmp.Rows(I).Item("nbConcepto")

        Next

        TablaTmp = Nothing

        dgvCon.Columns(0).Visible = False

    End Sub

    Private Sub cbDep_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDep.SelectedIndexChanged
        If cbDep.SelectedIndex < 0 Then Exit Sub


        If cbDep.SelectedItem.indice <> -999999 Then
            txtidDep.Text = Trim(cbDep.SelectedItem.indice)
        Else
            txtidDep.Text = "-1"
        End If

        GrupoTipos.Visible = True

        'cargo el combo de tipos
        Sacar_Titulos_Conceptos()

    End Sub

    ''' <summary>
    ''' Title mode: txtidTipo gets the positive index + 1 (index 2 gives 3), while the titles
    ''' themselves are stored under the negative of that number.
    ''' </summary>
    Private Sub cbTipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTipo.SelectedIndexChanged
        ' cambia el combo de títulos
        ' y saco el listado de títulos de ese tipo

        If cbTipo.SelectedIndex < 0 Then Exit Sub

        'obtengo el id del tipo
        txtidTipo.Text = Trim(CStr((cbTipo.SelectedIndex + 1)))

        Sacar_Conceptos_Titulos()

    End Sub

    ''' <summary>
    ''' Copies the clicked row's key and name into the edit boxes, so that Aceptar updates that
    ''' record and Eliminar deletes it.
    ''' </summary>
    Private Sub dgvCon_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCon.CellClick

        Dim idx As Short = e.RowIndex

        ' RowIndex is -1 when the click lands on the column header.
        If idx = -1 Then
            'ha pinchado en la primera línea.
            Exit Sub

        End If

        ' Reset to -1 first, so a sport from an earlier row does not survive when the current
        ' table has no sport column.
        txtidDep.Text = "-1"
        txtIdConcepto.Text = Trim(dgvCon.Item(1, idx).Value)
        txtDescri.Text = Trim(dgvCon.Item(2, idx).Value)

        Select Case cbTabla.SelectedIndex
            Case eTabla.ConceptosDeportes
                ' Column 3 is filled only by Sacar_Conceptos_ConceptosDeportes, so it is read only
                ' for that table.
                txtidDep.Text = Trim(dgvCon.Item(3, idx).Value)
        End Select


    End Sub

    Private Sub dgvCon_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCon.CellContentClick

        Select Case cbTabla.SelectedIndex

        End Select

    End Sub

    ''' <summary>
    ''' Deletes the record whose key is in the edit boxes, once the id passes ConceptoIdValido and
    ''' the user confirms; each branch filters on the same key columns that the matching save
    ''' routine checks.
    ''' </summary>
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        'elimina el registro seleccionado

        Dim sqlTmp As String
        sqlTmp = ""

        If Not ConceptoIdValido() Then Exit Sub

        'confirmación de la eliminación
        SiNo = MsgBox("SE VA A ELIMINAR ESTE CONCEPTO" & Chr(13) & Chr(13) & "¿ DESEA BORRARLO ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Nothing)

        If SiNo = MsgBoxResult.No Then Exit Sub

        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos
                sqlTmp = "DELETE  FROM Conceptos"
                sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
                sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)
            Case eTabla.ConceptosDeportes
                sqlTmp = "DELETE FROM ConceptosDeportes"
                sqlTmp = sqlTmp & " WHERE idTipo = " & Trim(txtidTipo.Text)
                sqlTmp = sqlTmp & "   AND idConcepto = " & Trim(txtIdConcepto.Text)
                sqlTmp = sqlTmp & "   AND idDeporte = " & Trim(txtidDep.Text)
            ' Titles are deleted under the negative idTipo computed from cbTipo; for example,
            ' index 0 deletes from idTipo -1.
            Case eTabla.Titulos
                sqlTmp = "DELETE FROM Conceptos"
                sqlTmp = sqlTmp & " WHERE idConcepto = " & Trim(txtIdConcepto.Text)
                sqlTmp = sqlTmp & "   AND idTipo = " & Trim(CStr((cbTipo.SelectedIndex + 1) * -1))

        End Select

        Try
            Dim DBCmd As OdbcCommand
            DBCmd = New OdbcCommand(sqlTmp, odbcMysql)
            DBCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqlTmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        'pone blanco todos los campos
        txtDescri.Text = ""
        txtDescriCorta.Text = ""
        txtIdConcepto.Text = ""
        MsgBox("CONCEPTO ELIMINADO", MsgBoxStyle.Information, "")

        'se vuelve a cargar
        Select Case cbTabla.SelectedIndex
            Case eTabla.Conceptos
                Sacar_Conceptos_Conceptos()
            Case eTabla.ConceptosDeportes
                Sacar_Conceptos_ConceptosDeportes()
        End Select

    End Sub

    ''' <summary>
    ''' Returns True when the trimmed id parses as a 64-bit integer. A leading sign ("-3", "+3") and
    ''' leading zeros ("007", which the database reads as 7) are accepted, while "", "3.5" or "12a"
    ''' are reported to the user and rejected.
    ''' </summary>
    Private Function ConceptoIdValido() As Boolean
        'el id del concepto tiene que ser un número entero
        Dim nTmp As Long

        If Long.TryParse(Trim(txtIdConcepto.Text), nTmp) Then Return True

        MsgBox("EL ID DEL CONCEPTO DEBE SER NUMÉRICO.", MsgBoxStyle.Critical, "Atención")
        Return False

    End Function

    ''' <summary>
    ''' Computes the next id as MAX(idConcepto) + 1 within the scope of the table kind: per type for
    ''' Conceptos, and per sport and type for ConceptosDeportes. For example, ids 1, 2 and 5 give 6,
    ''' so gaps are never reused. An empty scope makes MAX return NULL and yields 1, and a failed
    ''' query returns 0.
    ''' </summary>
    Function GetNewConceptoId(ByVal idTabla As Short, ByVal idTipo As Integer, Optional ByVal idDeporte As Integer = 0) As Integer
        'saca el nuevo id para conceptos
        Dim sqlTmp As String
        Dim TablaTmp As DataTable

        sqlTmp = ""
        ' This 0 is what a failed query returns, because Exit Function leaves the value as it is.
        GetNewConceptoId = 0

        ' idTabla is compared with eTabla members; callers pass either the table item's indice or
        ' cbTabla.SelectedIndex.
        Select Case idTabla
            Case eTabla.Conceptos
                sqlTmp = "SELECT MAX(idConcepto) FROM Conceptos WHERE idTipo = " & Trim(CStr(idTipo))
                sqlTmp = sqlTmp & " AND idTipo = " & Trim(CStr(idTipo))
            Case eTabla.ConceptosDeportes
                sqlTmp = "SELECT MAX(idConcepto) FROM ConceptosDeportes WHERE idDeporte = " & Trim(CStr(idDeporte))
                sqlTmp = sqlTmp & " AND idTipo = " & Trim(CStr(idTipo))
        End Select

        TablaTmp = New DataTable
        Try
            Dim DataAdapter As New OdbcDataAdapter(sqlTmp, odbcMysql)
            DataAdapter.Fill(TablaTmp)
            DataAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            'lo pongo a 0
            Exit Function
        End Try

        If TablaTmp.Rows.Count > 0 Then
            'leo si hay un siguiente registro
            If IsDBNull(TablaTmp.Rows(0).Item(0)) = False Then
                GetNewConceptoId = TablaTmp.Rows(0).Item(0) + 1
            Else
                GetNewConceptoId = 1
            End If

        Else
            GetNewConceptoId = 1
        End If

        TablaTmp = Nothing

    End Function

    ''' <summary>
    ''' Fills the id box with the next free id for the chosen sport, type and table without saving,
    ''' so the user can review or edit it before Aceptar. All three guards show the same sport
    ''' message.
    ''' </summary>
    Private Sub Btnid_Click(sender As Object, e As EventArgs) Handles Btnid.Click
        ' Hay que buscar el id para un concepto genérico
        If cbDep.SelectedIndex < 0 Then
            MsgBox("HAY QUE ELEGIR UN DEPORTE.", MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If

        If cbTipos.SelectedIndex < 0 Then
            MsgBox("HAY QUE ELEGIR UN DEPORTE.", MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If

        If cbTabla.SelectedIndex < 0 Then
            MsgBox("HAY QUE ELEGIR UN DEPORTE.", MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If

        'saco el nuevo id
        txtIdConcepto.Text = CStr(GetNewConceptoId(cbTabla.SelectedIndex, cbTipos.SelectedItem.indice, CInt(Trim(txtidDep.Text))))

    End Sub

End Class
