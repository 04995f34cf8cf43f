' Rebuilds one competition's yearly ranking calendar as one row per week. The form lists
' competitions of type 8 and the days 1–31, and asks for a season year. The accept button checks
' the inputs and that the chosen January day is a Monday or Tuesday. It then calls
' Grabar_Calendario, which reads the same form controls and the shared odbcMysql connection. That
' method deletes the competition's rows dated in the season and writes a weekly row from the first
' day through December 31.
Imports System.Data.Odbc

Public Class frmOtros_Calendario_Ranking

    Private Sub frmOtros_Calendario_Ranking_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' Only competitions with idTipoCompe 8 are offered; each item's indice is used later as
        ' idCompe.
        Cargar_Competiciones_Combo(cbCom, -1, -1, "Division", -1, " AND  idTipoCompe = " & Trim(8), False)

        For dia As Short = 1 To 31
            cb_dias.Items.Add(New addLista(Trim(dia), dia, 0))
        Next
    End Sub

    Private Sub cbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCom.SelectedIndexChanged
        If cbCom.SelectedIndex >= 0 Then
            ' The accept button checks this text box, but Grabar_Calendario reads the id straight
            ' from cbCom, so the two must stay in step.
            txt_idCompe.Text = cbCom.SelectedItem.indice
        End If
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If Trim(txt_idCompe.Text) = "" Then
            MsgBox("DEBES DE ELEGIR UNA COMPETICIÓN", vbOKOnly + vbExclamation, "")
            Exit Sub
        End If
        If Trim(txt_Temporada.Text) = "" Then
            MsgBox("DEBES DE INDICAR UNA TEMPORADA", vbOKOnly + vbExclamation, "")
            Exit Sub
        End If
        If cb_dias.SelectedIndex < 0 Then
            MsgBox("DEBES DE INDICAR EL PRIMER DÍA DEL RANKING", vbOKOnly + vbExclamation, "")
            Exit Sub
        End If

        Dim fec As Date

        ' The string is day-first and CDate reads it by the current culture; the season must be
        ' four digits and the string a valid date before it is converted.
        If Not txt_Temporada.Text Like "####" OrElse Not IsDate(Trim(cb_dias.SelectedItem.indice) & "/01/" & txt_Temporada.Text) Then
            MsgBox("LA TEMPORADA DEBE SER UN AÑO DE CUATRO CIFRAS", vbOKOnly + vbExclamation, "")
            Exit Sub
        End If
        fec = CDate(Trim(cb_dias.SelectedItem.indice) & "/01/" & txt_Temporada.Text)

        ' Rejects any date that is neither Monday nor Tuesday, e.g. a Wednesday start.
        If Not fec.DayOfWeek = DayOfWeek.Monday And Not fec.DayOfWeek = DayOfWeek.Tuesday Then
            MsgBox("EL PRIMER DÍA DEBE SER LUNES o MARTES", vbOKOnly + vbExclamation, "")
            Exit Sub
        End If
        Dim sPrimerDia As String

        ' Builds a yyyymmdd string, padding the day to two digits: season 2024, day 5 gives
        ' "20240105".
        sPrimerDia = txt_Temporada.Text & "01" & String.Format("{0:00}", cb_dias.SelectedItem.indice)

        Grabar_Calendario(sPrimerDia)
        ' Shown even after a database error, because Grabar_Calendario reports its own errors and
        ' returns normally.
        MsgBox("FIN DEL PROCESO")
    End Sub

    Public Sub Grabar_Calendario(ByVal sFec As String)
        Dim dt As DataTable
        Dim sqltmp As String
        Dim contador As Integer
        Dim con_dias As Integer

        Dim sPrimerDia As String = sFec

        sqltmp = "DELETE FROM Calendario"
        sqltmp = sqltmp & " WHERE idCompe = " & Trim(cbCom.SelectedItem.indice)
        ' The prefix match on the year removes every row of this competition whose Fecha text
        ' starts with the season.
        sqltmp = sqltmp & "   AND Fecha LIKE ?"

        Try
            Dim BDComm2 As New OdbcCommand(sqltmp, odbcMysql)
            BDComm2.Parameters.AddWithValue("@Fecha", Trim(txt_Temporada.Text) & "%")
            BDComm2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
            Exit Sub
        End Try

        'LUEGO TOMAMOS EL SIGUIENTE Calendario
        contador = Sacar_Maximo_id_Tabla_Calendario("Calendario", "idCal", CInt(cbCom.SelectedItem.indice))

        ' Offsets 0, 7, …, 364 give at most 53 weeks. DateSerial carries day overflow into later
        ' months: day 1 + 35 becomes February 5.
        For con_dias = 0 To 366 Step 7
            contador = contador + 1

            sFec = Formatear_Fechas(DateSerial(CShort(Mid(sPrimerDia, 1, 4)), CShort(Mid(sPrimerDia, 5, 2)), CShort(Mid(sPrimerDia, 7, 2)) + con_dias), "D-M-A", "AMD")
            ' A plain text comparison against "yyyy1231", which works only because the AMD format
            ' puts year, month and day in fixed-width order.
            If sFec > txt_Temporada.Text & "1231" Then
                Exit For
            End If

            ' Looks up an existing row with this idCal. After the delete, any match can only be a
            ' row of this competition dated outside the season.
            sqltmp = "SELECT * FROM Calendario"
            sqltmp = sqltmp & " WHERE idCompe = " & Trim(cbCom.SelectedItem.indice)
            sqltmp = sqltmp & "   AND idCal = " & Trim(contador)

            dt = New DataTable
            Try
                Dim da As New OdbcDataAdapter(sqltmp, odbcMysql)
                da.Fill(dt)
                da.Dispose()
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                Exit Sub
            End Try

            'AHORA PREPARAMOS LA SQL PARA ACTUALIZAR o INSERTAR
            If dt.Rows.Count > 0 Then
                'ACTUALIZAR
                sqltmp = "UPDATE Calendario SET "
                sqltmp = sqltmp & "idCompe=" & Trim(cbCom.SelectedItem.indice)
                sqltmp = sqltmp & ",idCal=" & Trim(contador)
                sqltmp = sqltmp & ",Jornada=" & Trim(contador)
                sqltmp = sqltmp & ",Fecha='" & Trim(sFec) & "'"
                ' Every week gets the same 09:00 time and the 'Ranking' venue label.
                sqltmp = sqltmp & ",Hora='0900'"
                sqltmp = sqltmp & ",nbLoc='Ranking'"
                sqltmp = sqltmp & " WHERE idCompe = " & Trim(cbCom.SelectedItem.indice)
                sqltmp = sqltmp & "   AND idCal = " & Trim(contador)
            Else
                'INSERTAR
                sqltmp = "INSERT INTO Calendario ("
                sqltmp = sqltmp & "idCompe"
                sqltmp = sqltmp & ",idCal"
                sqltmp = sqltmp & ",Jornada"
                sqltmp = sqltmp & ",Fecha"
                sqltmp = sqltmp & ",Hora"
                sqltmp = sqltmp & ",nbLoc"
                sqltmp = sqltmp & ") VALUES ("

                sqltmp = sqltmp & Trim(cbCom.SelectedItem.indice)
                sqltmp = sqltmp & "," & Trim(contador)
                sqltmp = sqltmp & "," & Trim(contador)
                sqltmp = sqltmp & ",'" & sFec & "'"
                sqltmp = sqltmp & ",'0900'"
                sqltmp = sqltmp & ",'Ranking'"
                sqltmp = sqltmp & ")"
            End If

            dt = Nothing

            Try
                Dim BDCommTmp2 As New OdbcCommand(sqltmp, odbcMysql)
                BDCommTmp2.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                ' Stops at the first failed write; weeks already written and the earlier delete
                ' remain in place.
                Return
            End Try

        Next
    End Sub
End Class
