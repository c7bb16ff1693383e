' Module_Service: updates, the program check, statistics, donation and bundle, all through the
' maker's web service at the address of the setting "webService".
Public Module Module_Service

    Public PRG_Donate As Boolean = False
    Public PRG_Donate_Last_State As String = ""
    Public PRG_Donate_Days As Integer = 0
    Public PRG_Donate_Bundle As Boolean = False
    Public PRG_Donate_Bundle_License_Expired As Boolean = False
    Public PRG_Donate_Bundle_License_Months_Desc As String = ""
    Public PRG_PayPal_Logo As Boolean = True
    Public DAT_Bundle_Question_Wait As Boolean = False
    Public DAT_Bundle_Question_ResponseY As Boolean = False

    ' WEB_Service_URL
    ' PURPOSE: the address of the web service (setting "webService"), ending in "/"
    Public Function WEB_Service_URL() As String
        Dim my_URL As String = Config_Read("webService", "http://127.0.0.1:8642/")
        If Not my_URL.EndsWith("/") Then my_URL &= "/"
        Return my_URL
    End Function

    ' WEB_Service_Get
    ' PURPOSE: ask the web service
    ' IN: my_Path (STRING) the address under WEB_Service_URL
    ' OUT: (STRING) the answer, Nothing when the service cannot be reached
    Private Function WEB_Service_Get(ByVal my_Path As String) As String
        Try
            Dim my_Request As Net.HttpWebRequest = Net.WebRequest.Create(WEB_Service_URL() & my_Path)
            my_Request.Timeout = 10000
            Using my_Reader As New IO.StreamReader(my_Request.GetResponse().GetResponseStream())
                Return my_Reader.ReadToEnd().Trim()
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Service_Get(" & my_Path & ")]: " & ex.Message, False, "", False)
            Return Nothing
        End Try
    End Function

    ' WEB_Read_Release
    ' PURPOSE: the published release: (0) its version, (1) its MD5; Nothing when the service cannot be reached
    Private Function WEB_Read_Release() As String()
        Dim my_Answer As String = WEB_Service_Get("version")
        If my_Answer Is Nothing Then Return Nothing
        Return my_Answer.Split(vbLf)
    End Function

    ' WEB_CheckUpdate
    ' PURPOSE: ask for the newest version and offer it when newer (Form_VerDwl)
    ' IN: my_Silent (BOOLEAN) True = say nothing when up to date or when the service cannot be reached
    '     my_NotifyIcon (NOTIFYICON) tray icon that tells the check is running, Nothing = none
    ' OUT: (BOOLEAN) True when the service answered
    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_NotifyIcon As NotifyIcon) As Boolean
        If my_NotifyIcon IsNot Nothing Then my_NotifyIcon.ShowBalloonTip(2000, PRG_Name, "Checking for updates...", ToolTipIcon.None)
        Dim my_Release() As String = WEB_Read_Release()
        If my_Release Is Nothing Then
            If Not my_Silent Then my_MsgBox("Cannot check for updates: the update service cannot be reached.", MessageBoxIcon.Exclamation, False)
            Return False
        End If
        If New Version(my_Release(0)) > PRG_Version Then
            Form_VerDwl.Offer("A new version of " & PRG_Name & " is available: " & my_Release(0) & " (this is " & PRG_Version.ToString() & ")." & vbCrLf & vbCrLf &
                              "Download and install it?", "download", "MyWebsiteMonitor_" & my_Release(0) & ".exe")
        ElseIf Not my_Silent Then
            my_MsgBox(PRG_Name & " is up to date (version " & PRG_Version.ToString() & ").", MessageBoxIcon.Information, False)
        End If
        Return True
    End Function

    ' PRG_CheckUpdates
    ' PURPOSE: start Timer_Update, which checks for updates quietly and then visits the statistics
    ' IN: my_Unused (BOOLEAN) always False in the callers
    Public Sub PRG_CheckUpdates(ByVal my_Unused As Boolean)
        GLB_Timer_CK_count = 0
        GLB_Timer_CK_onlyStats = False
        Form_Main.Timer_Update.Enabled = True
    End Sub

    ' WEB_Verify_MD5_EXE
    ' PURPOSE: tell the user when this program's file differs from the published release of the same version
    Public Sub WEB_Verify_MD5_EXE()
        Dim my_Release() As String = WEB_Read_Release()
        If my_Release Is Nothing OrElse my_Release.Length < 2 OrElse New Version(my_Release(0)) <> PRG_Version Then Exit Sub
        Dim my_MD5 As String
        Using my_Hash As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create(), my_File As IO.FileStream = IO.File.OpenRead(GetType(Module_Service).Assembly.Location)
            my_MD5 = BitConverter.ToString(my_Hash.ComputeHash(my_File)).Replace("-", "").ToLower()
        End Using
        If my_MD5 <> my_Release(1).ToLower() Then
            my_MsgBox("This program file differs from the published release " & my_Release(0) & " (MD5 " & my_MD5 & " instead of " & my_Release(1) & ")." & vbCrLf & vbCrLf &
                      "It may be damaged or changed: download it again.", MessageBoxIcon.Warning, False)
        End If
    End Sub

    ' WEB_Generate_Stats_URL
    ' PURPOSE: the address of the statistics visit
    Public Function WEB_Generate_Stats_URL() As String
        Return WEB_Service_URL() & "stats?prg=" & Uri.EscapeDataString(PRG_Name) & "&ver=" & PRG_Version.ToString() & "&reg=" & If(PRG_Donate, "Y", "N")
    End Function

    ' Donate_Check
    ' PURPOSE: check the saved donation (Donate_Email, Donate_ID) with the web service; sets PRG_Donate
    '          and PRG_Donate_Last_State (the code of Donate_Check_Email, "N" when nothing is saved)
    ' IN: my_Unused (INTEGER) PRG_Donate_Days in the callers
    Public Sub Donate_Check(ByVal my_Unused As Integer)
        Dim my_Email As String = Config_Read("Donate_Email", "")
        Dim my_ID As String = Config_Read("Donate_ID", "")
        If my_Email = "" Or my_ID = "" Then
            PRG_Donate_Last_State = "N"
        Else
            PRG_Donate_Last_State = Donate_Check_Email(my_Email, my_ID)
        End If
        PRG_Donate = (PRG_Donate_Last_State = "D")
    End Sub

    ' Donate_Check_Email
    ' PURPOSE: ask the web service whether a donation was made; the e-mail and ID are saved
    ' IN: my_Email (STRING) PayPal e-mail; my_ID (STRING) PayPal transaction ID
    ' OUT: (STRING) "E" network error, "D" registered, "I"+hint wrong code, "B" blacklisted, else no donation
    Public Function Donate_Check_Email(ByVal my_Email As String, ByVal my_ID As String) As String
        Config_Save("Donate_Email", my_Email, "", False)
        Config_Save("Donate_ID", my_ID, "", False)
        Dim my_Answer As String = WEB_Service_Get("donate?email=" & Uri.EscapeDataString(my_Email) & "&id=" & Uri.EscapeDataString(my_ID))
        If my_Answer Is Nothing Then Return "E"
        Return my_Answer
    End Function

    ' Show_Bundle_Question
    ' PURPOSE: ask with Form_Bundle_Q, then go on with the install of the full version (the bundle)
    ' IN: my_Unused (BOOLEAN) always False in the callers
    Public Sub Show_Bundle_Question(ByVal my_Unused As Boolean)
        DAT_Bundle_Question_ResponseY = False
        DAT_Bundle_Question_Wait = True
        Form_Bundle_Q.Show()
        Do While DAT_Bundle_Question_Wait
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        If DAT_Bundle_Question_ResponseY Then
            Form_VerDwl.Offer("Download and install the full version of " & PRG_Name & "?", "bundle", "MyWebsiteMonitor_full.exe")
        End If
    End Sub

End Module
