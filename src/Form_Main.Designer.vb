<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"FennoMex", "http://www.fennomex.com", "OK", "10 ms", "2013-02-13 12:30:45", "2013-02-10 23:42:23"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.GreenYellow, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Site 2", "http://localhost:88", "CHECKING", "DestinationHostUnreachable", "2013-02-14 11:23"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Gold, Nothing)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.ListView_Monitor = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_Sites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Check_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Add_Site = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Line = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Check_Site = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Show_Site_Error = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Edit_Site = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Delete_Site = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Minimize = New System.Windows.Forms.Button()
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser()
        Me.Button_About = New System.Windows.Forms.Button()
        Me.Button_Config = New System.Windows.Forms.Button()
        Me.Button_Add_Site = New System.Windows.Forms.Button()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.Label_Test = New System.Windows.Forms.Label()
        Me.Timer_CHECK = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Donate = New System.Windows.Forms.Label()
        Me.PB_Donate = New System.Windows.Forms.PictureBox()
        Me.Label_Unregistered = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox_VLOG = New System.Windows.Forms.TextBox()
        Me.NotifyIcon_WM = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMS_SysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Minimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Autostart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Update = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon_ICO_Check = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIcon_ICO_UP = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.NotifyIcon_ICO_Down = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer_Blink = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon_ICO_Blank = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_Sites.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.CMS_SysTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_Monitor
        '
        Me.ListView_Monitor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_Monitor.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader6, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView_Monitor.ContextMenuStrip = Me.CMS_Sites
        Me.ListView_Monitor.FullRowSelect = True
        Me.ListView_Monitor.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Site 1", System.Drawing.SystemColors.WindowText, System.Drawing.Color.OrangeRed, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "http://localhost:90"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "DOWN (email sent)", System.Drawing.SystemColors.WindowText, System.Drawing.SystemColors.Window, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "2013-02-13 12:04")}, -1), ListViewItem2})
        Me.ListView_Monitor.Location = New System.Drawing.Point(3, 3)
        Me.ListView_Monitor.Name = "ListView_Monitor"
        Me.ListView_Monitor.Size = New System.Drawing.Size(812, 105)
        Me.ListView_Monitor.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Monitor.TabIndex = 1
        Me.ListView_Monitor.UseCompatibleStateImageBehavior = False
        Me.ListView_Monitor.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Site Name"
        Me.ColumnHeader1.Width = 139
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "URL"
        Me.ColumnHeader2.Width = 208
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.Width = 124
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Ping"
        Me.ColumnHeader6.Width = 74
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Last verified"
        Me.ColumnHeader4.Width = 118
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Next check"
        Me.ColumnHeader5.Width = 118
        '
        'CMS_Sites
        '
        Me.CMS_Sites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Check_All, Me.TSM_Add_Site, Me.TSM_Line, Me.TSM_Check_Site, Me.TSM_Show_Site_Error, Me.TSM_Edit_Site, Me.TSM_Delete_Site})
        Me.CMS_Sites.Name = "CMS_Sites"
        Me.CMS_Sites.Size = New System.Drawing.Size(183, 142)
        Me.CMS_Sites.Tag = "-"
        '
        'TSM_Check_All
        '
        Me.TSM_Check_All.Name = "TSM_Check_All"
        Me.TSM_Check_All.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Check_All.Text = "Check all sites status"
        '
        'TSM_Add_Site
        '
        Me.TSM_Add_Site.Name = "TSM_Add_Site"
        Me.TSM_Add_Site.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Add_Site.Text = "Add a new site"
        '
        'TSM_Line
        '
        Me.TSM_Line.Name = "TSM_Line"
        Me.TSM_Line.Size = New System.Drawing.Size(179, 6)
        '
        'TSM_Check_Site
        '
        Me.TSM_Check_Site.Name = "TSM_Check_Site"
        Me.TSM_Check_Site.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Check_Site.Text = "Check site status"
        '
        'TSM_Show_Site_Error
        '
        Me.TSM_Show_Site_Error.Name = "TSM_Show_Site_Error"
        Me.TSM_Show_Site_Error.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Show_Site_Error.Text = "Show last site error"
        '
        'TSM_Edit_Site
        '
        Me.TSM_Edit_Site.Name = "TSM_Edit_Site"
        Me.TSM_Edit_Site.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Edit_Site.Text = "Edit site"
        '
        'TSM_Delete_Site
        '
        Me.TSM_Delete_Site.Name = "TSM_Delete_Site"
        Me.TSM_Delete_Site.Size = New System.Drawing.Size(182, 22)
        Me.TSM_Delete_Site.Text = "Delete site"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button_Minimize)
        Me.Panel1.Controls.Add(Me.WebBrowser_Stats)
        Me.Panel1.Controls.Add(Me.Button_About)
        Me.Panel1.Controls.Add(Me.Button_Config)
        Me.Panel1.Controls.Add(Me.Button_Add_Site)
        Me.Panel1.Controls.Add(Me.Label_Status)
        Me.Panel1.Controls.Add(Me.Label_Test)
        Me.Panel1.Location = New System.Drawing.Point(3, 114)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(812, 30)
        Me.Panel1.TabIndex = 8
        '
        'Button_Minimize
        '
        Me.Button_Minimize.Location = New System.Drawing.Point(529, 2)
        Me.Button_Minimize.Name = "Button_Minimize"
        Me.Button_Minimize.Size = New System.Drawing.Size(116, 23)
        Me.Button_Minimize.TabIndex = 116
        Me.Button_Minimize.Text = "Minimize to systray"
        Me.Button_Minimize.UseVisualStyleBackColor = True
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(468, 2)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 115
        Me.WebBrowser_Stats.Visible = False
        '
        'Button_About
        '
        Me.Button_About.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button_About.Location = New System.Drawing.Point(660, 2)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(70, 23)
        Me.Button_About.TabIndex = 5
        Me.Button_About.Text = "About"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'Button_Config
        '
        Me.Button_Config.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button_Config.Location = New System.Drawing.Point(736, 2)
        Me.Button_Config.Name = "Button_Config"
        Me.Button_Config.Size = New System.Drawing.Size(70, 23)
        Me.Button_Config.TabIndex = 4
        Me.Button_Config.Text = "Config"
        Me.Button_Config.UseVisualStyleBackColor = True
        '
        'Button_Add_Site
        '
        Me.Button_Add_Site.Location = New System.Drawing.Point(299, 2)
        Me.Button_Add_Site.Name = "Button_Add_Site"
        Me.Button_Add_Site.Size = New System.Drawing.Size(166, 23)
        Me.Button_Add_Site.TabIndex = 2
        Me.Button_Add_Site.Text = "Add a new site to monitor"
        Me.Button_Add_Site.UseVisualStyleBackColor = True
        '
        'Label_Status
        '
        Me.Label_Status.BackColor = System.Drawing.Color.GreenYellow
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Status.Location = New System.Drawing.Point(75, 4)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(206, 18)
        Me.Label_Status.TabIndex = 1
        Me.Label_Status.Text = "MONITORING"
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Test
        '
        Me.Label_Test.BackColor = System.Drawing.Color.Gainsboro
        Me.Label_Test.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Test.Location = New System.Drawing.Point(3, 4)
        Me.Label_Test.Name = "Label_Test"
        Me.Label_Test.Size = New System.Drawing.Size(66, 18)
        Me.Label_Test.TabIndex = 0
        Me.Label_Test.Text = "Status"
        Me.Label_Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer_CHECK
        '
        Me.Timer_CHECK.Interval = 10000
        '
        'Label_Donate
        '
        Me.Label_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Donate.AutoSize = True
        Me.Label_Donate.BackColor = System.Drawing.Color.Gold
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Donate.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate.Location = New System.Drawing.Point(695, 233)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(88, 13)
        Me.Label_Donate.TabIndex = 111
        Me.Label_Donate.Text = "Donate && register"
        '
        'PB_Donate
        '
        Me.PB_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_Donate.Image = CType(resources.GetObject("PB_Donate.Image"), System.Drawing.Image)
        Me.PB_Donate.Location = New System.Drawing.Point(695, 195)
        Me.PB_Donate.Name = "PB_Donate"
        Me.PB_Donate.Size = New System.Drawing.Size(88, 35)
        Me.PB_Donate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_Donate.TabIndex = 110
        Me.PB_Donate.TabStop = False
        '
        'Label_Unregistered
        '
        Me.Label_Unregistered.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Unregistered.AutoSize = True
        Me.Label_Unregistered.BackColor = System.Drawing.Color.Gold
        Me.Label_Unregistered.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Unregistered.Location = New System.Drawing.Point(7, 233)
        Me.Label_Unregistered.Name = "Label_Unregistered"
        Me.Label_Unregistered.Size = New System.Drawing.Size(469, 13)
        Me.Label_Unregistered.TabIndex = 112
        Me.Label_Unregistered.Text = "Unregistered version. Donate to register the software and monitor an unlimited nu" & _
            "mber of websites!"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_Monitor, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(818, 406)
        Me.TableLayoutPanel1.TabIndex = 113
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.PB_Donate)
        Me.Panel2.Controls.Add(Me.Label_Donate)
        Me.Panel2.Controls.Add(Me.Label_Unregistered)
        Me.Panel2.Controls.Add(Me.TextBox_VLOG)
        Me.Panel2.Location = New System.Drawing.Point(3, 150)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(812, 253)
        Me.Panel2.TabIndex = 9
        '
        'TextBox_VLOG
        '
        Me.TextBox_VLOG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_VLOG.BackColor = System.Drawing.Color.Black
        Me.TextBox_VLOG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_VLOG.ForeColor = System.Drawing.Color.LawnGreen
        Me.TextBox_VLOG.Location = New System.Drawing.Point(3, 6)
        Me.TextBox_VLOG.MaxLength = 1000000
        Me.TextBox_VLOG.Multiline = True
        Me.TextBox_VLOG.Name = "TextBox_VLOG"
        Me.TextBox_VLOG.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_VLOG.Size = New System.Drawing.Size(803, 244)
        Me.TextBox_VLOG.TabIndex = 15
        Me.TextBox_VLOG.Text = "TEST"
        '
        'NotifyIcon_WM
        '
        Me.NotifyIcon_WM.ContextMenuStrip = Me.CMS_SysTray
        Me.NotifyIcon_WM.Icon = CType(resources.GetObject("NotifyIcon_WM.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_WM.Text = "My Website Monitor"
        Me.NotifyIcon_WM.Visible = True
        '
        'CMS_SysTray
        '
        Me.CMS_SysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Minimize, Me.TSM_Autostart, Me.ToolStripSeparator3, Me.TSM_Update, Me.ToolStripSeparator2, Me.TSM_Donate, Me.TSM_About, Me.TSM_Exit})
        Me.CMS_SysTray.Name = "CMS_HDD"
        Me.CMS_SysTray.Size = New System.Drawing.Size(202, 148)
        '
        'TSM_Minimize
        '
        Me.TSM_Minimize.Name = "TSM_Minimize"
        Me.TSM_Minimize.Size = New System.Drawing.Size(201, 22)
        Me.TSM_Minimize.Text = "Minimize to systray"
        '
        'TSM_Autostart
        '
        Me.TSM_Autostart.Name = "TSM_Autostart"
        Me.TSM_Autostart.Size = New System.Drawing.Size(201, 22)
        Me.TSM_Autostart.Text = "Autostart with Windows"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(198, 6)
        '
        'TSM_Update
        '
        Me.TSM_Update.Name = "TSM_Update"
        Me.TSM_Update.Size = New System.Drawing.Size(201, 22)
        Me.TSM_Update.Text = "Check for updates"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        '
        'TSM_Donate
        '
        Me.TSM_Donate.Name = "TSM_Donate"
        Me.TSM_Donate.Size = New System.Drawing.Size(201, 22)
        Me.TSM_Donate.Text = "Donate and register"
        '
        'TSM_About
        '
        Me.TSM_About.Name = "TSM_About"
        Me.TSM_About.Size = New System.Drawing.Size(201, 22)
        Me.TSM_About.Text = "About"
        '
        'TSM_Exit
        '
        Me.TSM_Exit.Name = "TSM_Exit"
        Me.TSM_Exit.Size = New System.Drawing.Size(201, 22)
        Me.TSM_Exit.Text = "Exit"
        '
        'NotifyIcon_ICO_Check
        '
        Me.NotifyIcon_ICO_Check.Icon = CType(resources.GetObject("NotifyIcon_ICO_Check.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_ICO_Check.Text = "Yellow"
        '
        'NotifyIcon_ICO_UP
        '
        Me.NotifyIcon_ICO_UP.Icon = CType(resources.GetObject("NotifyIcon_ICO_UP.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_ICO_UP.Text = "Green"
        '
        'NotifyIcon_ICO_Down
        '
        Me.NotifyIcon_ICO_Down.Icon = CType(resources.GetObject("NotifyIcon_ICO_Down.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_ICO_Down.Text = "Red"
        '
        'Timer_Blink
        '
        Me.Timer_Blink.Interval = 500
        '
        'NotifyIcon_ICO_Blank
        '
        Me.NotifyIcon_ICO_Blank.Icon = CType(resources.GetObject("NotifyIcon_ICO_Blank.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_ICO_Blank.Text = "Red"
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(824, 412)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(840, 450)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Website Monitor"
        Me.CMS_Sites.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PB_Donate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.CMS_SysTray.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_Monitor As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents Label_Test As System.Windows.Forms.Label
    Friend WithEvents Timer_CHECK As System.Windows.Forms.Timer
    Friend WithEvents Button_Add_Site As System.Windows.Forms.Button
    Friend WithEvents Button_Config As System.Windows.Forms.Button
    Friend WithEvents Label_Donate As System.Windows.Forms.Label
    Friend WithEvents PB_Donate As System.Windows.Forms.PictureBox
    Friend WithEvents Button_About As System.Windows.Forms.Button
    Friend WithEvents Label_Unregistered As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox_VLOG As System.Windows.Forms.TextBox
    Friend WithEvents NotifyIcon_WM As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIcon_ICO_Check As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIcon_ICO_UP As System.Windows.Forms.NotifyIcon
    Friend WithEvents NotifyIcon_ICO_Down As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer_Blink As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon_ICO_Blank As System.Windows.Forms.NotifyIcon
    Friend WithEvents CMS_Sites As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Check_All As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Add_Site As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Line As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Check_Site As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Delete_Site As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Edit_Site As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Show_Site_Error As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_SysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Minimize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Autostart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Update As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser_Stats As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_Minimize As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer

End Class
