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

    Public Function WEB_CheckURL(ByVal my_URL As String, ByVal my_Unused As Object) As String
        Return ""
    End Function

    Public Sub init_Proxy()
    End Sub

    Public Sub WEB_InitProxy(ByVal my_Address As String, ByVal my_User As String, ByVal my_Password As String)
    End Sub

    Public Sub init_SMTP()
    End Sub

    Public Function NET_Send_Email(ByVal my_From As Net.Mail.MailAddress, ByVal my_To As Net.Mail.MailAddress, ByVal my_BCC As Net.Mail.MailAddress, ByVal my_Subject As String, ByVal my_Body As String, ByVal my_Priority As Net.Mail.MailPriority) As Boolean
        Return False
    End Function

End Module
