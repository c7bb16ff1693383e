Imports System.Linq

' The settings window: load and save, test email, proxy check, autostart.
Public Class ConfigTests

    ''' <summary>
    ''' Clicks the main window's settings button, then returns the first open Form_Config in
    ''' Application.OpenForms. If the click opened no such window, Open_Form returns Nothing and the
    ''' caller's next access fails.
    ''' </summary>
    Private Shared Function Open_Config(ByVal main As Form_Main) As Form_Config
        main.Button_Config.PerformClick()
        Return Open_Form(Of Form_Config)()
    End Function

    <Fact>
    Public Sub Settings_load_decrypted_and_save_encrypted_with_corrections()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 Config_Save("proxy", "Y", "", False)
                 Config_Save("proxyUser", my_Encrypt("proxy user", Nothing), "", False)
                 Config_Save("emailBody", "line 1<br>line 2", "", False)
                 Dim my_Config = Open_Config(my_Main)
                 Assert.True(my_Config.CK_Proxy.Checked)
                 Assert.Equal("proxy user", my_Config.TB_Proxy_User.Text)
                 Assert.Equal("line 1" & vbCrLf & "line 2", my_Config.TB_Email_Body.Text)
                 Assert.Equal("60", my_Config.TB_Retry_Seconds.Text)

                 ' The asserts below show what Save corrects. A 10-second retry is stored as "30",
                 ' a non-numeric SMTP retry as "5", and the password is trimmed. The emptied proxy
                 ' user is removed from the store, so Config_Read returns its default "missing".
                 my_Config.TB_Retry_Seconds.Text = "10"
                 my_Config.TB_SMTP_Retry.Text = "abc"
                 my_Config.TB_SMTP_Password.Text = " secret "
                 my_Config.TB_Proxy_User.Text = ""
                 ' Email alerts turned on with an empty SMTP URL must give exactly one warning box
                 ' and store alertEmail as "N". The rest of the settings are still saved.
                 my_Config.CK_SMTP_Send_Email.Checked = True
                 my_Config.TB_SMTP_URL.Text = ""
                 my_Config.Button_Save.PerformClick()
                 ' Messages.Single fails unless exactly one message box was shown during Save; the
                 ' harness timer answers it with OK.
                 Assert.StartsWith("To send email alert you should enter ALL", Messages.Single())
                 Assert.Equal("N", Config_Read("alertEmail", ""))
                 Assert.False(WM_CFG_Alert_Email)
                 Assert.Equal({"30", "5"}, {Config_Read("retrySeconds", ""), Config_Read("retryEmail", "")})
                 Assert.Equal(30, WM_CFG_RetryInterval)
                 ' The password is stored in a form other than its text, and my_Decrypt with the
                 ' same Nothing argument as my_Encrypt gives back the trimmed value.
                 Assert.NotEqual("secret", Config_Read("smtpPassword", ""))
                 Assert.Equal("secret", my_Decrypt(Config_Read("smtpPassword", ""), Nothing))
                 Assert.Equal("missing", Config_Read("proxyUser", "missing"))
                 Assert.Equal("line 1<br>line 2", Config_Read("emailBody", ""))

                 ' read back by a new window
                 my_Config = Open_Config(my_Main)
                 ' A second window reads the saved store again, so the corrections and the
                 ' decryption hold across windows, not only in the first window's fields.
                 Assert.Equal("secret", my_Config.TB_SMTP_Password.Text)
                 Assert.Equal("30", my_Config.TB_Retry_Seconds.Text)
                 ' The earlier Save warning is cleared so that Single sees only the box from the
                 ' variables button.
                 Messages.Clear()
                 my_Config.Button_Variables.PerformClick()
                 Assert.Contains("%sitename% -> site name", Messages.Single())
                 my_Config.Close()
             End Sub)
    End Sub

    <Fact>
    Public Sub A_line_typed_at_the_end_of_the_body_is_saved_on_its_line_and_read_back()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 Dim my_Config = Open_Config(my_Main)
                 ' Enter in Mono's text box puts a bare LF
                 my_Config.TB_Email_Body.Text &= vbLf & "Y"
                 ' Save is expected to turn the bare LF into "<br>" in the store. Reading it back
                 ' must then give CRLF, so the typed line keeps its place.
                 my_Config.Button_Save.PerformClick()
                 ' The default body's last placeholder is "%error%", so the appended line follows
                 ' it directly.
                 Assert.EndsWith("%error%<br>Y", Config_Read("emailBody", ""))
                 Assert.EndsWith("%error%" & vbCrLf & "Y", Open_Config(my_Main).TB_Email_Body.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Test_email_is_sent_from_the_fields_on_screen_or_says_why_not()
        ' The SMTP peer lives outside OnUI so its log can be read after the window closes. Output
        ' waits 300 ms for the printed mail.
        Using my_Smtp As Peer = Peer.Smtp()
            OnUI(Sub()
                     Dim my_Config = Open_Config(Start_Main())
                     my_Config.TB_SMTP_URL.Text = "127.0.0.1"
                     my_Config.TB_SMTP_Port.Text = my_Smtp.Port.ToString()
                     my_Config.TB_Email_FROM.Text = "monitor@example.org"
                     my_Config.TB_Email_TO.Text = ""
                     ' With the TO field empty, no connection is tried and one box explains what
                     ' is missing.
                     my_Config.Button_Test_Email.PerformClick()
                     Assert.StartsWith("Cannot send a test email: insert all the information", Messages.Last())

                     my_Config.TB_Email_TO.Text = "admin@example.org"
                     my_Config.Button_Test_Email.PerformClick()
                     Assert.Equal("Email sent", my_Config.Button_Test_Email.Text)

                     ' A malformed recipient makes the send fail with an error box. The button
                     ' must be enabled again afterwards so the user can retry.
                     my_Config.TB_Email_TO.Text = "admin example.org"
                     my_Config.Button_Test_Email.PerformClick()
                     Assert.StartsWith("Cannot send email, error:", Messages.Last())
                     Assert.True(my_Config.Button_Test_Email.Enabled)
                     my_Config.TB_Email_TO.Text = "admin@example.org"

                     my_Config.TB_SMTP_Port.Text = Peer.Free_Port().ToString()
                     my_Config.Button_Test_Email.PerformClick()
                     Assert.StartsWith("Cannot send email, error:" & vbCrLf & vbCrLf, Messages.Last())
                     Assert.NotEqual("Cannot send email, error:" & vbCrLf & vbCrLf, Messages.Last())
                     Assert.Equal(3, Messages.Count)
                     my_Config.Close()
                 End Sub)
            Assert.Contains("Subject: [My Website Monitor] test email", my_Smtp.Output)
            Assert.Contains("To: admin@example.org", my_Smtp.Output)
        End Using
    End Sub

    <Fact>
    Public Sub Verify_proxy_tells_a_failing_proxy_from_an_unreachable_test_site()
        ' a web site holding the page that a proxy request for http://www.google.com/ asks for
        Dim my_Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wm_tests", Guid.NewGuid().ToString("N"))
        ' The folder path spells out the absolute URL that the proxy passes upstream for the test
        ' page, so the site can serve it as a file.
        IO.Directory.CreateDirectory(IO.Path.Combine(my_Folder, "http:", "www.google.com:80"))
        IO.File.WriteAllText(IO.Path.Combine(my_Folder, "http:", "www.google.com:80", "index.html"), "google")
        Using my_Site As Peer = Peer.Site(my_Folder), my_Working As Peer = Peer.Proxy(my_Site.Port), my_Cut_Off As Peer = Peer.Proxy(Peer.Free_Port())
            OnUI(Sub()
                     Dim my_Config = Open_Config(Start_Main())
                     my_Config.TB_Proxy_URL.Text = "127.0.0.1"
                     For Each my_Port In {Peer.Free_Port(), my_Cut_Off.Port, my_Working.Port}
                         my_Config.TB_Proxy_Port.Text = my_Port.ToString()
                         my_Config.Button_Verify_Proxy.PerformClick()
                     Next
                     Assert.Equal({"Proxy test failed!", "Cannot contact google.com to test proxy.", "Proxy test successful!"}, Messages.ToArray())
                     my_Config.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub A_proxy_that_is_no_address_fails_as_a_proxy_and_the_checks_go_on()
        OnUI(Sub()
                 ' Nothing listens on port 1, so the site check would fail even without the proxy.
                 Dim my_Main = Start_Main(sites:=Site_Line("Local", "http://127.0.0.1:1/"))
                 Dim my_Config = Open_Config(my_Main)
                 my_Config.CK_Proxy.Checked = True
                 my_Config.TB_Proxy_Port.Text = "8250"
                 my_Config.Button_Verify_Proxy.PerformClick()
                 my_Config.Button_Save.PerformClick()
                 my_Main.TSM_Check_All.PerformClick()
                 ' The verify button gives the first box and Check All the second; both are "Proxy
                 ' error" cases, not site failures.
                 Assert.Equal({"Proxy test failed!", "Proxy error"}, Messages.ToArray())
                 Assert.Equal("PROXY ERROR", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                 ' After the proxy error the check timer must still be running, so monitoring
                 ' continues.
                 Assert.True(my_Main.Timer_CHECK.Enabled)
                 Assert.Contains("ERROR [WEB_InitProxy(:8250)]", IO.File.ReadAllText(DAT_Path & "error.log"))
             End Sub)
    End Sub

    <Fact>
    Public Sub Autostart_toggles_the_run_entry_from_the_menu_and_the_settings()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 ' Reads the value named PRG_Name under the current user's Run key. It gives
                 ' Nothing when the key or the value is absent.
                 Dim my_Registered = Function()
                                         Using my_Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                                             Return If(my_Key Is Nothing, Nothing, CStr(my_Key.GetValue(PRG_Name)))
                                         End Using
                                     End Function
                 ' The start state comes from the real registry, so every assert is relative to
                 ' my_Before. The two toggles leave the registry as it was.
                 Dim my_Before As Boolean = my_Main.TSM_Autostart.Checked
                 Assert.Equal(my_Before, my_Registered() IsNot Nothing)
                 my_Main.TSM_Autostart.PerformClick()
                 Assert.Equal(Not my_Before, my_Main.TSM_Autostart.Checked)
                 Assert.Equal(If(my_Before, Nothing, Application.ExecutablePath & " /start"), my_Registered())

                 Dim my_Config = Open_Config(my_Main)
                 Assert.Equal(Not my_Before, my_Config.CK_Autostart.Checked)
                 ' The click is raised through OnClick, because CheckBox has no PerformClick. The
                 ' asserts show the toggle applies at once to the menu item and the registry, with
                 ' no Save.
                 Raise(my_Config.CK_Autostart, "OnClick", EventArgs.Empty)
                 Assert.Equal(my_Before, my_Main.TSM_Autostart.Checked)
                 Assert.Equal(my_Before, my_Config.CK_Autostart.Checked)
                 Assert.Equal(my_Before, my_Registered() IsNot Nothing)
                 my_Config.Close()
             End Sub)
    End Sub

End Class
