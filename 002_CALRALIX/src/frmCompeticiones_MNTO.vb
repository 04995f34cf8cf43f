Option Explicit On

Partial Public Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

    Private Sub frmCompeticiones_MNTO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Always opens at the top-left corner, whatever position the designer sets.
        Me.Top = 0
        Me.Left = 0

        ' This tooltip is a shared public object, so these settings also apply wherever else it is
        ' used.
        varibles_Publices.toolTip_idTipoClf.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        'LE AMPLIADO EL TIEMPO DE MESAJE
        varibles_Publices.toolTip_idTipoClf.AutoPopDelay = 50000000
        ' Zero reshow delay lets the tip appear again at once when moving between controls.
        varibles_Publices.toolTip_idTipoClf.ReshowDelay = 0
        varibles_Publices.toolTip_idTipoClf.ShowAlways = True

        ' Without the bAlta_Compe flag the accept button is hidden, so the form cannot save.
        If varibles_Publices.bAlta_Compe = False Then btnAceptar.Visible = False

        ' METER DIRECTOS OPTA
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idDirectosOpta, Modulos_Funciones_MIRARIX.Conceptos.MNTO_SINO, "nbConcepto", "", "-1")

        ' Nacional is stored as 1 and Internacional as 2; neither uses 0.
        With cb_chkNacional
            .Items.Clear()
            .Items.Add(New addLista("Nacional", 1, 0))
            .Items.Add(New addLista("Internacional", 2, 0))
        End With

        'Cargar Paises
        Modulos.Cargar_Paises_Combo(Me.cb_Pais)

        ' Item values 0, 2, 1 do not follow list order, so a list index is not the stored code.
        With cb_opcAgencia
            .Items.Clear()
            .Items.Add(New addLista("Drasara / Agencia", 0, 0))
            .Items.Add(New addLista("Sólo Drasara", 2, 0))
            .Items.Add(New addLista("Sólo Agencia", 1, 0))
        End With

        ' "idConcepto Categoria lngua".
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idCategoriaAgenda, Modulos_Funciones_MIRARIX.Conceptos.CATEGORIA_AGENDA, "idConcepto", "", "-1")

        ' "idConcepto Estado Competicion(Sube al realizar baja)".
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idEstado, Modulos_Funciones_MIRARIX.Conceptos.ESTADO_COMPETICION, "idConcepto", "", "-1")
        ' CARGA EL PRIMER VALOR PARA QUE LA NO SALGA SIN DATOS.
        cb_idEstado.SelectedIndex = 0

        'CARGA COMBO TIPOS COMPETICIONES
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idTipoCompe, Modulos_Funciones_MIRARIX.Conceptos.MNTO_COMPETICION, "idConcepto", "", "-1")
        'CARGA TIPOS DE EQUIPO
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idTipoEquipo, Modulos_Funciones_MIRARIX.Conceptos.TIPO_EQUIPO, "idConcepto", "", "-1")

        ' Divisions are filtered by the list "0," plus the current sport code, e.g. sport 3 gives
        ' "0,3". This list is built on load and rebuilt by Cambiar_de_Deporte, so it follows the
        ' active sport.
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Deportes_Combo(Me.cb_Division, Modulos_Funciones_MIRARIX.Conceptos_Deportes.MNTO_DIVISION, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")

        'CARGA COMBO TIPO ESTADIO
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idTipoEstadio, Modulos_Funciones_MIRARIX.Conceptos.MNTO_TIPO_ESTADIO_COMPE, "idConcepto", "", "-1")

        ' "SI actualiza goles", "NO actualiza goles".
        With cb_idTipoFicha
            .Items.Clear()
            ' Here 0 means goals ARE updated and 1 means they are not, the reverse of the 0/1
            ' meaning in the PF5 list.
            .Items.Add(New addLista("SI actualiza goles", 0, 0))
            .Items.Add(New addLista("NO actualiza goles", 1, 0))
        End With

        ' TIPO de Pre-Partido/Previa.
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idTipoPrevia, Modulos_Funciones_MIRARIX.Conceptos.TIPO_PREVIA, "idConcepto", "", "-1")

        ' "nbConcepto Tipo Clasificación ".
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idTipoClasificacion, Modulos_Funciones_MIRARIX.Conceptos.TIPO_CLASIFICACION, "nbConcepto", "", "-1")

        ' "SUSTITUCIONES".
        With cb_Cambios
            ' Codes start at 1, so 0 is not a valid substitution rule.
            .Items.Clear()
            .Items.Add(New addLista("Sustituido NO puede volver a entrar", 1, 0))
            .Items.Add(New addLista("Sustituido SI puede volver a entrar", 2, 0))
        End With

        ' OpcionClasificacion.
        With cb_opcClasificacion
            ' Manual and on-line use -2 and -1, the same codes as the carrusel list, so both lists
            ' share one meaning for each code.
            .Items.Clear()
            .Items.Add(New addLista("Sin Clasifición", 0, 0)) ' Sin Clasifición.
            .Items.Add(New addLista("Clasifición Manual", -2, 0)) ' Clasifición Manual.
            .Items.Add(New addLista("Clasifición On Line", -1, 0)) ' Clasifi. on line.
        End With

        ' Carrusel.
        With cb_opcCarrusel
            .Items.Clear()
            .Items.Add(New addLista("Sin Carrusel", 0, 0))
            .Items.Add(New addLista("Carrusel Manual", -2, 0))
            .Items.Add(New addLista("Carrusel On Line", -1, 0))
        End With

        ' Resultados.
        With cb_opcResultados
            ' Values mix signs: 0, -2 and -3 for the first three modes, then positive 4 to 7 for
            ' the import sources. A new mode must not reuse any of these codes.
            .Items.Clear()
            .Items.Add(New addLista("Sin Resultados", 0, 0))
            .Items.Add(New addLista("Con Resultados", -2, 0))
            .Items.Add(New addLista("Resultados Web", -3, 0)) ' Resultados Web.
            .Items.Add(New addLista("Resultados Importados", 4, 0)) ' Resultados Importados.
            .Items.Add(New addLista("Resultados SDAPI", 5, 0))
            .Items.Add(New addLista("Resultados STATS", 6, 0))
            .Items.Add(New addLista("Resultados OCore(GSM)", 7, 0))

        End With

        ' PF5.
        With cb_chkPF5
            .Items.Clear()
            .Items.Add(New addLista("Sin PF5", 0, 0))
            .Items.Add(New addLista("PF5 Obligado", 1, 0))
        End With

        ' TEMPORADA.
        Modulos_sql_Tablas.Cargar_Tablas_Combo(Me.cb_idTemporada, "Temporadas", "nbTemporada", "idTemporada", "idTemporada", -1, "", False)

        'CATEGORIAS O LIGA (1ª, 2ª DIVISION ....)
        Modulos_Funciones_MIRARIX.Cargar_Conceptos_Combo(True, cb_idCategoria, Modulos_Funciones_MIRARIX.Conceptos.CATEGORIA, "idConcepto", "", "-1")


        'Deshabilitado estado por si el usurio lo cambiara.
        Select Case Nivel_Usuario
            ' Only level 99 may change a competition's status; every other level sees the status
            ' combo disabled, still set to its first item.
            Case 99
                cb_idEstado.Enabled = True
            Case Else
                cb_idEstado.Enabled = False
        End Select

    End Sub
    ''' <summary>
    ''' Reloads the competitions grid and the division combo for the current CodigoDeporte.
    ''' </summary>
    Public Sub Cambiar_de_Deporte()
        If cb_idTipoEquipo.SelectedIndex >= 0 Then
            Cargar_Combo_Division()
        Else
            Modulos_Funciones_MIRARIX.Cargar_Conceptos_Deportes_Combo(Me.cb_Division, Modulos_Funciones_MIRARIX.Conceptos_Deportes.MNTO_DIVISION, "0," & Trim(CodigoDeporte), "idConcepto", "", "-1")
        End If
        ' While bBuscar is True a sport change leaves the grid as it is, so the rows shown may not
        ' match the new sport.
        If bBuscar = False Then
            'METE LAS COMPETICIONES LEIDAS DE RDCOMPE EN EL DATAGRID2
            Modulos_sql_Compe.Cargar_Competiciones_DataGrid(Me.dgvCompe, CodigoDeporte, 0, "")
        End If
    End Sub


End Class
