''' <summary>
''' Maintenance form whose buttons each run a one-off bulk copy of rows over the shared bdMySQL
''' connection, building every query in the shared sql variable. Button1 copies team-season rows
''' from four competitions into four paired ones. Button2 gives sport-4 teams the alias 54 already
''' held by sport-1 teams with the same country and name. Button3 and Button4 copy alias 51 into
''' alias 50 and back for items of type 3. Each click finishes by showing the message "fin".
''' </summary>
Public Class frmMenuArreglos

    ''' <summary>
    ''' Places this form at the same top-left corner as frmMenu.
    ''' </summary>
    Private Sub frmMenuArreglos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rsTemporadas As ADODB.Recordset
        Dim rsTemporadasAnios As ADODB.Recordset
        ' aIDS and aIDSNew are paired by index, so rows of competition 73016 go to 73028, 73017 to
        ' 73029, and so on. Both arrays must keep four entries to match the loop bound 0 To 3.
        Dim aIDS As Object = New Object() {"73016", "73017", "73018", "73019"}
        Dim aIDSNew As Object = New Object() {"73028", "73029", "73030", "73031"}
        Dim iind As Short
        Dim iCont As Integer

        For iind = 0 To 3

            sql = "SELECT * FROM EquiposTemporadas"
            sql = sql & " WHERE idCompe = " & Trim(aIDS(iind))
            rsTemporadas = New ADODB.Recordset
            rsTemporadas.Open(sql, bdMySQL)
            While Not rsTemporadas.EOF

                sql = "SELECT * FROM EquiposTemporadas"
                sql = sql & " WHERE idCompe = " & Trim(aIDSNew(iind))
                sql = sql & "   AND idEquipo = " & Trim(rsTemporadas.Fields("idEquipo").Value)
                rsTemporadasAnios = New ADODB.Recordset
                ' Cursor type 2 with lock type 3 gives an updatable recordset, which AddNew and
                ' Update below need.
                rsTemporadasAnios.Open(sql, bdMySQL, 2, 3)
                ' A new row is added only when the team has none in the target competition.
                ' Otherwise the existing row is overwritten, so a rerun updates rows instead of
                ' duplicating them.
                If rsTemporadasAnios.EOF Then
                    rsTemporadasAnios.AddNew()
                End If
                ' Fields are copied by position, which relies on both recordsets selecting * from
                ' the same table. The copy also carries the old idCompe, so that field is replaced
                ' right after.
                For iCont = 0 To rsTemporadas.Fields.Count - 1
                    rsTemporadasAnios.Fields(iCont).Value = rsTemporadas.Fields(iCont).Value
                Next
                rsTemporadasAnios.Fields("idCompe").Value = aIDSNew(iind)
                rsTemporadasAnios.Update()
                rsTemporadasAnios.Close()
                rsTemporadas.MoveNext()
            End While
            rsTemporadas.Close()

        Next

        MsgBox("fin")


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim rsTemporadas As ADODB.Recordset
        Dim rsEquipos As ADODB.Recordset
        Dim rsEquipos2 As ADODB.Recordset
        Dim rsAlias As ADODB.Recordset
        Dim aIDS As Object = New Object() {"73016", "73017", "73018", "73019"}
        Dim aIDSNew As Object = New Object() {"73028", "73029", "73030", "73031"}


        ' Walks sport-1 teams of type 2. A team that has alias 54 is matched to a sport-4 team by
        ' country and name, and that team receives the same alias text.
        sql = "SELECT * FROM Equipos"
        sql = sql & " WHERE idDeporte = 1"
        sql = sql & "   AND idTipoEquipo = " & Trim(2)
        rsEquipos2 = New ADODB.Recordset
        rsEquipos2.Open(sql, bdMySQL)
        While Not rsEquipos2.EOF

            sql = "SELECT * FROM Alias"
            sql = sql & " WHERE idAlias = 54"
            sql = sql & "   AND idTipoItem = " & Trim(2)
            sql = sql & "   AND idItem = " & Trim(rsEquipos2.Fields("idEquipo").Value)
            rsTemporadas = New ADODB.Recordset
            rsTemporadas.Open(sql, bdMySQL)
            If Not rsTemporadas.EOF Then
                sql = "SELECT * FROM Equipos"
                sql = sql & " WHERE idDeporte = 4"
                ' Country and name pass through EscaparTexto because they are placed inside quoted
                ' SQL literals.
                sql = sql & "   AND Pais = '" & EscaparTexto(Trim(rsEquipos2.Fields("Pais").Value)) & "'"
                sql = sql & "   AND idTipoEquipo = " & Trim(2)
                sql = sql & "   AND nbEquipo = '" & EscaparTexto(Trim(rsEquipos2.Fields("nbEquipo").Value)) & "'"
                rsEquipos = New ADODB.Recordset
                rsEquipos.Open(sql, bdMySQL)

                If Not rsEquipos.EOF Then

                    sql = "SELECT * FROM Alias"
                    sql = sql & " WHERE idAlias = 54"
                    sql = sql & "   AND idTipoItem = " & Trim(2)
                    sql = sql & "   AND idItem = " & Trim(rsEquipos.Fields("idEquipo").Value)
                    rsAlias = New ADODB.Recordset
                    rsAlias.Open(sql, bdMySQL, 2, 3)

                    ' The alias is inserted only when the matched team has none, so repeated runs
                    ' add no duplicates and never change an existing alias text.
                    If rsAlias.EOF Then
                        rsAlias.AddNew()
                        rsAlias.Fields("idTipoItem").Value = CShort(2)
                        rsAlias.Fields("idItem").Value = rsEquipos.Fields("idEquipo").Value
                        rsAlias.Fields("idItemOpta").Value = -2
                        rsAlias.Fields("idAlias").Value = 54
                        rsAlias.Fields("nbAlias").Value = rsTemporadas.Fields("nbAlias").Value
                        ' The usrModif value is today's value of sFechaHoy followed by "-AUTO", so
                        ' rows added by these buttons carry that suffix.
                        rsAlias.Fields("usrModif").Value = sFechaHoy & "-AUTO"
                        rsAlias.Update()
                    End If
                    rsAlias.Close()
                End If
                rsEquipos.Close()
            End If
            rsTemporadas.Close()
            rsEquipos2.MoveNext()

        End While
        rsEquipos2.Close()

        MsgBox("fin")

    End Sub

    ''' <summary>
    ''' Doubles backslashes, then doubles single quotes. For example, O'Neil\B becomes O''Neil\\B.
    ''' </summary>
    Private Function EscaparTexto(ByVal sTexto As String) As String
        Return Replace(Replace(sTexto, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' For each type-3 item with alias 51, adds an alias 50 with the same text when the item has
    ''' none. Button4 does the reverse, so running both leaves every such item with both aliases.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim rsAlias As ADODB.Recordset
        Dim sqlG As ADODB.Recordset

        sql = "SELECT * FROM Alias"
        sql = sql & " WHERE idTipoItem = 3"
        sql = sql & "   AND idAlias = 51"
        sqlG = New ADODB.Recordset
        sqlG.Open(sql, bdMySQL)
        While Not sqlG.EOF

            sql = "SELECT * FROM Alias"
            sql = sql & " WHERE idTipoItem = 3"
            sql = sql & "   AND idAlias = 50"
            sql = sql & "   AND idItem = " & Trim(sqlG.Fields("idItem").Value)
            rsAlias = New ADODB.Recordset
            rsAlias.Open(sql, bdMySQL, 2, 3)

            ' An existing alias 50 is left as it is, even when its text differs from alias 51.
            If rsAlias.EOF Then
                rsAlias.AddNew()
                rsAlias.Fields("idTipoItem").Value = sqlG.Fields("idTipoItem").Value
                rsAlias.Fields("idItem").Value = sqlG.Fields("idItem").Value
                rsAlias.Fields("idItemOpta").Value = -3
                rsAlias.Fields("idAlias").Value = 50
                rsAlias.Fields("nbAlias").Value = sqlG.Fields("nbAlias").Value
                rsAlias.Fields("usrModif").Value = sFechaHoy & "-AUTO"
                rsAlias.Update()
            End If
            rsAlias.Close()

            sqlG.MoveNext()

        End While
        sqlG.Close()

        MsgBox("fin")

    End Sub

    ''' <summary>
    ''' Mirror of Button3: each type-3 alias 50 is copied into a missing alias 51, again writing -3
    ''' to idItemOpta.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim rsAlias As ADODB.Recordset
        Dim sqlG As ADODB.Recordset

        sql = "SELECT * FROM Alias"
        sql = sql & " WHERE idTipoItem = 3"
        sql = sql & "   AND idAlias = 50"
        sqlG = New ADODB.Recordset
        sqlG.Open(sql, bdMySQL)
        While Not sqlG.EOF

            sql = "SELECT * FROM Alias"
            sql = sql & " WHERE idTipoItem = 3"
            sql = sql & "   AND idAlias = 51"
            sql = sql & "   AND idItem = " & Trim(sqlG.Fields("idItem").Value)
            rsAlias = New ADODB.Recordset
            rsAlias.Open(sql, bdMySQL, 2, 3)

            If rsAlias.EOF Then
                rsAlias.AddNew()
                rsAlias.Fields("idTipoItem").Value = sqlG.Fields("idTipoItem").Value
                rsAlias.Fields("idItem").Value = sqlG.Fields("idItem").Value
                rsAlias.Fields("idItemOpta").Value = -3
                rsAlias.Fields("idAlias").Value = 51
                rsAlias.Fields("nbAlias").Value = sqlG.Fields("nbAlias").Value
                rsAlias.Fields("usrModif").Value = sFechaHoy & "-AUTO"
                rsAlias.Update()
            End If
            rsAlias.Close()

            sqlG.MoveNext()

        End While
        sqlG.Close()

        MsgBox("fin")

    End Sub

End Class
