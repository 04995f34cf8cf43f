''' <summary>
''' Maintains the Presidentes table through a grid and a set of edit fields, all using the shared
''' ODBC connection odbcMysql. Clicking a grid row copies its values into the fields. The Aceptar,
''' Modificar, Eliminar and Buscar buttons then add, update, delete or filter. Adding and modifying
''' each run Chequear_Campos, then Grabar_Presidente, then Refrescar_Formulario, which clears the
''' fields and reloads the grid. iRowItem holds the selected row. iProcedencia 4 makes the form
''' close after saving and, on an add, reselect the new president in frmEqu_MNTO. Choosing a country
''' refills the province combo and decides whether the combo or the free-text province box is shown.
''' </summary>
Public Class frmPresidentes
    ''' <summary>
    ''' Opens at frmMenu's screen position and lays the province combo over the province textbox, so
    ''' either can show in the same spot. It then fills the country combo and loads the grid with an
    ''' empty filter.
    ''' </summary>
    Private Sub frmPresidentes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
        cb_Provincia.Left = txt_Provincia.Left
        cb_Provincia.Width = txt_Provincia.Width
        Cargar_Paises_Combo(cb_Pais)

        Cargar_Presidentes_DataGrid(dgvMnto, "")
    End Sub
    ''' <summary>
    ''' A save that fails stops before the refresh. With iProcedencia 4, it reloads frmEqu_MNTO's
    ''' president combo and selects the item whose indice equals txt_idPresidente, which
    ''' Grabar_Presidente filled with the new id, then closes.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Chequear_Campos("A") Then
            If Not Grabar_Presidente("A") Then Exit Sub
            Refrescar_Formulario("A", "PRESIDENTE")
            Select Case iProcedencia
                Case 4
                    Cargar_Tablas_Combo(frmEqu_MNTO.cb_idPresidente, "Presidentes", "nbPresidente", "idPresidente", "idPresidente", -1, "", False)
                    For i As Short = 0 To frmEqu_MNTO.cb_idPresidente.Items.Count - 1
                        If Trim(frmEqu_MNTO.cb_idPresidente.Items(i).indice) = Trim(txt_idPresidente.Text) Then
                            frmEqu_MNTO.cb_idPresidente.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    Me.Close()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Shows the message for movement "A", "M" or "B"; any other code shows none. It then clears
    ''' the fields, leaves no row selected and reloads the unfiltered grid.
    ''' </summary>
    Sub Refrescar_Formulario(ByVal sMovimiento As String, ByVal sTitulo As String)
        iRowItem = -1
        Select Case sMovimiento
            Case "A" : MsgBox(sTitulo + " DADO DE ALTA", MsgBoxStyle.Information)
            Case "M" : MsgBox(sTitulo + " MODIFICADO", MsgBoxStyle.Information)
            Case "B" : MsgBox(sTitulo + " ELIMINADO", MsgBoxStyle.Information)
        End Select
        Call Limpiar_Campos()
        iRowItem = -1
        Cargar_Presidentes_DataGrid(dgvMnto, "")
    End Sub
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Call Limpiar_Campos()
    End Sub
    ''' <summary>
    ''' Backslashes are doubled first, so the backslashes added before quotes afterwards are not
    ''' doubled again. Example: O'Neil becomes O\'Neil and a\b becomes a\\b.
    ''' </summary>
    Private Function Texto_Sql(ByVal sTexto As String) As String
        Return Replace(Replace(Replace(sTexto, "\", "\\"), "'", "\'"), """", "\""")
    End Function
    ''' <summary>
    ''' Builds a string of " AND ..." conditions, one for each non-empty field, and hands it to
    ''' Cargar_Presidentes_DataGrid. An empty form gives "" and reloads every row.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        bBuscar = True
        Dim sSql As String = ""

        ' The asterisk-to-percent change is written back into the textboxes, so the user sees %
        ' after searching. Example: "Jo*" becomes "Jo%" and adds " AND nbPresidente LIKE 'Jo%'".
        txt_nbPresidente.Text = Replace(txt_nbPresidente.Text, "*", "%")

        txt_Localidad.Text = Replace(txt_Localidad.Text, "*", "%")
        txt_Provincia.Text = Replace(txt_Provincia.Text, "*", "%")

        If Trim(txt_idPresidente.Text) <> "" Then sSql += " AND idPresidente = '" + Texto_Sql(Trim(txt_idPresidente.Text)) + "'"

        If Trim(txt_nbPresidente.Text) <> "" Then
            If InStr(txt_nbPresidente.Text, "%") > 0 Then
                sSql += " AND nbPresidente LIKE '" + Texto_Sql(txt_nbPresidente.Text) + "'"
            Else
                sSql += " AND nbPresidente = '" + Texto_Sql(txt_nbPresidente.Text) + "'"
            End If
        End If
        ' The country has no wildcard handling and is always compared by equality.
        If Trim(txt_Pais.Text) <> "" Then sSql += " AND Pais = '" + Texto_Sql(txt_Pais.Text) + "'"
        If Trim(txt_Localidad.Text) <> "" Then
            If InStr(txt_Localidad.Text, "%") > 0 Then
                ' Locality and province values are wrapped in double quotes, unlike the other
                ' fields; Texto_Sql escapes both quote kinds.
                sSql += " AND Localidad LIKE """ + Texto_Sql(txt_Localidad.Text) + """"
            Else
                sSql += " AND Localidad =  """ + Texto_Sql(txt_Localidad.Text) + """"
            End If
        End If


        If Trim(txt_Provincia.Text) <> "" Then
            If InStr(txt_Provincia.Text, "%") > 0 Then
                sSql += " AND Provincia LIKE """ + Texto_Sql(txt_Provincia.Text) + """"
            Else
                sSql += " AND Provincia = """ + Texto_Sql(txt_Provincia.Text) + """"
            End If
        End If

        ' The D-M-A text is turned into the AMD form that Grabar_Presidente writes, so the
        ' comparison matches stored values.
        If Trim(txt_FechaNac.Text) <> "" Then sSql += " AND FechaNac = '" + Texto_Sql(Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD")) + "'"

        Cargar_Presidentes_DataGrid(dgvMnto, sSql)
    End Sub
    ''' <summary>
    ''' Passing "M" makes the duplicate-name check ignore the row's own id.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        If Chequear_Campos("M") Then
            If Not Grabar_Presidente("M") Then Exit Sub
            Refrescar_Formulario("M", "PRESIDENTE")
            Select Case iProcedencia
                Case 4 : Me.Close()
            End Select
            iRowItem = -1
        End If
    End Sub
    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' 7 is the value MsgBox returns for No.
        SiNo = MsgBox("SE VA A ELIMINAR EL PRESIDENTE" + Chr(13) + Chr(13) + "¿ ESTÁS SEGURO ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If SiNo = 7 Then Exit Sub
        Dim sSql As String = "DELETE  FROM Presidentes"
        ' ODBC binds ? placeholders by position, so the "@idPresidente" name plays no part in the
        ' binding.
        sSql = sSql + " WHERE idPresidente = ?"
        Try
            Dim cmd = New Odbc.OdbcCommand(sSql, odbcMysql)
            cmd.Parameters.AddWithValue("@idPresidente", Trim(txt_idPresidente.Text))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " + Trim(sSql) + ", Err: " + ex.ToString)
            Exit Sub
        End Try

        Call Refrescar_Formulario("B", "PRESIDENTE")
    End Sub

    Private Sub btnMaxi_Click(sender As Object, e As EventArgs) Handles btnMaxi.Click
        Call Maximizar_Minimizar_GroupBox(True, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
    End Sub

    ''' <summary>
    ''' Refilters on every keystroke, matching against the nbPresidente column.
    ''' </summary>
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        Buscar_en_Datagrid(dgvMnto, txtBuscar.Text, "nbPresidente")
    End Sub


    ''' <summary>
    ''' Clicks on the header row give RowIndex -1, so only data rows load values. The fields are
    ''' cleared first, so nothing from a previous row remains.
    ''' </summary>
    Private Sub dgvMnto_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellClick
        Call Limpiar_Campos()
        iRowItem = e.RowIndex
        If iRowItem >= 0 Then
            Call Maximizar_Minimizar_GroupBox(False, Me, GroupBoxDGV, GroupBoxNOM, dgvMnto)
            txt_nbPresidente.Text = dgvMnto.Rows(iRowItem).Cells("nbPresidente").Value
            txt_idPresidente.Text = dgvMnto.Rows(iRowItem).Cells("idPresidente").Value
            ' Reset first, so the combo stays empty when no item's indice matches the Pais cell. A
            ' match fires cb_Pais_SelectedIndexChanged, which reloads provinces before
            ' txt_Provincia is filled below.
            cb_Pais.SelectedIndex = -1
            For i As Short = 0 To cb_Pais.Items.Count - 1
                If (cb_Pais.Items(i).indice = dgvMnto.Rows(iRowItem).Cells("Pais").Value) Then
                    cb_Pais.SelectedIndex = i
                    Exit For
                End If
            Next
            txt_Localidad.Text = dgvMnto.Rows(iRowItem).Cells("Localidad").Value
            txt_Provincia.Text = dgvMnto.Rows(iRowItem).Cells("Provincia").Value
            If Trim(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value) <> "" Then
                ' A 4-character value is a bare year, which Grabar_Presidente stores as typed, so
                ' it is shown unchanged. Other values are converted from AMD to D-M-A.
                If Len(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value) = 4 Then
                    txt_FechaNac.Text = Trim(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value)
                Else
                    txt_FechaNac.Text = Formatear_Fechas(dgvMnto.Rows(iRowItem).Cells("FechaNac").Value, "AMD", "D-M-A")
                End If
            End If
            ' The form switches to edit mode. Only Nivel_Usuario 99 may delete, and the id is
            ' locked so modify and delete act on the loaded row.
            btnAceptar.Enabled = False
            btnModificar.Enabled = True
            Select Case Nivel_Usuario
                Case 99
                    btnEliminar.Enabled = True
            End Select
            txt_idPresidente.ReadOnly = True
        End If

    End Sub
    Private Sub dgvMnto_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvMnto.CellContentClick

    End Sub
    ''' <summary>
    ''' Returns the form to add mode: fields empty, only Aceptar enabled, id editable.
    ''' </summary>
    Sub Limpiar_Campos()
        Call Limpiar_Campos_Formulario(Me)
        btnAceptar.Enabled = True
        btnModificar.Enabled = False
        btnEliminar.Enabled = False
        txt_idPresidente.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Copies the country's indice into txt_Pais, which searches and saves read. It then loads that
    ''' country's provinces. If there are none, the free-text box stays visible; otherwise the combo
    ''' replaces it.
    ''' </summary>
    Private Sub cb_Pais_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Pais.SelectedIndexChanged
        If cb_Pais.SelectedIndex >= 0 Then
            txt_Pais.Text = cb_Pais.SelectedItem.indice
            Cargar_Tablas_Combo(cb_Provincia, "Provincias", "Provincia", "idProvincia", "Provincia", -1, "Pais='" + txt_Pais.Text + "'", True)
            cb_Provincia.Visible = False
            txt_Provincia.Visible = True
            If cb_Provincia.Items.Count > 0 Then
                cb_Provincia.Visible = True
                txt_Provincia.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False at the first failure and focuses the field concerned. The birth date is
    ''' required and must pass Fecha_Correcta in DMA form with "-", and a country must be chosen.
    ''' The trimmed name must also be unused. Example: modifying id 5 to a name already held by id 8
    ''' fails and shows ID = 8. A query error also returns False.
    ''' </summary>
    Function Chequear_Campos(ByVal sMovimiento As String) As Boolean
        Chequear_Campos = False
        If Trim(txt_FechaNac.Text) <> "" Then
            If Not Fecha_Correcta(True, "FECHA DE NACIMIENTO", txt_FechaNac.Text, "DMA", 10, "-", True) Then
                txt_FechaNac.Focus()
                Exit Function
            End If
        Else
            MsgBox("Debe de introducir la FECHA DE NACIMIENTO del Jugador", MsgBoxStyle.Exclamation)
            txt_FechaNac.Focus()
            Exit Function
        End If

        If cb_Pais.SelectedIndex < 0 Then
            MsgBox("DEBE DE INDICAR EL PAÍS DEL PRESIDENTE", MsgBoxStyle.Exclamation)
            cb_Pais.Focus()
            Exit Function
        End If


        Dim sSqlTmp As String = "SELECT * FROM Presidentes"
        sSqlTmp += " WHERE nbPresidente = ?"

        Select Case sMovimiento
            Case "A"

            Case "M"
                ' This placeholder follows the name's, so the parameters below must be added in
                ' that order.
                sSqlTmp += " AND idPresidente <> ?"
        End Select

        Dim dtTmp As New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sSqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@nbPresidente", Trim(txt_nbPresidente.Text))
            If sMovimiento = "M" Then
                da.SelectCommand.Parameters.AddWithValue("@idPresidente", Trim(txt_idPresidente.Text))
            End If
            da.Fill(dtTmp)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " + sSqlTmp + ". Err: " + ex.ToString)
            Exit Function
        End Try
        If dtTmp.Rows.Count > 0 Then
            MsgBox("YA EXISTE UN PRESIDENTE CON EL MISMO NOMBRE ID = " + Trim(dtTmp.Rows(0).Item("idPresidente")))
            Chequear_Campos = False
            Exit Function
        End If
        dtTmp = Nothing
        Chequear_Campos = True
    End Function
    ''' <summary>
    ''' Whether to UPDATE or INSERT is decided by whether a row with the id exists, not by
    ''' sMovimiento. For "A", the id comes from Sacar_Maximo_id_Tabla and is written into
    ''' txt_idPresidente. Returns True only when the final statement runs without an exception.
    ''' </summary>
    Function Grabar_Presidente(ByVal sMovimiento As String) As Boolean
        Grabar_Presidente = False

        Dim iId As Integer
        Select Case sMovimiento
            Case "A"
                iId = Sacar_Maximo_id_Tabla("Presidentes", "idPresidente", "")
                txt_idPresidente.Text = iId.ToString
            Case "M"
                ' The conversion to Integer is implicit; non-numeric text raises
                ' InvalidCastException here, before any query runs.
                iId = txt_idPresidente.Text
        End Select

        Dim sSql As String = "SELECT * FROM Presidentes"
        sSql = sSql + " WHERE idPresidente = ?"
        Dim sIdPresidente As String = Nothing

        Dim dtTmp As New DataTable
        Try
            Dim da As New Odbc.OdbcDataAdapter(sSql, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("@idPresidente", Trim(txt_idPresidente.Text))
            da.Fill(dtTmp)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " + sSql + ". Err: " + ex.ToString)
            Exit Function
        End Try

        If dtTmp.Rows.Count > 0 Then

            sSql = "UPDATE Presidentes SET "
            sSql += "nbPresidente='" + FormatMysqlText(Trim(txt_nbPresidente.Text)) + "'"

            sSql += ",Pais='" + FormatMysqlText(Trim(txt_Pais.Text)) + "'"
            sSql += ",Localidad='" + FormatMysqlText(Trim(txt_Localidad.Text)) + "'"
            sSql += ",Provincia='" + FormatMysqlText(Trim(txt_Provincia.Text)) + "'"

            ' Empty stores '', four characters store the year as typed, and anything else is
            ' converted from D-M-A to AMD.
            Select Case Trim(txt_FechaNac.Text)
                Case "" : sSql += ",FechaNac=''"
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSql += ",FechaNac='" + Trim(txt_FechaNac.Text) + "'"
                    Else
                        sSql += ",FechaNac='" + Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") + "'"
                    End If
            End Select

            ' The stamp is sFechaHoy, the hour and minute as two digits each, the user id and the
            ' machine, separated by "-" and cut to 50 characters. Example: 9:05 gives "0905".
            Dim usrModif As String = Mid(sFechaHoy + "-" + String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) + String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) + "-" + Trim(Nid_Usuario) + "-" + Trim(Maquina), 1, 50)
            sSql += ",usrModif='" + usrModif + "'"

            sSql += " WHERE idPresidente = ?"
            ' A non-Nothing value tells the execute block to bind the id for the WHERE
            ' placeholder.
            sIdPresidente = Trim(txt_idPresidente.Text)
        Else
            '********************************************************************************** Proceso de inserción.
            sSql = "INSERT INTO Presidentes ("
            sSql += "idPresidente"
            sSql += ",nbPresidente"
            sSql += ",Pais"
            sSql += ",Localidad"
            sSql += ",Provincia"
            sSql += ",FechaNac"
            sSql += ",usrAlta"

            sSql += ") VALUES ("
            ' The id is written as an unquoted number.
            sSql += Trim(iId)
            sSql += ",'" + FormatMysqlText(Trim(txt_nbPresidente.Text)) + "'"

            sSql += ",'" + FormatMysqlText(Trim(txt_Pais.Text)) + "'"
            sSql += ",'" + FormatMysqlText(Trim(txt_Localidad.Text)) + "'"
            sSql += ",'" + FormatMysqlText(Trim(txt_Provincia.Text)) + "'"

            Select Case Trim(txt_FechaNac.Text)
                Case "" : sSql += ",''"
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSql += ",'" + Trim(txt_FechaNac.Text) + "'"
                    Else
                        sSql += ",'" + Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD") + "'"
                    End If
            End Select

            Dim usrAlta As String = Mid(sFechaHoy + "-" + String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) + String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) + "-" + Trim(Nid_Usuario) + "-" + Trim(Maquina), 1, 50)
            sSql += ",'" + usrAlta + "'"
            sSql += ")"

        End If
        dtTmp = Nothing
        Try
            Dim cmd = New Odbc.OdbcCommand(sSql, odbcMysql)
            ' The INSERT has no placeholder, so a parameter is added only on the UPDATE path.
            If sIdPresidente IsNot Nothing Then
                cmd.Parameters.AddWithValue("@idPresidente", sIdPresidente)
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " + Trim(sSql) + ", Err: " + ex.ToString)
            Exit Function
        End Try
        Grabar_Presidente = True

    End Function

    ''' <summary>
    ''' Copies the province name into txt_Provincia, so saving and searching read the textbox
    ''' whichever control is visible.
    ''' </summary>
    Private Sub cb_Provincia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Provincia.SelectedIndexChanged
        If cb_Provincia.SelectedIndex >= 0 Then
            txt_Provincia.Text = cb_Provincia.SelectedItem.nombre
        End If
    End Sub
End Class
