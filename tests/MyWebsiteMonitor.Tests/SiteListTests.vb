Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The start, the site list (add, edit, delete), the tray and the saved state.
Public Class SiteListTests

    <Fact>
    Public Sub Start_loads_the_sites_file_and_logs_the_start()
        OnUI(Sub()
                 ' One saved line with the status "DOWN (2)" comes back as one row, with the
                 ' status in the third column and an orange-red background.
                 Dim my_Main = Start_Main(sites:=Site_Line("Local", "http://localhost:1", status:="DOWN (2)"))
                 Assert.Equal(1, my_Main.ListView_Monitor.Items.Count)
                 Assert.Equal("Local", my_Main.ListView_Monitor.Items(0).Text)
                 Assert.Equal("DOWN (2)", my_Main.ListView_Monitor.Items(0).SubItems(2).Text)
                 Assert.Equal(Color.OrangeRed, my_Main.ListView_Monitor.Items(0).BackColor)
                 ' The start is logged both in the on-screen log box and in the DAT_VLOG file.
                 Assert.Contains("application started", my_Main.TextBox_VLOG.Text)
                 Assert.Contains("application started", IO.File.ReadAllText(DAT_VLOG))
             End Sub)
    End Sub

    <Fact>
    Public Sub Start_without_sites_file_shows_no_sites()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 Assert.Equal(0, my_Main.ListView_Monitor.Items.Count)
                 ' With an empty list, Check All only shows the no-sites status text.
                 my_Main.TSM_Check_All.PerformClick()
                 Assert.Equal(STC_Status_MSG.s_NoSites, my_Main.Label_Status.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Start_with_an_argument_hides_in_the_tray_and_exit_ends_the_program()
        OnUI(Sub()
                 ' Clearing the default instance makes My.Forms build a fresh Form_Main when the
                 ' application starts below.
                 Global.My_Website_Monitor.My.MyProject.Forms.Form_Main = Nothing
                 New_Data(config:="")
                 Dim my_Hidden As Boolean = True
                 Dim my_Header_On_Top As Boolean = False
                 Dim my_Icon_Gone As Boolean = False
                 Watch_Maps()
                 ' Application.Run blocks this test until the program ends, so the checks and the
                 ' exit click run from a timer inside its message loop, 500 ms after start.
                 Dim my_Timer As New Timer With {.Interval = 500}
                 AddHandler my_Timer.Tick, Sub()
                                               my_Timer.Stop()
                                               Dim my_Main = Global.My_Website_Monitor.My.MyProject.Forms.Form_Main
                                               ' Hidden means the window was never shown by any
                                               ' measure (not GLB_FRM_Main_Visible, not Visible,
                                               ' not mapped) while the minimize menu item is
                                               ' checked.
                                               my_Hidden = Not (GLB_FRM_Main_Visible Or my_Main.Visible Or Was_Mapped(my_Main)) And my_Main.TSM_Minimize.Checked
                                               ' a tray click shows it with the list's header row over its rows
                                               Raise(my_Main.NotifyIcon_WM, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                                               Pump(200)
                                               my_Header_On_Top = Header_On_Top(my_Main.ListView_Monitor)
                                               ' The handler is attached before Exit, so the tray
                                               ' icon's disposal during exit is recorded.
                                               AddHandler my_Main.NotifyIcon_WM.Disposed, Sub() my_Icon_Gone = True
                                               ' Exit ends Application.Run, after which the
                                               ' assertions below run.
                                               my_Main.TSM_Exit.PerformClick()
                                           End Sub
                 my_Timer.Start()
                 ' the program's own start: My.Application creates Form_Main and runs until it closes
                 Global.My_Website_Monitor.My.MyProject.Application.Run(New String() {"/start"})
                 Assert.True(my_Hidden)
                 Assert.True(my_Header_On_Top)
                 Assert.True(PRG_Exit)
                 ' the tray icon goes with the program, or Mono's finalizer keeps the process running
                 Assert.True(my_Icon_Gone)
                 Assert.Contains("application closed", IO.File.ReadAllText(DAT_VLOG))
             End Sub)
    End Sub

    <Fact>
    Public Sub Add_site_checks_the_fields_then_saves_one_line()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 ' Helper that opens the add form, fills it, saves, pumps 300 ms, and closes the
                 ' form if a failed check kept it open.
                 Dim my_Add = Sub(name As String, url As String, hours As Integer, minutes As Integer)
                                  my_Main.Button_Add_Site.PerformClick()
                                  Dim my_Form = Open_Form(Of Form_AddSite)()
                                  my_Form.TB_Name.Text = name
                                  my_Form.TB_URL.Text = url
                                  my_Form.TB_Hours.Value = hours
                                  my_Form.TB_Minutes.Value = minutes
                                  my_Form.Button_Save.PerformClick()
                                  Pump(300)
                                  If my_Form.Visible Then my_Form.Close()
                              End Sub
                 ' Four invalid entries, each failing one check: a name of spaces only, an empty
                 ' URL, a # in the name, and a zero interval; each gives its own message and
                 ' nothing is written.
                 my_Add("  ", "example.org", 0, 5)
                 my_Add("Site", "", 0, 5)
                 my_Add("Si#te", "example.org", 0, 5)
                 my_Add("Site", "example.org", 0, 0)
                 Assert.Equal({"Insert a site name!", "Insert a site URL!", "Please do not insert this character: #", "Insert at least a check interval of 1 minute!"}, Messages.ToArray())
                 Assert.Empty(Sites_File())

                 my_Add("Site", "example.org", 1, 30)
                 ' Site_Line texts end with a line break (the delete test joins two directly), so
                 ' TrimEnd lets them compare with single lines of the file.
                 Assert.Equal({Site_Line("Site", "http://example.org", 5400).TrimEnd()}, Sites_File())
                 Assert.Equal("http://example.org", my_Main.ListView_Monitor.Items(0).SubItems(1).Text)
                 ' a new site is due at once
                 Assert.Equal(Nothing, WM_SiteData(0).s_NextCheck)

                 ' unregistered: one site only
                 Messages.Clear()
                 ' With one site already listed, an unregistered copy refuses a second one: no
                 ' form opens and one message appears.
                 my_Main.TSM_Add_Site.PerformClick()
                 Assert.Null(Open_Form(Of Form_AddSite)())
                 Assert.StartsWith("The unregistered version can monitor only one site.", Messages.Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub Edit_site_opens_filled_in_and_leaves_one_line()
        OnUI(Sub()
                 Dim my_Main = Start_Main(sites:=Site_Line("Old", "http://old.example", 5400))
                 ' Editing twice, first keeping the URL and then changing it, leaves exactly one
                 ' line and one row each time, and the stored 5400 reopens as 1 hour and 30
                 ' minutes.
                 For Each my_URL In {"http://old.example", "http://new.example"}
                     Right_Click(my_Main)
                     my_Main.TSM_Edit_Site.PerformClick()
                     Dim my_Form = Open_Form(Of Form_AddSite)()
                     Assert.Equal("Edit site", my_Form.Text)
                     Assert.Equal(1D, my_Form.TB_Hours.Value)
                     Assert.Equal(30D, my_Form.TB_Minutes.Value)
                     my_Form.TB_Name.Text = "Renamed"
                     my_Form.TB_URL.Text = my_URL
                     my_Form.Button_Save.PerformClick()
                     Assert.Equal({Site_Line("Renamed", my_URL, 5400).TrimEnd()}, Sites_File())
                     Assert.Equal(1, my_Main.ListView_Monitor.Items.Count)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Delete_site_after_yes_only()
        OnUI(Sub()
                 Dim my_Main = Start_Main(sites:=Site_Line("One", "http://one.example") & Site_Line("Two", "http://two.example"))
                 ' unregistered: only the first site is loaded
                 Assert.Equal(1, my_Main.ListView_Monitor.Items.Count)
                 ' Reply sets the answer to the confirmation; No keeps both lines in the file.
                 Reply = DialogResult.No
                 Right_Click(my_Main)
                 my_Main.TSM_Delete_Site.PerformClick()
                 Assert.Equal(2, Sites_File().Length)
                 Reply = DialogResult.Yes
                 my_Main.TSM_Delete_Site.PerformClick()
                 ' Both presses ask the same question, naming the first site.
                 Assert.Equal({"Delete site [One]?", "Delete site [One]?"}, Messages.ToArray())
                 ' After Yes only Two's line remains; now first in the file, it is the site loaded
                 ' into the list.
                 Assert.Equal({Site_Line("Two", "http://two.example").TrimEnd()}, Sites_File())
                 Assert.Equal("Two", my_Main.ListView_Monitor.Items.Cast(Of ListViewItem).Single().Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Tray_hides_and_shows_the_window()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 ' Button_Minimize hides the window, and TSM_Minimize toggles it, with
                 ' GLB_FRM_Main_Visible following Visible.
                 my_Main.Button_Minimize.PerformClick()
                 Assert.False(my_Main.Visible)
                 my_Main.TSM_Minimize.PerformClick()
                 Assert.True(my_Main.Visible And GLB_FRM_Main_Visible)
                 my_Main.TSM_Minimize.PerformClick()
                 Assert.False(my_Main.Visible Or GLB_FRM_Main_Visible)
                 ' A left tray click shows the window again.
                 Raise(my_Main.NotifyIcon_WM, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                 Assert.True(my_Main.Visible And GLB_FRM_Main_Visible)
                 ' the close box only hides it; its balloon leaves the tray at the bottom of the screen free
                 my_Main.Close()
                 Assert.False(my_Main.IsDisposed Or my_Main.Visible)
                 ' The balloon is the one open form whose type is nested in NotifyIcon.
                 Dim my_Balloon As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().DeclaringType Is GetType(NotifyIcon))
                 ' The balloon's bottom must sit at least one balloon height above the screen's
                 ' bottom edge.
                 Assert.True(my_Balloon.Bottom <= Screen.PrimaryScreen.Bounds.Bottom - my_Balloon.Height)
             End Sub)
    End Sub

    <Fact>
    Public Sub About_opens_from_the_button_and_the_tray()
        OnUI(Sub()
                 Dim my_Main = Start_Main()
                 ' Both entry points get the same checks: the About form shows PRG_Name, and OK
                 ' closes it.
                 For Each my_Click As Action In New Action() {AddressOf my_Main.Button_About.PerformClick, AddressOf my_Main.TSM_About.PerformClick}
                     my_Click()
                     Dim my_About = Open_Form(Of Form_About)()
                     Assert.Equal(PRG_Name, my_About.Label_Name.Text)
                     my_About.Button_OK.PerformClick()
                     Assert.Null(Open_Form(Of Form_About)())
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub Saved_state_survives_a_restart()
        OnUI(Sub()
                 Dim my_Main = Start_Main(sites:=Site_Line("Local", "http://localhost:1"))
                 ' Checking localhost:1 fills the row, including its fifth column, so there is
                 ' state to compare.
                 my_Main.TSM_Check_All.PerformClick()
                 Dim my_Before = WM_SiteData(0)
                 Dim my_Row = my_Main.ListView_Monitor.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
                 Assert.NotEqual("", my_Row(4))

                 ' a restart on the same data folder
                 Dim my_Data = DAT_Path
                 ' Clearing the default Form_Main and then reading it again builds a new instance,
                 ' which loads from the same DAT_Path.
                 Global.My_Website_Monitor.My.MyProject.Forms.Form_Main = Nothing
                 my_Main = Global.My_Website_Monitor.My.MyProject.Forms.Form_Main
                 my_Main.Show()
                 Assert.Equal(my_Data, DAT_Path)
                 Dim my_After = WM_SiteData(0)
                 Assert.Equal(my_Before.s_Status, my_After.s_Status)
                 Assert.Equal(my_Before.s_PingTime & my_Before.s_PingStatus, my_After.s_PingTime & my_After.s_PingStatus)
                 ' Dates are compared as Convert_Date_to_String text, so only what that text keeps
                 ' must survive the restart.
                 Assert.Equal(Convert_Date_to_String(my_Before.s_LastCheck, True), Convert_Date_to_String(my_After.s_LastCheck, True))
                 Assert.Equal(Convert_Date_to_String(my_Before.s_NextCheck, True), Convert_Date_to_String(my_After.s_NextCheck, True))
                 ' Every column of the row reads the same after the restart.
                 Assert.Equal(my_Row, my_Main.ListView_Monitor.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
             End Sub)
    End Sub

End Class
