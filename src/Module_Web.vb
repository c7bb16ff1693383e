' Module_Web: checking a site over HTTP, the proxy and the alert emails.
Public Module Module_Web

    ' the SMTP server of the alert emails
    Public Structure STC_SMTP_Config
        Dim SMTP_Address As String
        Dim SMTP_Port As Integer
        Dim SMTP_User As String
        Dim SMTP_Password As String
        Dim SMTP_SSL As Boolean
    End Structure

    Public WEB_SMTP_Config As STC_SMTP_Config
    Public WEB_Error_Proxy As Boolean = False
    Public NET_Error_Send_EMail As String = ""

    ' the proxy of WEB_CheckURL, Nothing = direct connection
    Private WEB_Proxy As Net.IWebProxy = Nothing
    ' why the proxy given to WEB_InitProxy cannot be set up, "" = it is set up
    Private WEB_Proxy_Error As String = ""

    ' WEB_CheckURL
    ' PURPOSE: verify that a site answers over HTTP (through the proxy when one is set)
    ' IN: my_URL (STRING) site URL
    '     my_Unused (OBJECT) always Nothing in the callers
    ' OUT: (STRING) "" when the site answers; else a code letter and the error:
    '      "P" the proxy failed or cannot be set up (WEB_Error_Proxy = True), "H" HTTP error, "N" no answer, "E" other error
    Public Function WEB_CheckURL(ByVal my_URL As String, ByVal my_Unused As Object) As String
        WEB_Error_Proxy = (WEB_Proxy_Error <> "")
        If WEB_Error_Proxy Then Return "P" & WEB_Proxy_Error
        Try
            Dim my_Request As Net.HttpWebRequest = Net.WebRequest.Create(my_URL)
            my_Request.Proxy = WEB_Proxy
            my_Request.Timeout = 15000
            my_Request.UserAgent = PRG_Name
            my_Request.GetResponse().Close()
            Return ""
        Catch ex As Net.WebException
            Dim my_Response As Net.HttpWebResponse = TryCast(ex.Response, Net.HttpWebResponse)
            If WEB_Proxy IsNot Nothing AndAlso (ex.Status = Net.WebExceptionStatus.ConnectFailure Or ex.Status = Net.WebExceptionStatus.ProxyNameResolutionFailure _
                Or (my_Response IsNot Nothing AndAlso my_Response.StatusCode = Net.HttpStatusCode.ProxyAuthenticationRequired)) Then
                WEB_Error_Proxy = True
                Return "P" & ex.Message
            End If
            If my_Response IsNot Nothing Then Return "H" & ex.Message
            Return "N" & ex.Message
        Catch ex As Exception
            Return "E" & ex.Message
        End Try
    End Function

    ' init_Proxy
    ' PURPOSE: set the proxy of WEB_CheckURL from the settings (proxy = "Y")
    Public Sub init_Proxy()
        If Config_Read("proxy", "") = "Y" Then
            Dim my_Address As String = Config_Read("proxyAddress", "")
            If Config_Read("proxyPort", "") <> "" Then my_Address &= ":" & Config_Read("proxyPort", "")
            WEB_InitProxy(my_Address, my_Decrypt(Config_Read("proxyUser", ""), Nothing), my_Decrypt(Config_Read("proxyPassword", ""), Nothing))
        Else
            WEB_InitProxy("", "", "")
        End If
    End Sub

    ' WEB_InitProxy
    ' PURPOSE: set the proxy of WEB_CheckURL
    ' IN: my_Address (STRING) "host:port", "" = direct connection
    '     my_User, my_Password (STRING) credentials, "" = none
    ' A proxy that cannot be set up is logged, and WEB_CheckURL then answers "P".
    Public Sub WEB_InitProxy(ByVal my_Address As String, ByVal my_User As String, ByVal my_Password As String)
        WEB_Proxy = Nothing
        WEB_Proxy_Error = ""
        If my_Address = "" Then Exit Sub
        Try
            Dim my_Proxy As New Net.WebProxy(my_Address)
            If my_User <> "" Then my_Proxy.Credentials = New Net.NetworkCredential(my_User, my_Password)
            WEB_Proxy = my_Proxy
        Catch ex As Exception
            WEB_Proxy_Error = ex.Message
            Update_LOG("ERROR [WEB_InitProxy(" & my_Address & ")]: " & ex.Message, False, "", False)
        End Try
    End Sub

    ' init_SMTP
    ' PURPOSE: fill WEB_SMTP_Config from the settings
    Public Sub init_SMTP()
        WEB_SMTP_Config.SMTP_Address = Config_Read("smtpAddress", "")
        WEB_SMTP_Config.SMTP_Port = Val(Config_Read("smtpPort", "25"))
        WEB_SMTP_Config.SMTP_User = my_Decrypt(Config_Read("smtpUser", ""), Nothing)
        WEB_SMTP_Config.SMTP_Password = my_Decrypt(Config_Read("smtpPassword", ""), Nothing)
        WEB_SMTP_Config.SMTP_SSL = (Config_Read("smtpSSL", "") = "Y")
    End Sub

    ' NET_Send_Email
    ' PURPOSE: send an email through WEB_SMTP_Config
    ' IN: my_From, my_To (MAILADDRESS); my_BCC (MAILADDRESS) Nothing = none
    '     my_Subject, my_Body (STRING); my_Priority (MAILPRIORITY)
    ' OUT: (BOOLEAN) True when sent; else the reason is in NET_Error_Send_EMail
    Public Function NET_Send_Email(ByVal my_From As Net.Mail.MailAddress, ByVal my_To As Net.Mail.MailAddress, ByVal my_BCC As Net.Mail.MailAddress, ByVal my_Subject As String, ByVal my_Body As String, ByVal my_Priority As Net.Mail.MailPriority) As Boolean
        Try
            Using my_Mail As New Net.Mail.MailMessage(my_From, my_To)
                If my_BCC IsNot Nothing Then my_Mail.Bcc.Add(my_BCC)
                my_Mail.Subject = my_Subject
                my_Mail.Body = my_Body
                my_Mail.Priority = my_Priority
                Using my_SMTP As New Net.Mail.SmtpClient(WEB_SMTP_Config.SMTP_Address, WEB_SMTP_Config.SMTP_Port)
                    my_SMTP.EnableSsl = WEB_SMTP_Config.SMTP_SSL
                    If WEB_SMTP_Config.SMTP_User <> "" Then my_SMTP.Credentials = New Net.NetworkCredential(WEB_SMTP_Config.SMTP_User, WEB_SMTP_Config.SMTP_Password)
                    my_SMTP.Send(my_Mail)
                End Using
            End Using
            NET_Error_Send_EMail = ""
            Return True
        Catch ex As Exception
            NET_Error_Send_EMail = ex.Message
            If ex.InnerException IsNot Nothing Then NET_Error_Send_EMail &= " - " & ex.InnerException.Message
            Update_LOG("ERROR [NET_Send_Email]: " & NET_Error_Send_EMail, False, "", False)
            Return False
        End Try
    End Function

End Module
