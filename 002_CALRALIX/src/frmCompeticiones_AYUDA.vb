' Edits the help text for classification types. On load, the combo is filled with a first entry
' whose indice is -1, meaning the full document, followed by copies of the classification entries
' in frmCom_MNTO. The entry that form has selected is then preselected. Picking an entry loads
' either an RTF file from Unidad_Servidor or the descripcion of the matching Conceptos row through
' odbcMysql. Accept writes the edited text back to the same kind of store. The style buttons
' appear only for the RTF document and toggle one style on the selection.
Imports System.Data.odbc

Public Class frmCompeticiones_AYUDA

    Private Sub frmCompeticiones_AYUDA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' INICIAMOS DATOS
        Me.Top = frmCom_MDI.Top
        Me.Left = frmCom_MDI.Left

        cb_idTipoClasificacion.Items.Clear()
        ' The -1 indice marks the whole-document entry, which every handler checks with "indice <
        ' 0".
        cb_idTipoClasificacion.Items.Add(New addLista("[DOCUMENTACIÓN COMPLETA]", -1, 0))
        For i As Int16 = 0 To frmCom_MNTO.cb_idTipoClasificacion.Items.Count - 1
            cb_idTipoClasificacion.Items.Add(New addLista(frmCom_MNTO.cb_idTipoClasificacion.Items(i).nombre, frmCom_MNTO.cb_idTipoClasificacion.Items(i).indice, frmCom_MNTO.cb_idTipoClasificacion.Items(i).indice2))
        Next

        ' Entries are matched on indice alone. Setting SelectedIndex fires SelectedIndexChanged,
        ' which loads the text at once.
        If frmCom_MNTO.cb_idTipoClasificacion.SelectedIndex >= 0 Then
            For i As Int16 = 0 To cb_idTipoClasificacion.Items.Count - 1
                If frmCom_MNTO.cb_idTipoClasificacion.SelectedItem.indice = cb_idTipoClasificacion.Items(i).indice Then
                    cb_idTipoClasificacion.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub cb_idTipoClasificacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_idTipoClasificacion.SelectedIndexChanged
        ' INICIAMOS DATOS
        sTextoAyuda = ""
        ' The style buttons are hidden first, so they stay visible only when the RTF document is
        ' loaded.
        btn_Negrita.Visible = False
        btn_Italica.Visible = False
        btn_Subrayado.Visible = False
        If cb_idTipoClasificacion.SelectedIndex >= 0 Then
            If cb_idTipoClasificacion.SelectedItem.indice < 0 Then
                RichTextBox.LoadFile(Unidad_Servidor & "\drasara\Config\TiposClasificaciones.rtf")
                btn_Negrita.Visible = True
                btn_Italica.Visible = True
                btn_Subrayado.Visible = True
            Else
                ' Database descriptions are plain text, so the box is reset to a single 11-point
                ' regular font before Text is assigned.
                RichTextBox.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                Dim sqltmp As String = "SELECT * FROM Conceptos"
                sqltmp = sqltmp & " WHERE idTipo = 10"
                Dim sIdConcepto As String = Trim(cb_idTipoClasificacion.SelectedItem.indice)
                ' ODBC binds "?" markers by position, so the "@idConcepto" name given below has no
                ' effect on the binding.
                sqltmp = sqltmp & "   AND idConcepto = ?"
                sTextoAyuda = ""
                Dim DataAdap As OdbcDataAdapter
                Dim TableRs As DataTable
                TableRs = New DataTable
                Try
                    DataAdap = New OdbcDataAdapter(sqltmp, odbcMysql)
                    DataAdap.SelectCommand.Parameters.AddWithValue("@idConcepto", sIdConcepto)
                    DataAdap.Fill(TableRs)
                    DataAdap.Dispose() ' liberamos recursos
                Catch ex As Exception
                    MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                    ' If the query fails, the box keeps whatever it showed before.
                    Exit Sub
                End Try
                ' When no row matches, the previous content stays in the box. For example, the RTF
                ' document would remain shown under a concept entry.
                If TableRs.Rows.Count > 0 Then
                    RichTextBox.Text = TableRs.Rows(0).Item("descripcion")
                End If
                TableRs = Nothing
            End If
        End If

    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If cb_idTipoClasificacion.SelectedIndex < 0 Then
            MsgBox("DEBE DE INTRODUCIR EL TIPO DE CLASIFICACIÓN", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If
        ' SaveFile writes the full RTF, keeping bold, italic and underline. Database rows receive
        ' only the unformatted Text.
        If cb_idTipoClasificacion.SelectedItem.indice < 0 Then
            RichTextBox.SaveFile(Unidad_Servidor & "\Documentacion\Clasificaciones\TiposClasificaciones.rtf")
        Else
            Dim sqltmp As String = "SELECT * FROM Conceptos"
            sqltmp = sqltmp & " WHERE idTipo = 10"
            Dim sIdConcepto As String = Trim(cb_idTipoClasificacion.SelectedItem.indice)
            sqltmp = sqltmp & "   AND idConcepto = ?"
            Dim DataAdap As OdbcDataAdapter
            Dim TableRs As DataSet
            Dim comm_builder As OdbcCommandBuilder
            Try
                DataAdap = New OdbcDataAdapter(sqltmp, odbcMysql)
                DataAdap.SelectCommand.Parameters.AddWithValue("@idConcepto", sIdConcepto)
                ' The command builder generates the UPDATE that DataAdap.Update runs, based on the
                ' SELECT above.
                comm_builder = New OdbcCommandBuilder(DataAdap)

                TableRs = New DataSet()
                DataAdap.Fill(TableRs)
            Catch ex As Exception
                MsgBox(", sqltmp = " & sqltmp & ". Err: " & ex.ToString)
                Exit Sub
            End Try
            ' Only the first returned row gets the new text, and only the descripcion column
            ' changes.
            If TableRs.Tables(0).Rows.Count > 0 Then
                TableRs.Tables(0).Rows(0).Item("descripcion") = RichTextBox.Text
                Try
                    DataAdap.Update(TableRs)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
            DataAdap = Nothing
            TableRs = Nothing

        End If
        MsgBox("DOCUMENTACIÓN MODIFICADA" & Chr(13) & Chr(13) & "RECUERDA HACER LOS MISMOS CAMBIOS EN EL DOCUMENTO ORIGINAL", vbOKOnly + vbInformation, "")
    End Sub

    Private Sub btn_Negrita_Click(sender As Object, e As EventArgs) Handles btn_Negrita.Click
        ' SelectionFont is Nothing when the selection spans more than one font, so the style
        ' cannot be toggled.
        If RichTextBox.SelectionFont Is Nothing Then
            MsgBox("DEBES DE SELECCIONAR UN TEXTO", vbInformation, "")
            Exit Sub
        End If
        Dim r = RichTextBox.SelectionFont.FontFamily
        Dim fs As FontStyle
        ' The toggled style starts from either Regular or Bold, and the other two styles are ORed
        ' back in. For example, a bold italic selection becomes Regular Or Italic, which is plain
        ' italic.
        fs = If(RichTextBox.SelectionFont.Bold, FontStyle.Regular, FontStyle.Bold)
        If RichTextBox.SelectionFont.Italic = True Then fs = fs Or FontStyle.Italic
        If RichTextBox.SelectionFont.Underline = True Then fs = fs Or FontStyle.Underline
        RichTextBox.SelectionFont = New System.Drawing.Font(r, RichTextBox.SelectionFont.Size, fs)

    End Sub

    Private Sub btn_Italica_Click(sender As Object, e As EventArgs) Handles btn_Italica.Click
        If RichTextBox.SelectionFont Is Nothing Then
            MsgBox("DEBES DE SELECCIONAR UN TEXTO", vbInformation, "")
            Exit Sub
        End If
        Dim r = RichTextBox.SelectionFont.FontFamily
        Dim fs As FontStyle
        ' Uses the same toggle pattern with italic: an italic underlined selection becomes Regular
        ' Or Underline.
        fs = If(RichTextBox.SelectionFont.Italic, FontStyle.Regular, FontStyle.Italic)
        If RichTextBox.SelectionFont.Bold = True Then fs = fs Or FontStyle.Bold
        If RichTextBox.SelectionFont.Underline = True Then fs = fs Or FontStyle.Underline
        RichTextBox.SelectionFont = New System.Drawing.Font(r, RichTextBox.SelectionFont.Size, fs)
    End Sub

    Private Sub btn_Subrayado_Click(sender As Object, e As EventArgs) Handles btn_Subrayado.Click
        If RichTextBox.SelectionFont Is Nothing Then
            MsgBox("DEBES DE SELECCIONAR UN TEXTO", vbInformation, "")
        Else
            Dim r = RichTextBox.SelectionFont.FontFamily
            Dim fs As FontStyle
            ' An underlined bold selection becomes Regular Or Bold, so the underline is removed
            ' and the bold kept.
            fs = If(RichTextBox.SelectionFont.Underline, FontStyle.Regular, FontStyle.Underline)
            If RichTextBox.SelectionFont.Bold = True Then fs = fs Or FontStyle.Bold
            If RichTextBox.SelectionFont.Italic = True Then fs = fs Or FontStyle.Italic
            RichTextBox.SelectionFont = New System.Drawing.Font(r, RichTextBox.SelectionFont.Size, fs)
        End If
        ' Unlike bold and italic, this handler collapses the selection to the start of the text
        ' after toggling. Repeating the toggle therefore needs a new selection.
        RichTextBox.SelectionStart = 0
        RichTextBox.SelectionLength = 0
    End Sub

End Class
