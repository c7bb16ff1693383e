Imports System.Linq
Imports System.Reflection.Emit

' Updates, the program check, statistics, donation and bundle against the web service stand-in.
Public Class ServiceTests

    ''' <summary>
    ''' Location of the assembly that holds Form_Main, the program under test; handing this file to
    ''' the service makes the published release match the running program.
    ''' </summary>
    Private Shared ReadOnly Program_File As String = GetType(Form_Main).Assembly.Location

    Private Shared Function Service_Config(ByVal port As Integer) As String
        Return "startMinimized=N" & vbLf & "webService=http://127.0.0.1:" & port & "/"
    End Function

    ' A release: an empty program of the given version.
    Private Shared Function Release_File(ByVal version As String) As String
        ' Each call gets its own folder under the temp path, named by a fresh GUID without dashes,
        ' so two releases built in one run never overwrite each other's Release.exe.
        Dim my_Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wm_tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(my_Folder)
        Dim my_Assembly = AppDomain.CurrentDomain.DefineDynamicAssembly(New Reflection.AssemblyName("Release") With {.Version = New Version(version)}, AssemblyBuilderAccess.Save, my_Folder)
        Dim my_Type = my_Assembly.DefineDynamicModule("Release", "Release.exe").DefineType("Program")
        ' A static Main that only returns gives the executable an entry point, so Save can write a
        ' runnable exe.
        Dim my_Main = my_Type.DefineMethod("Main", Reflection.MethodAttributes.Public Or Reflection.MethodAttributes.Static, GetType(Void), Type.EmptyTypes)
        my_Main.GetILGenerator().Emit(OpCodes.Ret)
        ' The type must be finished before the entry point is set and the assembly is saved.
        my_Type.CreateType()
        my_Assembly.SetEntryPoint(my_Main)
        my_Assembly.Save("Release.exe")
        ' Full path of the saved exe inside the fresh folder.
        Return IO.Path.Combine(my_Folder, "Release.exe")
    End Function

    <Fact>
    Public Sub Check_for_updates_offers_a_newer_release_and_downloads_it()
        Dim my_Release As String = Release_File("9.9.9.9")
        Using my_Service As Peer = Peer.Service(my_Release)
            OnUI(Sub()
                     Dim my_Main = Start_Main(Service_Config(my_Service.Port))
                     ' The start reports nothing, so every later message comes from the clicks
                     ' below.
                     Assert.Empty(Messages)
                     my_Main.TSM_Update.PerformClick()
                     Dim my_Offer = Open_Form(Of Form_VerDwl)()
                     Assert.Contains("9.9.9.9", my_Offer.Label_Info.Text)
                     my_Offer.Button_Download.PerformClick()
                     ' The download lands in the data folder under a name built from the offered
                     ' version and matches, byte for byte, the file the service serves.
                     Assert.Equal(IO.File.ReadAllBytes(my_Release), IO.File.ReadAllBytes(DAT_Path & "MyWebsiteMonitor_9.9.9.9.exe"))
                     ' The download arms Timer_Close; stopping it keeps the main window from
                     ' closing while the test finishes.
                     Assert.True(my_Main.Timer_Close.Enabled)
                     my_Main.Timer_Close.Enabled = False
                     my_Offer.Close()
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Check_for_updates_says_up_to_date_or_that_it_cannot_check()
        Using my_Service As Peer = Peer.Service(Program_File)
            OnUI(Sub()
                     ' the same program passes the check at start quietly
                     Dim my_Main = Start_Main(Service_Config(my_Service.Port))
                     my_Main.TSM_Update.PerformClick()
                     ' Points the service address at a port from Peer.Free_Port with nothing
                     ' behind it, so the second check cannot connect.
                     Config_Save("webService", "http://127.0.0.1:" & Peer.Free_Port() & "/", "", False)
                     my_Main.TSM_Update.PerformClick()
                     ' Exactly two messages arrive in click order, the up-to-date text with
                     ' PRG_Version and then the unreachable-service text, and neither case opens
                     ' the download offer.
                     Assert.Equal({PRG_Name & " is up to date (version " & PRG_Version.ToString() & ").", "Cannot check for updates: the update service cannot be reached."}, Messages.ToArray())
                     Assert.Null(Open_Form(Of Form_VerDwl)())
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Program_check_at_start_tells_a_changed_program()
        ' A copy of the program with one zero byte appended has the same version but different
        ' contents.
        Dim my_Changed As String = IO.Path.Combine(IO.Path.GetTempPath(), "wm_tests", Guid.NewGuid().ToString("N") & ".exe")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(my_Changed))
        IO.File.WriteAllBytes(my_Changed, IO.File.ReadAllBytes(Program_File).Concat(New Byte() {0}).ToArray())
        ' The service publishes the changed copy, so the comparison made at start no longer
        ' matches the running program.
        Using my_Service As Peer = Peer.Service(my_Changed)
            OnUI(Sub()
                     Start_Main(Service_Config(my_Service.Port))
                     ' Single also proves that this is the only message raised at start.
                     Assert.StartsWith("This program file differs from the published release " & PRG_Version.ToString(), Messages.Single())
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Start_checks_quietly_through_Timer_Update_then_asks_for_the_stats()
        Using my_Service As Peer = Peer.Service(Program_File)
            OnUI(Sub()
                     Dim my_Main = Start_Main(Service_Config(my_Service.Port))
                     ' The start does not check at once; it arms Timer_Update.
                     Assert.True(my_Main.Timer_Update.Enabled)
                     For my_Tick As Integer = 1 To 2
                         ' Two passes, each with a 50 ms interval and 300 ms of pumping, give the
                         ' timer its ticks; afterwards GLB_Timer_CK_onlyStats is set and the timer
                         ' has stopped itself.
                         my_Main.Timer_Update.Interval = 50
                         Pump(300)
                     Next
                     Assert.True(GLB_Timer_CK_onlyStats)
                     Assert.False(my_Main.Timer_Update.Enabled)
                     Assert.Empty(Messages)
                     ' Mono's WebBrowser sends nothing: the stats address is asked for here
                     Using my_Client As New Net.WebClient()
                         ' The address from WEB_Generate_Stats_URL is fetched directly, and the
                         ' service answers "OK".
                         Assert.Equal("OK", my_Client.DownloadString(WEB_Generate_Stats_URL()))
                     End Using
                 End Sub)
            ' The service output is read after OnUI returns, once the UI work is done; it logs the
            ' version request and the stats visit with name, version and reg=N while unregistered.
            Assert.Contains("GET /version", my_Service.Output)
            Assert.Contains("statistics visit: ?prg=My%20Website%20Monitor&ver=" & PRG_Version.ToString() & "&reg=N", my_Service.Output)
        End Using
    End Sub

    <Fact>
    Public Sub Donate_holds_the_skip_buttons_and_stays_unregistered()
        Using my_Service As Peer = Peer.Service(Program_File)
            OnUI(Sub()
                     Dim my_Main = Start_Main(Service_Config(my_Service.Port))
                     my_Main.TSM_Donate.PerformClick()
                     Dim my_Donate = Open_Form(Of Form_Donate)()
                     ' The skip button starts disabled, and Close does not hide the form either.
                     Assert.False(my_Donate.Button_Skip_Donation.Enabled)
                     my_Donate.Close()
                     Assert.True(my_Donate.Visible)

                     ' Four presses with different inputs give four messages: no email, a blank
                     ' id, an id the service has no donation for, and the same id after the
                     ' address is pointed at a free port.
                     my_Donate.Button_Donate.PerformClick()
                     my_Donate.TextBox_EMail.Text = "someone@example.org"
                     my_Donate.TextBox_PayPalID.Text = " "
                     my_Donate.Button_Donate.PerformClick()
                     my_Donate.TextBox_PayPalID.Text = "abc123"
                     my_Donate.Button_Donate.PerformClick()
                     Config_Save("webService", "http://127.0.0.1:" & Peer.Free_Port() & "/", "", False)
                     my_Donate.Button_Donate.PerformClick()
                     Assert.Equal(4, Messages.Count)
                     Assert.Equal({"Insert the email!", "Insert the PayPal transaction id!"}, Messages.Take(2).ToArray())
                     Assert.StartsWith("There isn't a donation made by someone@example.org", Messages(2))
                     Assert.Equal("Cannot verify your email. Network connection error. Please retry.", Messages(3))
                     Assert.False(PRG_Donate)
                     Assert.True(my_Main.Label_Unregistered.Visible)
                     ' The id is saved upper-cased, ABC123 from abc123, even though no donation
                     ' was found.
                     Assert.Equal("ABC123", Config_Read("Donate_ID", ""))

                     ' A 10 ms Timer_TM interval with one second of pumping is enough for the skip
                     ' button to become enabled.
                     my_Donate.Timer_TM.Interval = 10
                     Pump(1000)
                     Assert.True(my_Donate.Button_Skip_Donation.Enabled)
                     my_Donate.Button_Skip_Donation.PerformClick()
                     Assert.False(my_Donate.Visible)
                 End Sub)
            ' The service logged the lookup with the email URL-encoded (@ as %40) and the
            ' upper-cased id.
            Assert.Contains("donation check: ?email=someone%40example.org&id=ABC123 -> no donation", my_Service.Output)
        End Using
    End Sub

    <Fact>
    Public Sub Bundle_install_asks_then_downloads_the_full_version_without_registering()
        Dim my_Release As String = Release_File("9.9.9.9")
        Using my_Service As Peer = Peer.Service(my_Release)
            OnUI(Sub()
                     Dim my_Main = Start_Main(Service_Config(my_Service.Port))
                     ' The click on PB_Donate is raised directly, and afterwards Form_Donate is
                     ' open.
                     Raise(my_Main.PB_Donate, "OnClick", EventArgs.Empty)
                     Dim my_Question As String = Nothing
                     ' While the Install click is still running, this timer polls every 200 ms
                     ' from the message loop for the question form, records its text and answers
                     ' Yes.
                     Dim my_Timer As New Timer With {.Interval = 200}
                     AddHandler my_Timer.Tick, Sub()
                                                   Dim my_Form = Open_Form(Of Form_Bundle_Q)()
                                                   ' The question is not open yet, so polling
                                                   ' continues.
                                                   If my_Form Is Nothing Then Exit Sub
                                                   ' The timer is stopped first, so the question is
                                                   ' answered only once.
                                                   my_Timer.Stop()
                                                   my_Question = my_Form.Label_Bundle.Text
                                                   my_Form.Button_Response_Y.PerformClick()
                                               End Sub
                     my_Timer.Start()
                     Open_Form(Of Form_Donate)().Button_Install_Bundle.PerformClick()
                     Assert.Contains(PRG_Name, my_Question)
                     ' The %PRGNAME% placeholder must be replaced by the program name in the
                     ' question.
                     Assert.DoesNotContain("%PRGNAME%", my_Question)
                     Dim my_Offer = Open_Form(Of Form_VerDwl)()
                     my_Offer.Button_Download.PerformClick()
                     ' The full version is saved as MyWebsiteMonitor_full.exe in the data folder,
                     ' not under a version number.
                     Assert.Equal(IO.File.ReadAllBytes(my_Release), IO.File.ReadAllBytes(DAT_Path & "MyWebsiteMonitor_full.exe"))
                     Assert.True(my_Main.Timer_Close.Enabled)
                     my_Main.Timer_Close.Enabled = False
                     my_Offer.Close()
                     ' Downloading the bundle leaves the program unregistered.
                     Assert.False(PRG_Donate)
                 End Sub)
            Assert.Contains("GET /bundle", my_Service.Output)
        End Using
    End Sub

End Class
