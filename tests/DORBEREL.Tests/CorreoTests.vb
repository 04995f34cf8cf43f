Imports System.IO
Imports System.Reflection

''' <summary>
''' Mail through the local SMTP server (mail/setup.sh: STARTTLS, account of the settings file,
''' every message delivered to the mailbox /var/mail/dorberel).
''' </summary>
Public Class CorreoTests

    Public Const BUZON As String = "/var/mail/dorberel"

    ''' <summary>Waits for the messages that reach the mailbox after position lInicio.</summary>
    Public Shared Function Nuevos_Mensajes(lInicio As Long, sTexto As String) As String
        For i As Integer = 1 To 50
            Dim s As String = ""
            Using fs As New FileStream(BUZON, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                fs.Seek(lInicio, SeekOrigin.Begin)
                s = New StreamReader(fs).ReadToEnd()
            End Using
            If s.Contains(sTexto) Then Return s
            Threading.Thread.Sleep(200)
        Next
        Return ""
    End Function

    <Fact>
    Public Sub Correo_de_prueba_del_menu_llega_con_el_adjunto()
        Abrir_Base()
        Dim lInicio As Long = New FileInfo(BUZON).Length
        Dim frm As New frmMenu
        Using c As New Contestador
            GetType(frmMenu).GetMethod("Button1_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
            Assert.Contains("Correo enviado.", c.Textos)
        End Using
        frm.Dispose()

        Dim sMensaje As String = Nuevos_Mensajes(lInicio, "Prueba de envio de correo desde agencia")
        Assert.Contains("To: usuario@correo.example", sMensaje)
        Assert.Contains("usuario2@correo.example", sMensaje)
        Assert.Contains("prueba.docx", sMensaje)
    End Sub

End Class
