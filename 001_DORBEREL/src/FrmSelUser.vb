Imports System.Data.Odbc  ' Utilizamos conexion ODBC
Public Class FrmSelUser
    Private Sub FrmSelUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToParent()
        '----------------- Sacamos los documentadores en el Combo BOX --------------------
        Sacar_Documentadores()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' SelectedIndex is -1 until a user is picked, and Pwd_Usuario is only loaded when a user
        ' is picked, so the rest of the checks depend on this guard.
        If cbDocumentadores.SelectedIndex < 0 Then
            MsgBox("DEBE DE ELEGIR UN USUARIO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        ' Miramos si tiene clave
        If Trim(Pwd_Usuario) = "" Then  ' No tiene clave !
            ' Both boxes must be empty for this message; if only one is filled, the comparison
            ' below reports the mismatch instead.
            If Trim(txtNueva.Text) = "" And Trim(txtConfirmar.Text) = "" Then
                MsgBox("DEBE INTRODUCIR  ''CLAVE NUEVA'' y ''CONFIRMAR CLAVE'' PARA PODER ACCEDER", MsgBoxStyle.Exclamation, "")
                txtNueva.Focus()
                Exit Sub
            End If
            ' The comparison trims and ignores case, so " Abc " and "aBC" match, but
            ' Modificar_Clave stores the trimmed text of txtNueva with its case kept.
            If UCase(Trim(txtNueva.Text)) <> UCase(Trim(txtConfirmar.Text)) Then
                MsgBox("''CLAVE NUEVA'' y ''CONFIRMAR CLAVE'' DEBEN DE COINCIDIR", MsgBoxStyle.Exclamation, "")
                txtNueva.Text = ""
                txtConfirmar.Text = ""
                txtNueva.Focus()
                Exit Sub
            End If
            ' Modificamos la clave del usuario
            If Modificar_Clave() = False Then

                Exit Sub
            End If
        Else  ' Tiene password
            If Trim(txtPassword.Text) = "" Then
                MsgBox("DEBE INTRODUCIR  ''CLAVE DE ACCESO'' PARA PODER ACCEDER AL PROGRAMA", MsgBoxStyle.Exclamation, "")
                txtPassword.Focus()
                Exit Sub
            End If
            ' The stored and typed passwords are also compared trimmed and without regard to case.
            If UCase(Trim(Pwd_Usuario)) <> UCase(Trim(txtPassword.Text)) Then
                MsgBox("            C L A V E           I N C O R R E C T A           ", MsgBoxStyle.Exclamation, "")
                txtPassword.Focus()
                Exit Sub
            End If
            ' Leaving both new-password boxes empty means a plain login with no password change.
            If UCase(Trim(txtNueva.Text)) = "" And UCase(Trim(txtConfirmar.Text)) = "" Then
                GoTo Cerrar_ventana
            Else
                If UCase(Trim(txtNueva.Text)) <> UCase(Trim(txtConfirmar.Text)) Then
                    MsgBox("''CLAVE NUEVA'' y ''CONFIRMAR CLAVE'' DEBEN DE COINCIDIR", MsgBoxStyle.Exclamation, "")
                    txtNueva.Text = ""
                    txtConfirmar.Text = ""
                    txtNueva.Focus()
                    Exit Sub
                Else
                    ' Modificamos la clave del usuario
                    If Modificar_Clave() = False Then
                        Exit Sub
                    End If
                End If
            End If
        End If
' Reached by falling through after a successful password change or by the GoTo above, and only
' when every check has passed.
Cerrar_ventana:
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when the selected row exists and the UPDATE runs without an exception;
    ''' every failure path jumps to Cerrar with the result still False.
    ''' </summary>
    Function Modificar_Clave() As Boolean
        Modificar_Clave = False
        Dim sqltmp As String
        sqltmp = "SELECT * FROM Documentadores"
        ' ODBC placeholders are positional, so the "@idDoc" name is not matched against the SQL;
        ' only the order in which parameters are added counts.
        sqltmp = sqltmp & " WHERE idDoc = ?"
        Dim tbTmpU As DataTable = New DataTable
        Dim adpU As OdbcDataAdapter
        Try
            adpU = New OdbcDataAdapter(sqltmp, odbcMysql)
            adpU.SelectCommand.Parameters.AddWithValue("@idDoc", Trim(cbDocumentadores.SelectedItem.indice))
            adpU.Fill(tbTmpU)
            adpU.Dispose()
            adpU = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            GoTo Cerrar
        End Try
        ' The SELECT only confirms that the row exists before it is updated; none of its columns
        ' are read.
        If tbTmpU.Rows.Count > 0 Then
            sqltmp = "UPDATE  Documentadores SET Password=?"
            sqltmp = sqltmp & " WHERE idDoc = ?"
            Dim salida As Int32
            Dim CmmdU As OdbcCommand
            Try
                CmmdU = New OdbcCommand(sqltmp, odbcMysql)
                ' Parameters are added in the same order as the ?s: Password first, then idDoc.
                CmmdU.Parameters.AddWithValue("@Password", Trim(txtNueva.Text))
                CmmdU.Parameters.AddWithValue("@idDoc", Trim(cbDocumentadores.SelectedItem.indice))
                ' The affected-row count in salida is not checked, so an UPDATE that touches no
                ' rows still returns True.
                salida = CmmdU.ExecuteNonQuery
                CmmdU = Nothing
            Catch ex As Exception
                CmmdU = Nothing
                MsgBox("sql = " & Trim(sqltmp) & ", Err: " & ex.ToString)
                GoTo Cerrar
            End Try
        Else
            MsgBox("ERROR AL LEER LA TABLA DE DOCUMENTADORES")
            tbTmpU = Nothing
            GoTo Cerrar
        End If
        tbTmpU = Nothing
        Modificar_Clave = True
Cerrar:
    End Function

    ''' <summary>
    ''' Loads the chosen user's row into the shared variables that btnAceptar_Click and the rest of
    ''' the program read, and sets which password boxes are active.
    ''' </summary>
    Private Sub cbDocumentadores_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbDocumentadores.SelectedIndexChanged
        If cbDocumentadores.SelectedIndex < 0 Then Exit Sub
        Dim sql As String
        sql = "SELECT * FROM Documentadores"
        sql = sql & " WHERE idDoc = ?"
        Dim tb As DataTable = New DataTable
        Dim adp As OdbcDataAdapter
        Try
            adp = New OdbcDataAdapter(sql, odbcMysql)
            adp.SelectCommand.Parameters.AddWithValue("@idDoc", Trim(cbDocumentadores.SelectedItem.indice))
            adp.Fill(tb)
            adp.Dispose()
            adp = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' An empty result leaves the shared variables holding the previously selected user's
        ' values.
        If tb.Rows.Count = 0 Then
            MsgBox("ERROR AL LEER LA TABLA DE DOCUMENTADORES")
            tb = Nothing
            Exit Sub
        End If
        txt_Doc_id.Text = Trim(tb.Rows(0).Item("idDoc")) ' Cuardamos el id. del documentador
        ' ToString turns a NULL password into "", so this box is empty for users without a
        ' password.
        txt_Doc_pwd.Text = Trim(tb.Rows(0).Item("PASSWORD").ToString()) ' guardamos el Password correspondiente (si esta vacio)
        Nom_Usuario = Trim(tb.Rows(0).Item("nbDoc")) ' Solo el Nombre
        ' The id is padded to four digits, so 7 becomes "0007".
        Nid_Usuario = String.Format("{0:0000}", tb.Rows(0).Item("idDoc")) ' Guardamos el Id del documentador formateado a 4 digitos
        ' This check is needed because assigning DBNull directly to a String would throw.
        If IsDBNull(tb.Rows(0).Item("Password")) Then
            Pwd_Usuario = ""
        Else
            Pwd_Usuario = tb.Rows(0).Item("Password") ' guardamos el Password correspondiente (si esta vacio)
        End If
        Nivel_Usuario = tb.Rows(0).Item("NivelAcceso") ' Nivel de acceso

        ' With no stored password, the current-password box is disabled and the new-password boxes
        ' are highlighted.
        If Pwd_Usuario = "" Then ' Si esta vacio
            txtPassword.Enabled = False
            txtPassword.BackColor = Color.White
            txtNueva.BackColor = Color.LemonChiffon
            txtConfirmar.BackColor = Color.LemonChiffon
            txtNueva.Focus()
        Else
            txtPassword.Enabled = True
            txtPassword.BackColor = Color.LemonChiffon
            txtNueva.BackColor = Color.White
            txtConfirmar.BackColor = Color.White
            txtPassword.Focus()
        End If
        tb = Nothing
    End Sub

    Private Sub txtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPassword.KeyPress
        Dim Key2 As Short
        Key2 = Asc(e.KeyChar)          ' captura el ascii del caracter pulsado
        ' Enter runs the same checks as the Accept button, and the KeyPressEventArgs is passed as
        ' the EventArgs.
        If Key2 = 13 Then      ' supone que haya dado a Enter (cod. ANSI 13)
            btnAceptar_Click(sender, e)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the combo with every user, sorted by name, and each item carries the name, idDoc and
    ''' idTipoDoc that later code reads.
    ''' </summary>
    Sub Sacar_Documentadores()
        ' Clearing the combo first keeps the list from doubling if it is filled again.
        cbDocumentadores.Items.Clear()
        ' Lectura tabla de Documentadores!
        Dim sqltmp As String
        sqltmp = "SELECT * FROM Documentadores"
        sqltmp = sqltmp & " ORDER BY nbDoc"
        Dim tbTmpU As DataTable = New DataTable
        Dim adpU As OdbcDataAdapter
        Try
            adpU = New OdbcDataAdapter(sqltmp, odbcMysql)
            adpU.Fill(tbTmpU)
            adpU.Dispose()
            adpU = Nothing
        Catch ex As Exception
            MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        ' If the table is empty, the combo stays empty and Accept can never get past the selection
        ' check.
        For n = 0 To tbTmpU.Rows.Count - 1
            cbDocumentadores.Items.Add(New addLista(Trim(tbTmpU.Rows(n).Item("nbDoc")), tbTmpU.Rows(n).Item("idDoc"), tbTmpU.Rows(n).Item("idTipoDoc")))
        Next
        tbTmpU = Nothing
    End Sub

End Class
