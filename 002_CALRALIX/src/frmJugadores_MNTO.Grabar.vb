Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

#Region " GRABACIÓN DE JUGADORES "
    ''' <summary>
    ''' Saves the player shown on the form to Jugadores. sMovimiento is "A", "M", "CE" or "BC" and
    ''' decides where the id and the team come from. The lookup by id decides between UPDATE and
    ''' INSERT. Most user values that are not quoted text are sent as ODBC parameters, which are
    ''' positional, so the order of the "?" marks in sSQL must match the order of the AddWithValue
    ''' calls. On a database error the SQL and exception are shown and the sub ends without saving;
    ''' nothing is returned.
    ''' </summary>
    Public Sub Grabar_Jugadores(ByVal sMovimiento As String)
        Dim nid As Integer
        Dim sSQL As String
        Dim RsTabla As DataTable
        Dim sFechaHora_Grabacion As String

        Select Case sMovimiento
            Case "A"
                ' For "A" a new id comes from Sacar_Maximo_id_Tabla_con_Rangos for the current
                ' sport; -1 means no id could be given within the ranges, and the save stops
                ' before the table is read or written.
                nid = Sacar_Maximo_id_Tabla_con_Rangos("Jugadores", "idJugador", "", "JUGADORES", varibles_Publices.CodigoDeporte)
                If (nid = -1) Then
                    MsgBox("ERROR EN RANGOS. NO SE GRABA EL JUGADOR ON ID = " & Trim(nid), MsgBoxStyle.Critical, "")
                    Exit Sub
                End If
                ' The new id goes back into the form because the SET and VALUES blocks below read
                ' txt_idJugador, so both must carry the same number.
                txt_idJugador.Text = Trim(nid)
            ' The editing movements reuse the id already on the form; CInt needs txt_idJugador to
            ' hold a number. A movement code not listed here leaves nid at 0.
            Case "M", "CE", "BC"
                nid = CInt(txt_idJugador.Text)
        End Select

        ' Whether a row with this id exists, not sMovimiento, selects the branch below: an "A"
        ' whose id is already stored updates that row, and an "M" whose row is gone inserts it.
        sSQL = "SELECT * FROM Jugadores"
        sSQL = sSQL + " WHERE idJugador = " & nid.ToString

        RsTabla = New DataTable
        Try
            ' The adapter is disposed straight away; only RsTabla.Rows.Count is used afterwards.
            Using sqlCommand As New Odbc.OdbcDataAdapter(sSQL, odbcMysql)
                sqlCommand.Fill(RsTabla)
            End Using
        Catch ex As Exception
            MsgBox(", sqltmp = " & sSQL & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        ' One command collects the parameters of whichever branch runs; its text and connection
        ' are set only at the end, just before execution.
        Dim sqlExecute As Odbc.OdbcCommand
        sqlExecute = New Odbc.OdbcCommand()
        If RsTabla.Rows.Count > 0 Then
            ' UPDATE branch: optional fields join SET only when they hold a value, so a blank
            ' optional box keeps what the row already has.
            sSQL = "UPDATE Jugadores SET "
            sSQL = sSQL + "idDeporte=" & Trim(CStr(varibles_Publices.CodigoDeporte))
            sSQL = sSQL + ",idJugador=" & Trim(txt_idJugador.Text)
            ' For the listed sport codes idEquipo is left out of SET and keeps its stored value.
            ' For the rest the team comes from txtidEquipo for "A", txt_idEquipo for "M",
            ' txt_idEquipoNuevo for "CE" and the fixed 9999 for "BC". CInt requires the chosen box
            ' to hold a number.
            Select Case varibles_Publices.CodigoDeporte

                Case 9, 12, 13, 14, 19, 21, 33, 42, 72, 109, 112, 113, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    ' NO PONER EL EQUIPO

                Case Else

                    Select Case sMovimiento

                        Case "A"
                            sSQL = sSQL + ",idEquipo=" & Trim(CStr(CInt(txtidEquipo.Text)))
                        Case "M"
                            sSQL = sSQL + ",idEquipo=" & Trim(CStr(CInt(txt_idEquipo.Text)))

                        Case "CE"
                            sSQL = sSQL + ",idEquipo=" & Trim(CStr(CInt(txt_idEquipoNuevo.Text)))
                        Case "BC"
                            sSQL = sSQL + ",idEquipo=" & Trim(CStr(9999))
                    End Select
            End Select
            ' Name and country text is escaped by FormatMysqlText and inlined between quotes
            ' rather than passed as a parameter; these columns are always written, even when
            ' empty.
            sSQL = sSQL + ",nbJugador='" & FormatMysqlText(Trim(txt_nbJugador.Text)) & "'"
            sSQL = sSQL + ",ncJugador='" & FormatMysqlText(Trim(txt_ncJugador.Text)) & "'"
            sSQL = sSQL + ",abrJugador='" & FormatMysqlText(Trim(txt_abrJugador.Text)) & "'"
            ' cb_Pais here and cb_PaisNac further down are read through SelectedItem with no
            ' SelectedIndex check, so both need a selection before saving.
            sSQL = sSQL + ",Pais='" & FormatMysqlText(Trim(cb_Pais.SelectedItem.indice)) & "'"

            ' Dorsal is updated only when txt_Dorsal has text; for "CE" the value comes from
            ' txt_DorsalNuevo, and if that is blank the column is left untouched.
            If Trim(txt_Dorsal.Text) <> "" Then
                Select Case sMovimiento
                    Case "A", "M", "BC"
                        sSQL = sSQL + ",Dorsal=?"
                        sqlExecute.Parameters.AddWithValue("@Dorsal", Trim(txt_Dorsal.Text))
                    Case "CE"
                        If (Trim(txt_DorsalNuevo.Text) <> "") Then
                            sSQL = sSQL + ",Dorsal=?"
                            sqlExecute.Parameters.AddWithValue("@Dorsal", Trim(txt_DorsalNuevo.Text))
                        End If
                End Select
            End If

            ' The demarcation and concept combos add their column only when an item is selected;
            ' the item's indice is inlined unquoted.
            If (cb_idDemarcacion.SelectedIndex >= 0) Then
                sSQL = sSQL + ",idDemarcacion=" & Trim(cb_idDemarcacion.SelectedItem.indice)
            End If

            If (cb_idDemarcacionDet.SelectedIndex >= 0) Then
                sSQL = sSQL + ",idDemarcacionDet=" & Trim(cb_idDemarcacionDet.SelectedItem.indice)
            End If

            ' Height and weight are passed as the trimmed text of their boxes.
            If Trim(txt_Altura.Text) <> "" Then
                sSQL = sSQL + ",Altura=?"
                sqlExecute.Parameters.AddWithValue("@Altura", Trim(txt_Altura.Text))
            End If

            If Trim(txt_Peso.Text) <> "" Then
                sSQL = sSQL + ",Peso=?"
                sqlExecute.Parameters.AddWithValue("@Peso", Trim(txt_Peso.Text))
            End If

            ' A 4-character birth date is passed as typed (for example "1987" is stored
            ' unchanged); any other length is converted by Formatear_Fechas from D-M-A to AMD
            ' layout. The length is measured on the untrimmed text, so " 1987" (5 characters) goes
            ' through the conversion.
            Select Case Trim(txt_FechaNac.Text)
                Case ""
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSQL = sSQL + ",FechaNac=?"
                        sqlExecute.Parameters.AddWithValue("@FechaNac", Trim(txt_FechaNac.Text))
                    Else
                        sSQL = sSQL + ",FechaNac=?"
                        sqlExecute.Parameters.AddWithValue("@FechaNac", Trim(Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD")))
                    End If
            End Select

            If Trim(txt_LocalidadNac.Text) <> "" Then
                sSQL = sSQL + ",LocalidadNac='" & FormatMysqlText(Trim(txt_LocalidadNac.Text)) & "'"
            End If

            If Trim(txt_ProvinciaNac.Text) <> "" Then
                sSQL = sSQL + ",ProvinciaNac='" & FormatMysqlText(Trim(txt_ProvinciaNac.Text)) & "'"
            End If

            sSQL = sSQL + ",PaisNac='" & FormatMysqlText(Trim(cb_PaisNac.SelectedItem.indice)) & "'"

            ' The international debut date is always converted from D-M-A to AMD, with no
            ' 4-character case.
            If Trim(txt_InternacionalDebut.Text) <> "" Then
                sSQL = sSQL + ",InternacionalDebut=?"
                sqlExecute.Parameters.AddWithValue("@InternacionalDebut", Trim(Formatear_Fechas(txt_InternacionalDebut.Text, "D-M-A", "AMD")))
            End If

            If Trim(txt_InternacionalNro.Text) <> "" Then
                sSQL = sSQL + ",InternacionalNro=?"
                sqlExecute.Parameters.AddWithValue("@InternacionalNro", Trim(txt_InternacionalNro.Text))
            End If

            ' The web player id box is stored in the idJugadorGSM column.
            If Trim(txt_idJugadorWeb.Text) <> "" Then
                sSQL = sSQL + ",idJugadorGSM=?"
                sqlExecute.Parameters.AddWithValue("@idJugadorGSM", Trim(txt_idJugadorWeb.Text))
            End If

            If (cb_idConcepto2.SelectedIndex >= 0) Then
                sSQL = sSQL + ",idConcepto2=" & Trim(cb_idConcepto2.SelectedItem.indice)
            End If

            If Trim(txt_idJugadorOpta.Text) <> "" Then
                sSQL = sSQL + ",idJugadorOpta=?"
                sqlExecute.Parameters.AddWithValue("@idJugadorOpta", Trim(txt_idJugadorOpta.Text))
            End If

            ' idEquipoPlantilla is resolved in three passes that all write into
            ' txt_idEquipoPlantilla, so the form ends up showing the value saved. Pass one fills a
            ' blank box from the movement's team box ("A"/"M" from txtidEquipo, "CE" from
            ' txt_idEquipoNuevo), except for the listed sports; for "BC" it stays blank.
            If Trim(txt_idEquipoPlantilla.Text) = "" Then
                Select Case varibles_Publices.CodigoDeporte
                    Case 9, 12, 13, 14, 19, 21, 33, 42, 72, 109, 112, 113, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                        ' NO PONER EL EQUIPO
                    Case Else

                        Select Case sMovimiento

                            Case "A", "M"
                                txt_idEquipoPlantilla.Text = Trim(txtidEquipo.Text)
                            Case "CE"
                                txt_idEquipoPlantilla.Text = Trim(txt_idEquipoNuevo.Text)
                        End Select
                End Select
            End If

            ' Pass two: a non-blank value is kept for "A", "M" and "CE" and replaced by the fixed
            ' 881 for "BC".
            If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                Select Case sMovimiento
                    Case "A", "M", "CE"
                        txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                    Case "BC"
                        txt_idEquipoPlantilla.Text = Trim(CStr(881))
                End Select
            End If
            ' Pass three: the sports listed here always end with a blank box, so 0 is written.
            ' This list lacks 9, 13, 109 and 113, which skip the fill above but keep a value typed
            ' by hand. Sport 1 gets 881 on "BC" even from a blank box. Example: sport 1, "BC",
            ' blank box: passes one and two change nothing, this pass sets "881", and 881 becomes
            ' the parameter below.
            Select Case varibles_Publices.CodigoDeporte
                Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    txt_idEquipoPlantilla.Text = ""
                Case 1
                    Select Case sMovimiento
                        Case "A"
                            txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                        Case "M"
                            txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                        Case "CE"
                            txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                        Case "BC"
                            txt_idEquipoPlantilla.Text = Trim(CStr(881))
                    End Select
                Case Else
                    If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                        Select Case sMovimiento
                            Case "A"
                                txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                            Case "M"
                                txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                            Case "CE"
                                txt_idEquipoPlantilla.Text = Trim(Trim(txt_idEquipoPlantilla.Text))
                            Case "BC"
                                txt_idEquipoPlantilla.Text = Trim(CStr(881))
                        End Select
                    End If
            End Select

            ' A blank result is written as the literal 0.
            If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                sSQL = sSQL + ",idEquipoPlantilla=?"
                sqlExecute.Parameters.AddWithValue("@idEquipoPlantilla", Trim(Trim(txt_idEquipoPlantilla.Text)))
            Else
                sSQL = sSQL + ",idEquipoPlantilla=0"
            End If

            ' Audit stamp: sFechaHoy, "-", hour and minute as two digits each (09:05 gives
            ' "0905"), "-", user id, "-", machine, cut by Mid to its first 50 characters.
            sFechaHora_Grabacion = varibles_Publices.sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(varibles_Publices.Nid_Usuario) & "-" & Trim(varibles_Publices.Maquina)
            sFechaHora_Grabacion = Mid(sFechaHora_Grabacion, 1, 50)

            ' usrModif is set only for the editing movements. An "A" that lands in this branch
            ' leaves it unchanged, and an UPDATE never touches usrAlta.
            Select Case sMovimiento
                Case "M", "CE", "BC"
                    sSQL = sSQL + ",usrModif='" & Trim(sFechaHora_Grabacion) & "'"
            End Select

            ' DorsalSeleccion is updated only for sports 73 and 173. On a "CE" with a new number
            ' it takes txt_DorsalNuevo, otherwise txt_Dorsal. A blank txt_Dorsal leaves it out,
            ' even on "CE".
            Select Case varibles_Publices.CodigoDeporte
                Case 73, 173
                    If Trim(txt_Dorsal.Text) <> "" Then
                        sSQL = sSQL + ",DorsalSeleccion=?"
                        If sMovimiento = "CE" AndAlso Trim(txt_DorsalNuevo.Text) <> "" Then
                            sqlExecute.Parameters.AddWithValue("@DorsalSeleccion", Trim(txt_DorsalNuevo.Text))
                        Else
                            sqlExecute.Parameters.AddWithValue("@DorsalSeleccion", Trim(txt_Dorsal.Text))
                        End If
                    End If
            End Select
            ' The row is located by nid, while SET rewrites idJugador from txt_idJugador.
            sSQL = sSQL + " WHERE idJugador = " & nid.ToString
        Else
            ' INSERT branch: 24 columns. The value blocks below follow this order with one value
            ' per column, and write 0 or '' where the form is blank so the VALUES list stays
            ' aligned with the column list.
            sSQL = "INSERT INTO Jugadores ("
            sSQL = sSQL + "idDeporte"
            sSQL = sSQL + ",idJugador"
            sSQL = sSQL + ",idEquipo"
            sSQL = sSQL + ",nbJugador"
            sSQL = sSQL + ",ncJugador"
            sSQL = sSQL + ",abrJugador"
            sSQL = sSQL + ",Pais"
            sSQL = sSQL + ",Dorsal"
            sSQL = sSQL + ",idDemarcacion"
            sSQL = sSQL + ",idDemarcacionDet"
            sSQL = sSQL + ",Altura"
            sSQL = sSQL + ",Peso"
            sSQL = sSQL + ",FechaNac"
            sSQL = sSQL + ",LocalidadNac"
            sSQL = sSQL + ",ProvinciaNac"
            sSQL = sSQL + ",PaisNac"
            sSQL = sSQL + ",InternacionalDebut"
            sSQL = sSQL + ",InternacionalNro"
            sSQL = sSQL + ",idJugadorGSM"
            sSQL = sSQL + ",idConcepto2"
            sSQL = sSQL + ",idJugadorOpta"
            sSQL = sSQL + ",idEquipoPlantilla"
            sSQL = sSQL + ",usrAlta"
            sSQL = sSQL + ",DorsalSeleccion"
            sSQL = sSQL + ") VALUES ("
            sSQL = sSQL + Trim(CStr(varibles_Publices.CodigoDeporte))
            sSQL = sSQL + "," & Trim(txt_idJugador.Text)

            ' Same team rule as in the UPDATE, except that the listed sports store 0 instead of
            ' leaving the column out.
            Select Case varibles_Publices.CodigoDeporte
                Case 9, 12, 13, 14, 19, 21, 33, 42, 72, 109, 112, 113, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    ' NO PONER EL EQUIPO
                    sSQL = sSQL + ",0"
                Case Else
                    Select Case sMovimiento
                        Case "A"
                            sSQL = sSQL + "," & Trim(CStr(CInt(txtidEquipo.Text)))
                        Case "M"
                            sSQL = sSQL + "," & Trim(CStr(CInt(txt_idEquipo.Text)))
                        Case "CE"
                            sSQL = sSQL + "," & Trim(CStr(CInt(txt_idEquipoNuevo.Text)))
                        Case "BC"
                            sSQL = sSQL + "," & Trim(CStr(9999))
                    End Select
            End Select

            sSQL = sSQL + ",'" & FormatMysqlText(Trim(txt_nbJugador.Text)) & "'"
            sSQL = sSQL + ",'" & FormatMysqlText(Trim(txt_ncJugador.Text)) & "'"
            sSQL = sSQL + ",'" & FormatMysqlText(Trim(txt_abrJugador.Text)) & "'"
            sSQL = sSQL + ",'" & FormatMysqlText(Trim(cb_Pais.SelectedItem.indice)) & "'"

            ' Unlike the UPDATE, a blank dorsal becomes 0, and so does a "CE" with no new number.
            If Trim(txt_Dorsal.Text) <> "" Then
                Select Case sMovimiento
                    Case "A", "M", "BC"
                        sSQL = sSQL + ",?"
                        sqlExecute.Parameters.AddWithValue("@Dorsal", Trim(txt_Dorsal.Text))
                    Case "CE"
                        If (Trim(txt_DorsalNuevo.Text) <> "") Then
                            sSQL = sSQL + ",?"
                            sqlExecute.Parameters.AddWithValue("@Dorsal", Trim(txt_DorsalNuevo.Text))
                        Else
                            sSQL = sSQL + ",0"
                        End If
                    Case Else
                        sSQL = sSQL + ",0"
                End Select
            Else
                sSQL = sSQL + ",0"
            End If

            ' Demarcation, detail and concept combos with nothing selected store 0.
            If (cb_idDemarcacion.SelectedIndex >= 0) Then
                sSQL = sSQL + "," & Trim(cb_idDemarcacion.SelectedItem.indice)
            Else
                sSQL = sSQL + ",0"
            End If

            If (cb_idDemarcacionDet.SelectedIndex >= 0) Then
                sSQL = sSQL + "," & Trim(cb_idDemarcacionDet.SelectedItem.indice)
            Else
                sSQL = sSQL + ",0"
            End If

            If Trim(txt_Altura.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@Altura", Trim(txt_Altura.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            If Trim(txt_Peso.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@Peso", Trim(txt_Peso.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            ' Birth date: blank gives '', a 4-character value is passed unchanged, and anything
            ' else goes through Formatear_Fechas; here the converted value is not trimmed.
            Select Case Trim(txt_FechaNac.Text)
                Case ""
                    sSQL = sSQL + ",''"
                Case Else
                    If Len(txt_FechaNac.Text) = 4 Then
                        sSQL = sSQL + ",?"
                        sqlExecute.Parameters.AddWithValue("@FechaNac", Trim(txt_FechaNac.Text))
                    Else
                        sSQL = sSQL + ",?"
                        sqlExecute.Parameters.AddWithValue("@FechaNac", Formatear_Fechas(txt_FechaNac.Text, "D-M-A", "AMD"))
                    End If
            End Select

            ' A blank birthplace or province is stored as ''.
            If Trim(txt_LocalidadNac.Text) <> "" Then
                sSQL = sSQL + ",'" & FormatMysqlText(Trim(txt_LocalidadNac.Text)) & "'"
            Else
                sSQL = sSQL + ",''"
            End If

            If Trim(txt_ProvinciaNac.Text) <> "" Then
                sSQL = sSQL + ",'" & FormatMysqlText(Trim(txt_ProvinciaNac.Text)) & "'"
            Else
                sSQL = sSQL + ",''"
            End If

            sSQL = sSQL + ",'" & FormatMysqlText(Trim(cb_PaisNac.SelectedItem.indice)) & "'"

            If Trim(txt_InternacionalDebut.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@InternacionalDebut", Formatear_Fechas(txt_InternacionalDebut.Text, "D-M-A", "AMD"))
            Else
                sSQL = sSQL + ",''"
            End If

            If Trim(txt_InternacionalNro.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@InternacionalNro", Trim(txt_InternacionalNro.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            If Trim(txt_idJugadorWeb.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@idJugadorGSM", Trim(txt_idJugadorWeb.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            If (cb_idConcepto2.SelectedIndex >= 0) Then
                sSQL = sSQL + "," & Trim(cb_idConcepto2.SelectedItem.indice)
            Else
                sSQL = sSQL + ",0"
            End If

            If Trim(txt_idJugadorOpta.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@idJugadorOpta", Trim(txt_idJugadorOpta.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            ' Same three-pass resolution of idEquipoPlantilla as in the UPDATE. Here pass one also
            ' fills the box for sports 9, 13, 109 and 113, because their codes are absent from
            ' this list.
            If Trim(txt_idEquipoPlantilla.Text) = "" Then
                Select Case varibles_Publices.CodigoDeporte
                    Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                        ' NO PONER EL EQUIPO
                    Case Else

                        Select Case sMovimiento

                            Case "A", "M"
                                txt_idEquipoPlantilla.Text = Trim(txtidEquipo.Text)
                            Case "CE"
                                txt_idEquipoPlantilla.Text = Trim(txt_idEquipoNuevo.Text)
                        End Select
                End Select
            End If

            If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                Select Case sMovimiento
                    Case "A", "M", "CE"
                        txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                    Case "BC"
                        txt_idEquipoPlantilla.Text = "881"
                End Select
            End If
            ' Pass three: the same rules as in the UPDATE, including 881 for sport 1 on "BC" even
            ' when the box is blank.
            Select Case varibles_Publices.CodigoDeporte
                Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                    txt_idEquipoPlantilla.Text = ""
                Case 1
                    Select Case sMovimiento
                        Case "A"
                            txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                        Case "M"
                            txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                        Case "CE"
                            txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                        Case "BC"
                            txt_idEquipoPlantilla.Text = "881"
                    End Select
                Case Else
                    If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                        Select Case sMovimiento
                            Case "A"
                                txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                            Case "M"
                                txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                            Case "CE"
                                txt_idEquipoPlantilla.Text = Trim(txt_idEquipoPlantilla.Text)
                            Case "BC"
                                txt_idEquipoPlantilla.Text = Trim(CStr(881))
                        End Select
                    End If
            End Select

            If Trim(txt_idEquipoPlantilla.Text) <> "" Then
                sSQL = sSQL + ",?"
                sqlExecute.Parameters.AddWithValue("@idEquipoPlantilla", Trim(txt_idEquipoPlantilla.Text))
            Else
                sSQL = sSQL + ",0"
            End If

            ' usrAlta gets the same 50-character stamp layout as usrModif; it is written only
            ' here.
            sFechaHora_Grabacion = varibles_Publices.sFechaHoy & "-" & String.Format("{0:00}", My.Computer.Clock.LocalTime.Hour) & String.Format("{0:00}", My.Computer.Clock.LocalTime.Minute) & "-" & Trim(varibles_Publices.Nid_Usuario) & "-" & Trim(varibles_Publices.Maquina)
            sFechaHora_Grabacion = Mid(sFechaHora_Grabacion, 1, 50)
            'usrAlta lo ponemos ya sólo en el primer insert
            sSQL = sSQL + ",'" & sFechaHora_Grabacion & "'"

            ' DorsalSeleccion gets a real value only for sports 73 and 173; every other sport
            ' stores 0 in it.
            Select Case varibles_Publices.CodigoDeporte
                Case 73, 173
                    If Trim(txt_Dorsal.Text) <> "" Then
                        Select Case sMovimiento
                            Case "A", "M", "BC"
                                sSQL = sSQL + ",?"
                                sqlExecute.Parameters.AddWithValue("@DorsalSeleccion", Trim(txt_Dorsal.Text))
                            Case "CE"
                                If (Trim(txt_DorsalNuevo.Text) <> "") Then
                                    sSQL = sSQL + ",?"
                                    sqlExecute.Parameters.AddWithValue("@DorsalSeleccion", Trim(txt_DorsalNuevo.Text))
                                Else
                                    sSQL = sSQL + ",0"
                                End If
                            Case Else
                                sSQL = sSQL + ",0"
                        End Select
                    Else
                        sSQL = sSQL + ",0"
                    End If
                Case Else
                    sSQL = sSQL + ",0"
            End Select

            ' Closes the VALUES list; the statement then runs through the shared execution step
            ' below.
            sSQL = sSQL + ")"
        End If
        RsTabla = Nothing
        Try
            ' ExecuteNonQuery needs odbcMysql to be open already; unlike the Fill above, it does
            ' not open a closed connection itself. Finally disposes the command whether the write
            ' succeeds or fails.
            sqlExecute.CommandText = sSQL
            sqlExecute.Connection = odbcMysql
            sqlExecute.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sSQL) & ", Err: " & ex.ToString)
            Exit Sub
        Finally
            sqlExecute.Dispose()
        End Try
    End Sub

#End Region

End Class
