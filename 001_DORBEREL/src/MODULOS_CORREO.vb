' Sends plain-text mail through System.Net.Mail and loads its SMTP settings and confirmation texts
' from the XML file under C:\Drasara\Config. Enviar_Correo first calls Correo_Leer_Configuracion,
' which fills the shared param_Correo fields and the module-level Asunto, Introduccion and Pie
' texts. Subject, body and server-mode recipient come from param_Enviar, which callers must fill
' beforehand. Enviar_Correo2 sends through a fixed account and host and reads no configuration.
' Sacar_Datos_Cliente_Planificar_Prueba only displays the loaded texts, so one of the two readers
' must run before it.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Net
Imports System.Net.Mail


Module Modulos_Correo

    ''' <summary>
    ''' Builds and sends one message. bCopia adds a fixed CC only in server mode. sAdjuntos is a
    ''' comma-separated list of file paths. iServidorMail picks the XML section that holds the SMTP
    ''' settings. bMsgBox controls only the success box; a failed send is always shown.
    ''' </summary>
    Public Sub Enviar_Correo(bCopia As Boolean, sAdjuntos As String, iServidorMail As Short, bMsgBox As Boolean)
        Dim message As MailMessage = New MailMessage()
        Dim Attachment As Net.Mail.Attachment
        Dim sa() As String
        Dim i As Short
        Dim SmtpAdd As SmtpClient

        ' ** Cargamos los parámetros de configuracón del envio de Correo
        Call Correo_Leer_Configuracion(iServidorMail)

        ' ** Si estamos en modo prueba
        Select Case Variables_Comunes.iModoTrabajo
            ' Working mode 1 asks for confirmation, then routes the mail to a fixed recipient
            ' chosen by the Windows user name. If the name matches neither case, no recipient is
            ' added and Send fails into the Catch below. Any mode other than 1 or 2 also leaves
            ' the message without recipients.
            Case 1  ' 1=Local ;  2=Servidor
                Variables_Comunes.SiNo = MsgBox("CORREO DE PRUEBA", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "")
                ' 7 is the Yes/No box result for No, so declining ends the call before anything is
                ' built or sent.
                If Variables_Comunes.SiNo = 7 Then Exit Sub ' Si el user elige NO, entonces no mandamos el correo 
                Select Case UCase(Usuario_Win)
                    ' Both spellings of the first user name, with Ñ and with N, map to the same
                    ' recipient.
                    Case "USUARIOÑ1", "USUARION1"
                        message.To.Add("usuario1@correo.example")
                    Case "USUARIO2"
                        message.To.Add("usuario2@correo.example")
                End Select
            Case 2
                ' Server mode sends to the trimmed sPara. MailAddressCollection.Add accepts a
                ' comma-separated list, so several recipients can be given in that one string.
                message.To.Add(Trim(Variables_publices.param_Enviar.sPara))
                If bCopia Then message.CC.Add("usuario2@correo.example")
        End Select
        message.IsBodyHtml = False
        ' The sender is parsed from the form name<address>. The display name is agencia, and the
        ' address is whatever Correo_Leer_Configuracion stored in sCuenta.
        message.From = New System.Net.Mail.MailAddress("agencia<" & Variables_publices.param_Correo.sCuenta & ">")
        message.Subject = Variables_publices.param_Enviar.sAsunto
        message.Body = Variables_publices.param_Enviar.sMensaje
        message.Priority = System.Net.Mail.MailPriority.Normal

        ' *** Si hay ficheros adjuntos los cargamos 
        If sAdjuntos <> "" Then
            ' Each comma-separated piece is used as-is as a file path, so "a.pdf,b.xls" gives two
            ' attachments, and a space after a comma stays in the path. Attachments are created
            ' before the Try, so a missing file throws to the caller instead of reaching the error
            ' box.
            sa = Split(sAdjuntos, ",")

            For i = 0 To sa.Length - 1
                Attachment = New System.Net.Mail.Attachment(sa(i))
                message.Attachments.Add(Attachment)
            Next i
        End If
        SmtpAdd = New SmtpClient
        ' ** Parametros SMTP
        SmtpAdd.Host = param_Correo.sHost
        ' Host, user and password come from the section read above. SSL is always requested, and
        ' the port is left at the SmtpClient default.
        SmtpAdd.EnableSsl = True
        SmtpAdd.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
        SmtpAdd.Credentials = New System.Net.NetworkCredential(param_Correo.sUsuario, param_Correo.sPassword)

        Try
            SmtpAdd.Send(message)
            If bMsgBox Then
                MsgBox("Correo enviado.", MsgBoxStyle.OkOnly, "OK!")
            End If

        Catch ex As Exception
            ' Any send failure, including a missing recipient, is reported here and not rethrown,
            ' so the call returns normally either way.
            MsgBox("ERROR AL ENVIAR CORREO" & vbCr & vbCr & ex.Message & ". Error: " & ex.ToString, MsgBoxStyle.OkOnly, "Error!")
        Finally
            ' Disposing the message also releases the attachment file handles opened above.
            message.Dispose()
            SmtpAdd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the prepared subject and body, with attachments, to one fixed recipient through a
    ''' fixed account and host. It ignores the XML settings and the working mode, and shows both
    ''' success and failure in a message box.
    ''' </summary>
    Public Sub Enviar_Correo2(sAdjuntos As String)
        Dim message As MailMessage = New MailMessage()
        Dim Attachment As Net.Mail.Attachment
        Dim sa() As String
        Dim i As Short

        message.To.Add("usuario2@correo.example")
        message.IsBodyHtml = False
        message.From = New System.Net.Mail.MailAddress("remitente@correo.example", "agencia", System.Text.Encoding.UTF8)
        message.Subject = Variables_publices.param_Enviar.sAsunto
        message.Body = Variables_publices.param_Enviar.sMensaje
        message.Priority = System.Net.Mail.MailPriority.Normal

        ' *** Si hay ficheros adjuntos los cargamos 
        If sAdjuntos <> "" Then
            sa = Split(sAdjuntos, ",")

            For i = 0 To sa.Length - 1
                Attachment = New System.Net.Mail.Attachment(sa(i))
                message.Attachments.Add(Attachment)
            Next i
        End If

        Dim SmtpAdd As SmtpClient
        SmtpAdd = New SmtpClient
        SmtpAdd.Host = "smtp.gmail.com"
        SmtpAdd.Credentials = New System.Net.NetworkCredential("remitente@correo.example", "PASSWORD_PLACEHOLDER")
        SmtpAdd.EnableSsl = True

        Try
            SmtpAdd.Send(message)
            MsgBox("Correo enviado.", MsgBoxStyle.OkOnly, "OK!")

        Catch ex As Exception
            ' The error is shown twice, first with the full exception text and then with just its
            ' message.
            MsgBox("ERROR AL ENVIAR CORREO" & vbCr & vbCr & ex.ToString, MsgBoxStyle.OkOnly, "Error!")
            MsgBox("ERROR AL ENVIAR CORREO" & vbCr & vbCr & ex.Message, MsgBoxStyle.OkOnly, "Error!")
        Finally
            message.Dispose()
            SmtpAdd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the XML section by server number and copies its SmtpAdd, Cuenta, Usuario and
    ''' Password values into param_Correo, then loads the confirmation texts. The return value is
    ''' always the empty string; results travel only through those shared fields. A missing node
    ''' keeps the previous value, and a load failure leaves every field untouched.
    ''' </summary>
    Public Function Correo_Leer_Configuracion(iServidorMail As Short) As String
        Dim DocXml As System.Xml.XmlDocument
        Dim ListaNodos As Xml.XmlNodeList
        Dim sParamCorreo As String = ""

        Correo_Leer_Configuracion = ""
        Select Case iServidorMail '
            Case 1
                sParamCorreo = "ParametrosMail" 'Default
            Case 2
                sParamCorreo = "ParametrosMailTelefonica" ' uso de mails catalan enero 2017 
            Case 3
                sParamCorreo = "ParametrosMail3" ' uso de mails catalan enero 2017 
            Case Else
                ' Any other number is appended to build the section name, so 5 gives
                ' ParametrosMail5.
                sParamCorreo = "ParametrosMail" & Trim(iServidorMail) 'Default
        End Select

        DocXml = New System.Xml.XmlDocument
        ' With no resolver, external entities and DTD references in the file are not fetched.
        DocXml.XmlResolver = Nothing
        Try
            DocXml.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("ERROR AL CARGAR EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml", vbCritical, "")
            Exit Function
        End Try

        '---------------------------------------------------------------------------------------------------------------------------------
        '                       Lectura de parametros de Correo 
        ListaNodos = DocXml.SelectNodes("Configuracion/" & sParamCorreo & "/SmtpAdd")
        ' Only the first matching node is read, so duplicate entries in the section are ignored.
        If ListaNodos.Count > 0 Then param_Correo.sHost = ListaNodos.Item(0).InnerText

        ListaNodos = Nothing
        ListaNodos = DocXml.SelectNodes("Configuracion/" & sParamCorreo & "/Cuenta")
        If ListaNodos.Count > 0 Then param_Correo.sCuenta = ListaNodos.Item(0).InnerText

        ListaNodos = Nothing
        ListaNodos = DocXml.SelectNodes("Configuracion/" & sParamCorreo & "/Usuario")
        If ListaNodos.Count > 0 Then param_Correo.sUsuario = ListaNodos.Item(0).InnerText


        ListaNodos = Nothing
        ListaNodos = DocXml.SelectNodes("Configuracion/" & sParamCorreo & "/Password")
        If ListaNodos.Count > 0 Then param_Correo.sPassword = ListaNodos.Item(0).InnerText

        ListaNodos = Nothing
        ' Ahora los textos de la confirmación

        ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Asunto")
        ' Reads the same confirmation texts as Correo_Leer_TextosCorreo, but without its fallback
        ' texts.
        If ListaNodos.Count > 0 Then Asunto = ListaNodos.Item(0).InnerText

        ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Introduccion")
        If ListaNodos.Count > 0 Then Introduccion = ListaNodos.Item(0).InnerText

        ListaNodos = Nothing
        ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Pie")
        If ListaNodos.Count > 0 Then Pie = ListaNodos.Item(0).InnerText

        ListaNodos = Nothing

        DocXml = Nothing

    End Function

    ''' <summary>
    ''' Reloads only the Asunto, Introduccion and Pie texts. If the file cannot be loaded nothing
    ''' changes. If reading the nodes throws, all three are set to fixed placeholder texts.
    ''' </summary>
    Public Sub Correo_Leer_TextosCorreo()
        Dim DocXml As System.Xml.XmlDocument
        Dim ListaNodos As Xml.XmlNodeList
        Dim cadena As String

        cadena = ""

        DocXml = New System.Xml.XmlDocument
        DocXml.XmlResolver = Nothing
        Try
            DocXml.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("ERROR AL CARGAR EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml", vbCritical, "")
            Exit Sub
        End Try


        Try
            '---------------------------------------------------------------------------------------------------------------------------------
            '                       Lectura de los textos 
            ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Asunto")
            If ListaNodos.Count > 0 Then Asunto = ListaNodos.Item(0).InnerText
            ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Introduccion")
            If ListaNodos.Count > 0 Then Introduccion = ListaNodos.Item(0).InnerText
            ListaNodos = Nothing
            ListaNodos = DocXml.SelectNodes("Configuracion/TextoConfirmacion/Pie")
            If ListaNodos.Count > 0 Then Pie = ListaNodos.Item(0).InnerText
            ListaNodos = Nothing
        Catch ex As Exception
            Asunto = "Texto de asunto sin configurar"     ' nuevo 13_2_2105
            Introduccion = "No hay texto Configurado"      ' nuevo 13_2_2105
            Pie = "Pie, No hay texto Configurado"          ' nuevo 13_2_2105
        End Try

        DocXml = Nothing

    End Sub


    ''' <summary>
    ''' Shows the loaded subject in one message box, then the introduction plus footer in a second.
    ''' Splitting on ### and joining the pieces strips every marker, so "Hola ###NOMBRE###," becomes
    ''' "Hola NOMBRE,".
    ''' </summary>
    Public Sub Sacar_Datos_Cliente_Planificar_Prueba()
        Dim sa() As String
        Dim cad1, cad2 As String
        Dim i As Short

        sa = Split(Asunto, "###")
        cad1 = ""
        For i = 0 To UBound(sa)
            cad1 = cad1 & sa(i)
        Next

        sa = Split(Introduccion, "###")
        cad2 = ""
        For i = 0 To UBound(sa)
            cad2 = cad2 & sa(i)
        Next

        sa = Split(Pie, "###")
        ' The footer follows a line feed and carriage return so it starts on its own line in the
        ' box.
        cad2 = cad2 & vbLf & vbCr
        For i = 0 To UBound(sa)
            cad2 = cad2 & sa(i)
        Next

        MsgBox(cad1)
        MsgBox(cad2)

    End Sub


End Module
