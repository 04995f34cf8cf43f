Imports System.Data.Odbc
Imports System.Globalization.DateTimeFormatInfo
Imports System.Windows.Forms
Imports System.Drawing.Imaging
''' <summary>
''' Form for listing, viewing, adding and editing rows of the Documentadores table through the ODBC
''' connection odbcMysql. The selected row's idDoc is kept in idUserSel, and the single
''' Añadir/Modificar button writes either a new row or the selected one.
''' </summary>
Public Class FrmUsuarios
    ''' <summary>
    ''' Holds the idDoc of the row being edited. -1 means no row is selected, so when no row has
    ''' that id, ActualizarDocu inserts a new one.
    ''' </summary>
    Dim idUserSel As Integer
    Private Sub FrmUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterToParent()

        idUserSel = -1

        ' The combo is filled before any row can be selected, because ListarDatosDocu picks the
        ' combo entry by matching NivelAcceso against these items.
        CargarTiposDoc(cbTipo)
        ListarDocumentadores(LstUser)
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        idUserSel = -1
        TxtNB.Text = ""
        TxtMail.Text = ""
        TxtMovil.Text = ""
        TxtDirec.Text = ""
        TxtPass.Text = ""

        cbTipo.SelectedIndex = -1

        BtnAnadir.Text = "Añadir"
        ' Rebuilds both controls from scratch, which drops the current list selection, so the form
        ' returns to insert mode.
        CargarTiposDoc(cbTipo)
        ListarDocumentadores(LstUser)
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub LstUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstUser.SelectedIndexChanged
        If LstUser.SelectedIndex > -1 Then
            ' The item's indice is used as the row's idDoc for loading and later for the UPDATE.
            idUserSel = LstUser.SelectedItem.indice
            ListarDatosDocu(idUserSel)
            BtnAnadir.Text = "Modificar"
        End If
    End Sub

    ''' <summary>
    ''' Name, user type and password are required, and they are checked in that order; mail, mobile
    ''' and address may be empty.
    ''' </summary>
    Private Sub BtnAnadir_Click(sender As Object, e As EventArgs) Handles BtnAnadir.Click
        If TxtNB.Text = "" Then
            MsgBox("Hay que poner un nombre", MsgBoxStyle.Critical, "Atención")
            Return
        End If
        If cbTipo.SelectedIndex < 0 Then
            MsgBox("Hay que eligir un tipo de usuario", MsgBoxStyle.Critical, "Atención")
            Return
        End If
        If TxtPass.Text = "" Then
            MsgBox("Hay que poner una contraseña", MsgBoxStyle.Critical, "Atención")
            Return
        End If

        ' After this call the form is cleared and the list reloaded. ActualizarDocu returns
        ' nothing, so this also happens when the write only showed an error message.
        ActualizarDocu(idUserSel)

        idUserSel = -1
        TxtNB.Text = ""
        TxtMail.Text = ""
        TxtMovil.Text = ""
        TxtDirec.Text = ""
        TxtPass.Text = ""

        cbTipo.SelectedIndex = -1

        BtnAnadir.Text = "Añadir"
        ListarDocumentadores(LstUser)

    End Sub
    Sub ListarDocumentadores(lst1 As ListBox)
        Dim i As Integer
        Dim sql As String
        Dim dbl1 As DataTable
        Dim odbcDA1 As OdbcDataAdapter

        ' The list is cleared before querying, so if the query fails it stays empty.
        lst1.Items.Clear()

        sql = "SELECT * FROM Documentadores"
        sql += " ORDER BY nbDoc"


        dbl1 = New DataTable
        Try
            odbcDA1 = New OdbcDataAdapter(sql, odbcMysql)
            odbcDA1.Fill(dbl1)
            odbcDA1.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        odbcDA1 = Nothing

        With dbl1
            For i = 0 To .Rows.Count - 1
                ' Each entry carries the trimmed name, idDoc and idTipoDoc, sorted by nbDoc
                ' through the query's ORDER BY.
                lst1.Items.Add(New addLista(Trim(.Rows(i)("nbDoc")), .Rows(i)("idDoc"), .Rows(i)("idTipoDoc")))
            Next
        End With

        dbl1 = Nothing

    End Sub
    Sub ListarDatosDocu(idDocu As Integer)
        Dim i As Integer
        Dim j As Short
        Dim sql As String
        Dim dbl1 As DataTable
        Dim odbcDA1 As OdbcDataAdapter

        sql = "SELECT * FROM Documentadores"
        sql += " WHERE idDoc= " & Trim(idDocu)

        dbl1 = New DataTable
        Try
            odbcDA1 = New OdbcDataAdapter(sql, odbcMysql)
            odbcDA1.Fill(dbl1)
            odbcDA1.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        odbcDA1 = Nothing

        ' If no row matches, the text boxes and combo keep their current contents.
        If dbl1.Rows.Count > 0 Then
            TxtNB.Text = Trim(dbl1.Rows(0).Item("nbDoc"))
            TxtMovil.Text = Trim(dbl1.Rows(0).Item("Movil"))
            TxtDirec.Text = Trim(dbl1.Rows(0).Item("Direccion"))
            TxtMail.Text = Trim(dbl1.Rows(0).Item("eMail"))
            TxtPass.Text = Trim(dbl1.Rows(0).Item("Password"))
            i = dbl1.Rows(0).Item("NivelAcceso")

            ' Selects the combo entry whose indice equals NivelAcceso. For example, 88 selects
            ' "Usuario" at index 1. If no entry matches, the selection is left unchanged.
            For j = 0 To cbTipo.Items.Count - 1
                If cbTipo.Items.Item(j).indice = i Then
                    cbTipo.SelectedIndex = j
                End If
            Next
        End If
        dbl1 = Nothing

    End Sub
    Sub ActualizarDocu(idDocu As Integer)
        Dim sql As String
        Dim dbl1 As DataTable
        Dim odbcDA1 As OdbcDataAdapter
        Dim cmd As OdbcCommand
        Dim cuenta As Integer

        ' Existence is checked with a fresh SELECT, which decides between UPDATE and INSERT. With
        ' idUserSel at -1, normally no row matches, so the code inserts.
        sql = "SELECT * FROM Documentadores"
        sql += " WHERE idDoc= " & Trim(idDocu)

        dbl1 = New DataTable
        Try
            odbcDA1 = New OdbcDataAdapter(sql, odbcMysql)
            odbcDA1.Fill(dbl1)
            odbcDA1.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try

        odbcDA1 = Nothing
        If dbl1.Rows.Count > 0 Then
            sql = "UPDATE  Documentadores SET  "
            ' Empleado and idTipoDoc are always written as 1 and 2, whichever branch runs.
            ' NivelAcceso is inlined from the chosen combo entry, which is 99 or 88.
            sql = sql & "Empleado=1"
            sql = sql & ",idTipoDoc= 2"
            sql = sql & ",nbDoc=?"
            sql = sql & ",Movil=?"
            sql = sql & ",Direccion=?"
            sql = sql & ",eMail=?"
            sql = sql & ",Password=?"
            sql = sql & ",NivelAcceso=" & Trim(cbTipo.SelectedItem.indice)
            sql = sql & " WHERE idDoc= " & Trim(idDocu)
        Else
            sql = "INSERT INTO  Documentadores ("
            sql = sql & "Empleado"
            sql = sql & ",idTipoDoc"
            sql = sql & ",nbDoc"
            sql = sql & ",Movil"
            sql = sql & ",Direccion"
            sql = sql & ",eMail"
            sql = sql & ",Password"
            sql = sql & ",NivelAcceso"
            sql = sql & ") VALUES ("
            sql = sql & "1"
            sql = sql & ",2"
            sql = sql & ",?"
            sql = sql & ",?"
            sql = sql & ",?"
            sql = sql & ",?"
            sql = sql & ",?"
            sql = sql & "," & Trim(cbTipo.SelectedItem.indice)
            sql = sql & ")"
        End If
        dbl1 = Nothing
        Try
            cmd = New OdbcCommand(sql, odbcMysql)
            ' ODBC binds "?" markers by position, not by name. These five values must stay in the
            ' same order as the markers in both statements: nbDoc, Movil, Direccion, eMail,
            ' Password.
            cmd.Parameters.AddWithValue("@nbDoc", Trim(TxtNB.Text))
            cmd.Parameters.AddWithValue("@Movil", Trim(TxtMovil.Text))
            cmd.Parameters.AddWithValue("@Direccion", Trim(TxtDirec.Text))
            cmd.Parameters.AddWithValue("@eMail", Trim(TxtMail.Text))
            cmd.Parameters.AddWithValue("@Password", Trim(TxtPass.Text))
            ' The affected-row count is stored in cuenta, but nothing reads it. On failure the
            ' message shows the SQL text and the method returns without informing the caller.
            cuenta = cmd.ExecuteNonQuery
            cmd = Nothing
        Catch ex As Exception
            cmd = Nothing
            MsgBox("sql = " & Trim(sql) & ", Err: " & ex.ToString)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Only two user types exist. Their indice values, 99 for Administrador and 88 for Usuario, are
    ''' what is stored in NivelAcceso and matched back when a row is loaded.
    ''' </summary>
    Sub CargarTiposDoc(cbT As ComboBox)
        cbT.Items.Clear()
        cbT.Items.Add(New addLista("Administrador", 99, 0))
        cbT.Items.Add(New addLista("Usuario", 88, 0))
    End Sub

End Class
