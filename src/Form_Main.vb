Imports System.Windows.Forms

Public Class Form_Main

    Dim FRM_Visible As Boolean
    Dim PRV_Timer_CKUPD As Integer = 0
    Dim PRV_Sites_Down As Boolean = False
    Dim PRV_SysTray_Blank As Boolean = False

    Private Sub Form_Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only an explicit exit, a Windows shutdown or Task Manager really closes the form; any
        ' other close only hides it.
        If PRG_Exit Or e.CloseReason = CloseReason.WindowsShutDown Or e.CloseReason = CloseReason.TaskManagerClosing Then
            Update_VLOG(TextBox_VLOG, PRG_Title & " - application closed", True)
            Update_VLOG(TextBox_VLOG, "", True)
            ' Under Mono a tray icon left to the finalizer fails once the display is gone, and the program does not end.
            NotifyIcon_WM.Dispose()
        Else
            ' simulate minimize to systray instead of close when user click [X]
            Hide_Form(Me)
            NotifyIcon_WM.ShowBalloonTip(2000, PRG_Name, "Application has been minimized to systray", ToolTipIcon.None)
            e.Cancel = True ' do not continue the closing process if the user didn't select exit from the systray
        End If
    End Sub

    Private Sub Form_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init_PRG_Data(Application.ExecutablePath & " /start")

        ' verify if the user has admin rights
        Admin_Rights_Check()

        NotifyIcon_WM.Text = PRG_Title
        Me.Text = PRG_Title

        ' init variables
        DAT_VLOG = DAT_Path & "website_monitor.log"
        DAT_MPS_Config = DAT_Path & "websitedata.ini"

        WM_Monitoring = False
        Label_Status.Text = "INITIALIZING"
        ListView_Monitor.Items.Clear()

        ' verify if the user is trying to start the application minimized
        If My.Application.CommandLineArgs.Count > 0 And Not Config_Read("startMinimized", "") = "N" Then
            Hide_Form(Me)
            TSM_Minimize.Checked = True
        End If

        ' init the proxy server if available
        init_Proxy()

        ' verify autostartup status
        AutoStartup_Verify(TSM_Autostart)

        ' hide donate links
        Label_Donate.Visible = False
        Label_Unregistered.Visible = False
        PB_Donate.Visible = False

        ' init view
        TextBox_VLOG.Text = "Initializing - please wait"
        ListView_Monitor.Items.Add("INITIALIZING").SubItems.Add("please wait")

        ' show form while loading
        Me.Show()
        ' The form is painted before the update check and site loading, which block the UI thread.
        Application.DoEvents()

        ' check for updates
        PRG_CheckUpdates(False)

        WEB_Verify_MD5_EXE()

        ' init donate
        Donate_Check(PRG_Donate_Days)
        Donate_Set()

        ' init emails
        init_SMTP()

        ' init sitedata
        init_SiteData()

        ' start the timers
        TextBox_VLOG.Text = ""
        Update_VLOG(TextBox_VLOG, PRG_Title & " - application started", True)

        ' enable the timer for checking sites status
        Timer_CHECK.Enabled = True

        ' application is started
        PRG_Loading = False
        PRG_Loaded = True
        ' An exit requested while loading is carried out only now that the loading flags are set.
        If PRG_Exit Then
            Try
                Application.Exit()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Sub Donate_Set()
        If PRG_Donate Then
            Me.Text = PRG_Title & " - Registered version"
            Label_Donate.Visible = False
            Label_Unregistered.Visible = False
            PB_Donate.Visible = False
        Else
            Label_Donate.Visible = True
            Label_Unregistered.Visible = True
            PB_Donate.Visible = True
        End If
    End Sub

    Private Sub Timer_Update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        ' every 30 seconds - verify for updates & check donate

        Try
            ' The timer is stopped during the tick and restarted only through my_Enabled. Once the
            ' stats page has been requested it stays off.
            Timer_Update.Enabled = False
            Timer_Update.Interval = 30000
            Dim my_Enabled As Boolean = True

            ' incrementing the counters
            GLB_Timer_CK_count += 1

            ' The counter is shared by both phases. Updates are checked on ticks 1 to 11 at most
            ' (about 5.5 min at 30 s), and the stats request then goes out when the network is
            ' available or from tick 6 on.
            If GLB_Timer_CK_onlyStats Then
                ' only check for stat
                If My.Computer.Network.IsAvailable Or GLB_Timer_CK_count > 5 Then
                    ' check for statistics
                    my_Enabled = False
                    WebBrowser_Stats.Navigate(WEB_Generate_Stats_URL())

                    ' donate check
                    If PRG_Donate_Last_State = "E" Or PRG_Donate_Last_State = "" Then
                        Dim my_Donate As Boolean = PRG_Donate
                        Donate_Check(PRG_Donate_Days)
                        If my_Donate <> PRG_Donate Then Donate_Set()
                    End If
                End If
            Else
                ' check for updates (only if not found already, and with check network = true & silent = true)
                If WEB_CheckUpdate(True, Nothing) Then
                    GLB_Timer_CK_onlyStats = True
                Else
                    If GLB_Timer_CK_count > 10 Then GLB_Timer_CK_onlyStats = True
                End If
            End If
            Timer_Update.Enabled = my_Enabled

        Catch ex As Exception
            Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Setting PRG_Exit first keeps FormClosing from cancelling the close.
    ''' </summary>
    Private Sub Timer_Close_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        Try
            PRG_Exit = True
            Application.Exit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This rebuilds WM_SiteData and the list from the site file. Afterwards the array always has
    ''' at least one element, and a single element with an empty URL means "no sites" (tested in
    ''' Timer_CHECK_Tick and Button_Add_Site_Click). The check timer is off while rebuilding and is
    ''' re-enabled on every path.
    ''' </summary>
    Sub init_SiteData()
        'verify if the file exists
        Timer_CHECK.Enabled = False
        ' This leaves one default element. Its URL is Nothing, which VB compares as equal to "",
        ' so a missing file reads as no sites.
        ReDim WM_SiteData(0)
        ListView_Monitor.Items.Clear()
        If Not IO.File.Exists(DAT_MPS_Config) Then
            Timer_CHECK.Enabled = True
            Exit Sub
        End If

        ' read website file
        Try
            ' load file
            Dim my_WebsiteFile() As String = Config_MPS_Read("").Split(vbLf)
            Dim my_Line As String = ""
            Dim my_Site_SECT As Integer = -1
            Dim my_SiteSaved As Boolean = False

            ' start read data
            For Each my_Line In my_WebsiteFile
                If Not Trim(my_Line) = "" Then
                    ' read site data
                    Dim my_SiteName As String = Parse_Page_Data(my_Line, "#sitename#|#", False, False, False, True)
                    Dim my_SiteURL As String = Parse_Page_Data(my_Line, "#siteurl#|#", False, False, False, True)
                    Dim my_LastStatus As String = Parse_Page_Data(my_Line, "#laststatus#|#", False, False, False, True)
                    Dim my_PingTime As String = Parse_Page_Data(my_Line, "#pingtime#|#", False, False, False, True)
                    Dim my_PingStatus As String = Parse_Page_Data(my_Line, "#pingstatus#|#", False, False, False, True)
                    Dim my_LastCheck As String = Parse_Page_Data(my_Line, "#lastcheck#|#", False, False, False, True)
                    Dim my_NextCheck As String = Parse_Page_Data(my_Line, "#nextcheck#|#", False, False, False, True)
                    Dim my_CheckInterval As String = Parse_Page_Data(my_Line, "#checkinterval#|#", False, False, False, True)

                    If Not my_SiteName = "" And Not my_SiteURL = "" Then
                        ' redim to store next website
                        my_Site_SECT += 1
                        my_SiteSaved = True
                        ReDim Preserve WM_SiteData(my_Site_SECT)

                        ' check if website has "http://" at the begin
                        If Not (my_SiteURL.ToUpper.StartsWith("HTTP://") Or my_SiteURL.ToUpper.StartsWith("HTTPS://")) Then my_SiteURL = "http://" & my_SiteURL

                        ' initialize the structure
                        WM_SiteData(my_Site_SECT).s_SiteName = my_SiteName
                        WM_SiteData(my_Site_SECT).s_SiteURL = my_SiteURL
                        WM_SiteData(my_Site_SECT).s_Status = my_LastStatus
                        WM_SiteData(my_Site_SECT).s_PingTime = my_PingTime
                        WM_SiteData(my_Site_SECT).s_PingStatus = my_PingStatus
                        WM_SiteData(my_Site_SECT).s_LastCheck = Convert_stringDate_to_DateTime(my_LastCheck)
                        WM_SiteData(my_Site_SECT).s_NextCheck = Convert_stringDate_to_DateTime(my_NextCheck)
                        ' An empty or non-numeric interval throws here. The catch below then ends
                        ' the whole load, and sites read before this line stay loaded.
                        WM_SiteData(my_Site_SECT).s_CheckInterval = Convert.ToInt32(my_CheckInterval)
                        WM_SiteData(my_Site_SECT).s_EmailKOSent = False
                        WM_SiteData(my_Site_SECT).s_EmailOKSent = False
                        WM_SiteData(my_Site_SECT).s_Retry = 0
                        WM_SiteData(my_Site_SECT).s_ErrorDetails = ""

                        ' view data
                        Dim MyLV_Item As New ListViewItem
                        Dim MyLV_SubItem As New ListViewItem.ListViewSubItem

                        MyLV_Item.Text = WM_SiteData(my_Site_SECT).s_SiteName
                        ' The URL in Tag identifies the row. update_Item_Monitor, the context menu
                        ' and find_Site_ID all look up the site by it.
                        MyLV_Item.Tag = WM_SiteData(my_Site_SECT).s_SiteURL
                        MyLV_Item.SubItems.Add(WM_SiteData(my_Site_SECT).s_SiteURL)
                        MyLV_Item.SubItems.Add(WM_SiteData(my_Site_SECT).s_Status)
                        If WM_SiteData(my_Site_SECT).s_PingStatus = "" Then
                            If WM_SiteData(my_Site_SECT).s_PingTime <> "" Then
                                MyLV_Item.SubItems.Add(WM_SiteData(my_Site_SECT).s_PingTime & " ms")
                            Else
                                MyLV_Item.SubItems.Add("")
                            End If
                        Else
                            MyLV_Item.SubItems.Add(WM_SiteData(my_Site_SECT).s_PingStatus)
                        End If
                        If my_LastCheck = "" Then
                            MyLV_Item.SubItems.Add("")
                        Else
                            MyLV_Item.SubItems.Add(Convert_Date_to_String(WM_SiteData(my_Site_SECT).s_LastCheck, True))
                        End If
                        ' Subitems must stay in column order: name, URL, status, ping, last check,
                        ' next check. update_Item_Monitor writes SubItems(2) to (5) by index.
                        MyLV_Item.SubItems.Add(Convert_Date_to_String(WM_SiteData(my_Site_SECT).s_NextCheck, True))
                        MyLV_Item.ForeColor = Color.Black
                        If WM_SiteData(my_Site_SECT).s_Status.ToUpper.StartsWith("DOWN") Then
                            MyLV_Item.BackColor = Color.OrangeRed
                        Else
                            MyLV_Item.BackColor = Color.GreenYellow
                        End If
                        ListView_Monitor.Items.Add(MyLV_Item)

                    End If
                End If

                ' unregistered user = 1 site only
                If (my_Site_SECT = 0 And Not PRG_Donate) Then Exit For
            Next

            ' verify if at least one site is available
            If Not my_SiteSaved Then WM_SiteData(0).s_SiteURL = ""

        Catch ex As Exception
            ' [ERROR] Module
            Update_LOG("ERROR [init_SiteData]: " & ex.Message, True, "", False)
            Update_VLOG(TextBox_VLOG, "FATAL ERROR: error reading site data " & IO.Path.GetFileName(DAT_MPS_Config) & " - [" & ex.Message & "]", True)
        End Try

        ' enable the timer
        Timer_CHECK.Enabled = True
    End Sub

    ''' <summary>
    ''' This writes one site as a line of "#key#value#" fields separated by spaces, matching the
    ''' "#key#|#" patterns read in init_SiteData. The existing line is found by
    ''' "#siteurl#&lt;url&gt;#".
    ''' </summary>
    Private Sub update_SiteData(my_Data As STC_WebSite)
        ' save configuration file
        Try
            Dim this_config As String = "#sitename#" & my_Data.s_SiteName & _
                                        "# #siteurl#" & my_Data.s_SiteURL & _
                                        "# #laststatus#" & my_Data.s_Status & _
                                        "# #pingtime#" & my_Data.s_PingTime & _
                                        "# #pingstatus#" & my_Data.s_PingStatus.Replace("#", "-") & _
                                        "# #lastcheck#" & Convert_Date_to_String(my_Data.s_LastCheck, True) & _
                                        "# #nextcheck#" & Convert_Date_to_String(my_Data.s_NextCheck, True) & _
                                        "# #checkinterval#" & my_Data.s_CheckInterval & _
                                        "#"
            If Not Config_MPS_Save(this_config, "#siteurl#" & my_Data.s_SiteURL & "#", False, False) Then
                Update_LOG("ERROR [update_SiteData(" & my_Data.s_SiteName & ")]", False, "", False)
                Update_VLOG(TextBox_VLOG, "FATAL ERROR: cannot update " & IO.Path.GetFileName(DAT_MPS_Config) & " - verify the log", True)
            End If

        Catch ex As Exception
            ' [ERROR]
            Update_LOG("ERROR [update_SiteData(" & my_Data.s_SiteName & ")]: " & ex.Message, False, "", False)
        End Try
    End Sub

    Private Sub Timer_CHECK_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CHECK.Tick

        ' verify if is necessary to re-init the monitoring
        If WM_Monitoring_reInit Then
            Timer_CHECK.Enabled = False
            Timer_CHECK.Interval = 10000
            WM_Monitoring_reInit = False
            init_SiteData()
        End If

        ' verify if exist at least one site
        If WM_SiteData.Length = 1 And WM_SiteData(0).s_SiteURL = "" Then
            If Not Label_Status.Text = STC_Status_MSG.s_NoSites Then
                Label_Status.Text = STC_Status_MSG.s_NoSites
                Label_Status.BackColor = STC_Status_MSG.s_NoSitesBG
            End If
            Exit Sub
        End If

        ' verify if there is a network connection available
        If Not My.Computer.Network.IsAvailable Then
            If Not Label_Status.Text = STC_Status_MSG.s_NoNetwork Then
                Label_Status.Text = STC_Status_MSG.s_NoNetwork
                Label_Status.BackColor = STC_Status_MSG.s_NoNetworkBG
            End If
            Exit Sub
        End If

        ' we are have some sites to check -> start checking !
        If Not Label_Status.Text = STC_Status_MSG.s_Monitoring Then
            Label_Status.Text = STC_Status_MSG.s_Monitoring
            Label_Status.BackColor = STC_Status_MSG.s_MonitoringBG
        End If
        ' DoEvents calls during the check let menu handlers run; they test WM_Monitoring and the
        ' timer state before calling this method.
        Timer_CHECK.Enabled = False   ' disable the timer while checking to avoid to restart the check before ending the check
        PRV_Sites_Down = False
        WM_Monitoring = True

        ' verify the status of the sites
        Dim my_init_proxy As Boolean = False  ' used to init the proxy name / ip the first check
        Dim my_dir_EMAIL_FROM As String = ""
        Dim my_dir_EMAIL_TO As String = ""
        Dim my_dir_EMAIL_BCC As String = ""
        Dim my_smtp_FROM As Net.Mail.MailAddress = Nothing
        Dim my_smtp_TO As Net.Mail.MailAddress = Nothing
        Dim my_smtp_BCC As Net.Mail.MailAddress = Nothing
        Dim my_init_EMAIL As Boolean = False
        Dim my_Site_Down As Boolean = False
        For my_FOR_List As Integer = 0 To WM_SiteData.Length - 1

            ' do the quit if asked
            If PRG_Exit Then
                WM_Monitoring = False
                Exit Sub
            End If

            ' verify if is necessary to check the status (time condition) and if not in exit mode
            If WM_SiteData(my_FOR_List).s_NextCheck < Now And Not WM_SiteData(my_FOR_List).s_SiteURL = "" Then

                ' initialize proxy changes
                If Not my_init_proxy Then
                    init_Proxy()
                    my_init_proxy = True
                    Label_Status.Text = STC_Status_MSG.s_Checking
                    Label_Status.BackColor = STC_Status_MSG.s_CheckingBG
                    Timer_Blink.Enabled = False ' disable monitoring blink if set
                    NotifyIcon_WM.Icon = NotifyIcon_ICO_Check.Icon
                    Application.DoEvents()
                End If

                ' modify the shown status of the site, to show site checking
                update_Item_Monitor(WM_SiteData(my_FOR_List).s_SiteURL, "CHECKING", "-", "-", Nothing, Nothing, Color.Yellow)

                ' check the site
                Dim my_BG_COLOR As Color = Color.White
                Dim my_WebStatus As String = ""
                Dim my_Retry_MAX As Integer = 0
                Dim my_WebSite_ERROR As String = ""
                ' WEB_CheckURL returns an empty string on success. It is tried up to 4 times, with
                ' a 250 ms pause between tries, so a dead site costs at least 750 ms of sleep on
                ' the UI thread plus the request times.
                Do
                    my_Retry_MAX += 1
                    my_WebSite_ERROR = WEB_CheckURL(WM_SiteData(my_FOR_List).s_SiteURL, Nothing)
                    If my_WebSite_ERROR = "" Or my_Retry_MAX > 3 Then Exit Do
                    Threading.Thread.Sleep(250)
                    Application.DoEvents()
                Loop

                ' check ping
                Dim my_Ping As New Net.NetworkInformation.Ping
                ' The scheme, and any port or path, are removed to leave the host. Errors from
                ' Send are stored as the ping status.
                Dim my_Ping_to_Check As String = WM_SiteData(my_FOR_List).s_SiteURL
                If my_Ping_to_Check.ToUpper.StartsWith("HTTP://") Then
                    my_Ping_to_Check = Mid(my_Ping_to_Check, 8) ' remove http://
                ElseIf my_Ping_to_Check.ToUpper.StartsWith("HTTPS://") Then
                    my_Ping_to_Check = Mid(my_Ping_to_Check, 9) ' remove https://
                End If
                my_Ping_to_Check = my_Ping_to_Check.Split("/"c, ":"c)(0)
                Try
                    Dim my_PingResult As Net.NetworkInformation.PingReply = my_Ping.Send(my_Ping_to_Check, 5000)
                    If my_PingResult.Status = Net.NetworkInformation.IPStatus.Success Then
                        WM_SiteData(my_FOR_List).s_PingStatus = ""
                        WM_SiteData(my_FOR_List).s_PingTime = my_PingResult.RoundtripTime.ToString()
                    Else
                        WM_SiteData(my_FOR_List).s_PingStatus = my_PingResult.Status.ToString()
                        WM_SiteData(my_FOR_List).s_PingTime = ""
                    End If
                Catch ex As Exception
                    Dim my_error As String = "Error"
                    Try
                        ' The inner exception usually names the cause. If there is none, the
                        ' access throws and "Error" is kept.
                        my_error = ex.InnerException.Message
                    Catch ex1 As Exception

                    End Try
                    WM_SiteData(my_FOR_List).s_PingStatus = my_error
                    WM_SiteData(my_FOR_List).s_PingTime = ""
                End Try
                my_Ping.Dispose()

                ' view result
                If my_WebSite_ERROR = "" Then
                    ' site ok
                    WM_SiteData(my_FOR_List).s_Status = "OK"
                    If WM_SiteData(my_FOR_List).s_Retry > 0 Then Update_VLOG(TextBox_VLOG, "Site back online: " & WM_SiteData(my_FOR_List).s_SiteName & " - " & WM_SiteData(my_FOR_List).s_SiteURL, True)
                    WM_SiteData(my_FOR_List).s_Retry = 0
                    WM_SiteData(my_FOR_List).s_NextCheck = Now.AddSeconds(WM_SiteData(my_FOR_List).s_CheckInterval)
                    my_BG_COLOR = Color.GreenYellow
                Else
                    ' site down
                    If my_WebSite_ERROR.Length > 2 Then
                        WM_SiteData(my_FOR_List).s_ErrorDetails = Mid(my_WebSite_ERROR, 2)
                    Else
                        WM_SiteData(my_FOR_List).s_ErrorDetails = "unknow error"
                    End If
                    ' A proxy error is not counted as a site failure. Retry is reset and the
                    ' normal interval is kept, so it never triggers the down email.
                    If WEB_Error_Proxy Or my_WebSite_ERROR.StartsWith("P") Then
                        ' proxy error - do not count the error, neither continue insisting
                        my_MsgBox("Proxy error", MessageBoxIcon.Warning, False)
                        WM_SiteData(my_FOR_List).s_Status = "PROXY ERROR"
                        WM_SiteData(my_FOR_List).s_Retry = 0
                        WM_SiteData(my_FOR_List).s_NextCheck = Now.AddSeconds(WM_SiteData(my_FOR_List).s_CheckInterval)
                        my_BG_COLOR = Color.OrangeRed
                    Else
                        ' site down error 
                        WM_SiteData(my_FOR_List).s_Status = "DOWN"
                        WM_SiteData(my_FOR_List).s_Retry += 1
                        WM_SiteData(my_FOR_List).s_NextCheck = Now.AddSeconds(WM_CFG_RetryInterval)
                        my_BG_COLOR = Color.OrangeRed
                    End If
                End If

                ' store the time for last check
                WM_SiteData(my_FOR_List).s_LastCheck = Now

                ' store the status 
                Dim my_Status As String = WM_SiteData(my_FOR_List).s_Status
                ' The failure count and email note are added to the status text. For example, the
                ' third failure after an email reads "DOWN (3) (email sent)". This full text is
                ' saved, which is why init_SiteData tests StartsWith("DOWN").
                If WM_SiteData(my_FOR_List).s_Retry > 0 Then
                    ' site down - when retry=1 -> notification in vlog
                    If WM_SiteData(my_FOR_List).s_Retry = 1 Then Update_VLOG(TextBox_VLOG, "WARNING site down: " & WM_SiteData(my_FOR_List).s_SiteName & " - " & WM_SiteData(my_FOR_List).s_SiteURL, True)
                    ' add retry number to the status
                    my_Status &= " (" & WM_SiteData(my_FOR_List).s_Retry & ")"
                    If WM_SiteData(my_FOR_List).s_EmailKOSent Then my_Status &= " (email sent)"
                End If

                ' verify if is necessary to send email
                If WM_CFG_Alert_Email Then
                    ' init email
                    If Not my_init_EMAIL Then
                        my_init_EMAIL = True
                        init_SMTP()
                        my_dir_EMAIL_FROM = Config_Read("emailFROM", "")
                        my_dir_EMAIL_TO = Config_Read("emailTO", "")
                        my_dir_EMAIL_BCC = Config_Read("emailBCC", "")
                        ' A malformed address leaves no sender, so each send below fails and is logged.
                        Try
                            my_smtp_FROM = New Net.Mail.MailAddress(my_dir_EMAIL_FROM)
                            my_smtp_TO = New Net.Mail.MailAddress(my_dir_EMAIL_TO)
                            If my_dir_EMAIL_BCC <> "" Then
                                my_smtp_BCC = New Net.Mail.MailAddress(my_dir_EMAIL_BCC)
                            End If
                        Catch ex As Exception
                            my_smtp_FROM = Nothing
                            Update_LOG("ERROR [email address]: " & ex.Message, False, "", False)
                        End Try
                    End If

                    ' verify if the email alert must be sent
                    If WM_SiteData(my_FOR_List).s_Retry >= WM_CFG_MaxRetry And Not WM_SiteData(my_FOR_List).s_EmailKOSent Then
                        WM_SiteData(my_FOR_List).s_EmailKOSent = True
                        WM_SiteData(my_FOR_List).s_EmailOKSent = False

                        ' send email to notify that the site is down
                        Dim my_Email_Subject As String = Config_Read("emailSubject", "")
                        ' "<br>" in the configured body becomes a line break. The subject and body
                        ' share the same placeholders.
                        Dim my_Email_Body As String = Config_Read("emailBody", "").Replace("<br>", vbCrLf)
                        my_Email_Subject = my_Email_Subject.Replace("%sitename%", WM_SiteData(my_FOR_List).s_SiteName)
                        my_Email_Subject = my_Email_Subject.Replace("%siteurl%", WM_SiteData(my_FOR_List).s_SiteURL)
                        my_Email_Subject = my_Email_Subject.Replace("%lastcheck%", Convert_Date_to_String(WM_SiteData(my_FOR_List).s_LastCheck, True))
                        my_Email_Subject = my_Email_Subject.Replace("%error%", WM_SiteData(my_FOR_List).s_ErrorDetails)

                        my_Email_Body = my_Email_Body.Replace("%sitename%", WM_SiteData(my_FOR_List).s_SiteName)
                        my_Email_Body = my_Email_Body.Replace("%siteurl%", WM_SiteData(my_FOR_List).s_SiteURL)
                        my_Email_Body = my_Email_Body.Replace("%lastcheck%", Convert_Date_to_String(WM_SiteData(my_FOR_List).s_LastCheck, True))
                        my_Email_Body = my_Email_Body.Replace("%error%", WM_SiteData(my_FOR_List).s_ErrorDetails)

                        If NET_Send_Email(my_smtp_FROM, my_smtp_TO, my_smtp_BCC, my_Email_Subject, my_Email_Body, Net.Mail.MailPriority.High) Then
                            my_Status &= " (email sent)"
                            Update_VLOG(TextBox_VLOG, "Alert email sent: " & WM_SiteData(my_FOR_List).s_SiteName & " - " & WM_SiteData(my_FOR_List).s_SiteURL & " [to: " & my_dir_EMAIL_TO & "]", True)
                        Else
                            my_Status &= " (email NOT sent - error)"
                            Update_VLOG(TextBox_VLOG, "ERROR cannot send alert email to " & my_dir_EMAIL_TO & " - verify the log", True)
                            ' not sent: the next check of the down site tries again
                            WM_SiteData(my_FOR_List).s_EmailKOSent = False
                        End If
                    End If

                    ' verify if is necessary to send email because the site is now online (ok) (emailKOsent must be true)
                    ' A proxy error also resets the retries, but the site was not reached.
                    If my_WebSite_ERROR = "" And WM_SiteData(my_FOR_List).s_EmailKOSent And Not WM_SiteData(my_FOR_List).s_EmailOKSent Then
                        my_Status = "OK"
                        If NET_Send_Email(my_smtp_FROM, my_smtp_TO, my_smtp_BCC, "[My Website Monitor] Site back online: " & WM_SiteData(my_FOR_List).s_SiteURL, "Site back online: " & WM_SiteData(my_FOR_List).s_SiteName & " - " & WM_SiteData(my_FOR_List).s_SiteURL, Net.Mail.MailPriority.High) Then
                            Update_VLOG(TextBox_VLOG, "Email 'site back online' sent: " & WM_SiteData(my_FOR_List).s_SiteName & " - " & WM_SiteData(my_FOR_List).s_SiteURL & " [to: " & my_dir_EMAIL_TO & "]", True)
                        Else
                            Update_VLOG(TextBox_VLOG, "ERROR cannot send email 'site back online' to " & my_dir_EMAIL_TO & " - verify the log", True)
                        End If
                        WM_SiteData(my_FOR_List).s_EmailOKSent = True
                        WM_SiteData(my_FOR_List).s_EmailKOSent = False
                    End If
                End If

                ' store "last status" in structure
                WM_SiteData(my_FOR_List).s_Status = my_Status

                ' update site data
                If Not WM_SiteData(my_FOR_List).f_Modified Then
                    update_SiteData(WM_SiteData(my_FOR_List))

                    ' update monitoring view
                    update_Item_Monitor(WM_SiteData(my_FOR_List).s_SiteURL, _
                                        WM_SiteData(my_FOR_List).s_Status, _
                                        WM_SiteData(my_FOR_List).s_PingTime, _
                                        WM_SiteData(my_FOR_List).s_PingStatus, _
                                        WM_SiteData(my_FOR_List).s_LastCheck, _
                                        WM_SiteData(my_FOR_List).s_NextCheck, _
                                        my_BG_COLOR)
                End If
            End If

            ' if the site is down - the systray icon will be blinking in yellow-red
            If WM_SiteData(my_FOR_List).s_Retry > 0 Then my_Site_Down = True
        Next

        ' activate the yellow-red blinking in the systray if exists sites down
        If my_Site_Down Then
            PRV_Sites_Down = True
            Timer_Blink.Enabled = True
        Else
            PRV_Sites_Down = False
            Timer_Blink.Enabled = False
            NotifyIcon_WM.Icon = NotifyIcon_ICO_UP.Icon
        End If


        ' set again the monitoring status and timer
        If my_init_proxy Then
            Label_Status.Text = STC_Status_MSG.s_Monitoring
            Label_Status.BackColor = STC_Status_MSG.s_MonitoringBG
        End If
        WM_Monitoring = False
        Timer_CHECK.Enabled = True
    End Sub

    ''' <summary>
    ''' At 500 ms per tick the down and blank icons alternate once per second.
    ''' </summary>
    Private Sub Timer_Blink_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Blink.Tick
        ' if site is down -> systray icon is in blink (yellow-red)
        ' if no site is down -> up icon, unless a check is in progress
        If PRV_Sites_Down Then
            ' site down icon
            If PRV_SysTray_Blank Then
                PRV_SysTray_Blank = False
                NotifyIcon_WM.Icon = NotifyIcon_ICO_Down.Icon
            Else
                PRV_SysTray_Blank = True
                NotifyIcon_WM.Icon = NotifyIcon_ICO_Blank.Icon
            End If
        Else
            ' site is up icon (while checking -> do not change anything)
            If Not WM_Monitoring Then NotifyIcon_WM.Icon = NotifyIcon_ICO_UP.Icon
        End If
    End Sub

    ' update_Item_Monitor
    ' PURPOSE: update a specific element in the ListView of the websites monitored
    ' IN: my_TAG (STRING) site ID [MANDATORY]
    '     my_Status (STRING) site status -> "" = value not changed
    '     my_PingTime (STRING) ping time -> "-" = value not changed
    '     my_PingStatus (STRING) ping status -> "-" = value not changed
    '     my_LastCheck (DATETIME) last check time -> 0 - value not changed
    '     my_NextCheck (DATETIME) next check time -> 0 - value not changed
    '     my_BG_Color (COLOR) background color -> Nothing = value not changed
    ' OUT: n/a
    Private Sub update_Item_Monitor(my_TAG As String, Optional ByVal my_Status As String = "", _
                                    Optional ByVal my_PingTime As String = "-", _
                                    Optional ByVal my_PingStatus As String = "-", _
                                    Optional ByVal my_LastCheck As DateTime = Nothing, _
                                    Optional ByVal my_NextCheck As DateTime = Nothing, _
                                    Optional ByVal my_BG_Color As Color = Nothing)

        For my_Index As Integer = 0 To ListView_Monitor.Items.Count - 1
            If ListView_Monitor.Items(my_Index).Tag = my_TAG Then
                ' Deletion only marks the row DELETING and flags the site as modified. Later
                ' updates to a DELETING row are skipped until init_SiteData reloads the list.
                If my_Status = "*DELETE*" Then
                    Dim my_ID As Integer = find_Site_ID(my_TAG)
                    If Not my_ID = -1 Then
                        ' mark item as DELETING
                        ListView_Monitor.Items(my_Index).SubItems(2).Text = "DELETING"
                        WM_SiteData(my_ID).f_Modified = True
                        Application.DoEvents()
                        Exit Sub
                    End If
                End If
                If ListView_Monitor.Items(my_Index).SubItems(2).Text = "DELETING" Then Exit For
                If Not my_Status = "" Then ListView_Monitor.Items(my_Index).SubItems(2).Text = my_Status
                ' A "-" in either ping argument leaves the ping column as it is, which is how the
                ' CHECKING update keeps the last ping visible.
                If Not (my_PingStatus = "-" Or my_PingTime = "-") Then
                    If my_PingStatus = "" Then
                        If Not my_PingTime = "" Then
                            ListView_Monitor.Items(my_Index).SubItems(3).Text = my_PingTime & " ms"
                        Else
                            ListView_Monitor.Items(my_Index).SubItems(3).Text = "-"
                        End If
                    Else
                        ListView_Monitor.Items(my_Index).SubItems(3).Text = my_PingStatus
                    End If
                End If
                ' Nothing for a DateTime is DateTime.MinValue, and for a Color it is Color.Empty;
                ' either one leaves that column or colour unchanged.
                If Not my_LastCheck = Nothing Then ListView_Monitor.Items(my_Index).SubItems(4).Text = Convert_Date_to_String(my_LastCheck, True)
                If Not my_NextCheck = Nothing Then ListView_Monitor.Items(my_Index).SubItems(5).Text = Convert_Date_to_String(my_NextCheck, True)
                If Not my_BG_Color = Nothing Then ListView_Monitor.Items(my_Index).BackColor = my_BG_Color
                Application.DoEvents()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub Button_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Config.Click
        ' show the configuration
        Form_Config.Show()
    End Sub

    Private Sub Button_Add_Site_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_Site.Click, TSM_Add_Site.Click
        ' The unregistered limit blocks adding once one site exists.
        If Not WM_SiteData(0).s_SiteURL = "" And Not PRG_Donate Then
            my_MsgBox("The unregistered version can monitor only one site." & vbCrLf & vbCrLf & "Donate to monitor an unlimited number of sites!", MessageBoxIcon.Warning, False)
        Else
            Form_AddSite.Show()
        End If
    End Sub

    Private Sub Label_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Test.Click
        If DEBUG_MODE Then
            Update_VLOG(TextBox_VLOG, "test - TEST - test - TEST - test - TEST - test - TEST - test", True)
        End If
    End Sub

    Private Sub ListView_Monitor_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView_Monitor.MouseClick
        If ListView_Monitor.SelectedItems.Count > 0 And e.Button = Windows.Forms.MouseButtons.Right Then
            TSM_Check_Site.Visible = True
            TSM_Edit_Site.Visible = True
            TSM_Delete_Site.Visible = True
            ' The menu Tag carries the selected site's URL to the menu handlers; "-" means no
            ' site.
            CMS_Sites.Tag = ListView_Monitor.SelectedItems(0).Tag
            CMS_Sites.Show(Cursor.Position)
        ElseIf ListView_Monitor.SelectedItems.Count = 0 And e.Button = Windows.Forms.MouseButtons.Right Then
            ' show only the menu option: add a site if clicked in a empty area
            TSM_Check_Site.Visible = False
            TSM_Edit_Site.Visible = False
            TSM_Delete_Site.Visible = False
            CMS_Sites.Tag = "-"
            CMS_Sites.Show(Cursor.Position)
        End If
    End Sub

    Private Function check_SiteIsSelected() As Boolean
        If ListView_Monitor.SelectedItems.Count = 0 Then
            my_MsgBox("Select a site!", MessageBoxIcon.Warning, False)
            Return False
        End If
        Return True
    End Function

    Private Sub TSM_Check_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Check_All.Click
        ' modify the retry time for all sites
        For my_Index As Integer = 0 To WM_SiteData.Length - 1
            ' A next check one second in the past makes the site due on the next tick.
            If Not WM_SiteData(my_Index).s_SiteURL = "" Then WM_SiteData(my_Index).s_NextCheck = Now.AddSeconds(-1)
        Next

        ' check all sites immediatly if not already being monitored
        If Not WM_Monitoring Then
            ' If a check or reload is running, the timer is off and the sites are picked up by the
            ' next tick instead.
            If Timer_CHECK.Enabled Then Timer_CHECK_Tick(Nothing, Nothing)
        End If
    End Sub

    Private Sub TSM_Check_Site_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Check_Site.Click
        If check_SiteIsSelected() Then
            Dim my_Index As Integer = find_Site_ID(CMS_Sites.Tag)
            If Not my_Index = -1 Then
                ' mark site to be checked now
                WM_SiteData(my_Index).s_NextCheck = Now.AddSeconds(-1)

                ' check the site(s) immediately
                If Not WM_Monitoring Then
                    If Timer_CHECK.Enabled Then Timer_CHECK_Tick(Nothing, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order matters. Marking the row first stops a running check from saving the record back;
    ''' then the record is removed from the file, then the data is reloaded.
    ''' </summary>
    Private Sub TSM_Delete_Site_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Delete_Site.Click
        If check_SiteIsSelected() Then
            If my_MsgBox("Delete site [" & ListView_Monitor.SelectedItems(0).Text & "]?", MessageBoxIcon.Question, True) = Windows.Forms.DialogResult.Yes Then
                ' deleting
                update_Item_Monitor(CMS_Sites.Tag, "*DELETE*")
                ' delete from configuration file
                Config_MPS_Save("", "#siteurl#" & CMS_Sites.Tag & "#", True, False)

                ' restart monitoring timer to get info for new info in configuration file
                If WM_Monitoring Then
                    ' monitoring in progress -> reload as soon as it is possible, it will be automatically disabled/enabled during every check
                    Timer_CHECK.Interval = 2000
                    WM_Monitoring_reInit = True
                Else
                    ' monitoring not in progress -> reload
                    init_SiteData()
                End If
            End If
        End If
    End Sub

    Private Sub TSM_Edit_Site_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Edit_Site.Click
        If check_SiteIsSelected() Then
            Form_AddSite.Show()
            Form_AddSite.TB_URL.Tag = CMS_Sites.Tag
            Form_AddSite.Text = "Edit site"

            ' verify if the website exist
            Dim my_Index As Integer = find_Site_ID(CMS_Sites.Tag)
            If Not my_Index = -1 Then
                ' load website data
                Form_AddSite.Show()
                Form_AddSite.TB_URL.Tag = CMS_Sites.Tag
                Form_AddSite.Text = "Edit site"
                Form_AddSite.TB_Name.Text = WM_SiteData(my_Index).s_SiteName
                Form_AddSite.TB_URL.Text = WM_SiteData(my_Index).s_SiteURL
                Try
                    ' The interval is in seconds. For example, 5400 s gives 1 h 30 min. Days are
                    ' dropped, so 90000 s (25 h) shows as 1 h 0 min.
                    Dim my_TS As New TimeSpan(0, 0, WM_SiteData(my_Index).s_CheckInterval)
                    Form_AddSite.TB_Hours.Value = my_TS.Hours
                    Form_AddSite.TB_Minutes.Value = my_TS.Minutes
                Catch ex As Exception
                    Update_LOG("ERROR [TSM_Edit_Site_Click: " & ex.Message, False, "", False)
                End Try
            End If
        End If
    End Sub

    Private Sub TSM_Show_Site_Error_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Show_Site_Error.Click
        If check_SiteIsSelected() Then
            ' display the last site error detected in the check process
            Dim my_Index As Integer = find_Site_ID(CMS_Sites.Tag)
            If Not my_Index = -1 Then
                ' load website data
                Dim my_Message As String = ""
                Dim my_Ping_Error As String = ""
                If WM_SiteData(my_Index).s_ErrorDetails = "" Then
                    my_Message = "Site error: no errors found!"
                Else
                    my_Message = "Site error: " & WM_SiteData(my_Index).s_ErrorDetails
                End If
                If Not WM_SiteData(my_Index).s_PingStatus = "" Then my_Ping_Error = vbCrLf & vbCrLf & "Ping error: " & WM_SiteData(my_Index).s_PingStatus
                my_MsgBox(WM_SiteData(my_Index).s_SiteName & " - " & WM_SiteData(my_Index).s_SiteURL & vbCrLf & vbCrLf & my_Message & my_Ping_Error, MessageBoxIcon.Information, False)
            End If
        End If
    End Sub

    Private Sub TSM_Autostart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Autostart.Click
        AutoStartup_AddRemove(TSM_Autostart)
    End Sub

    Private Sub TSM_Hide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Minimize.Click
        If GLB_FRM_Main_Visible Then
            TSM_Minimize.Checked = True
            Hide_Form(Me)
        Else
            TSM_Minimize.Checked = False
            show_myForm(Me, "C", True)
        End If
    End Sub

    Private Sub TSM_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Exit.Click
        ' PRG_Exit must be set before Close, or FormClosing cancels it and hides the form instead.
        PRG_Exit = True
        Me.Close()
    End Sub

    Private Sub PB_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB_Donate.Click, Label_Donate.Click, Label_Unregistered.Click, TSM_Donate.Click
        Form_Donate.Show()
    End Sub

    Private Sub NotifyIcon_WM_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon_WM.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            TSM_Minimize.Checked = False
            show_myForm(Me, "C", True)
            ' Toggling TopMost brings the form in front of other windows without keeping it on
            ' top.
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
        End If
    End Sub

    Private Sub NotifyIcon_WM_BalloonTipShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon_WM.BalloonTipShown
        ' Under Mono the balloon is a window at the bottom right of the screen: there it lies over the
        ' tray icon and takes its clicks while it stays (10 s at least), so it is lifted by its height.
        For Each my_Form As Form In Application.OpenForms
            If my_Form.GetType().DeclaringType Is GetType(NotifyIcon) Then my_Form.Top -= my_Form.Height
        Next
    End Sub

    Private Sub TSM_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Update.Click
        WEB_CheckUpdate(False, NotifyIcon_WM)
    End Sub

    ''' <summary>
    ''' Hidden to the tray (Hide_Form), the window is not shown until show_myForm. Shown, the site
    ''' list is laid out again: Mono stacks its header over its rows only while it is visible.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value And GLB_FRM_Main_Visible)
        If Visible Then ListView_Monitor.BeginUpdate() : ListView_Monitor.EndUpdate()
    End Sub

    ''' <summary>
    ''' The window is created unmapped: Load, not the creation, decides whether it is shown.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim my_Params As CreateParams = MyBase.CreateParams
            If Not IsHandleCreated Then my_Params.Style = my_Params.Style And Not &H10000000 ' WS_VISIBLE
            Return my_Params
        End Get
    End Property

    ''' <summary>
    ''' Mono runs Load here, then marks the form visible again before it maps the window: a window
    ''' that Load hid to the tray is marked hidden again first, so it is never mapped.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        If Not GLB_FRM_Main_Visible Then MyBase.SetVisibleCore(False)
    End Sub

    Private Sub Button_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_About.Click, TSM_About.Click
        Form_About.Show()
    End Sub

    Private Sub Button_Minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Minimize.Click
        TSM_Minimize.Checked = True
        Hide_Form(Me)
    End Sub
End Class
