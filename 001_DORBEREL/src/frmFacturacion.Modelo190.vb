' Builds the fixed-width text file for the Modelo 190 declaration from the rows of the dgvFac
' grid. The button handler asks for the fiscal year, repeating until the answer is numeric, and
' then passes that year to the generator. The generator writes one header record from row 0 and
' fixed declarant data. It then writes one record for each remaining row, padding every line to
' 500 characters. While it does so, it counts rows with missing identity or province data for a
' closing summary. Names pass through the accent-stripping function before they are written, and
' the combo-box handlers disable the export buttons when the invoice type is clicked or changed.
Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Private Sub btn_modelo190_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_modelo190.Click
        'PREGUNTO POR EL AÑO A DECLARAR
        Dim bSal As Boolean
        Dim Ejercicio As String
        Dim iEjercicio As Short

        bSal = False

        ' Repeats until a numeric year is entered. An empty answer, which includes pressing
        ' Cancel, ends the handler without generating anything. The default offered is the
        ' previous calendar year.
        While bSal = False
            Ejercicio = InputBox("Ejercicio al que corresponde la declaración", _
                                 "MODELO 190", Trim(My.Computer.Clock.LocalTime.Year - 1), -1, -1)
            If Ejercicio = "" Then
                MsgBox("NO SE GERENA NINGÚN FICHERO", MsgBoxStyle.Critical, "")
                Return
            Else
                If Not (IsNumeric(Ejercicio)) Then
                    MsgBox("EL AÑO DEBE DE SER UN VALOR NUMÉRICO", MsgBoxStyle.Exclamation, "")
                Else
                    ' The trimmed text is converted implicitly to Short before it is passed to the
                    ' generator.
                    iEjercicio = Trim(Ejercicio)
                    bSal = True
                End If
            End If
        End While

        Generar_Fichero_Modelo_190(iEjercicio)


    End Sub
    Private Sub cbTiposFAC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbTiposFAC.Click
        ' The click and the selection change disable the same three buttons, btn_Excel, btn_Cartas
        ' and btn_modelo190.
        btn_Excel.Enabled = False
        btn_Cartas.Enabled = False
        btn_modelo190.Enabled = False
    End Sub
    Private Sub cbTiposFAC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTiposFAC.SelectedIndexChanged
        btn_Excel.Enabled = False
        btn_Cartas.Enabled = False
        btn_modelo190.Enabled = False
    End Sub

    Public Sub Generar_Fichero_Modelo_190(ByVal iEjercicio As Short)
        Dim bProcesado As Boolean
        Dim FicheroSalida As String
        Dim Linea As String
        Dim Nombre As String
        Dim Empresa As String
        Dim CifOnce As String
        Dim NifIncorrecto As Short
        Dim ProvinciaIncorrecta As Short
        Dim NombreIncorrecto As Short
        Dim Apellido1Incorrecto As Short
        Dim Apellido2Incorrecto As Short
        Dim Aviso As String
        Dim Linea2 As String
        Dim k As Integer

        NifIncorrecto = 0
        ProvinciaIncorrecta = 0
        NombreIncorrecto = 0
        Apellido1Incorrecto = 0
        Apellido2Incorrecto = 0

        Aviso = ""

        FicheroSalida = "c:\Drasara\Doc\Hacienda_Modelo_190_" & Trim(iEjercicio) & ".txt"

        ' File number 1 is shared by FileOpen, PrintLine and FileClose below. The Finally block
        ' closes it even if building a record throws, so a later run can open the same number
        ' again.
        FileOpen(1, FicheroSalida, OpenMode.Output)
        Try
        Linea = Space(250)

        Linea = Space(500)
        Linea = "1"
        Linea = Linea & "190"
        Linea = Linea & Trim(iEjercicio)
        Linea = Linea & "A00000000"
        Empresa = "EMPRESA EJEMPLO, S.A."
        Linea = Linea & Empresa & Space(40 - Len(Empresa))
        Linea = Linea & "D"
        Linea = Linea & "900000000"
        Nombre = "GARCIA LOPEZ ANTONIO"
        Linea = Linea & Nombre & Space(40 - Len(Nombre))
        Linea = Linea & "0000000000000"
        Linea = Linea & "  "
        Linea = Linea & "0000000000000"
        ' The record count leaves out row 0, whose column 8 supplies the header total. A grid with
        ' 5 rows therefore declares 000000004 recipients, and the loop below writes rows 1 to 4.
        Linea = Linea & String.Format("{0:000000000}", dgvFac.RowCount - 1)
        ' Stripping both separators turns an amount with two decimals into whole hundredths:
        ' "1.234,56" becomes "123456" and is written as 000000000123456.
        Linea2 = Replace(dgvFac.Item(8, 0).Value, ",", "")
        Linea2 = Replace(Linea2, ".", "")
        Linea = Linea & " "
        Linea = Linea & String.Format("{0:000000000000000}", CInt(Linea2))
        Linea = Linea & "000000000000000"

        PrintLine(1, Linea & Space(500 - Len(Linea)))
        Linea = Space(500)

        ' Every row is written even when the checks below find missing data; the checks only feed
        ' the counters reported at the end.
        For i As Short = 1 To dgvFac.RowCount - 1

            'METEMOS EN UN MENSAJE LOS CONTRIBUYES QUE SU CIF NO CUMPLE LOS REQUISITOS DE LA HACIENDA

            If Trim(dgvFac.Item(30, i).Value) = "" Then
                NifIncorrecto = NifIncorrecto + 1
            End If
            ' A province code that is empty, "0" or "00000" is counted as missing.
            If Trim(dgvFac.Item(14, i).Value) = "" Or Trim(dgvFac.Item(14, i).Value) = "0" Or Trim(dgvFac.Item(14, i).Value) = "00000" Then
                ProvinciaIncorrecta = ProvinciaIncorrecta + 1
            End If

            bProcesado = True

            ' A lone "." counts as missing, the same as a blank value.
            If Trim(dgvFac.Item(31, i).Value) = "" Or Trim(dgvFac.Item(31, i).Value) = "." Then
                NombreIncorrecto = NombreIncorrecto + 1
            End If

            If Trim(dgvFac.Item(32, i).Value) = "" Or Trim(dgvFac.Item(32, i).Value) = "." Then
                Apellido1Incorrecto = Apellido1Incorrecto + 1
            End If

            If Trim(dgvFac.Item(33, i).Value) = "" Or Trim(dgvFac.Item(33, i).Value) = "." Then
                Apellido2Incorrecto = Apellido2Incorrecto + 1
            End If

            Linea = "2"
            Linea = Linea & "190"
            Linea = Linea & Trim(iEjercicio)
            Linea = Linea & "A00000000"

            ' A NIF of "0" or an empty NIF is written as "0" followed by eight spaces, which keeps
            ' the field nine characters wide.
            If Trim(dgvFac.Item(30, i).Value) <> "0" And Trim(dgvFac.Item(30, i).Value) <> "" Then
                ' When everything except the last character is a number it is formatted with zeros.
                ' For example, "1234567Z" is written as "01234567Z". Other IDs are left-padded with zeros.
                CifOnce = Mid(dgvFac.Item(30, i).Value, 1, Len(dgvFac.Item(30, i).Value) - 1)
                Linea = Linea & If(IsNumeric(CifOnce), String.Format("{0:00000000}", CInt(CifOnce)), CifOnce.PadLeft(8, "0"c)) & Mid(dgvFac.Item(30, i).Value, Len(dgvFac.Item(30, i).Value))
            Else
                Linea = Linea & "0" & "        "
            End If

            Linea = Linea & Space(9)

            ' Joins surname 1, surname 2 and the given name from columns 32, 33 and 31, in that
            ' order. Accents are removed afterwards and the result is upper-cased.
            Nombre = Trim(dgvFac.Item(32, i).Value) & " " & Trim(dgvFac.Item(33, i).Value) & " " & Trim(dgvFac.Item(31, i).Value)
            Nombre = Facturacion_Colaboradores_IRPF_Modelo190_Sin_Acentos(Nombre)
            ' Names longer than 40 characters are truncated.
            Nombre = Mid(Nombre, 1, 40)
            ' Padding after truncation keeps this field at exactly 40 characters.
            Linea = Linea & UCase(Nombre) & Space(40 - Len(Nombre))
            ' Takes the first two characters of column 14. Short or empty values are left-padded
            ' with zeros.
            Linea = Linea & Mid(dgvFac.Item(14, i).Value, 1, 2).PadLeft(2, "0"c)
            Linea = Linea & "G01"
            Linea = Linea & " "
            ' Columns 7 and 8 go through the same separator stripping as the header total, and
            ' each is written into a 13-digit field.
            Linea2 = Replace(dgvFac.Item(7, i).Value, ",", "")
            Linea2 = Replace(Linea2, ".", "")
            Linea = Linea & String.Format("{0:0000000000000}", CInt(Linea2))
            Linea2 = Replace(dgvFac.Item(8, i).Value, ",", "")
            Linea2 = Replace(Linea2, ".", "")
            Linea = Linea & String.Format("{0:0000000000000}", CInt(Linea2))
            Linea = Linea & " "
            Linea = Linea & "0000000000000"
            Linea = Linea & "0000000000000"
            Linea = Linea & "0000000000000"
            Linea = Linea & "0000"
            Linea = Linea & "0"
            Linea = Linea & "0000"
            Linea = Linea & "0"
            Linea = Linea & Space(9)
            Linea = Linea & "0"
            Linea = Linea & "0"

            ' Fills with zeros up to 254 characters. If the record is already that long, the loop
            ' does not run. PrintLine then pads the line with spaces to 500.
            For k = Len(Linea) + 1 To 254
                Linea = Linea & "0"
            Next k

            PrintLine(1, Linea & Space(500 - Len(Linea)))

        Next i

        Finally
            FileClose(1)
        End Try

        ' Only counters above zero add a line, so when no row is flagged the message shows just
        ' the separator under the file path.
        Aviso = "-----------------------------------------------------" & Chr(13)

        If NifIncorrecto > 0 Then
            Aviso = Aviso & "Número de NIF incorrectos: " & Trim(NifIncorrecto) & Chr(13) & Chr(13)
        End If
        If ProvinciaIncorrecta > 0 Then
            Aviso = Aviso & "Número de Provincias incorrectas: " & Trim(ProvinciaIncorrecta) & Chr(13) & Chr(13)
        End If

        If NombreIncorrecto > 0 Then
            Aviso = Aviso & "Número de Nombres incorrectos: " & Trim(NombreIncorrecto) & Chr(13) & Chr(13)
        End If

        If Apellido1Incorrecto > 0 Then
            Aviso = Aviso & "Número de Apellido 1 incorrectos: " & Trim(Apellido1Incorrecto) & Chr(13) & Chr(13)
        End If

        If Apellido2Incorrecto > 0 Then
            Aviso = Aviso & "Número de Apellido 2 incorrectos: " & Trim(Apellido2Incorrecto) & Chr(13) & Chr(13)
        End If

        MsgBox("FICHERO GENERADO: " & Chr(13) & Chr(13) & FicheroSalida & Chr(13) & Chr(13) & Aviso, MsgBoxStyle.Information, "")


    End Sub

    ''' <summary>
    ''' Quita los acentos y la dieresis para el registro del Modelo 190 (la Ñ y la Ç se quedan).
    ''' Ejemplo: "Pérez Gómez Raúl" da "Perez Gomez Raul".
    ''' </summary>
    Public Function Facturacion_Colaboradores_IRPF_Modelo190_Sin_Acentos(ByVal sTexto As String) As String
        ' The two strings are parallel and 40 characters long, so an accented character maps to
        ' the plain letter at the same index. Characters that are not found, including Ñ and Ç,
        ' pass through unchanged.
        Dim sConAcento As String = "áéíóúàèìòùäëïöüâêîôûÁÉÍÓÚÀÈÌÒÙÄËÏÖÜÂÊÎÔÛ"
        Dim sSinAcento As String = "aeiouaeiouaeiouaeiouAEIOUAEIOUAEIOUAEIOU"
        Dim sResultado As String = ""
        Dim iPos As Integer

        ' Concatenating with an empty string turns a Nothing argument into an empty string, so the
        ' loop then returns an empty result.
        For Each c As Char In sTexto & ""
            iPos = sConAcento.IndexOf(c)
            sResultado = sResultado & If(iPos >= 0, sSinAcento(iPos), c)
        Next
        Return sResultado
    End Function

End Class
