' Copies the player form's fields into the current row of the player grid and handles the buttons
' and combos for competition withdrawal, team change, per-competition squad editing and
' regional-league defaults. Mover_Datos_Jugadores_al_Grid writes into dgvJug at iRowItem,
' branching on a movement code ("A", "M", "BC", "CE") and on CodigoDeporte. The button handlers
' pass the same codes to Grabar_Jugadores, Mostrar_Datos_Equipo_Jugadores and Limpiar_Campos, in
' that order. Team-change data moves through shared fields that are set before, and read after,
' the modal frmJugadores_CAMBIO dialog. GetSumEstadisticaJugador separately totals one statistic
' column for a player over ODBC.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most optional fields are written only when their box is non-blank or their combo has a
    ''' selection, so an empty control leaves the cell with whatever the row already held.
    ''' </summary>
    Public Sub Mover_Datos_Jugadores_al_Grid(ByVal sMovimiento As String)
        dgvJug.Rows(iRowItem).Cells("idDeporte").Value = CodigoDeporte

        'DATOS GENÉRICOS JUGADOR
        dgvJug.Rows(iRowItem).Cells("idJugador").Value = Me.txt_idJugador.Text

        ' For the listed sport codes idEquipo is not touched. Otherwise the team comes from
        ' txtidEquipo on "A", from the separate txt_idEquipo box on "M", is fixed at 9999 on "BC",
        ' and comes from the new-team box on "CE". CInt throws on non-numeric text, and any other
        ' code writes nothing.
        Select Case CodigoDeporte
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272

            Case Else

                Select Case sMovimiento
                    Case "A" 'ALTA
                        dgvJug.Rows(iRowItem).Cells("idEquipo").Value = CInt(Me.txtidEquipo.Text)
                    Case "M" 'MODIFICACION
                        dgvJug.Rows(iRowItem).Cells("idEquipo").Value = CInt(Me.txt_idEquipo.Text)

                    Case "BC" 'BAJA COMPETICION
                        'En bajas de competición, siempre Equipo 9999
                        dgvJug.Rows(iRowItem).Cells("idEquipo").Value = CInt(9999)

                    Case "CE"
                        dgvJug.Rows(iRowItem).Cells("idEquipo").Value = CInt(Me.txt_idEquipoNuevo.Text)

                End Select


        End Select


        dgvJug.Rows(iRowItem).Cells("nbJugador").Value = Me.txt_nbJugador.Text
        dgvJug.Rows(iRowItem).Cells("ncJugador").Value = Me.txt_ncJugador.Text
        dgvJug.Rows(iRowItem).Cells("abrJugador").Value = Me.txt_abrJugador.Text

        ' No SelectedIndex check guards this late-bound read, unlike the demarcation combos below,
        ' so a country must already be selected.
        dgvJug.Rows(iRowItem).Cells("Pais").Value = Me.cb_Pais.SelectedItem.indice


        'ALTA - MODIFICACION - BAJA COMPETICION - CAMBIO DE EQUIPO - CAMBIO DE PLANTILLA
        If Trim(txt_Dorsal.Text) <> "" Then
            ' Even on "CE" the outer check requires the current dorsal box to be non-blank. On
            ' "CE" only the new dorsal is copied, so a blank new dorsal leaves the cell unchanged.
            Select Case sMovimiento
                Case "A", "M", "BC"

                    dgvJug.Rows(iRowItem).Cells("Dorsal").Value = Me.txt_Dorsal.Text
                Case "CE" 'CAMBIO DE EQUIPO
                    'Permitir actualizar dorsal

                    If Trim(Me.txt_DorsalNuevo.Text) <> "" Then
                        dgvJug.Rows(iRowItem).Cells("Dorsal").Value = Me.txt_DorsalNuevo.Text
                    End If


            End Select
        End If


        If cb_idDemarcacion.SelectedIndex >= 0 Then dgvJug.Rows(iRowItem).Cells("idDemarcacion").Value = Me.cb_idDemarcacion.SelectedItem.indice

        If cb_idDemarcacionDet.SelectedIndex >= 0 Then dgvJug.Rows(iRowItem).Cells("idDemarcacionDet").Value = Me.cb_idDemarcacionDet.SelectedItem.indice

        If Trim(Me.txt_Altura.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("Altura").Value = Me.txt_Altura.Text
        If Trim(Me.txt_Peso.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("Peso").Value = Me.txt_Peso.Text
        Select Case Trim(txt_FechaNac.Text)
            Case ""
                'No hacer
            Case Else

                ' A four-character entry is stored as typed, for example the "9999" set by
                ' rellenar_campos_por_defecto. Longer text is converted from D-M-A to AMD. Len
                ' measures the untrimmed text, while the Select above tests the trimmed text.
                If Len(Me.txt_FechaNac.Text) = 4 Then
                    dgvJug.Rows(iRowItem).Cells("FechaNac").Value = Trim(Me.txt_FechaNac.Text)
                Else
                    dgvJug.Rows(iRowItem).Cells("FechaNac").Value = Formatear_Fechas(Me.txt_FechaNac.Text, "D-M-A", "AMD")
                End If

        End Select

        If Trim(Me.txt_LocalidadNac.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("LocalidadNac").Value = Me.txt_LocalidadNac.Text


        If Trim(Me.txt_ProvinciaNac.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("ProvinciaNac").Value = Me.txt_ProvinciaNac.Text

        dgvJug.Rows(iRowItem).Cells("PaisNac").Value = Me.cb_PaisNac.SelectedItem.indice

        If Trim(Me.txt_InternacionalDebut.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("InternacionalDebut").Value = Formatear_Fechas(Me.txt_InternacionalDebut.Text, "D-M-A", "AMD")

        If Trim(Me.txt_InternacionalNro.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("InternacionalNro").Value = Me.txt_InternacionalNro.Text

        ' The web id box feeds the idJugadorGSM column.
        If Trim(Me.txt_idJugadorWeb.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("idJugadorGSM").Value = Me.txt_idJugadorWeb.Text

        If Me.cb_idConcepto2.SelectedIndex >= 0 Then dgvJug.Rows(iRowItem).Cells("idConcepto2").Value = Me.cb_idConcepto2.SelectedItem.indice

        If Trim(Me.txt_idJugadorOpta.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("idJugadorOpta").Value = Trim(Me.txt_idJugadorOpta.Text)

        'ESTE CAMPO, SI ESTA INFORMADO, DEFINE QUE EL JUGADOR TIENE FICHA EN EL EQUIPO PLANTILLA

        If Trim(Me.txt_idEquipoPlantilla.Text) = "" Then
            ' Runs only when the squad box is blank. It fills the box from txtidEquipo on "A" and
            ' "M" (not from txt_idEquipo, which "M" uses for idEquipo) and from the new team on
            ' "CE". "BC" leaves it blank. The value is written back to the form control, so it
            ' outlasts this call.
            Select Case CodigoDeporte
                Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272

                Case Else

                    Select Case sMovimiento
                        Case "A", "M"
                            Me.txt_idEquipoPlantilla.Text = Trim(Me.txtidEquipo.Text)
                        Case "CE"
                            Me.txt_idEquipoPlantilla.Text = Trim(Me.txt_idEquipoNuevo.Text)

                    End Select
            End Select
        End If

        ' "BC" stores the fixed squad 881 instead of the box contents.
        If Trim(Me.txt_idEquipoPlantilla.Text) <> "" Then
            Select Case sMovimiento
                Case "A", "M", "CE"  'CAMBIO DE EQUIPO

                    dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)


                Case "BC" 'BAJA COMPETICION
                    dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = CInt(881)


            End Select
        End If


        '*********************************************************
        'INICIO - CASOS PARTICULARES PARA CADA DEPORTE - INICIO
        '*********************************************************
        Select Case CodigoDeporte
            Case 12, 14, 19, 21, 33, 42, 72, 112, 114, 119, 121, 133, 136, 142, 172, 212, 219, 272
                ' Clears only the text box. Any squad value the block above already put in the
                ' cell stays.
                Me.txt_idEquipoPlantilla.Text = ""
            ' Sport 1 writes the squad even when the box is blank, so an empty string can
            ' overwrite the cell. Other codes below write it only when the box is non-blank.
            Case 1 'FÚTBOL - SELECCIONES NACIONALES

                Select Case sMovimiento
                    Case "A" 'ALTA
                        dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                    Case "M" 'MODIFICACION
                        dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                    Case "CE" 'CAMBIO DE EQUIPO
                        dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                    Case "BC" 'BAJA COMPETICION
                        dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = CInt(881)
                End Select


            Case Else

                If Trim(Me.txt_idEquipoPlantilla.Text) <> "" Then
                    Select Case sMovimiento
                        Case "A" 'ALTA
                            dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                        Case "M" 'MODIFICACION
                            dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                        Case "CE" 'CAMBIO DE EQUIPO
                            dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = Trim(Me.txt_idEquipoPlantilla.Text)
                        Case "BC" 'BAJA COMPETICION
                            dgvJug.Rows(iRowItem).Cells("idEquipoPlantilla").Value = CInt(881)

                    End Select
                End If



        End Select

        Select Case CodigoDeporte
            ' This runs after Dorsal was set, so on "CE" DorsalSeleccion receives the new dorsal
            ' when one was typed.
            Case 73, 173
                'MUJER - FÚTBOL
                'MUJER - LIGA ESPAÑOLA DE FÚTBOL

                If Trim(Me.txt_Dorsal.Text) <> "" Then dgvJug.Rows(iRowItem).Cells("DorsalSeleccion").Value = dgvJug.Rows(iRowItem).Cells("Dorsal").Value
        End Select

        '*********************************************************
        'FIN - CASOS PARTICULARES PARA CADA DEPORTE - FIN
        '*********************************************************


    End Sub

    Private Sub cb_ProvinciaNac_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_ProvinciaNac.SelectedIndexChanged

        ' The grid reads provincia from the text box, so the combo only fills that box.
        If Me.cb_ProvinciaNac.SelectedIndex >= 0 Then Me.txt_ProvinciaNac.Text = Me.cb_ProvinciaNac.SelectedItem.nombre

    End Sub

    Private Sub btnBajaCompe_Click(sender As Object, e As EventArgs) Handles btnBajaCompe.Click
        Dim iRes As Integer

        ' MsgBox returns 7 for No. Every other answer goes ahead, and the answer is also kept in
        ' the shared SiNo.
        iRes = MsgBox("SE VA A DAR DE BAJA DEL EQUIPO" & Chr(13) & Chr(13) & "¿ESTÁS SEGUROS ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        SiNo = iRes

        If iRes <> 7 Then
            ' The row is saved with "BC" first, then the team's player list is refreshed, and only
            ' then is the form cleared.
            Grabar_Jugadores("BC")
            Mostrar_Datos_Equipo_Jugadores("BC")
            MsgBox("JUGADOR DADO DE BAJA DEL EQUIPO", MsgBoxStyle.Information, "")
            Limpiar_Campos()
        End If
    End Sub

    Private Sub cb_idEquipoNuevo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEquipoNuevo.SelectedIndexChanged
        If Me.cb_idEquipoNuevo.SelectedIndex >= 0 Then Me.txt_idEquipoNuevo.Text = Trim(Me.cb_idEquipoNuevo.SelectedItem.indice)
    End Sub

    ''' <summary>
    ''' The team ids are placed in shared fields for the modal dialog. idEquipoJugNew is set to -1
    ''' beforehand, so if the dialog leaves it at -1 nothing else happens.
    ''' </summary>
    Private Sub btnCambioEquipo_Click(sender As Object, e As EventArgs) Handles btnCambioEquipo.Click
        idJugador = Trim(Me.txt_idJugador.Text)
        idEquipoJug = Trim(Me.txt_idEquipo.Text)
        idEquipoPla = 0

        idEquipoJugNew = -1
        nbEquipoJugNew = ""

        iProcedenciaCAMBIO = 1 'PROCEDENCIA DESDE ESTE MODULO, DONDE EXISTE UN FMR MUY PARECIDO , PERO EN LA PARTE DE EQUIPOS - FICHA JUGADOR
        frmJug_CAMBIO = New frmJugadores_CAMBIO
        frmJug_CAMBIO.ShowDialog()
        frmJug_CAMBIO = Nothing

        If idEquipoJugNew <> -1 Then


            'ComboBox NUEVO EQUIPO
            For j As Int16 = 0 To Me.cb_idEquipoNuevo.Items.Count - 1 Step 1
                ' Setting SelectedIndex raises cb_idEquipoNuevo_SelectedIndexChanged, which fills
                ' txt_idEquipoNuevo. If no item matches, the previous selection is kept.
                If Me.cb_idEquipoNuevo.Items(j).indice = idEquipoJugNew Then
                    Me.cb_idEquipoNuevo.SelectedIndex = j
                    Exit For
                End If
            Next

            For j As Int16 = 0 To Me.cb_idEquipoPlantilla.Items.Count - 1 Step 1
                ' Same lookup for the squad combo, using idEquipoPlaNew as the dialog left it. Its
                ' handler fills txt_idEquipoPlantilla.
                If Me.cb_idEquipoPlantilla.Items(j).indice = idEquipoPlaNew Then
                    Me.cb_idEquipoPlantilla.SelectedIndex = j
                    Exit For
                End If
            Next

            ' The list is refreshed as a team change and the form is cleared. Grabar_Jugadores is
            ' not called on this path.
            Mostrar_Datos_Equipo_Jugadores("CE")
            Limpiar_Campos()


        End If


    End Sub

    Private Sub btnCancel_Nuevo_Click(sender As Object, e As EventArgs) Handles btnCancel_Nuevo.Click
        ' Acts only while the new-team panel is shown. It empties its inputs, hides it and
        ' re-enables the main button group.
        If Me.GroupBox_NuevoEquipo.Visible = True Then
            Me.cb_idEquipoNuevo.SelectedIndex = -1
            Me.txt_idEquipoNuevo.Text = ""
            Me.txt_DorsalNuevo.Text = ""
            Me.GroupBox_NuevoEquipo.Visible = False
            Me.GroupBox_Botones.Enabled = True
        End If


    End Sub

    Private Sub btnAceptar_Nuevo_Click(sender As Object, e As EventArgs) Handles btnAceptar_Nuevo.Click

        ' If Chequear_Campos rejects the "CE" data, nothing is saved or cleared, so the user can
        ' correct the entries.
        If Chequear_Campos("CE") = False Then Exit Sub
        Grabar_Jugadores("CE")
        Mostrar_Datos_Equipo_Jugadores("CE")
        MsgBox("JUGADOR MODIFICADO", MsgBoxStyle.Information, "")
        Limpiar_Campos()

    End Sub

    Private Sub cb_idEquipoPlantilla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idEquipoPlantilla.SelectedIndexChanged
        If Me.cb_idEquipoPlantilla.SelectedIndex >= 0 Then Me.txt_idEquipoPlantilla.Text = Trim(Me.cb_idEquipoPlantilla.SelectedItem.indice)
    End Sub

    Private Sub btnCompe_Click(sender As Object, e As EventArgs) Handles btnCompe.Click
        idJugador = Trim(Me.txt_idJugador.Text)

        'MODIFICAR DATOS DE LA PLANTILLA DEL JUGADOR, PARA UNA COMPETICIÓN CONCRETA
        frmJug_COMPE = New frmJugadores_COMPE

        frmJug_COMPE.ShowDialog()

        frmJug_COMPE = Nothing

    End Sub

    ''' <summary>
    ''' Only for iProcedencia 5 with a team id present. The team's Pais from dgvEqu row iRowEquipo
    ''' selects the same index j in both country combos, which relies on both lists sharing one
    ''' order. The squad selection fires its handler to fill txt_idEquipoPlantilla. The
    ''' four-character "9999" birth date is later stored unconverted.
    ''' </summary>
    Public Sub rellenar_campos_por_defecto()

        'LAS LIGAS REGIIONALES, RELLENAR CAMPOS:
        '   PAIS DE NACIMIENTO - PAIS DEL EQUIPO
        '   EQUIPO PLANTILLA - EQUIPO
        '   FECHA DE NACIMIENTO - 9999

        If iProcedencia = 5 Then
            If Trim(txt_idEquipo.Text) <> "" Then
                For j As Int16 = 0 To Me.cb_PaisNac.Items.Count - 1 Step 1
                    If Me.cb_PaisNac.Items(j).indice = dgvEqu.Item("Pais", iRowEquipo).Value Then
                        Me.cb_PaisNac.SelectedIndex = j
                        Me.cb_Pais.SelectedIndex = j
                        Exit For
                    End If
                Next
                For j As Int16 = 0 To Me.cb_idEquipoPlantilla.Items.Count - 1 Step 1
                    If Me.cb_idEquipoPlantilla.Items(j).indice = dgvEqu.Item("idEquipo", iRowEquipo).Value Then
                        Me.cb_idEquipoPlantilla.SelectedIndex = j
                        Exit For
                    End If
                Next
                txt_FechaNac.Text = "9999"

            End If


        End If

    End Sub


    ''' <summary>
    ''' Returns 0 when the column name is rejected or the query fails. It returns -1 when no rows
    ''' match or when a row holds -1 for the statistic. Otherwise it returns the sum; for example,
    ''' rows 3, 5 and 2 give 10, while rows 3 and -1 give -1 at once.
    ''' </summary>
    Public Function GetSumEstadisticaJugador(ByVal idJugador As Integer, ByVal sEst As String) As Integer
        Dim sSql As String
        Dim tbl_tmp As DataTable
        Dim ads As OdbcDataAdapter

        GetSumEstadisticaJugador = 0

        'El nombre de la columna se concatena en la consulta: solo se admiten identificadores simples
        If sEst Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(sEst, "^[A-Za-z0-9_]+$") Then GoTo Salir

        ' Selects the chosen column from Palmares_Jugadores joined to CompeticionesUID on
        ' idCompeUnico. Rows are limited to protagonist type 1, this player, NPJ > 0 and team type
        ' 2.
        sSql = "SELECT Palmares_Jugadores." & sEst
        sSql = sSql & ", Palmares_Jugadores.idEquipo "
        sSql = sSql & ", Palmares_Jugadores.idCompeUnico "
        sSql = sSql & ", Palmares_Jugadores.Year "
        sSql = sSql & " FROM Palmares_Jugadores, CompeticionesUID"
        sSql = sSql & " WHERE idTipoProtagonista = 1"
        ' idJugador is an Integer, so only digits reach the SQL text.
        sSql = sSql & "   AND idProtagonista = " & Trim(CStr(idJugador))
        sSql = sSql & "   AND NPJ > 0"
        sSql = sSql & "   AND Palmares_Jugadores.idCompeUnico = CompeticionesUID.idCompeUnico "
        sSql = sSql & "   AND idTipoEquipo = " & Trim(CStr(2))

        tbl_tmp = New DataTable
        Try
            ' Uses the shared odbcMysql connection. OdbcDataAdapter.Fill opens and closes it if it
            ' is closed.
            ads = New OdbcDataAdapter(sSql, odbcMysql)
            ads.Fill(tbl_tmp)
            ads.Dispose()
            ads = Nothing
        Catch ex As Exception
            ' The message shows the full SQL text, and the function then returns 0.
            MsgBox(", sqltmp = " & sSql & ". Err: " & ex.ToString)
            GoTo Salir
        End Try

        If tbl_tmp.Rows.Count > 0 Then
            For i As Integer = 0 To tbl_tmp.Rows.Count - 1 Step 1
                ' Cells are compared and added late-bound under Option Strict Off, so a
                ' non-numeric cell value raises an exception here.
                If tbl_tmp.Rows(i).Item(sEst) = -1 Then
                    GetSumEstadisticaJugador = -1
                    Exit For
                Else
                    GetSumEstadisticaJugador = GetSumEstadisticaJugador + tbl_tmp.Rows(i).Item(sEst)
                End If
            Next
        Else
            ' An empty result returns -1, not 0.
            GetSumEstadisticaJugador = -1
        End If

Salir:
        If tbl_tmp Is Nothing = False Then
            tbl_tmp = Nothing
        End If

    End Function


End Class
