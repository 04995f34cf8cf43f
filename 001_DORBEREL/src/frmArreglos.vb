' A form of one-off maintenance buttons, each running a self-contained batch over the shared
' connections bdMySQL and bdMySQLWriter and building its queries in the shared sql variable.
' Button1 duplicates and renumbers rows of Agencia_PartidosExcluidos, Button2 copies Jornada,
' idLoc and idVis into Agencia_Planificacion, Button3 fills IBAN and BIC, Button4 spreads idCal
' values, and Button5 copies a file. The buttons share no state beyond these globals.
Imports ADODB
Public Class frmArreglos

    ''' <summary>
    ''' Copying by ordinal relies on both recordsets having the same columns in the same order,
    ''' which the identical SELECT gives while both connections see the same table.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim objrs As ADODB.Recordset
        Dim objrsWriter As ADODB.Recordset
        Dim i As Short


        sql = "SELECT * FROM Agencia_PartidosExcluidos"
        sql = sql & " WHERE idTipoProducto = 99"

        objrs = New ADODB.Recordset
        objrs.Open(sql, bdMySQL)

        objrsWriter = New ADODB.Recordset
        objrsWriter.Open(sql, bdMySQLWriter, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        Do While Not objrs.EOF

            objrsWriter.AddNew()
            For i = 0 To objrs.Fields.Count - 1

                objrsWriter.Fields(i).Value = objrs.Fields(i).Value

            Next
            ' Each copy gets type 11, so it stays apart from its source row, which still has 99.
            objrsWriter.Fields("idTipoProducto").Value = 11
            objrsWriter.Update()

            objrs.MoveNext()
        Loop
        objrs.Close()
        objrsWriter.Close()


        ' Order matters: originals go from 99 to 22, copies from 11 to 1, then originals from 22
        ' to 2. So a row with 99 and its copy end as 2 and 1, both with Fecha set to sFechaHoy.
        sql = "UPDATE Agencia_PartidosExcluidos"
        sql = sql & " SET idTipoProducto = 22, Fecha= ?"
        sql = sql & " WHERE idTipoProducto = 99"
        Ejecutar_Con_Fecha(sql)

        sql = "UPDATE Agencia_PartidosExcluidos"
        sql = sql & " SET idTipoProducto = 1, Fecha= ?"
        sql = sql & " WHERE idTipoProducto = 11"
        Ejecutar_Con_Fecha(sql)

        sql = "UPDATE Agencia_PartidosExcluidos"
        sql = sql & " SET idTipoProducto = 2, Fecha= ?"
        sql = sql & " WHERE idTipoProducto = 22"
        Ejecutar_Con_Fecha(sql)


    End Sub

    Private Sub frmArreglos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToParent()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim bdElvitraEsp As ADODB.Connection
        Dim objrs As ADODB.Recordset
        Dim objrsWriter As ADODB.Recordset
        Dim iTmpModeTrabajp As Short

        ' The mode is switched only while the connection opens and is restored near the end; an
        ' exception in between returns without restoring it.
        iTmpModeTrabajp = iModoTrabajo
        iModoTrabajo = MODO_TRABAJO_EN_LOCAL

        bdADO = New ADOconnection
        bdElvitraEsp = bdADO.OpenDatabase("", "", "optaesp_allsports", BBDD_MYSQL, "W")
        bdADO = Nothing

        sql = "SELECT * FROM Calendario"
        sql = sql & " WHERE idCompe = 1278"
        sql = sql & "   AND idCal <= 10 "
        objrs = New ADODB.Recordset
        objrs.Open(sql, bdElvitraEsp, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' Only the first matching Agencia_Planificacion row is updated; Calendario rows with no
        ' match are skipped.
        Do While Not objrs.EOF

            sql = "SELECT * FROM Agencia_Planificacion"
            sql = sql & " WHERE idCompe = 1278"
            sql = sql & "   AND idCal = " & CLng(objrs.Fields("idCal").Value)
            objrsWriter = New ADODB.Recordset
            objrsWriter.Open(sql, bdMySQL, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

            If Not objrsWriter.EOF Then

                objrsWriter.Fields("Jornada").Value = objrs.Fields("Jornada").Value
                objrsWriter.Fields("idLoc").Value = objrs.Fields("idLoc").Value
                objrsWriter.Fields("idVis").Value = objrs.Fields("idVis").Value
                objrsWriter.Update()

            End If

            objrsWriter.Close()

            objrs.MoveNext()
        Loop
        objrs.Close()

        bdElvitraEsp.Close()

        iModoTrabajo = iTmpModeTrabajp

        MsgBox("fin")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim objrs As ADODB.Recordset
        Dim sIBAN As String
        Dim sBIC As String


        sql = "SELECT * FROM Agencia_Colaboradores"

        objrs = New ADODB.Recordset
        objrs.Open(sql, bdMySQLWriter, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        Do While Not objrs.EOF

            If Trim(objrs.Fields("Cuenta").Value) <> "" Then
                If IsNumeric(Replace(objrs.Fields("Cuenta").Value, "-", "")) Then
                    Dim vetFoo() As String
                    vetFoo = Split(objrs.Fields("Cuenta").Value, "-")
                    ' UBound 3 means four dash-separated parts, e.g. 1111-2222-33-4444444444: the
                    ' whole string goes to calcular_IBAN and the first part to calcular_BIC. Each
                    ' result is written only if it is not "ERROR" or blank, failures are listed by
                    ' idColaborador, and Update runs either way. UBound 0 only lists the id; other
                    ' counts are skipped.
                    Select Case UBound(vetFoo)

                        Case 3
                            sIBAN = calcular_IBAN(objrs.Fields("Cuenta").Value, False)
                            sBIC = calcular_BIC(vetFoo(0))
                            If Trim(sIBAN) <> "ERROR" Then
                                objrs.Fields("IBAN").Value = sIBAN
                            Else
                                Me.ListBox1.Items.Add(Trim(objrs.Fields("idColaborador").Value) & "-ERROR IBAN")
                            End If
                            If Trim(sBIC) <> "" Then
                                objrs.Fields("BIC_SWIFT").Value = sBIC
                            Else
                                Me.ListBox1.Items.Add(Trim(objrs.Fields("idColaborador").Value) & "-ERROR BIC")
                            End If
                            objrs.Update()

                        Case 0
                            Me.ListBox1.Items.Add(Trim(objrs.Fields("idColaborador").Value))
                    End Select
                End If
            End If

            objrs.MoveNext()
        Loop
        objrs.Close()
        MsgBox("Fin")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim objrs As ADODB.Recordset
        Dim IID As Integer = -1000


        sql = "SELECT * FROM Agencia_Planificacion"
        sql = sql & " WHERE idCal  = -1"

        objrs = New ADODB.Recordset
        objrs.Open(sql, bdMySQLWriter, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        Do While Not objrs.EOF

            ' Starting at -1000 and decrementing before each write, the rows get idCal -1001,
            ' -1002 and so on.
            IID = IID - 1
            objrs.Fields("idCal").Value = IID
            objrs.Update()

            objrs.MoveNext()
        Loop
        objrs.Close()
        MsgBox("Fin")
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' If the copy fails, the exception ends the handler before the message.
        FileCopy("\\filer.example\elvitra\Editorial\2014-15\Spain 2014-15\All-time results\All-time results.xlsx", "c:\kk\excel_usuario.xlsx")
        MsgBox("ok")

    End Sub

    ''' <summary>
    ''' Binds sFechaHoy to the single ? as varchar input; &amp; "" turns Nothing into an empty
    ''' string, and Math.Max keeps the size at least 1.
    ''' </summary>
    Private Sub Ejecutar_Con_Fecha(ByVal sSql As String)
        Dim cmd As New ADODB.Command
        Dim sFecha As String = sFechaHoy & ""

        cmd.ActiveConnection = bdMySQLWriter
        cmd.CommandText = sSql
        cmd.Parameters.Append(cmd.CreateParameter("Fecha", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sFecha)), sFecha))
        cmd.Execute()
    End Sub
End Class
