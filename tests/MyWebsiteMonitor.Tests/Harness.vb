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

    ' Our own connection to the X server, to see there what Mono does with the windows.
    Private Declare Function XOpenDisplay Lib "libX11" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (ByVal display As IntPtr) As IntPtr
    Private Declare Function XSelectInput Lib "libX11" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal mask As IntPtr) As Integer
    Private Declare Function XSync Lib "libX11" (ByVal display As IntPtr, ByVal discard As Boolean) As Integer
    Private Declare Function XPending Lib "libX11" (ByVal display As IntPtr) As Integer
    Private Declare Function XNextEvent Lib "libX11" (ByVal display As IntPtr, ByVal xevent As IntPtr) As Integer
    Private Declare Function XQueryTree Lib "libX11" (ByVal display As IntPtr, ByVal window As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef count As Integer) As Integer
    Private ReadOnly X_Display As IntPtr = XOpenDisplay(IntPtr.Zero)

    ' The X windows inside a window, from the bottom of the stack to its top; Mono's frame of a control
    ' is the parent of its Handle.
    Private Function X_Children(ByVal window As IntPtr, Optional ByRef parent As IntPtr = Nothing) As List(Of IntPtr)
        Dim my_Root, my_Children As IntPtr, my_Count As Integer
        XQueryTree(X_Display, window, my_Root, parent, my_Children, my_Count)
        Return Enumerable.Range(0, my_Count).Select(Function(i) Runtime.InteropServices.Marshal.ReadIntPtr(my_Children, i * IntPtr.Size)).ToList()
    End Function

    ' From now on the X server tells us of every top-level window that it maps.
    Public Sub Watch_Maps()
        XSelectInput(X_Display, XDefaultRootWindow(X_Display), New IntPtr(&H80000)) ' SubstructureNotifyMask
        XSync(X_Display, False)
    End Sub

    ' True when the X server mapped the form's frame since Watch_Maps (a MapNotify event for it).
    Public Function Was_Mapped(ByVal form As Form) As Boolean
        Dim my_Frame As IntPtr
        X_Children(form.Handle, my_Frame)
        XSync(X_Display, False)
        Dim my_Event As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(192), my_Mapped As Boolean = False
        Do While XPending(X_Display) > 0
            XNextEvent(X_Display, my_Event)
            ' type 19 = MapNotify; its mapped window follows serial, send_event, display and event
            If Runtime.InteropServices.Marshal.ReadInt32(my_Event) = 19 AndAlso Runtime.InteropServices.Marshal.ReadIntPtr(my_Event, 5 * IntPtr.Size) = my_Frame Then my_Mapped = True
        Loop
        Runtime.InteropServices.Marshal.FreeHGlobal(my_Event)
        Return my_Mapped
    End Function

    ' True when Mono's header row of the list is stacked above its rows (which cover the whole list).
    Public Function Header_On_Top(ByVal list As ListView) As Boolean
        Dim my_Frame = Function(name As String)
                           Dim my_Parent As IntPtr
                           X_Children(CType(list.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(list), Control).Handle, my_Parent)
                           Return my_Parent
                       End Function
        Dim my_Stack As List(Of IntPtr) = X_Children(list.Handle)
        Return my_Stack.IndexOf(my_Frame("header_control")) > my_Stack.IndexOf(my_Frame("item_control"))
    End Function

    Public Function Open_Form(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

End Module
