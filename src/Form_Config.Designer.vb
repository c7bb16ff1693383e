<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Config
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_Verify_Proxy = New System.Windows.Forms.Button()
        Me.TB_Proxy_Password = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Proxy_User = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Proxy_Port = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Proxy_URL = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CK_Proxy = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CK_Systray = New System.Windows.Forms.CheckBox()
        Me.CK_Autostart = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TB_Retry_Seconds = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TB_Email_FROM = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button_Variables = New System.Windows.Forms.Button()
        Me.TB_Email_Body = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TB_Email_Subject = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TB_Email_BCC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TB_Email_TO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CK_SMTP_SSL = New System.Windows.Forms.CheckBox()
        Me.TB_SMTP_Password = New System.Windows.Forms.TextBox()
        Me.Label_Line_SMTP = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_Test_Email = New System.Windows.Forms.Button()
        Me.TB_SMTP_Retry = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_SMTP_User = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_SMTP_Port = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TB_SMTP_URL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CK_SMTP_Send_Email = New System.Windows.Forms.CheckBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button_Verify_Proxy)
        Me.GroupBox2.Controls.Add(Me.TB_Proxy_Password)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TB_Proxy_User)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TB_Proxy_Port)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TB_Proxy_URL)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.CK_Proxy)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 99)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Proxy"
        '
        'Button_Verify_Proxy
        '
        Me.Button_Verify_Proxy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Verify_Proxy.Location = New System.Drawing.Point(263, 12)
        Me.Button_Verify_Proxy.Name = "Button_Verify_Proxy"
        Me.Button_Verify_Proxy.Size = New System.Drawing.Size(136, 23)
        Me.Button_Verify_Proxy.TabIndex = 77
        Me.Button_Verify_Proxy.Text = "Verify proxy settings"
        Me.Button_Verify_Proxy.UseVisualStyleBackColor = True
        '
        'TB_Proxy_Password
        '
        Me.TB_Proxy_Password.BackColor = System.Drawing.Color.White
        Me.TB_Proxy_Password.ForeColor = System.Drawing.Color.Black
        Me.TB_Proxy_Password.Location = New System.Drawing.Point(306, 68)
        Me.TB_Proxy_Password.MaxLength = 100
        Me.TB_Proxy_Password.Name = "TB_Proxy_Password"
        Me.TB_Proxy_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TB_Proxy_Password.Size = New System.Drawing.Size(93, 20)
        Me.TB_Proxy_Password.TabIndex = 76
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(227, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 20)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Password"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Proxy_User
        '
        Me.TB_Proxy_User.BackColor = System.Drawing.Color.White
        Me.TB_Proxy_User.ForeColor = System.Drawing.Color.Black
        Me.TB_Proxy_User.Location = New System.Drawing.Point(110, 68)
        Me.TB_Proxy_User.MaxLength = 100
        Me.TB_Proxy_User.Name = "TB_Proxy_User"
        Me.TB_Proxy_User.Size = New System.Drawing.Size(111, 20)
        Me.TB_Proxy_User.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "User"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Proxy_Port
        '
        Me.TB_Proxy_Port.BackColor = System.Drawing.Color.White
        Me.TB_Proxy_Port.ForeColor = System.Drawing.Color.Black
        Me.TB_Proxy_Port.Location = New System.Drawing.Point(354, 41)
        Me.TB_Proxy_Port.MaxLength = 5
        Me.TB_Proxy_Port.Name = "TB_Proxy_Port"
        Me.TB_Proxy_Port.Size = New System.Drawing.Size(45, 20)
        Me.TB_Proxy_Port.TabIndex = 72
        Me.TB_Proxy_Port.Text = "8080"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(302, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 20)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Proxy_URL
        '
        Me.TB_Proxy_URL.BackColor = System.Drawing.Color.White
        Me.TB_Proxy_URL.ForeColor = System.Drawing.Color.Black
        Me.TB_Proxy_URL.Location = New System.Drawing.Point(110, 41)
        Me.TB_Proxy_URL.MaxLength = 100
        Me.TB_Proxy_URL.Name = "TB_Proxy_URL"
        Me.TB_Proxy_URL.Size = New System.Drawing.Size(186, 20)
        Me.TB_Proxy_URL.TabIndex = 70
        Me.TB_Proxy_URL.Text = "http://"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gainsboro
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 20)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Proxy address"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CK_Proxy
        '
        Me.CK_Proxy.AutoSize = True
        Me.CK_Proxy.Location = New System.Drawing.Point(8, 19)
        Me.CK_Proxy.Name = "CK_Proxy"
        Me.CK_Proxy.Size = New System.Drawing.Size(73, 17)
        Me.CK_Proxy.TabIndex = 0
        Me.CK_Proxy.Text = "Use proxy"
        Me.CK_Proxy.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CK_Systray)
        Me.GroupBox1.Controls.Add(Me.CK_Autostart)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TB_Retry_Seconds)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 84)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Various"
        '
        'CK_Systray
        '
        Me.CK_Systray.AutoSize = True
        Me.CK_Systray.Location = New System.Drawing.Point(212, 54)
        Me.CK_Systray.Name = "CK_Systray"
        Me.CK_Systray.Size = New System.Drawing.Size(143, 17)
        Me.CK_Systray.TabIndex = 84
        Me.CK_Systray.Text = "Start minimized to systray"
        Me.CK_Systray.UseVisualStyleBackColor = True
        '
        'CK_Autostart
        '
        Me.CK_Autostart.AutoSize = True
        Me.CK_Autostart.Location = New System.Drawing.Point(8, 54)
        Me.CK_Autostart.Name = "CK_Autostart"
        Me.CK_Autostart.Size = New System.Drawing.Size(137, 17)
        Me.CK_Autostart.TabIndex = 83
        Me.CK_Autostart.Text = "Autostart with Windows"
        Me.CK_Autostart.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(7, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(395, 1)
        Me.Label10.TabIndex = 82
        '
        'TB_Retry_Seconds
        '
        Me.TB_Retry_Seconds.BackColor = System.Drawing.Color.White
        Me.TB_Retry_Seconds.ForeColor = System.Drawing.Color.Black
        Me.TB_Retry_Seconds.Location = New System.Drawing.Point(347, 16)
        Me.TB_Retry_Seconds.MaxLength = 5
        Me.TB_Retry_Seconds.Name = "TB_Retry_Seconds"
        Me.TB_Retry_Seconds.Size = New System.Drawing.Size(52, 20)
        Me.TB_Retry_Seconds.TabIndex = 81
        Me.TB_Retry_Seconds.Text = "30"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gainsboro
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(333, 20)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "When a site is down, recheck it every (in seconds):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TB_Email_FROM)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Button_Variables)
        Me.GroupBox3.Controls.Add(Me.TB_Email_Body)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TB_Email_Subject)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.TB_Email_BCC)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TB_Email_TO)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.CK_SMTP_SSL)
        Me.GroupBox3.Controls.Add(Me.TB_SMTP_Password)
        Me.GroupBox3.Controls.Add(Me.Label_Line_SMTP)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Button_Test_Email)
        Me.GroupBox3.Controls.Add(Me.TB_SMTP_Retry)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.TB_SMTP_User)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TB_SMTP_Port)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TB_SMTP_URL)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.CK_SMTP_Send_Email)
        Me.GroupBox3.Location = New System.Drawing.Point(437, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(435, 339)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SMTP"
        '
        'Label17
        '
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Location = New System.Drawing.Point(6, 134)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(425, 1)
        Me.Label17.TabIndex = 94
        '
        'TB_Email_FROM
        '
        Me.TB_Email_FROM.BackColor = System.Drawing.Color.White
        Me.TB_Email_FROM.ForeColor = System.Drawing.Color.Black
        Me.TB_Email_FROM.Location = New System.Drawing.Point(110, 141)
        Me.TB_Email_FROM.MaxLength = 100
        Me.TB_Email_FROM.Name = "TB_Email_FROM"
        Me.TB_Email_FROM.Size = New System.Drawing.Size(319, 20)
        Me.TB_Email_FROM.TabIndex = 93
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(8, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 20)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Email From"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Variables
        '
        Me.Button_Variables.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Variables.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Variables.Location = New System.Drawing.Point(6, 281)
        Me.Button_Variables.Name = "Button_Variables"
        Me.Button_Variables.Size = New System.Drawing.Size(125, 32)
        Me.Button_Variables.TabIndex = 91
        Me.Button_Variables.Text = "Variables help"
        Me.Button_Variables.UseVisualStyleBackColor = True
        '
        'TB_Email_Body
        '
        Me.TB_Email_Body.BackColor = System.Drawing.Color.White
        Me.TB_Email_Body.ForeColor = System.Drawing.Color.Black
        Me.TB_Email_Body.Location = New System.Drawing.Point(137, 247)
        Me.TB_Email_Body.MaxLength = 1000
        Me.TB_Email_Body.Multiline = True
        Me.TB_Email_Body.Name = "TB_Email_Body"
        Me.TB_Email_Body.Size = New System.Drawing.Size(292, 83)
        Me.TB_Email_Body.TabIndex = 90
        Me.TB_Email_Body.Text = "Alert - site DOWN: %sitename% - %siteurl%" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Last check: %la" & _
            "stcheck%" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Error message: %error%"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gainsboro
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 247)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 20)
        Me.Label15.TabIndex = 89
        Me.Label15.Text = "Body (site DOWN)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Email_Subject
        '
        Me.TB_Email_Subject.BackColor = System.Drawing.Color.White
        Me.TB_Email_Subject.ForeColor = System.Drawing.Color.Black
        Me.TB_Email_Subject.Location = New System.Drawing.Point(110, 221)
        Me.TB_Email_Subject.MaxLength = 200
        Me.TB_Email_Subject.Name = "TB_Email_Subject"
        Me.TB_Email_Subject.Size = New System.Drawing.Size(319, 20)
        Me.TB_Email_Subject.TabIndex = 88
        Me.TB_Email_Subject.Text = "[My Website Monitor] WARNING '%sitename%' down"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(97, 20)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Subject"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Email_BCC
        '
        Me.TB_Email_BCC.BackColor = System.Drawing.Color.White
        Me.TB_Email_BCC.ForeColor = System.Drawing.Color.Black
        Me.TB_Email_BCC.Location = New System.Drawing.Point(110, 194)
        Me.TB_Email_BCC.MaxLength = 100
        Me.TB_Email_BCC.Name = "TB_Email_BCC"
        Me.TB_Email_BCC.Size = New System.Drawing.Size(319, 20)
        Me.TB_Email_BCC.TabIndex = 86
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 194)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 20)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "BCC"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_Email_TO
        '
        Me.TB_Email_TO.BackColor = System.Drawing.Color.White
        Me.TB_Email_TO.ForeColor = System.Drawing.Color.Black
        Me.TB_Email_TO.Location = New System.Drawing.Point(110, 168)
        Me.TB_Email_TO.MaxLength = 100
        Me.TB_Email_TO.Name = "TB_Email_TO"
        Me.TB_Email_TO.Size = New System.Drawing.Size(319, 20)
        Me.TB_Email_TO.TabIndex = 84
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 168)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 20)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Email TO"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CK_SMTP_SSL
        '
        Me.CK_SMTP_SSL.AutoSize = True
        Me.CK_SMTP_SSL.Checked = True
        Me.CK_SMTP_SSL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CK_SMTP_SSL.Location = New System.Drawing.Point(383, 83)
        Me.CK_SMTP_SSL.Name = "CK_SMTP_SSL"
        Me.CK_SMTP_SSL.Size = New System.Drawing.Size(46, 17)
        Me.CK_SMTP_SSL.TabIndex = 82
        Me.CK_SMTP_SSL.Text = "SSL"
        Me.CK_SMTP_SSL.UseVisualStyleBackColor = True
        '
        'TB_SMTP_Password
        '
        Me.TB_SMTP_Password.BackColor = System.Drawing.Color.White
        Me.TB_SMTP_Password.ForeColor = System.Drawing.Color.Black
        Me.TB_SMTP_Password.Location = New System.Drawing.Point(328, 109)
        Me.TB_SMTP_Password.MaxLength = 100
        Me.TB_SMTP_Password.Name = "TB_SMTP_Password"
        Me.TB_SMTP_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TB_SMTP_Password.Size = New System.Drawing.Size(101, 20)
        Me.TB_SMTP_Password.TabIndex = 81
        '
        'Label_Line_SMTP
        '
        Me.Label_Line_SMTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_SMTP.Location = New System.Drawing.Point(6, 42)
        Me.Label_Line_SMTP.Name = "Label_Line_SMTP"
        Me.Label_Line_SMTP.Size = New System.Drawing.Size(425, 1)
        Me.Label_Line_SMTP.TabIndex = 80
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(367, 20)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Maximum numbers of retries before sending an email:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Test_Email
        '
        Me.Button_Test_Email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Test_Email.Location = New System.Drawing.Point(306, 15)
        Me.Button_Test_Email.Name = "Button_Test_Email"
        Me.Button_Test_Email.Size = New System.Drawing.Size(123, 23)
        Me.Button_Test_Email.TabIndex = 77
        Me.Button_Test_Email.Text = "Send a test email"
        Me.Button_Test_Email.UseVisualStyleBackColor = True
        '
        'TB_SMTP_Retry
        '
        Me.TB_SMTP_Retry.BackColor = System.Drawing.Color.White
        Me.TB_SMTP_Retry.ForeColor = System.Drawing.Color.Black
        Me.TB_SMTP_Retry.Location = New System.Drawing.Point(382, 51)
        Me.TB_SMTP_Retry.MaxLength = 4
        Me.TB_SMTP_Retry.Name = "TB_SMTP_Retry"
        Me.TB_SMTP_Retry.Size = New System.Drawing.Size(47, 20)
        Me.TB_SMTP_Retry.TabIndex = 76
        Me.TB_SMTP_Retry.Text = "5"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(254, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 20)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_SMTP_User
        '
        Me.TB_SMTP_User.BackColor = System.Drawing.Color.White
        Me.TB_SMTP_User.ForeColor = System.Drawing.Color.Black
        Me.TB_SMTP_User.Location = New System.Drawing.Point(63, 109)
        Me.TB_SMTP_User.MaxLength = 100
        Me.TB_SMTP_User.Name = "TB_SMTP_User"
        Me.TB_SMTP_User.Size = New System.Drawing.Size(182, 20)
        Me.TB_SMTP_User.TabIndex = 74
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 20)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "User"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_SMTP_Port
        '
        Me.TB_SMTP_Port.BackColor = System.Drawing.Color.White
        Me.TB_SMTP_Port.ForeColor = System.Drawing.Color.Black
        Me.TB_SMTP_Port.Location = New System.Drawing.Point(328, 81)
        Me.TB_SMTP_Port.MaxLength = 5
        Me.TB_SMTP_Port.Name = "TB_SMTP_Port"
        Me.TB_SMTP_Port.Size = New System.Drawing.Size(47, 20)
        Me.TB_SMTP_Port.TabIndex = 72
        Me.TB_SMTP_Port.Text = "587"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(281, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 20)
        Me.Label6.TabIndex = 71
        Me.Label6.Text = "Port"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TB_SMTP_URL
        '
        Me.TB_SMTP_URL.BackColor = System.Drawing.Color.White
        Me.TB_SMTP_URL.ForeColor = System.Drawing.Color.Black
        Me.TB_SMTP_URL.Location = New System.Drawing.Point(110, 81)
        Me.TB_SMTP_URL.MaxLength = 100
        Me.TB_SMTP_URL.Name = "TB_SMTP_URL"
        Me.TB_SMTP_URL.Size = New System.Drawing.Size(165, 20)
        Me.TB_SMTP_URL.TabIndex = 70
        Me.TB_SMTP_URL.Text = "smtp.google.com"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 20)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "SMTP address"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CK_SMTP_Send_Email
        '
        Me.CK_SMTP_Send_Email.AutoSize = True
        Me.CK_SMTP_Send_Email.Location = New System.Drawing.Point(8, 19)
        Me.CK_SMTP_Send_Email.Name = "CK_SMTP_Send_Email"
        Me.CK_SMTP_Send_Email.Size = New System.Drawing.Size(278, 17)
        Me.CK_SMTP_Send_Email.TabIndex = 0
        Me.CK_SMTP_Send_Email.Text = "Send an email alert when a site is down / back online"
        Me.CK_SMTP_Send_Email.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Save.Location = New System.Drawing.Point(34, 259)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(136, 37)
        Me.Button_Save.TabIndex = 78
        Me.Button_Save.Text = "Save config"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Cancel.Location = New System.Drawing.Point(224, 259)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(136, 37)
        Me.Button_Cancel.TabIndex = 79
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Form_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 359)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Website Monitor - Config"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Verify_Proxy As System.Windows.Forms.Button
    Friend WithEvents TB_Proxy_Password As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_User As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_Proxy_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CK_Proxy As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Test_Email As System.Windows.Forms.Button
    Friend WithEvents TB_SMTP_Retry As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_SMTP_User As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TB_SMTP_Port As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TB_SMTP_URL As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CK_SMTP_Send_Email As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Line_SMTP As System.Windows.Forms.Label
    Friend WithEvents TB_Retry_Seconds As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_SMTP_Password As System.Windows.Forms.TextBox
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TB_Email_Subject As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TB_Email_BCC As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TB_Email_TO As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CK_SMTP_SSL As System.Windows.Forms.CheckBox
    Friend WithEvents CK_Systray As System.Windows.Forms.CheckBox
    Friend WithEvents CK_Autostart As System.Windows.Forms.CheckBox
    Friend WithEvents TB_Email_Body As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button_Variables As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TB_Email_FROM As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
