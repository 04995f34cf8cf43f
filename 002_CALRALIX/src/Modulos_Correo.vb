' Loads SMTP host, account, user and password from the shared XML configuration file into the
' fields of param_Correo.
Imports System.Net.Mail

Module Modulos_Correo

    Public Sub Enviar_Correo(ByVal bCopia As Boolean, ByVal sAsunto As String, ByVal sCuerpo As String)
        Dim msg As New System.Net.Mail.MailMessage()

    End Sub

    Public Function Correo_Leer_Configuracion() As String
        ' The returned sCodigo is not changed on either path, so the settings reach callers only
        ' through param_Correo.
        Dim sCodigo As String = ""
        Dim oXmlDocument As Xml.XmlDocument
        Dim oListaNodos As Xml.XmlNodeList

        oXmlDocument = New Xml.XmlDocument

        Try
            oXmlDocument.Load("C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml")
        Catch ex As Exception
            MsgBox("ERROR AL CARGAR EL FICHERO DE CONFIGURACIÓN" & vbCr & vbCr & _
                         "C:\Drasara\Config\CFG_MYSQL_CONNECTION.Xml", MsgBoxStyle.Critical, "")
            Return sCodigo

        End Try

        ' Each field is overwritten only when its node exists, and only the first match is taken.
        ' An absent node or a failed load leaves the earlier param_Correo value in place.
        oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosMail/SmtpAdd")
        If oListaNodos.Count > 0 Then
            param_Correo.sHost = oListaNodos.Item(0).InnerText
        End If
        oListaNodos = Nothing

        oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosMail/Cuenta")
        If oListaNodos.Count > 0 Then
            param_Correo.sCuenta = oListaNodos.Item(0).InnerText
        End If
        oListaNodos = Nothing

        oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosMail/Usuario")
        If oListaNodos.Count > 0 Then
            param_Correo.sUsuario = oListaNodos.Item(0).InnerText
        End If
        oListaNodos = Nothing

        oListaNodos = oXmlDocument.SelectNodes("Configuracion/ParametrosMail/Password")
        If oListaNodos.Count > 0 Then
            param_Correo.sPassword = oListaNodos.Item(0).InnerText
        End If
        oListaNodos = Nothing

        oXmlDocument = Nothing

        Return sCodigo

    End Function
End Module
