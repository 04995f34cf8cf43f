' Runs searches and saves for a competitions maintenance form against MySQL over the shared ODBC
' connection odbcMysql. The search handler turns each filled text box, combo and checkbox into an
' " AND column = value" fragment, with Filtro_Numerico checking and appending the numeric boxes,
' and passes the accumulated string to Cargar_Competiciones_DataGrid. Saving runs in a fixed
' order: Grabar_Competiciones_UID looks up CompeticionesUID by the unique id, issues an UPDATE or
' INSERT, and only after that succeeds calls Grabar_Competiciones_UID_Detalle, which does the same
' select-then-write for CompeticionesUID_Detalle keyed by idCompe. Other handlers resize the grid
' panel, load tooltip text from Conceptos, and store idCompeSDAPI in Garbeto_Gsm with a
' parameterised update.
Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' bBuscar is True while the filter is built and the grid loaded, and is set back to False
    ''' before every Exit Sub and at the normal end, including after a failed numeric check.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        bBuscar = True

        ' Starts empty and every filter prepends " AND ", so the result is either an empty string
        ' (no filtering) or a fragment beginning with AND, never a complete WHERE clause.
        Dim tmpSql As String

        tmpSql = ""

        ' The user's * wildcard becomes the SQL LIKE wildcard %, and the converted text is written
        ' back into the box, so "Liga*" is shown and searched as "Liga%".
        txt_nbCompe.Text = Replace(txt_nbCompe.Text, "*", "%")
        txt_nbCompeOficial.Text = Replace(txt_nbCompeOficial.Text, "*", "%")

        If Trim(txt_nbCompe.Text) <> "" Then
            ' With a wildcard present the pattern is used as typed, so "Liga%" matches names
            ' starting with Liga; without one it is wrapped as %text%, so "Liga" matches any name
            ' containing Liga.
            If InStr(txt_nbCompe.Text, "%") > 0 Then
                tmpSql = tmpSql & " AND nbCompe LIKE '" & FormatMysqlText(txt_nbCompe.Text) & "'"
            Else
                tmpSql = tmpSql & " AND nbCompe LIKE '%" & FormatMysqlText(txt_nbCompe.Text) & "%'"
            End If
        End If

        ' The official name follows the same rule as nbCompe: a typed wildcard is used as given,
        ' otherwise the text is wrapped for a contains match.
        If Trim(txt_nbCompeOficial.Text) <> "" Then
            If InStr(txt_nbCompeOficial.Text, "%") > 0 Then
                tmpSql = tmpSql & " AND nbCompeOficial LIKE '" & FormatMysqlText(txt_nbCompeOficial.Text) & "'"
            Else
                tmpSql = tmpSql & " AND nbCompeOficial LIKE '%" & FormatMysqlText(txt_nbCompeOficial.Text) & "%'"
            End If
        End If

        ' On a non-numeric value Filtro_Numerico has already shown its message; the search stops
        ' here and the grid is not reloaded.
        If Not Filtro_Numerico("idCompeUnico", txt_idCompeUnico.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If Not Filtro_Numerico("idCompe", txt_idCompe.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        ' SelectedIndex -1 means no filter for that combo; otherwise the selected item's indice is
        ' read late-bound, so every item placed in these combos needs an indice member.
        If cb_idDirectosOpta.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idDirectosOpta = " & cb_idDirectosOpta.SelectedItem.indice.ToString
        End If

        If Not Filtro_Numerico("idCompeOpta", txt_idCompeOpta.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If Not Filtro_Numerico("idSeasonOpta", txt_idSeasonOpta.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If Not Filtro_Numerico("idCompeGsmUnico", txt_idCompeGSM.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If Not Filtro_Numerico("idSeasonGsm", txt_idSeasonGSM.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If cb_idTemporada.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTemporada = " & cb_idTemporada.SelectedItem.indice.ToString
        End If

        If cb_idCategoria.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idCategoria = " & cb_idCategoria.SelectedItem.indice.ToString
        End If

        If Not Filtro_Numerico("Temporada", txt_Temporada.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If cb_chkNacional.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND chkNacional = " & cb_chkNacional.SelectedItem.indice.ToString
        End If

        If cb_Pais.SelectedIndex <> -1 Then
            ' Pais is compared as a quoted string, unlike the other combo filters, which are
            ' written as bare numbers.
            tmpSql = tmpSql & " AND Pais = '" & cb_Pais.SelectedItem.indice.ToString & "'"
        End If

        If cb_opcAgencia.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND opcAgencia = " & cb_opcAgencia.SelectedItem.indice.ToString
        End If

        ' Dates are typed day-month-year and converted by Formatear_Fechas to year-month-day order
        ' before being quoted; the match is exact equality on that day, not a range.
        If Trim(txt_FechaInicio.Text) <> "" Then
            tmpSql = tmpSql & " AND FechaInicio = '" & FormatMysqlText(Formatear_Fechas(txt_FechaInicio.Text, "D-M-A", "AMD")) & "'"
        End If

        If Trim(txt_FechaFin.Text) <> "" Then
            tmpSql = tmpSql & " AND FechaFin = '" & FormatMysqlText(Formatear_Fechas(txt_FechaFin.Text, "D-M-A", "AMD")) & "'"
        End If

        If cb_idEstado.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idEstado = " & cb_idEstado.SelectedItem.indice.ToString
        End If

        If cb_idCategoriaAgenda.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idCategoriaAgenda = " & cb_idCategoriaAgenda.SelectedItem.indice.ToString
        End If

        If cb_idTipoCompe.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoCompe = " & cb_idTipoCompe.SelectedItem.indice.ToString
        End If

        If cb_idTipoCompe.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoCompe = " & cb_idTipoCompe.SelectedItem.indice.ToString
        End If

        If cb_idTipoEquipo.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoEquipo = " & cb_idTipoEquipo.SelectedItem.indice.ToString
        End If

        If cb_idTipoEstadio.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoEstadio = " & cb_idTipoEstadio.SelectedItem.indice.ToString
        End If

        If cb_Division.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND Division = " & cb_Division.SelectedItem.indice.ToString
        End If

        If cb_idTipoClasificacion.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoClasificacion = " & cb_idTipoClasificacion.SelectedItem.indice.ToString
        End If

        If cb_idTipoPrevia.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoPrevia = " & cb_idTipoPrevia.SelectedItem.indice.ToString
        End If

        If cb_idTipoFicha.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND idTipoFicha = " & cb_idTipoFicha.SelectedItem.indice.ToString
        End If

        If cb_chkPF5.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND chkPF5 = " & cb_chkPF5.SelectedItem.indice.ToString
        End If

        ' Number of matchdays uses the same blank-or-integer check as the id boxes.
        If Not Filtro_Numerico("NJornadas", txt_NJornadas.Text, tmpSql) Then
            bBuscar = False
            Exit Sub
        End If

        If cb_opcResultados.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND opcResultados = " & cb_opcResultados.SelectedItem.indice.ToString
        End If

        If cb_opcCarrusel.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND opcCarrusel = " & cb_opcCarrusel.SelectedItem.indice.ToString
        End If

        If cb_opcClasificacion.SelectedIndex <> -1 Then
            tmpSql = tmpSql & " AND opcClasificacion = " & cb_opcClasificacion.SelectedItem.indice.ToString
        End If

        ' Only a ticked box adds a condition; Convert.ToInt16(True) is 1, giving "chkOndenOctavos
        ' = 1", while an unticked box adds no condition rather than filtering for 0.
        If chk_chkOndenOctavos.Checked = True Then
            tmpSql = tmpSql & " AND chkOndenOctavos = " & Trim(Convert.ToInt16(chk_chkOndenOctavos.Checked))
        End If

        ' Receives the sport code and the fragment built above; the grid is refilled only when
        ' every numeric check passed.
        Cargar_Competiciones_DataGrid(dgvCompe, CodigoDeporte, -1, tmpSql)

        bBuscar = False

    End Sub

    ''' <summary>
    ''' Blank input returns True and leaves tmpSql untouched. Otherwise the trimmed text is parsed
    ''' as a Long with invariant culture (optional sign, no separators or decimals), and the
    ''' reparsed number is appended rather than the raw text, so " 007 " adds "= 7". Text such as
    ''' "12a" or a number beyond Long range shows a message and returns False without changing
    ''' tmpSql.
    ''' </summary>
    Private Function Filtro_Numerico(campo As String, texto As String, ByRef tmpSql As String) As Boolean
        Dim numero As Long
        If Trim(texto) = "" Then Return True
        If Not Long.TryParse(Trim(texto), NumberStyles.Integer, CultureInfo.InvariantCulture, numero) Then
            MsgBox("Valor no numérico: " & campo & " = " & Trim(texto))
            Return False
        End If
        tmpSql = tmpSql & " AND " & campo & " = " & numero.ToString(CultureInfo.InvariantCulture)
        Return True
    End Function

    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        Maximizar_Minimizar_GroupBox(True)
    End Sub

    ''' <summary>
    ''' Example: form width 1200 and GroupBoxDGV.Left 10 give ancho 1180. A panel narrower than 1080
    ''' is widened to 1180 with both scrollbars when bMax is True; a panel already at 1080 or wider
    ''' is shrunk back to end 3 pixels left of GroupBoxNOM with vertical scrolling only.
    ''' </summary>
    Sub Maximizar_Minimizar_GroupBox(bMax As Boolean)
        GroupBoxDGV.BringToFront()
        ' Vertical-only scrolling is the default; only the widened branch turns horizontal
        ' scrolling back on.
        dgvCompe.ScrollBars = ScrollBars.Vertical

        Dim ancho As Int16 = (Me.Width - (GroupBoxDGV.Left * 2))

        If GroupBoxDGV.Width < (ancho - 100) Then
            If bMax = True Then
                GroupBoxDGV.Width = Me.Width - (GroupBoxDGV.Left * 2)
                dgvCompe.ScrollBars = ScrollBars.Both
            End If
        Else
            GroupBoxDGV.Width = GroupBoxNOM.Left - GroupBoxDGV.Left - 3
        End If
        ' Runs after either branch so the grid keeps equal left and right margins inside the group
        ' box.
        dgvCompe.Width = GroupBoxDGV.Width - (dgvCompe.Left * 2)

    End Sub

    Private Sub cb_idTipoClasificacion_MouseHover(sender As Object, e As EventArgs) Handles cb_idTipoClasificacion.MouseHover
    End Sub

    ''' <summary>
    ''' Loads the help text for the chosen classification type from Conceptos rows with idTipo 10.
    ''' With no selection or no matching row, the tooltip title and text are set to empty strings;
    ''' if the query fails, the method exits after clearing sTextoAyuda and leaves the tooltip as it
    ''' was.
    ''' </summary>
    Private Sub cb_idTipoClasificacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoClasificacion.SelectedIndexChanged
        sTextoAyuda = ""
        Dim sql As String
        Dim RecFtbDat As DataTable
        Dim nbConcepto As String

        nbConcepto = ""
        If cb_idTipoClasificacion.SelectedIndex >= 0 Then
            sql = "SELECT * FROM Conceptos"
            sql = sql & " WHERE idTipo = 10"
            sql = sql & "   AND idConcepto = " & Trim(CStr(cb_idTipoClasificacion.SelectedItem.indice))

            sTextoAyuda = ""
            nbConcepto = ""
            RecFtbDat = New DataTable
            Try
                Dim da7 As New OdbcDataAdapter(sql, odbcMysql)
                da7.Fill(RecFtbDat)
                da7.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
                Exit Sub
            End Try
            ' Only the first matching row is used, reading its descripcion and nbConcepto columns.
            If RecFtbDat.Rows.Count > 0 Then
                sTextoAyuda = RecFtbDat.Rows(0)("descripcion")
                nbConcepto = RecFtbDat.Rows(0)("nbConcepto")
            End If
            RecFtbDat = Nothing
        End If
        toolTip_idTipoClf.ToolTipTitle = nbConcepto
        toolTip_idTipoClf.SetToolTip(cb_idTipoClasificacion, sTextoAyuda)
    End Sub

    ''' <summary>
    ''' The help form is shown modally, then disposed and the shared reference cleared once it
    ''' closes, so each click creates a fresh instance.
    ''' </summary>
    Private Sub btnAyuda_Click(sender As Object, e As EventArgs) Handles btnAyuda.Click
        frmCom_AYU = New frmCompeticiones_AYUDA
        frmCom_AYU.ShowDialog()
        frmCom_AYU.Dispose()
        frmCom_AYU = Nothing
    End Sub

    ''' <summary>
    ''' Changes only idCompeOpta for the row whose idCompeUnico matches the text box. The statement
    ''' is built first but executed only after both boxes pass IsNumeric, so the message can show
    ''' the rejected SQL.
    ''' </summary>
    Sub ModifiCar_idCompeOpta_CompeticionesUID(bCorreo As Boolean)
        Dim tmpSql As String

        tmpSql = "UPDATE  CompeticionesUID SET idCompeOpta=" & Trim(txt_idCompeOpta.Text)
        tmpSql = tmpSql & " WHERE idCompeUnico = " & Trim(txt_idCompeUnico.Text)

        If Not IsNumeric(Trim(txt_idCompeOpta.Text)) Or Not IsNumeric(Trim(txt_idCompeUnico.Text)) Then
            MsgBox("Valor no numérico. sql = " & Trim(tmpSql))
            Exit Sub
        End If

        ' A database error is reported with the full statement and the method returns before the
        ' summary text below is built.
        Try
            Dim cmd4 As New OdbcCommand(tmpSql, odbcMysql)
            cmd4.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(tmpSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        Dim str As String

        ' The old value comes from the grid row at iRowItem, which still holds the pre-update
        ' value because the grid is not reloaded in this method.
        str = " idCompeOpta (antiguo) = " & Trim(dgvCompe.Item("idCompeOpta", (iRowItem)).Value)
        str = str & " idCompeOpta (nuevo) = " & Trim(txt_idCompeOpta.Text) & vbCrLf & vbCrLf

        str = str & " Competición = " & txt_idCompe.Text & " - " & Trim(txt_nbCompe.Text) & vbCrLf
        str = str & " Deporte = " & Trim(CodigoDeporte) & " - " & Trim(Array_Deportes(CodigoDeporte).sDes) & vbCrLf
        str = str & vbCrLf
        str = str & " Usuario = " & Trim(Nom_Usuario)

    End Sub


    ''' <summary>
    ''' Whether CompeticionesUID already has a row with this idCompeUnico decides between UPDATE and
    ''' INSERT. Any validation or database failure exits before the detail table is touched.
    ''' </summary>
    Sub Grabar_Competiciones_UID(bCorreo As Boolean, bAlta As Boolean)
        Dim RecFtbDat As DataTable
        Dim tmpSql As String
        Dim str As String

        If bAlta = True Then
            str = " Competición = " & txt_idCompe.Text & " - " & Trim(txt_nbCompe.Text) & vbCrLf
            str = str & " Deporte = " & Trim(CodigoDeporte) & " - " & Trim(Array_Deportes(CodigoDeporte).sDes) & vbCrLf
            str = str & vbCrLf
            str = str & " Usuario = " & Trim(Nom_Usuario)
            str = str & " Comprobar idUnico"
        End If

        tmpSql = "SELECT * FROM CompeticionesUID"
        tmpSql = tmpSql & " WHERE idCompeUnico = " & Trim(txt_idCompeUnico.Text)

        ' The unique id must be numeric because it is concatenated unquoted into the lookup and
        ' into both write statements.
        If Not IsNumeric(Trim(txt_idCompeUnico.Text)) Then
            MsgBox("Valor no numérico. sqltmp = " & tmpSql)
            Exit Sub
        End If

        RecFtbDat = New DataTable
        Try
            Dim da11 As New OdbcDataAdapter(tmpSql, odbcMysql)
            da11.Fill(RecFtbDat)
            da11.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & tmpSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' The UPDATE sets idCompeUnico to its own value, so it changes no data, but it still runs
        ' and leads on to the detail save; the accompanying text notes the id already exists.
        If RecFtbDat.Rows.Count > 0 Then
            'Update
            tmpSql = "UPDATE CompeticionesUID  SET "
            tmpSql = tmpSql & "idCompeUnico=" & Trim(txt_idCompeUnico.Text)
            tmpSql = tmpSql & " WHERE idCompeUnico = " & Trim(txt_idCompeUnico.Text)

            str = " EL idUnico (" & Trim(txt_idCompeUnico.Text) & ") que se ha aignado YA EXISTE" & vbCrLf & vbCrLf
            str = str & " Competición = " & txt_idCompe.Text & " - " & Trim(txt_nbCompe.Text) & vbCrLf
            str = str & " Deporte = " & Trim(CodigoDeporte) & " - " & Trim(Array_Deportes(CodigoDeporte).sDes) & vbCrLf
            str = str & vbCrLf
            str = str & " Usuario = " & Trim(Nom_Usuario)
            str = str & " Comprobar idUnico"
            If bCorreo = True Then
                Select Case Nivel_Usuario
                    Case 99
                    Case Else
                End Select
            End If
        Else
            'Insert
            If Not IsNumeric(Trim(txt_idCompeOpta.Text)) Then
                MsgBox("Valor no numérico: idCompeOpta = " & Trim(txt_idCompeOpta.Text))
                Exit Sub
            End If
            ' The insert also needs a numeric idCompeOpta and a selected team type, since both are
            ' written unquoted into the VALUES list.
            If cb_idTipoEquipo.SelectedItem Is Nothing Then
                MsgBox("Falta seleccionar: idTipoEquipo")
                Exit Sub
            End If

            ' Six columns, and the VALUES list below must keep the same order; the competition
            ' name fills both nbCompe and abrCompeUnico.
            tmpSql = "INSERT INTO CompeticionesUID ("
            tmpSql = tmpSql & "idDeporte"
            tmpSql = tmpSql & ",idCompeUnico"

            tmpSql = tmpSql & ",nbCompe"
            tmpSql = tmpSql & ",abrCompeUnico"

            tmpSql = tmpSql & ",idTipoEquipo"

            tmpSql = tmpSql & ",idCompeOpta"

            tmpSql = tmpSql & ") VALUES ("
            tmpSql = tmpSql & Trim(CodigoDeporte)
            tmpSql = tmpSql & "," & Trim(txt_idCompeUnico.Text)
            tmpSql = tmpSql & ",'" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            tmpSql = tmpSql & ",'" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            tmpSql = tmpSql & "," & Trim(cb_idTipoEquipo.SelectedItem.indice)

            tmpSql = tmpSql & "," & Trim(txt_idCompeOpta.Text)


            tmpSql = tmpSql & ")"

        End If
        RecFtbDat = Nothing
        Try
            Dim cmd5 As New OdbcCommand(tmpSql, odbcMysql)
            cmd5.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(tmpSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
        ' Reached only after the main table write succeeded, so a detail row is never written for
        ' a failed master write.
        Grabar_Competiciones_UID_Detalle()
    End Sub

    ''' <summary>
    ''' Keyed by idCompe rather than the unique id; competition id, unique id and Temporada must all
    ''' be numeric and an agency must be chosen before any query runs, so nothing is written if one
    ''' is missing.
    ''' </summary>
    Sub Grabar_Competiciones_UID_Detalle()
        Dim RecFtbDat As DataTable
        Dim tmpSql As String

        tmpSql = "SELECT * FROM CompeticionesUID_Detalle"
        tmpSql = tmpSql & " WHERE idCompe = " & Trim(txt_idCompe.Text)

        If Not IsNumeric(Trim(txt_idCompe.Text)) Or Not IsNumeric(Trim(txt_idCompeUnico.Text)) Or Not IsNumeric(Trim(txt_Temporada.Text)) Then
            MsgBox("Valor no numérico. sqltmp = " & tmpSql)
            Exit Sub
        End If
        If cb_opcAgencia.SelectedItem Is Nothing Then
            MsgBox("Falta seleccionar: opcAgencia")
            Exit Sub
        End If

        RecFtbDat = New DataTable
        Try
            Dim da14 As New OdbcDataAdapter(tmpSql, odbcMysql)
            da14.Fill(RecFtbDat)
            da14.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & tmpSql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' With an existing detail row every column except idCompe is overwritten, which links that
        ' competition to the current unique id and season.
        If RecFtbDat.Rows.Count > 0 Then
            'Update
            tmpSql = "UPDATE CompeticionesUID_Detalle SET "
            tmpSql = tmpSql & "idCompeUnico=" & Trim(txt_idCompeUnico.Text)
            tmpSql = tmpSql & ",Temporada=" & Trim(txt_Temporada.Text)
            ' nbDescri is idCompe zero-padded to five digits after CInt, so 42 becomes "00042";
            ' longer numbers keep all their digits, so 123456 stays "123456".
            tmpSql = tmpSql & ",nbDescri='" & String.Format("{0:00000}", CInt(txt_idCompe.Text)) & "'"
            tmpSql = tmpSql & ",nbCompe='" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            tmpSql = tmpSql & ",opcAgencia=" & Trim(cb_opcAgencia.SelectedItem.indice)
            tmpSql = tmpSql & " WHERE idCompe = " & Trim(txt_idCompe.Text)
        Else
            'Insert
            tmpSql = "INSERT INTO CompeticionesUID_Detalle ("
            tmpSql = tmpSql & "idCompe"
            tmpSql = tmpSql & ",idCompeUnico"
            tmpSql = tmpSql & ",Temporada"
            tmpSql = tmpSql & ",nbDescri"
            tmpSql = tmpSql & ",nbCompe"
            tmpSql = tmpSql & ",opcAgencia"

            tmpSql = tmpSql & ") VALUES ("
            tmpSql = tmpSql & Trim(txt_idCompe.Text)
            tmpSql = tmpSql & "," & Trim(txt_idCompeUnico.Text)
            tmpSql = tmpSql & "," & Trim(txt_Temporada.Text)
            tmpSql = tmpSql & ",'" & String.Format("{0:00000}", CInt(txt_idCompe.Text)) & "'"
            tmpSql = tmpSql & ",'" & FormatMysqlText(Trim(txt_nbCompe.Text)) & "'"
            tmpSql = tmpSql & "," & Trim(cb_opcAgencia.SelectedItem.indice)

            tmpSql = tmpSql & ")"
        End If
        RecFtbDat = Nothing
        Try
            Dim cmd18 As New OdbcCommand(tmpSql, odbcMysql)
            cmd18.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(tmpSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected season id into txt_idTemporada; clearing the selection leaves the text
    ''' box as it was.
    ''' </summary>
    Private Sub cb_idTemporada_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTemporada.SelectedIndexChanged
        If cb_idTemporada.SelectedIndex >= 0 Then
            txt_idTemporada.Text = Trim(CStr(cb_idTemporada.SelectedItem.indice))
        End If
    End Sub

    ''' <summary>
    ''' idCompeSDAPI is trimmed and bound to the ? placeholder, which ODBC fills by position, so the
    ''' parameter name given is not used for matching; idCompe is an Integer, so only digits are
    ''' concatenated into the WHERE clause.
    ''' </summary>
    Sub Actualizar_Garbeto_Gsm(idCompe As Integer, idCompeSDAPI As String)
        Dim tmpSql As String

        tmpSql = "UPDATE  Garbeto_Gsm SET idCompeSDAPI=?"
        tmpSql = tmpSql & " WHERE idCompe = " & Trim(CStr(idCompe))
        Try
            Dim cmd25 As New OdbcCommand(tmpSql, odbcMysql)
            cmd25.Parameters.AddWithValue("idCompeSDAPI", Trim(idCompeSDAPI))
            cmd25.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(tmpSql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
    End Sub

End Class
