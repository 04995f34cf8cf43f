' Produces one RTF letter per collaborator from a template on the server drive, filling its
' placeholders with data read over ODBC. Accepting validates the year and the order, then uses
' iProcedenciaCARTAS to take one id from frmCOL or to loop over the ids of a grid. Each id goes to
' Rellenar_Carta_Colaborador, which either logs the missing fields to lstLog or reloads the
' template, replaces each placeholder through Buscar_Texto and saves the result. lstLog is cleared
' on each run, and its final count is the number of letters skipped.
Imports System.Data.Odbc

Public Class frmCartas

    Private Sub frmCartas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = frmMenu.Top
        Me.Left = frmMenu.Left

        ' A missing template only raises a message, and loading continues.
        ' Rellenar_Carta_Colaborador later loads the same path again without this check.
        If My.Computer.FileSystem.FileExists(Variables_Comunes.Unidad_Servidor & "\Drasara\BasesDatos\carta_colaboradores_irpf.rtf") Then
            txtCarta.LoadFile(Variables_Comunes.Unidad_Servidor & "\Drasara\BasesDatos\carta_colaboradores_irpf.rtf", RichTextBoxStreamType.RichText)
        Else
            MsgBox("NO PUEDE ENCONTRAR EL FICHERO:" & vbCr & vbCr & Variables_Comunes.Unidad_Servidor & "\Drasara\BasesDatos\carta_colaboradores_irpf.rtf")
        End If

        cb_Orden.Items.Clear()
        ' The blank first entry has indice 0 and counts as no choice. The values 1, 2 and 3 select
        ' both the output subfolder and the file-name pattern.
        cb_Orden.Items.Add(New addLista("", 0, 0))
        cb_Orden.Items.Add(New addLista("NIF - Apellidos, Nombre", 1, 0))
        cb_Orden.Items.Add(New addLista("Apellidos, Nombre", 2, 0))
        cb_Orden.Items.Add(New addLista("Nombre Apellidos", 3, 0))
        cb_Orden.SelectedIndex = 0

        txt_Ejercicio.Text = Trim(My.Computer.Clock.LocalTime.Year - 1)
    End Sub
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim sOrden As String

        sOrden = ""
        If Trim(txt_Ejercicio.Text) = "" Then
            MsgBox("DEBES DE INTRODUCIR EL EJERCICIO AL QUE CORRESPONDE LA DECLARACIÓN", MsgBoxStyle.Critical, "")
            Exit Sub
        End If
        If Not IsNumeric(txt_Ejercicio.Text) Then
            MsgBox("EL EJERCICIO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        If cb_Orden.SelectedIndex < 0 Then
            MsgBox("DEBES DE ELEGIR EL ORDEN EN EL QUE QUIERES SACAR LAS CARTAS")
            Exit Sub
        End If
        ' SelectedItem is typed Object, so indice is resolved by late binding at run time. VB
        ' member names are case-insensitive, which is why indice and INDICE reach the same member.
        If cb_Orden.SelectedItem.indice = 0 Then
            MsgBox("DEBES DE ELEGIR EL ORDEN EN EL QUE QUIERES SACAR LAS CARTAS")
            Exit Sub
        End If

        Select Case cb_Orden.SelectedItem.INDICE
            Case 1
                sOrden = "NIF"
            Case 2
                sOrden = "APELLIDOS"
            Case 3
                sOrden = "NOMBRE"
        End Select

        ' Output always goes under the C: drive, in a subfolder named after the chosen order. The
        ' path is built from literals, not from DIR_CARTAS.
        Call Crear_Directorios("C:", "\Drasara\Doc\cartas\" & sOrden)

        lstLog.Items.Clear()
        Select Case iProcedenciaCARTAS
            Case OPC_CARTAS_COLAB 'desde formulario de colaboradores
                ' CType throws if the text box is empty or not numeric.
                Call Rellenar_Carta_Colaborador(CType(frmCOL.txt_idColaborador.Text, Integer), "C:\Drasara\Doc\cartas\" & sOrden)
            Case OPC_CARTAS_COLAB_TODOS 'desde todos los colaboradores
                Call Sacar_Cartas_TodosColaboradores(dgvTmp, "C:\Drasara\Doc\cartas\" & sOrden)
            Case OPC_CARTAS_FACTU 'desde facturas
                Call Sacar_Cartas_Facturacion("C:\Drasara\Doc\cartas\" & sOrden)
        End Select

        MsgBox("PROCESO TERMINADO", MsgBoxStyle.Information, "")
        ' Each lstLog entry is one collaborator skipped for missing data. A failed query shows its
        ' own message and adds no entry, and an id with no row is skipped silently.
        If lstLog.Items.Count > 0 Then
            MsgBox("NO HA SACADO " & Trim(lstLog.Items.Count) & " CARTAS. VER LISTA DE ERRORES", MsgBoxStyle.Exclamation, "")
        End If
    End Sub

    Sub Sacar_Cartas_TodosColaboradores(ByVal dgvCol As DataGridView, ByVal sDirectorio As String)
        Dim i As Short

        For i = 0 To dgvCol.RowCount - 1
            Call Rellenar_Carta_Colaborador(Convert.ToInt32(dgvCol.Item(1, i).Value), sDirectorio)
        Next i
    End Sub
    Sub Sacar_Cartas_Facturacion(ByVal sDirectorio As String)
        Dim i As Short

        ' The loop starts at row 1, so row 0 of dgvFac never gets a letter. An empty cell
        ' (Nothing) converts to 0, whose query finds no row, while a DBNull cell throws.
        For i = 1 To frmFAC.dgvFac.RowCount - 1
            Call Rellenar_Carta_Colaborador(Convert.ToInt32(frmFAC.dgvFac.Item(16, i).Value), sDirectorio)
        Next i
    End Sub

    Sub Rellenar_Carta_Colaborador(ByVal idCol As Integer, ByVal sDirectorio As String)
        Dim sql As String
        Dim DtGeneral As DataTable
        Dim OdaGeneral As OdbcDataAdapter
        Dim i As Short
        Dim bCalcular As Boolean
        Dim sNombre, sListaFaltan, sNIF_CIF, sLetra, sDireccion As String

        sql = "SELECT * FROM Agencia_Colaboradores"
        sql = sql & " WHERE idColaborador = " & Trim(idCol)
        DtGeneral = New DataTable
        Try
            OdaGeneral = New OdbcDataAdapter(sql, odbcMysql)
            OdaGeneral.Fill(DtGeneral)
            OdaGeneral.Dispose()
        Catch ex As Exception
            MsgBox(", sqltmp = " & sql & ". Err: " & ex.ToString)
            Exit Sub
        End Try
        OdaGeneral = Nothing

        If DtGeneral.Rows.Count > 0 Then
            sNombre = ""
            ' Trim of a NULL column raises an exception, so these columns must hold text. With
            ' Apellido1 "A", an empty Apellido2 and Nombre "B", sNombre becomes "A , B", because
            ' the space after Apellido1 is kept.
            If Trim(DtGeneral.Rows(0).Item("Apellido1")) <> "" Then
                sNombre = sNombre & Trim(DtGeneral.Rows(0).Item("Apellido1")) & " "
            End If
            If Trim(DtGeneral.Rows(0).Item("Apellido2")) <> "" Then
                sNombre = sNombre & Trim(DtGeneral.Rows(0).Item("Apellido2"))
            End If
            If Trim(DtGeneral.Rows(0).Item("Nombre")) <> "" Then
                sNombre = sNombre & ", " & Trim(DtGeneral.Rows(0).Item("Nombre"))
            End If

            bCalcular = True
            If Trim(DtGeneral.Rows(0).Item("NIF")) = "" Then bCalcular = False
            If Trim(DtGeneral.Rows(0).Item("Direccion")) = "" Then bCalcular = False
            If Trim(DtGeneral.Rows(0).Item("Localidad")) = "" Then bCalcular = False
            If Trim(DtGeneral.Rows(0).Item("CP")) = "" Then bCalcular = False
            If Trim(DtGeneral.Rows(0).Item("Provincia")) = "" Then bCalcular = False
            If Not bCalcular Then
                i = i + 1
                sListaFaltan = sNombre & "   falta "
                If Trim(DtGeneral.Rows(0).Item("NIF")) = "" Then sListaFaltan = sListaFaltan & "-NIF"
                If Trim(DtGeneral.Rows(0).Item("Direccion")) = "" Then sListaFaltan = sListaFaltan & "-Direccion"
                If Trim(DtGeneral.Rows(0).Item("Localidad")) = "" Then sListaFaltan = sListaFaltan & "-Localidad"
                If Trim(DtGeneral.Rows(0).Item("CP")) = "" Then sListaFaltan = sListaFaltan & "-CP"
                If Trim(DtGeneral.Rows(0).Item("Provincia")) = "" Then sListaFaltan = sListaFaltan & "-Provincia"
                lstLog.Items.Add(sListaFaltan)
            Else
                ' The template is reloaded for each collaborator because the previous replacements
                ' removed the placeholders from txtCarta. Without this, later letters would be
                ' saved with the first collaborator's data.
                txtCarta.LoadFile(Variables_Comunes.Unidad_Servidor & "\Drasara\BasesDatos\carta_colaboradores_irpf.rtf", RichTextBoxStreamType.RichText)
                Me.Refresh()
                ' The NIF is split into body and last character; a numeric body is padded to eight
                ' digits. Example: "1234567Z" gives "01234567Z" in the file name, while a CIF or NIE
                ' such as "X1234567L" keeps its body as it is.
                sNIF_CIF = Mid(Trim(DtGeneral.Rows(0).Item("NIF")), 1, Len(Trim(DtGeneral.Rows(0).Item("NIF"))) - 1)
                sLetra = Mid(Trim(DtGeneral.Rows(0).Item("NIF")), Len(Trim(DtGeneral.Rows(0).Item("NIF"))))
                If IsNumeric(sNIF_CIF) Then sNIF_CIF = String.Format("{0:00000000}", CType(sNIF_CIF, Integer))

                ' Order 2 builds the same text as sNombre but puts it before the NIF; order 3 uses
                ' "Nombre Apellido1 Apellido2". SaveFile overwrites any file that already has the
                ' resulting name.
                Select Case cb_Orden.SelectedItem.indice
                    Case 1
                        Variables_Comunes.sDestino = sDirectorio & "\" & sNIF_CIF & sLetra & "_" & sNombre & ".rtf"
                    Case 2
                        Dim nw_Nombre As String
                        nw_Nombre = ""
                        If Trim(DtGeneral.Rows(0).Item("Apellido1")) <> "" Then
                            nw_Nombre = nw_Nombre & Trim(DtGeneral.Rows(0).Item("Apellido1")) & " "
                        End If
                        If Trim(DtGeneral.Rows(0).Item("Apellido2")) <> "" Then
                            nw_Nombre = nw_Nombre & Trim(DtGeneral.Rows(0).Item("Apellido2"))
                        End If
                        If Trim(DtGeneral.Rows(0).Item("Nombre")) <> "" Then
                            nw_Nombre = nw_Nombre & ", " & Trim(DtGeneral.Rows(0).Item("Nombre"))
                        End If
                        Variables_Comunes.sDestino = sDirectorio & "\" & nw_Nombre & "_" & sNIF_CIF & sLetra & ".rtf"
                    Case 3
                        Dim nw_Nombre As String
                        nw_Nombre = ""
                        If Trim(DtGeneral.Rows(0).Item("Nombre")) <> "" Then
                            nw_Nombre = Trim(DtGeneral.Rows(0).Item("Nombre")) & " "
                        End If
                        If Trim(DtGeneral.Rows(0).Item("Apellido1")) <> "" Then
                            nw_Nombre = nw_Nombre & Trim(DtGeneral.Rows(0).Item("Apellido1")) & " "
                        End If
                        If Trim(DtGeneral.Rows(0).Item("Apellido2")) <> "" Then
                            nw_Nombre = nw_Nombre & Trim(DtGeneral.Rows(0).Item("Apellido2"))
                        End If
                        Variables_Comunes.sDestino = sDirectorio & "\" & nw_Nombre & "_" & sNIF_CIF & sLetra & ".rtf"
                End Select

                ' Each call replaces only the first case-insensitive match, so a placeholder
                ' written twice in the template keeps its second copy. Text already substituted is
                ' searched as well.
                Call Buscar_Texto("&Colaborador", sNombre)
                Call Buscar_Texto("&Direccion", Trim(DtGeneral.Rows(0).Item("Direccion")))
                ' A numeric CP is padded to five digits, so 8001 becomes "08001"; a CP held as
                ' text ignores the format and passes unchanged. The postal code and Localidad
                ' share the &CP placeholder, as in "08001 - Localidad".
                sDireccion = String.Format("{0:00000}", DtGeneral.Rows(0).Item("CP"))
                sDireccion = sDireccion & " - " & Trim(DtGeneral.Rows(0).Item("Localidad"))

                Call Buscar_Texto("&CP", Trim(sDireccion))
                Call Buscar_Texto("&Provincia", Trim(DtGeneral.Rows(0).Item("Provincia")))
                Call Buscar_Texto("&Ejercicio", Trim(txt_Ejercicio.Text))
                Me.Refresh()
                txtCarta.SaveFile(Variables_Comunes.sDestino, RichTextBoxStreamType.RichText)
            End If
        End If
        DtGeneral = Nothing
    End Sub

    ''' <summary>
    ''' The replacement goes through the Clipboard, so the user's clipboard contents are replaced on
    ''' every call. Clipboard.SetText throws on an empty string, so each value passed in must be
    ''' non-empty.
    ''' </summary>
    Sub Buscar_Texto(ByVal sTextoBuscar As String, ByVal sTextoReemplazar As String)
        'Se le asigna el texto a reemplazar a la clase Clipboard
        Clipboard.SetText(sTextoReemplazar)

        'Donde se encuentra el texto en el cuerpo de la carta
        Dim SearchIndex As Integer = InStr(1, UCase(txtCarta.Text), UCase(sTextoBuscar))
        'Buscar el texto y colocar la selección sobre la palabra
        If SearchIndex > 0 Then
            ' InStr is 1-based and SelectionStart is 0-based. A match found at 15 therefore
            ' selects from 14 over the placeholder's length, and assigning SelectedText overwrites
            ' that range.
            txtCarta.SelectionStart = SearchIndex - 1
            txtCarta.SelectionLength() = Len(sTextoBuscar)
            txtCarta.SelectedText = Clipboard.GetText
        End If
    End Sub
End Class
