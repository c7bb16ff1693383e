' Loads the stored settings into the dialog's controls when it opens and writes them back when
' Save is clicked. Each direction reverses the other: Y/N flags map to checkboxes, credentials
' pass through my_Decrypt and my_Encrypt, and line breaks in the email body are stored as "<br>".
' Save also updates the shared WM_CFG globals so the running program picks up the new retry and
' alert settings at once. The proxy and email test buttons use the current, unsaved text box
' values by writing them into the shared WEB proxy and WEB_SMTP_Config state before each test.
Imports System.Net.Mail

Public Class Form_Config

    Private Sub Form_Config_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'ICON
        Me.Icon = Form_Main.Icon

        'AUTOSTART
        Me.CK_Autostart.Checked = Form_Main.TSM_Autostart.Checked

        'SYSTRAY
        If Config_Read("startMinimized", "") <> "N" Then
            ' Any stored value other than "N" checks the box, including a missing key read as
            ' empty, so start-minimized defaults to on; the proxy and email flags below need an
            ' explicit "Y" instead.
            CK_Systray.Checked = True
        Else
            CK_Systray.Checked = False
        End If

        'RETRY INTERVAL/MAX EMAIL SENDS
        TB_Retry_Seconds.Text = WM_CFG_RetryInterval
        ' These fields show the in-memory WM_CFG values, which Save assigns directly, rather than
        ' re-reading the config.
        TB_SMTP_Retry.Text = WM_CFG_MaxRetry

        'PROXY
        If Config_Read("proxy", "") = "Y" Then
            ' Only the exact value "Y" enables the proxy; a missing or any other value leaves it
            ' off.
            CK_Proxy.Checked = True
        Else
            CK_Proxy.Checked = False
        End If
        TB_Proxy_URL.Text = Config_Read("proxyAddress", "")
        TB_Proxy_Port.Text = Config_Read("proxyPort", "")
        If Config_Read("proxyUser", "") <> "" Then
            ' Decryption runs only on a non-empty stored value, so an absent credential shows
            ' blank instead of being passed to my_Decrypt.
            TB_Proxy_User.Text = my_Decrypt(Config_Read("proxyUser", ""), Nothing)
        Else
            TB_Proxy_User.Text = ""
        End If
        If Config_Read("proxyPassword", "") <> "" Then
            TB_Proxy_Password.Text = my_Decrypt(Config_Read("proxyPassword", ""), Nothing)
        Else
            TB_Proxy_Password.Text = ""
        End If


        'SMTP
        If Config_Read("alertEmail", "") = "Y" Then
            CK_SMTP_Send_Email.Checked = True
        Else
            CK_SMTP_Send_Email.Checked = False
        End If
        TB_SMTP_URL.Text = Config_Read("smtpAddress", "")
        TB_SMTP_Port.Text = Config_Read("smtpPort", "")
        If Config_Read("smtpSSL", "") = "Y" Then
            CK_SMTP_SSL.Checked = True
        Else
            CK_SMTP_SSL.Checked = False
        End If

        If Config_Read("smtpUser", "") <> "" Then
            TB_SMTP_User.Text = my_Decrypt(Config_Read("smtpUser", ""), Nothing)
        Else
            TB_SMTP_User.Text = ""
        End If
        If Config_Read("smtpPassword", "") <> "" Then
            TB_SMTP_Password.Text = my_Decrypt(Config_Read("smtpPassword", ""), Nothing)
        Else
            TB_SMTP_Password.Text = ""
        End If
        If Config_Read("smtpSSL", "") = "Y" Then
            CK_SMTP_SSL.Checked = True
        Else
            CK_SMTP_SSL.Checked = False
        End If

        TB_Email_FROM.Text = Config_Read("emailFROM", "")
        TB_Email_TO.Text = Config_Read("emailTO", "")
        TB_Email_BCC.Text = Config_Read("emailBCC", "")

        If Config_Read("emailSubject", "") <> "" Then
            ' Subject and body are overwritten only when a stored value exists; otherwise the
            ' controls keep their initial text.
            TB_Email_Subject.Text = Config_Read("emailSubject", "")
        End If
        If Config_Read("emailBody", "") <> "" Then
            ' The body is stored on one line with "<br>" marking breaks, the reverse of Save:
            ' "Site down<br>Check it" appears as two lines.
            TB_Email_Body.Text = Config_Read("emailBody", "").Replace("<br>", vbCrLf)
        End If


    End Sub

    Private Sub Button_Verify_Proxy_Click(sender As System.Object, e As System.EventArgs) Handles Button_Verify_Proxy.Click
        Dim port As String = ""
        Dim proxyTest As String
        Dim proxyText As String
        Dim proxyError As String = Nothing

        If Me.TB_Proxy_Port.Text <> "" Then
            ' The port is appended only when given, e.g. host "host" and port "8080" give
            ' "host:8080", while an empty port leaves the host unchanged.
            port = ":" & Me.TB_Proxy_Port.Text
        End If

        'init proxy
        WEB_InitProxy(Me.TB_Proxy_URL.Text & port, Me.TB_Proxy_User.Text, Me.TB_Proxy_Password.Text)

        'test proxy
        proxyTest = "http://www.google.com"
        ' The proxy set just above stays in effect after this test, even if the dialog is later
        ' cancelled.
        proxyText = WEB_CheckURL(proxyTest, proxyError)

        ' An empty result counts as success; otherwise WEB_Error_Proxy separates a proxy failure
        ' from the test site being unreachable.
        If proxyText = "" Then
            my_MsgBox("Proxy test successful!", MessageBoxIcon.Information, False)
        Else
            If WEB_Error_Proxy = True Then
                my_MsgBox("Proxy test failed!", MessageBoxIcon.Exclamation, False)
            Else
                my_MsgBox("Cannot contact google.com to test proxy.", MessageBoxIcon.Exclamation, False)
            End If
        End If
    End Sub

    Private Sub Button_Save_Click(sender As System.Object, e As System.EventArgs) Handles Button_Save.Click
        Dim retry_seconds As Integer = 0
        Dim retry_max As Integer = 0

        'verify retry seconds
        Try
            ' Blank or non-numeric text makes Convert.ToInt32 throw and falls back to 60; values
            ' below 30 are raised to 30, so "abc"→60, "10"→30, "45"→45.
            retry_seconds = Convert.ToInt32(TB_Retry_Seconds.Text)
        Catch ex As Exception
            retry_seconds = 60
        End Try
        If retry_seconds < 30 Then
            retry_seconds = 30
        End If

        'verify retry max
        Try
            ' Unparsable text falls back to 5, as does any negative number; zero is kept, so
            ' "-2"→5 and "0"→0.
            retry_max = Convert.ToInt32(TB_SMTP_Retry.Text)
        Catch ex As Exception
            retry_max = 5
        End Try
        If retry_max < 0 Then
            retry_max = 5
        End If


        'SAVE RETRY INTERVAL/MAX EMAIL SENDS
        Config_Save("retrySeconds", retry_seconds, "", False)
        Config_Save("retryEmail", retry_max, "", False)
        ' Assigning the globals lets already-running code use the new values without reading the
        ' config again.
        WM_CFG_RetryInterval = retry_seconds
        WM_CFG_MaxRetry = retry_max

        'SAVE SYSTRAY
        If CK_Systray.Checked Then
            Config_Save("startMinimized", "Y", "", False)
        Else
            Config_Save("startMinimized", "N", "", False)
        End If

        'SAVE PROXY
        If CK_Proxy.Checked Then
            Config_Save("proxy", "Y", "", False)
        Else
            Config_Save("proxy", "N", "", False)
        End If

        ' Trimmed text is written back to the boxes, so a whitespace-only entry counts as empty in
        ' the checks below.
        TB_Proxy_User.Text = TB_Proxy_User.Text.Trim()
        TB_Proxy_Password.Text = TB_Proxy_Password.Text.Trim()
        TB_Proxy_URL.Text = TB_Proxy_URL.Text.Trim()
        TB_Proxy_Port.Text = TB_Proxy_Port.Text.Trim()

        If TB_Proxy_User.Text <> "" Then
            ' A blank credential takes the other branch, which saves an empty value with True as
            ' the last argument instead of encrypting.
            Config_Save("proxyUser", my_Encrypt(TB_Proxy_User.Text, Nothing), "", False)
        Else
            Config_Save("proxyUser", "", "", True)
        End If

        If TB_Proxy_Password.Text <> "" Then
            Config_Save("proxyPassword", my_Encrypt(TB_Proxy_Password.Text, Nothing), "", False)
        Else
            Config_Save("proxyPassword", "", "", True)
        End If

        If TB_Proxy_URL.Text <> "" Then
            Config_Save("proxyAddress", TB_Proxy_URL.Text, "", False)
        Else
            Config_Save("proxyAddress", "", "", True)
        End If

        If TB_Proxy_Port.Text <> "" Then
            Config_Save("proxyPort", TB_Proxy_Port.Text, "", False)
        Else
            Config_Save("proxyPort", "", "", True)
        End If


        'SAVE EMAIL
        TB_SMTP_URL.Text = TB_SMTP_URL.Text.Trim()
        TB_SMTP_Port.Text = TB_SMTP_Port.Text.Trim()
        TB_SMTP_User.Text = TB_SMTP_User.Text.Trim()
        TB_SMTP_Password.Text = TB_SMTP_Password.Text.Trim()
        TB_Email_FROM.Text = TB_Email_FROM.Text.Trim()
        TB_Email_TO.Text = TB_Email_TO.Text.Trim()
        TB_Email_BCC.Text = TB_Email_BCC.Text.Trim()
        TB_Email_Subject.Text = TB_Email_Subject.Text.Trim()
        TB_Email_Body.Text = TB_Email_Body.Text.Trim()

        If CK_SMTP_Send_Email.Checked Then
            ' BCC, user and password are optional here. If a required field is missing, the alert
            ' checkbox is cleared, so alertEmail is saved as "N" while everything else is still
            ' saved and the form closes.
            If TB_SMTP_URL.Text = "" Or TB_SMTP_Port.Text = "" Or TB_Email_FROM.Text = "" Or TB_Email_TO.Text = "" _
             Or TB_Email_Subject.Text = "" Or TB_Email_Body.Text = "" Then
                my_MsgBox("To send email alert you should enter ALL informations in the SMTP / EMAIL config.", MessageBoxIcon.Exclamation, False)
                CK_SMTP_Send_Email.Checked = False
            End If
        End If

        If CK_SMTP_Send_Email.Checked Then
            Config_Save("alertEmail", "Y", "", False)
            ' The global flag is set from the checkbox after validation, so it matches the value
            ' just saved.
            WM_CFG_Alert_Email = True
        Else
            Config_Save("alertEmail", "N", "", False)
            WM_CFG_Alert_Email = False
        End If

        If TB_SMTP_User.Text <> "" Then
            Config_Save("smtpUser", my_Encrypt(TB_SMTP_User.Text, Nothing), "", False)
        Else
            Config_Save("smtpUser", "", "", True)
        End If

        If TB_SMTP_Password.Text <> "" Then
            Config_Save("smtpPassword", my_Encrypt(TB_SMTP_Password.Text, Nothing), "", False)
        Else
            Config_Save("smtpPassword", "", "", True)
        End If

        If TB_SMTP_URL.Text <> "" Then
            Config_Save("smtpAddress", TB_SMTP_URL.Text, "", False)
        Else
            Config_Save("smtpAddress", "", "", True)
        End If

        If TB_SMTP_Port.Text <> "" Then
            Config_Save("smtpPort", TB_SMTP_Port.Text, "", False)
        Else
            Config_Save("smtpPort", "", "", True)
        End If

        If CK_SMTP_SSL.Checked Then
            Config_Save("smtpSSL", "Y", "", False)
        Else
            Config_Save("smtpSSL", "N", "", False)
        End If

        If TB_Email_FROM.Text <> "" Then
            Config_Save("emailFROM", TB_Email_FROM.Text, "", False)
        Else
            Config_Save("emailFROM", "", "", True)
        End If

        If TB_Email_TO.Text <> "" Then
            Config_Save("emailTO", TB_Email_TO.Text, "", False)
        Else
            Config_Save("emailTO", "", "", True)
        End If

        If TB_Email_BCC.Text <> "" Then
            Config_Save("emailBCC", TB_Email_BCC.Text, "", False)
        Else
            Config_Save("emailBCC", "", "", True)
        End If

        If TB_Email_Subject.Text <> "" Then
            Config_Save("emailSubject", TB_Email_Subject.Text, "", False)
        Else
            Config_Save("emailSubject", "", "", True)
        End If

        If TB_Email_Body.Text <> "" Then
            ' Line breaks become "<br>" so the body fits one config value; Load reverses this.
            Config_Save("emailBody", TB_Email_Body.Text.Replace(vbCrLf, "<br>"), "", False)
        Else
            Config_Save("emailBody", "", "", True)
        End If

        ' The form closes only after every value is written; there is no partial-save path.
        Me.Close()

    End Sub

    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        ' Closing here writes nothing, and the next Load re-reads the stored values, so edits are
        ' discarded.
        Me.Close()
    End Sub

    Private Sub Button_Verify_Updates_Click(sender As System.Object, e As System.EventArgs)
        ' The main form's tray icon is passed along with False to WEB_CheckUpdate.
        WEB_CheckUpdate(False, Form_Main.NotifyIcon_WM)
    End Sub

    Private Sub Button_Variables_Click(sender As System.Object, e As System.EventArgs) Handles Button_Variables.Click
        ' Only lists the placeholder names; nothing in this form replaces them in the subject or
        ' body.
        my_MsgBox("%sitename% -> site name" & vbCrLf & _
                  "%siteurl% -> site URL" & vbCrLf & _
                  "%lastcheck% -> last site check" & vbCrLf & _
                  "%error% -> error message", MessageBoxIcon.Information, False)
    End Sub

    Private Sub Button_Test_Email_Click(sender As System.Object, e As System.EventArgs) Handles Button_Test_Email.Click
        Dim email_bcc As MailAddress = Nothing
        Dim smtp_port As Integer = 0

        ' Disabling the button and calling DoEvents lets the "Sending..." label repaint before the
        ' send blocks the UI thread.
        Me.Button_Test_Email.Enabled = False
        Me.Button_Test_Email.Text = "Sending..."
        Windows.Forms.Application.DoEvents()

        'init SMTP
        WEB_SMTP_Config.SMTP_Address = TB_SMTP_URL.Text
        ' TryParse leaves smtp_port at 0 when the text is not a number.
        Integer.TryParse(TB_SMTP_Port.Text, smtp_port)
        ' These assignments replace the values held in WEB_SMTP_Config with the unsaved form
        ' values, independently of the stored config.
        WEB_SMTP_Config.SMTP_Port = smtp_port
        WEB_SMTP_Config.SMTP_User = TB_SMTP_User.Text
        WEB_SMTP_Config.SMTP_Password = TB_SMTP_Password.Text
        WEB_SMTP_Config.SMTP_SSL = CK_SMTP_SSL.Checked

        If TB_SMTP_URL.Text = "" Or TB_SMTP_Port.Text = "" Or TB_Email_FROM.Text = "" Or TB_Email_TO.Text = "" Then
            my_MsgBox("Cannot send a test email: insert all the information in the SMTP config!", MessageBoxIcon.Exclamation, False)
        Else
            ' A malformed address is reported like a failed send.
            Dim email_sent As Boolean = False
            ' A MailAddress constructor throws on a malformed address; the catch stores the
            ' message in NET_Error_Send_EMail so the same dialog shows it, and email_sent stays
            ' False.
            Try
                'set the BCC if exists
                If TB_Email_BCC.Text <> "" Then email_bcc = New MailAddress(TB_Email_BCC.Text)

                'send email
                email_sent = NET_Send_Email(New MailAddress(TB_Email_FROM.Text), New MailAddress(TB_Email_TO.Text), email_bcc, _
                                            "[My Website Monitor] test email", _
                                            "Test email sent using My Website Monitor.", _
                                            MailPriority.High)
            Catch ex As Exception
                NET_Error_Send_EMail = ex.Message
            End Try
            If email_sent Then
                Me.Button_Test_Email.Text = "Email sent"
            Else
                my_MsgBox("Cannot send email, error:" & vbCrLf & vbCrLf & NET_Error_Send_EMail, _
                          MessageBoxIcon.Exclamation, False)
                ' On failure the label is reset; on success it keeps "Email sent" until the next
                ' click.
                Me.Button_Test_Email.Text = "Send a test email"
            End If

        End If
        ' Reached after either branch, so the button becomes usable again after a validation
        ' message, a failure or a success.
        Me.Button_Test_Email.Enabled = True
    End Sub

    Private Sub CK_Autostart_Click(sender As System.Object, e As System.EventArgs) Handles CK_Autostart.Click
        ' The toggle acts on the main form's menu item, then the checkbox copies that item's state
        ' so both controls show the same setting.
        AutoStartup_AddRemove(Form_Main.TSM_Autostart)
        Me.CK_Autostart.Checked = Form_Main.TSM_Autostart.Checked
    End Sub


End Class
