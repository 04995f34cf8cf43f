Imports System.Data.Odbc

''' <summary>
''' Routines shared by both programs: Conceptos combos and grids, text escaping for MySQL
''' literals, date and time formats and checks, the sports table and the machine and user names.
''' </summary>
Module Modulos_Funciones_MIRARIX

    ''' <summary>
    ''' idTipo codes of the Conceptos table for the competition combos.
    ''' </summary>
    Public Enum Conceptos
        MNTO_SINO = 1
        CATEGORIA_AGENDA = 2
        ESTADO_COMPETICION = 3
        MNTO_TIPO_ESTADIO_COMPE = 5
        TIPO_PREVIA = 6
        CATEGORIA = 7
        TIPO_CLASIFICACION = 10
        MNTO_COMPETICION = 20
        TIPO_EQUIPO = 24
    End Enum

    ''' <summary>
    ''' idTipo codes of the ConceptosDeportes table.
    ''' </summary>
    Public Enum Conceptos_Deportes
        MNTO_DIVISION = 5
    End Enum

    ''' <summary>
    ''' Adds the extra items given as two parallel comma lists (names and ids). An empty name list
    ''' adds nothing.
    ''' </summary>
    Private Sub Añadir_Items_Extra(ByVal controlCombo As ComboBox, ByVal sNombresExtra As String, ByVal sIdsExtra As String)
        Dim aNombres() As String
        Dim aIds() As String

        If Trim(sNombresExtra) = "" Then Exit Sub
        aNombres = Split(sNombresExtra, ",")
        aIds = Split(sIdsExtra, ",")
        For i As Integer = 0 To aNombres.Length - 1
            controlCombo.Items.Add(New addLista(Trim(aNombres(i)), CInt(Trim(aIds(i))), 0))
        Next
    End Sub

    ''' <summary>
    ''' Fills the combo with the concepts of type idTipo ordered by sOrderBy, after the extra items.
    ''' indice is idConcepto and indice2 the numeric value of abrConcepto.
    ''' </summary>
    Public Sub Cargar_Conceptos_Combo(ByVal bLimpiar As Boolean, ByVal controlCombo As ComboBox, ByVal idTipo As Integer, ByVal sOrderBy As String, ByVal sNombresExtra As String, ByVal sIdsExtra As String)
        Dim dt As DataTable
        Dim sqlTmp As String

        If bLimpiar Then controlCombo.Items.Clear()
        Añadir_Items_Extra(controlCombo, sNombresExtra, sIdsExtra)

        sqlTmp = "SELECT idConcepto, nbConcepto, abrConcepto FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = ?"
        sqlTmp = sqlTmp & " ORDER BY " & sOrderBy

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("idTipo", idTipo)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i As Integer = 0 To dt.Rows.Count - 1
            controlCombo.Items.Add(New addLista(Trim(dt.Rows(i)("nbConcepto")), CInt(dt.Rows(i)("idConcepto")), CInt(Val(dt.Rows(i)("abrConcepto") & ""))))
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Fills the combo with the ConceptosDeportes of type idTipo for the sports of the comma list
    ''' sDeportes ("0,&lt;idDeporte&gt;"), after the extra items. indice is idConcepto.
    ''' </summary>
    Public Sub Cargar_Conceptos_Deportes_Combo(ByVal controlCombo As ComboBox, ByVal idTipo As Integer, ByVal sDeportes As String, ByVal sOrderBy As String, ByVal sNombresExtra As String, ByVal sIdsExtra As String)
        Dim dt As DataTable
        Dim sqlTmp As String
        Dim aDeportes() As String = Split(sDeportes, ",")

        controlCombo.Items.Clear()
        Añadir_Items_Extra(controlCombo, sNombresExtra, sIdsExtra)

        sqlTmp = "SELECT DISTINCT idConcepto, nbConcepto FROM ConceptosDeportes"
        sqlTmp = sqlTmp & " WHERE idTipo = ?"
        sqlTmp = sqlTmp & "   AND idDeporte IN (" & String.Join(",", Enumerable.Repeat("?", aDeportes.Length)) & ")"
        sqlTmp = sqlTmp & " ORDER BY " & sOrderBy

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("idTipo", idTipo)
            For Each sDep As String In aDeportes
                da.SelectCommand.Parameters.AddWithValue("idDeporte", CInt(Val(sDep)))
            Next
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        For i As Integer = 0 To dt.Rows.Count - 1
            controlCombo.Items.Add(New addLista(Trim(dt.Rows(i)("nbConcepto")), CInt(dt.Rows(i)("idConcepto")), 0))
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Builds an unbound grid with one row per concept of type idTipo (sWhere narrows them):
    ''' concept, name, date from, concept id, name id (-1: none), date to, state; the columns
    ''' COL_ENT_CON..COL_ENT_IDEST. The caller then fills the names in.
    ''' </summary>
    Public Sub Cargar_Conceptos_DataGrid(ByVal bLimpiar As Boolean, ByVal dgv As DataGridView, ByVal idTipo As Integer, ByVal sOrderBy As String, ByVal sWhere As String)
        Dim dt As DataTable
        Dim sqlTmp As String

        sqlTmp = "SELECT idConcepto, nbConcepto FROM Conceptos"
        sqlTmp = sqlTmp & " WHERE idTipo = ?"
        If Trim(sWhere) <> "" Then sqlTmp = sqlTmp & " AND " & sWhere
        sqlTmp = sqlTmp & " ORDER BY " & sOrderBy

        dt = New DataTable
        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter(sqlTmp, odbcMysql)
            da.SelectCommand.Parameters.AddWithValue("idTipo", idTipo)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqlTmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        If bLimpiar Then
            dgv.DataSource = Nothing
            dgv.Columns.Clear()
            dgv.Columns.Add("Concepto", "Concepto")
            dgv.Columns.Add("Nombre", "Nombre")
            dgv.Columns.Add("FechaAlta", "F. Alta")
            dgv.Columns.Add("idConcepto", "idConcepto")
            dgv.Columns.Add("idNombre", "idNombre")
            dgv.Columns.Add("FechaBaja", "F. Baja")
            dgv.Columns.Add("idEstado", "idEstado")
            dgv.RowHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.ReadOnly = True
        End If
        dgv.Rows.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            dgv.Rows.Add(Trim(dt.Rows(i)("nbConcepto")), "", "", CInt(dt.Rows(i)("idConcepto")), -1, "", "")
        Next
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Loads the sports (Conceptos idTipo 4) into Array_Deportes, indexed by idConcepto: sDes the
    ''' name and sSig the abbreviation.
    ''' </summary>
    Public Sub Cargar_Deportes()
        Dim dt As New DataTable

        Try
            Dim da As OdbcDataAdapter = New OdbcDataAdapter("SELECT idConcepto, nbConcepto, abrConcepto FROM Conceptos WHERE idTipo = 4", odbcMysql)
            da.Fill(dt)
            da.Dispose()
        Catch ex As Exception
            MsgBox("Cargar_Deportes. Err: " & ex.ToString)
            Exit Sub
        End Try
        For i As Integer = 0 To dt.Rows.Count - 1
            Array_Deportes(dt.Rows(i)("idConcepto")).sDes = Trim(dt.Rows(i)("nbConcepto") & "")
            Array_Deportes(dt.Rows(i)("idConcepto")).sSig = Trim(dt.Rows(i)("abrConcepto") & "")
        Next
    End Sub

    ''' <summary>
    ''' Escapes a text for a MySQL string literal between single quotes.
    ''' </summary>
    Public Function FormatMysqlText(ByVal sTexto As String) As String
        Return Replace(Replace(sTexto & "", "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Reorders a date between the formats "AMD" (yyyymmdd), "A-M-D" (yyyy-mm-dd), "D-M-A"
    ''' (dd-mm-yyyy) and "D/M/A" (dd/mm/yyyy); a date in text reads with "-" or "/" (a Date passed
    ''' here is dd/mm/yyyy in the Spanish culture). An empty date stays empty.
    ''' </summary>
    Public Function Formatear_Fechas(ByVal sFecha As String, ByVal sFormatoEntrada As String, ByVal sFormatoSalida As String) As String
        Dim sDia As String
        Dim sMes As String
        Dim sAño As String
        Dim aPartes() As String

        sFecha = Trim(sFecha & "")
        If sFecha = "" Then Return ""

        If sFormatoEntrada = "AMD" Then
            sAño = Mid(sFecha, 1, 4)
            sMes = Mid(sFecha, 5, 2)
            sDia = Mid(sFecha, 7, 2)
        Else
            aPartes = Split(Replace(sFecha, "/", "-"), "-")
            If aPartes.Length <> 3 Then Return sFecha
            If Left(sFormatoEntrada, 1) = "A" Then
                sAño = aPartes(0) : sMes = aPartes(1) : sDia = aPartes(2)
            Else
                sDia = aPartes(0) : sMes = aPartes(1) : sAño = aPartes(2)
            End If
        End If
        sDia = Right("0" & Trim(sDia), 2)
        sMes = Right("0" & Trim(sMes), 2)

        Select Case sFormatoSalida
            Case "AMD"
                Return sAño & sMes & sDia
            Case "A-M-D"
                Return sAño & "-" & sMes & "-" & sDia
            Case "D/M/A"
                Return sDia & "/" & sMes & "/" & sAño
            Case Else
                Return sDia & "-" & sMes & "-" & sAño
        End Select
    End Function

    ''' <summary>
    ''' Checks a date typed as "DMA" (dd-mm-yyyy, length 10) or "MA" (mm-yyyy, length 7) with the
    ''' given separator. With bAño a year alone (yyyy) is taken too, as the birth dates are saved.
    ''' An empty date is wrong. With bMensaje a wrong date is reported naming the field.
    ''' </summary>
    Public Function Fecha_Correcta(ByVal bAño As Boolean, ByVal sCampo As String, ByVal sFecha As String, ByVal sFormato As String, ByVal iLongitud As Integer, ByVal sSeparador As String, ByVal bMensaje As Boolean) As Boolean
        Dim aPartes() As String
        Dim bCorrecta As Boolean

        sFecha = Trim(sFecha & "")
        If bAño And Len(sFecha) = 4 And IsNumeric(sFecha) Then
            bCorrecta = CInt(sFecha) >= 1
        ElseIf Len(sFecha) <> iLongitud Then
            bCorrecta = False
        Else
            If sFormato = "MA" Then sFecha = "01" & sSeparador & sFecha
            aPartes = Split(sFecha, sSeparador)
            bCorrecta = aPartes.Length = 3 AndAlso Len(aPartes(2)) = 4 AndAlso IsNumeric(aPartes(0)) AndAlso IsNumeric(aPartes(1)) AndAlso IsNumeric(aPartes(2))
            If bCorrecta Then
                bCorrecta = CInt(aPartes(2)) >= 1 AndAlso CInt(aPartes(1)) >= 1 AndAlso CInt(aPartes(1)) <= 12 AndAlso CInt(aPartes(0)) >= 1 AndAlso CInt(aPartes(0)) <= DateTime.DaysInMonth(CInt(aPartes(2)), CInt(aPartes(1)))
            End If
        End If

        If Not bCorrecta And bMensaje Then
            If sFormato = "MA" Then
                MsgBox("El campo " & sCampo & " no es correcto (mm" & sSeparador & "aaaa)", MsgBoxStyle.Exclamation)
            Else
                MsgBox("El campo " & sCampo & " no es correcto (dd" & sSeparador & "mm" & sSeparador & "aaaa)", MsgBoxStyle.Exclamation)
            End If
        End If
        Return bCorrecta
    End Function

    ''' <summary>
    ''' Checks a time typed as hhmm (the four characters the Hora columns hold).
    ''' </summary>
    Public Function Hora_Correcta(ByVal sHora As String) As Boolean
        sHora = Trim(sHora & "")
        If Len(sHora) = 4 AndAlso IsNumeric(sHora) AndAlso sHora.IndexOfAny(New Char() {"-"c, "+"c, "."c, ","c}) < 0 _
            AndAlso CInt(Left(sHora, 2)) <= 23 AndAlso CInt(Right(sHora, 2)) <= 59 Then
            Return True
        End If
        MsgBox("La hora no es correcta (hhmm)", MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>
    ''' Name of this machine.
    ''' </summary>
    Public Function Leer_Nombre_Maquina() As String
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' Name of the user logged on to the system.
    ''' </summary>
    Public Function Leer_Nombre_Usuario() As String
        Return Environment.UserName
    End Function

End Module
