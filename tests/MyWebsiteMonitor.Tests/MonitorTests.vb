Imports System.Linq

' Monitoring (Timer_CHECK through Check all / Check site), the last error and the mail alerts.
Public Class MonitorTests

    ''' <summary>
    ''' A unique temporary folder holding index.html, so http.server answers "/" with that page and
    ''' status 200.
    ''' </summary>
    Private Shared Function Site_Folder() As String
        Dim my_Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wm_tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(my_Folder)
        IO.File.WriteAllText(IO.Path.Combine(my_Folder, "index.html"), "<html>up</html>")
        Return my_Folder
    End Function

    <Fact>
    Public Sub Check_marks_a_site_up_down_and_back_online()
        Dim my_Folder As String = Site_Folder()
        Dim my_Site As Peer = Peer.Site(my_Folder)
        Dim my_URL As String = "http://127.0.0.1:" & my_Site.Port & "/"
        OnUI(Sub()
                 Dim my_Main = Start_Main(sites:=Site_Line("Local", my_URL))
                 ' Check All runs the check before returning, which lets the asserts read the row
                 ' straight away.
                 my_Main.TSM_Check_All.PerformClick()
                 Dim my_Row = my_Main.ListView_Monitor.Items(0)
                 Assert.Equal("OK", my_Row.SubItems(2).Text)
                 Assert.Equal(Color.GreenYellow, my_Row.BackColor)
                 Assert.Equal(STC_Status_MSG.s_Monitoring, my_Main.Label_Status.Text)
                 Assert.Contains("#laststatus#OK#", Sites_File().Single())
                 ' The list's last-check column must match the #lastcheck# field written to the
                 ' sites file.
                 Assert.Equal(my_Row.SubItems(4).Text, Parse_Page_Data(Sites_File().Single(), "#lastcheck#|#", False, False, False, True))

                 ' no answer at all
                 my_Site.Dispose()
                 my_Main.TSM_Check_All.PerformClick()
                 Assert.Equal("DOWN (1)", my_Row.SubItems(2).Text)
                 Assert.Equal(Color.OrangeRed, my_Row.BackColor)
                 Assert.Contains("WARNING site down: Local - " & my_URL, my_Main.TextBox_VLOG.Text)
                 Assert.True(my_Main.Timer_Blink.Enabled)
                 Assert.Contains("#laststatus#DOWN (1)#", Sites_File().Single())
                 Assert.Equal(Now.AddSeconds(WM_CFG_RetryInterval).ToString("yyyy-MM-dd HH:mm"), Convert_stringDate_to_DateTime(my_Row.SubItems(5).Text).ToString("yyyy-MM-dd HH:mm"))

                 ' the last error, then back online
                 Right_Click(my_Main)
                 ' Right_Click selected row 0, so the menu item acts on this site. Its last error
                 ' must be a real message, not "no errors found".
                 my_Main.TSM_Show_Site_Error.PerformClick()
                 Assert.Contains("Site error: ", Messages.Last())
                 Assert.DoesNotContain("no errors found", Messages.Last())
                 ' The port is taken from the URL so the restarted server answers at the address
                 ' the site list holds.
                 my_Site = Peer.Site(my_Folder, New Uri(my_URL).Port)
                 my_Main.TSM_Check_Site.PerformClick()
                 Assert.Equal("OK", my_Row.SubItems(2).Text)
                 Assert.Contains("Site back online: Local", my_Main.TextBox_VLOG.Text)
                 ' Once the only down site is back, the blink timer stops.
                 Assert.False(my_Main.Timer_Blink.Enabled)
             End Sub)
        my_Site.Dispose()
    End Sub

    <Fact>
    Public Sub An_HTTP_error_is_down_after_four_tries_and_no_error_reads_no_errors_found()
        Using my_Site As Peer = Peer.Site(Site_Folder())
            OnUI(Sub()
                     Dim my_Main = Start_Main(sites:=Site_Line("Missing", "http://127.0.0.1:" & my_Site.Port & "/missing.html"))
                     Right_Click(my_Main)
                     my_Main.TSM_Show_Site_Error.PerformClick()
                     ' Before any check has run, the site has no recorded error.
                     Assert.Contains("Site error: no errors found!", Messages.Single())
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("DOWN (1)", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                 End Sub)
            ' The site's log shows four 404 GETs from the single Check All. So one check tries
            ' four times before the row reads "DOWN (1)".
            Assert.Equal(4, System.Text.RegularExpressions.Regex.Matches(my_Site.Output, "GET /missing.html HTTP/1.[01]"" 404").Count)
        End Using
    End Sub

    <Fact>
    Public Sub Check_goes_through_the_proxy_and_a_dead_proxy_is_no_site_failure()
        ' the proxy is skipped for loopback addresses: the site is named by the host name
        Using my_Site As Peer = Peer.Site(Site_Folder()), my_Proxy As Peer = Peer.Proxy()
            Dim my_URL As String = "http://" & Net.Dns.GetHostName() & ":" & my_Site.Port & "/"
            OnUI(Sub()
                     Dim my_Main = Start_Main(config:="startMinimized=N" & vbLf & "proxy=Y" & vbLf & "proxyAddress=127.0.0.1" & vbLf & "proxyPort=" & my_Proxy.Port,
                                              sites:=Site_Line("Local", my_URL))
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("OK", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)

                     ' The next check reads the changed port from the store and meets a proxy that
                     ' is not there.
                     Config_Save("proxyPort", Peer.Free_Port().ToString(), "", False)
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("Proxy error", Messages.Single())
                     Assert.Equal("PROXY ERROR", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     ' s_Retry stays 0, so a proxy failure does not count toward the site's down
                     ' count or its alerts.
                     Assert.Equal(0, WM_SiteData(0).s_Retry)
                 End Sub)
            Assert.Contains("GET " & my_URL, my_Proxy.Output)
        End Using
    End Sub

    <Fact>
    Public Sub Mail_alerts_go_out_once_when_down_and_once_when_back()
        Dim my_Folder As String = Site_Folder()
        Dim my_Port As Integer = Peer.Free_Port()
        Dim my_Site As Peer = Nothing
        Using my_Smtp As Peer = Peer.Smtp()
            OnUI(Sub()
                     Dim my_Main = Start_Main(config:=String.Join(vbLf, "startMinimized=N", "alertEmail=Y", "retryEmail=2", "smtpAddress=127.0.0.1", "smtpPort=" & my_Smtp.Port,
                                                                   "emailFROM=monitor@example.org", "emailTO=admin@example.org", "emailSubject=%sitename% is down",
                                                                   "emailBody=%siteurl% failed: %error%<br>checked %lastcheck%"),
                                              sites:=Site_Line("Local", "http://127.0.0.1:" & my_Port & "/"))
                     For my_Check As Integer = 1 To 3
                         my_Main.TSM_Check_All.PerformClick()
                     Next
                     Assert.Equal("DOWN (3) (email sent)", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     Assert.Equal(1, System.Text.RegularExpressions.Regex.Matches(my_Main.TextBox_VLOG.Text, "Alert email sent: Local").Count)
                     ' a proxy failure is no sign that the site is back
                     Config_Save("proxy", "Y", "", False)
                     Config_Save("proxyAddress", "127.0.0.1", "", False)
                     Config_Save("proxyPort", Peer.Free_Port().ToString(), "", False)
                     ' The proxy port is free, so the check fails as a proxy error. The site's
                     ' down state must not be taken as recovered.
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("PROXY ERROR", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     Assert.DoesNotContain("Email 'site back online' sent", my_Main.TextBox_VLOG.Text)
                     Config_Save("proxy", "N", "", False)
                     my_Site = Peer.Site(my_Folder, my_Port)
                     ' After the restart, two checks are needed before the asserts. Only one
                     ' back-online mail may appear in the log.
                     my_Main.TSM_Check_All.PerformClick()
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("OK", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     Assert.Equal(1, System.Text.RegularExpressions.Regex.Matches(my_Main.TextBox_VLOG.Text, "Email 'site back online' sent").Count)

                     ' a malformed address: the alert fails and the checks go on
                     Config_Save("emailTO", "admin example.org", "", False)
                     ' The site is stopped again with the malformed recipient in place, so the
                     ' second failure tries an alert that fails to send.
                     my_Site.Dispose()
                     my_Main.TSM_Check_All.PerformClick()
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("DOWN (2) (email NOT sent - error)", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     my_Main.TSM_Check_All.PerformClick()
                     Assert.Equal("DOWN (3) (email NOT sent - error)", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                     ' The failed mail must not stop the check timer.
                     Assert.True(my_Main.Timer_CHECK.Enabled)
                 End Sub)
            Dim my_Mails As String = my_Smtp.Output
            ' The server received exactly two mails, the down alert and the back-online notice;
            ' the malformed address added none.
            Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(my_Mails, "MESSAGE FOLLOWS").Count)
            Assert.Contains("Subject: Local is down", my_Mails)
            Assert.Contains("http://127.0.0.1:" & my_Port & "/ failed: ", my_Mails)
            Assert.Contains("Subject: [My Website Monitor] Site back online: http://127.0.0.1:" & my_Port & "/", my_Mails)
            ' Every %name% placeholder in the subject and body was replaced before sending.
            Assert.DoesNotContain("%", my_Mails)
        End Using
    End Sub

End Class
