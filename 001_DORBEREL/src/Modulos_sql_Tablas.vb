Imports System.Data.Odbc

''' <summary>
''' Fills combo boxes from tables read through the shared ODBC connection odbcMysql. Each method
''' clears the combo before querying, so a failed query leaves it empty.
''' </summary>
Module Modulos_sql_Tablas

#Region "Carga datos de tablas en combos"
    '----------------------------------------------
    '   Carga datos de tablas en combos
    '   Forzando un codigo 2 char
    '   ENTRADA:
    '       controlCombo    Nombre del ComboBox
    '       sTabla          Tabla de la que extraemos los datos
    '       sNombre         Nombre del campo que contiene el Literal de la Tabla a inluir en el Combo
    '       sCodigo         Nombre del campo que contiene la clave primaria INT de la Tabla 
    '       sCodigo2        Nombre del campo que contiene la clave secundaria CHAR de la Tabla
    '       idDep           Codigo del deporte. -1 = No hay filtro de deportes
    '       sWhere          Resto de filtros
    '       bCodigo2Char    Si/No pasa el codigo 2 como campo CHAR a la clase addListaIntChar    
    Public Sub Cargar_Tablas_Combo(ByVal controlCombo As ComboBox, _
                                   ByVal sTabla As String, _
                                   ByVal sNombre As String, _
                                   ByVal sCodigo As String, _
                                   ByVal sCodigo2 As String, _
                                   ByVal idDep As Short, _
                                   ByVal sWhere As String, _
                                   bCodigo2Char As Boolean)


        Dim sqltmp As String
        Dim iFila As Integer
        Dim odbcAdapter As OdbcDataAdapter
        Dim tabla As DataTable


        sqltmp = "SELECT * FROM " & sTabla

        ' Rows with a null primary key are dropped, so every item added has a code.
        sqltmp = sqltmp & " WHERE " & sCodigo & " IS NOT NULL"

        ' With -1 there is no sport filter. Any other value also keeps rows with idDeporte 0, so
        ' for idDep 12 the query gets "AND idDeporte IN (0,12)". The table must have an idDeporte
        ' column whenever idDep is not -1.
        If idDep <> -1 Then
            sqltmp = sqltmp & " AND idDeporte IN (0," & Trim(idDep) & ")"
        End If

        ' sWhere goes after AND as it is, so the caller passes a bare condition with no WHERE or
        ' AND in front.
        If Trim(sWhere) <> "" Then
            sqltmp = sqltmp & " AND " & Trim(sWhere)
        End If

        sqltmp = sqltmp & " ORDER BY " & sNombre

        controlCombo.Items.Clear()

        tabla = New DataTable

        Try
            odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
            odbcAdapter.Fill(tabla)
            odbcAdapter.Dispose()
        Catch ex As Exception
            ' On failure the SQL text and the error are shown and the method returns with the
            ' combo already cleared.
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        odbcAdapter = Nothing

        For iFila = 0 To tabla.Rows.Count - 1
            ' Both branches read sCodigo2, so that column must exist whatever bCodigo2Char is.
            If bCodigo2Char = False Then
                controlCombo.Items.Add(New addLista(Trim(tabla.Rows(iFila)(sNombre)), _
                                                     tabla.Rows(iFila)(sCodigo), _
                                                     Trim(tabla.Rows(iFila)(sCodigo2))))
            Else
                controlCombo.Items.Add(New addListaIntChar(Trim(tabla.Rows(iFila)(sNombre)), _
                                                           tabla.Rows(iFila)(sCodigo), _
                                                           Trim(tabla.Rows(iFila)(sCodigo2))))
            End If

        Next iFila


        tabla = Nothing


    End Sub


    ''' <summary>
    ''' Lists the distinct towns of collaborators, limited to one province when nbPro is not blank.
    ''' </summary>
    Public Sub Cargar_Localidades(ByVal cb As ComboBox, _
                                  ByVal nbPro As String)


        Dim sqltmp As String
        Dim iFila As Integer
        Dim odbcAdapter As OdbcDataAdapter
        Dim tabla As DataTable


        sqltmp = "SELECT DISTINCT Localidad"
        sqltmp = sqltmp & " FROM Agencia_Colaboradores"

        If Trim(nbPro) <> "" Then
            ' ODBC binds "?" placeholders by position, not by name, so the "@Provincia" name in
            ' the parameter below is not used for matching.
            sqltmp = sqltmp & " WHERE Provincia = ?"
        End If

        ' Sorts by the first selected column, Localidad.
        sqltmp = sqltmp & " ORDER BY 1"

        cb.Items.Clear()

        tabla = New DataTable

        Try
            odbcAdapter = New OdbcDataAdapter(sqltmp, odbcMysql)
            If Trim(nbPro) <> "" Then
                odbcAdapter.SelectCommand.Parameters.AddWithValue("@Provincia", Trim(nbPro))
            End If
            odbcAdapter.Fill(tabla)
            odbcAdapter.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Return
        End Try

        odbcAdapter = Nothing

        For iFila = 0 To tabla.Rows.Count - 1
            ' Only the town text matters here, so both codes are 0.
            cb.Items.Add(New addListaIntChar(Trim(tabla.Rows(iFila)("Localidad")), _
                                             0, _
                                             0))

        Next iFila


        tabla = Nothing


    End Sub

#End Region

End Module
