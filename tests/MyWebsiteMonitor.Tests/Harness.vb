Imports System.Linq

' Test helpers: one UI thread for every test, a fresh data folder and main window, and the
' answers to the message boxes that the program shows.
Friend Module Harness

    Private ReadOnly UI_Queue As New Concurrent.BlockingCollection(Of Action)
    Private UI_Thread As Threading.Thread
    Private ReadOnly MsgBox_Type As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm")
    Private MsgBox_Timer As Timer

    ' The texts of the message boxes shown since the last Reset, and the button that answers them.
    Public Messages As New List(Of String)
    Public Reply As DialogResult = DialogResult.OK

    ' Runs a test body on the UI thread, so the forms and their timers share one message queue.
    Public Sub OnUI(ByVal body As Action)
        If UI_Thread Is Nothing Then
            UI_Thread = New Threading.Thread(Sub()
                                                 For Each my_Action In UI_Queue.GetConsumingEnumerable()
                                                     my_Action()
                                                 Next
                                             End Sub)
            UI_Thread.IsBackground = True
            UI_Thread.Start()
        End If
        Dim my_Error As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim my_Done As New Threading.ManualResetEvent(False)
        UI_Queue.Add(Sub()
                         Try
                             If MsgBox_Timer Is Nothing Then
                                 MsgBox_Timer = New Timer With {.Interval = 100}
                                 AddHandler MsgBox_Timer.Tick, AddressOf Answer_MsgBoxes
                                 MsgBox_Timer.Start()
                             End If
                             body()
                         Catch ex As Exception
                             my_Error = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                         End Try
                         my_Done.Set()
                     End Sub)
        my_Done.WaitOne()
        If my_Error IsNot Nothing Then my_Error.Throw()
    End Sub

    Private Sub Answer_MsgBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each my_Form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If my_Form.GetType() Is MsgBox_Type AndAlso my_Form.Visible Then
                Messages.Add(CStr(MsgBox_Type.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(my_Form)))
                my_Form.DialogResult = Reply
                my_Form.Close()
            End If
        Next
    End Sub

    ' Pumps the message queue for the given time.
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim my_End As DateTime = Now.AddMilliseconds(milliseconds)
        Do While Now < my_End
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' A new data folder (under XDG_CONFIG_HOME, which Mono's ApplicationData follows) holding the
    ' given settings and sites; the state that outlives a window is reset.
    Public Function New_Data(Optional ByVal config As String = "startMinimized=N", Optional ByVal sites As String = Nothing) As String
        Dim my_Home As String = IO.Path.Combine(IO.Path.GetTempPath(), "wm_tests", Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", my_Home)
        Dim my_Data As String = IO.Path.Combine(my_Home, PRG_Name)
        IO.Directory.CreateDirectory(my_Data)
        IO.File.WriteAllText(IO.Path.Combine(my_Data, "config.ini"), config & vbLf)
        If sites IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(my_Data, "websitedata.ini"), sites)
        PRG_Exit = False
        GLB_FRM_Main_Visible = True
        WM_Monitoring = False
        WM_Monitoring_reInit = False
        Messages.Clear()
        Reply = DialogResult.OK
        Return my_Data & IO.Path.DirectorySeparatorChar
    End Function

    ' Starts the main window as the program does (its Load runs) on a new data folder.
    Public Function Start_Main(Optional ByVal config As String = "startMinimized=N", Optional ByVal sites As String = Nothing) As Form_Main
        For Each my_Form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If my_Form IsNot Global.My_Website_Monitor.My.MyProject.Forms.Form_Main Then my_Form.Dispose()
        Next
        Global.My_Website_Monitor.My.MyProject.Forms.Form_Main = Nothing
        New_Data(config, sites)
        Dim my_Main As Form_Main = Global.My_Website_Monitor.My.MyProject.Forms.Form_Main
        my_Main.Show()
        Return my_Main
    End Function

    ' A site line in the form the program writes.
    Public Function Site_Line(ByVal name As String, ByVal url As String, Optional ByVal interval As Integer = 60, Optional ByVal status As String = "", Optional ByVal ping As String = "", Optional ByVal lastCheck As String = "", Optional ByVal nextCheck As String = "") As String
        Return "#sitename#" & name & "# #siteurl#" & url & "# #laststatus#" & status & "# #pingtime#" & ping & "# #pingstatus## #lastcheck#" & lastCheck & "# #nextcheck#" & nextCheck & "# #checkinterval#" & interval & "#" & vbLf
    End Function

    Public Function Sites_File() As String()
        If Not IO.File.Exists(DAT_MPS_Config) Then Return New String() {}
        Return IO.File.ReadAllLines(DAT_MPS_Config).Where(Function(l) l.Trim() <> "").ToArray()
    End Function

    ' A right click on the list, as the user opens its menu.
    Public Sub Right_Click(ByVal main As Form_Main, Optional ByVal row As Integer = 0)
        For Each my_Item As ListViewItem In main.ListView_Monitor.Items
            my_Item.Selected = (my_Item.Index = row)
        Next
        Raise(main.ListView_Monitor, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 10, 30, 0))
        main.CMS_Sites.Close()
    End Sub

    ' Raises an event of a control or tray icon as the user's action does, through its On... method.
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    Public Function Open_Form(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

End Module
