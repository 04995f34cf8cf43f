''' <summary>
''' Lets the user pick one or more calendar files, lists their paths in a yes/no confirmation and,
''' if confirmed, passes each path in turn to CargarCalendarioGarbeto while a wait cursor shows; the
''' form centers on its parent when loaded and closes from its exit button.
''' </summary>
Public Class FrmCargaCNC
    Private Sub FrmCargaCNC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterToParent()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim vector_archivos As String()
        Dim indice_archivos As Int16
        Dim lista_archivos As String = ""
        ' Only files whose names begin with CNC are offered.
        OpenFileDialog1.Filter = "(CNC*.Xml*)|CNC*.*"
        OpenFileDialog1.InitialDirectory = "C:\drasara\xml"
        ' Allow the user to select multiple files.
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            vector_archivos = OpenFileDialog1.FileNames
            For indice_archivos = 0 To UBound(vector_archivos)
                ' The empty check keeps a separator off the front, so choosing a.xml and b.xml
                ' gives "a.xml, b.xml".
                If lista_archivos = "" Then
                    lista_archivos = vector_archivos(indice_archivos)
                Else
                    lista_archivos = lista_archivos & ", " & vector_archivos(indice_archivos)
                End If
            Next
            If MsgBox("Se va a cargas la siguiente lista de ficheros de calendario, confirma que quieres cargarlos. Lista de archivos: " & lista_archivos, vbYesNo, "Atención") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' Files load one at a time in the order the dialog returned them.
                For indice_archivos = 0 To UBound(vector_archivos)
                    CargarCalendarioGarbeto(vector_archivos(indice_archivos))
                Next
                Me.Cursor = Cursors.Default
                MsgBox("Carga de calendarios realizada.", vbInformation, "Atención")
            End If
        End If

    End Sub


End Class
