<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Donate))
        Me.Label_Donate = New System.Windows.Forms.Label()
        Me.WebBrowser_Donate = New System.Windows.Forms.WebBrowser()
        Me.Timer_TM = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.TextBox_EMail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Skip_Donation = New System.Windows.Forms.Button()
        Me.Label_Line_2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_PayPalID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Donate_2 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label_License_Bundle = New System.Windows.Forms.Label()
        Me.Button_Install_Bundle = New System.Windows.Forms.Button()
        Me.Label_Bundle = New System.Windows.Forms.Label()
        Me.Button_Skip_Bundle = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Donate
        '
        Me.Label_Donate.BackColor = System.Drawing.Color.AliceBlue
        Me.Label_Donate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Donate.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Donate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate.Location = New System.Drawing.Point(2, 5)
        Me.Label_Donate.Name = "Label_Donate"
        Me.Label_Donate.Size = New System.Drawing.Size(334, 165)
        Me.Label_Donate.TabIndex = 92
        Me.Label_Donate.Text = resources.GetString("Label_Donate.Text")
        '
        'WebBrowser_Donate
        '
        Me.WebBrowser_Donate.Location = New System.Drawing.Point(7, 45)
        Me.WebBrowser_Donate.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Donate.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Donate.Name = "WebBrowser_Donate"
        Me.WebBrowser_Donate.ScrollBarsEnabled = False
        Me.WebBrowser_Donate.Size = New System.Drawing.Size(170, 93)
        Me.WebBrowser_Donate.TabIndex = 94
        '
        'Timer_TM
        '
        Me.Timer_TM.Interval = 1000
        '
        'Button_Donate
        '
        Me.Button_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Donate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Donate.Location = New System.Drawing.Point(405, 18)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(123, 45)
        Me.Button_Donate.TabIndex = 3
        Me.Button_Donate.Text = "Register"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'TextBox_EMail
        '
        Me.TextBox_EMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_EMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_EMail.Location = New System.Drawing.Point(166, 19)
        Me.TextBox_EMail.Name = "TextBox_EMail"
        Me.TextBox_EMail.Size = New System.Drawing.Size(230, 20)
        Me.TextBox_EMail.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "EMail used on PayPal"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'Button_Skip_Donation
        '
        Me.Button_Skip_Donation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Skip_Donation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Skip_Donation.Location = New System.Drawing.Point(27, 142)
        Me.Button_Skip_Donation.Name = "Button_Skip_Donation"
        Me.Button_Skip_Donation.Size = New System.Drawing.Size(128, 23)
        Me.Button_Skip_Donation.TabIndex = 100
        Me.Button_Skip_Donation.Text = "Skip donation"
        Me.Button_Skip_Donation.UseVisualStyleBackColor = True
        '
        'Label_Line_2
        '
        Me.Label_Line_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Line_2.BackColor = System.Drawing.Color.Transparent
        Me.Label_Line_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line_2.Location = New System.Drawing.Point(0, 226)
        Me.Label_Line_2.Name = "Label_Line_2"
        Me.Label_Line_2.Size = New System.Drawing.Size(528, 10)
        Me.Label_Line_2.TabIndex = 99
        Me.Label_Line_2.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Red
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 16)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "PayPal transaction ID"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label2.Visible = False
        '
        'TextBox_PayPalID
        '
        Me.TextBox_PayPalID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox_PayPalID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_PayPalID.Location = New System.Drawing.Point(166, 43)
        Me.TextBox_PayPalID.Name = "TextBox_PayPalID"
        Me.TextBox_PayPalID.Size = New System.Drawing.Size(230, 20)
        Me.TextBox_PayPalID.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Red
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(5, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(528, 20)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "The registration code is valid for all our software! With only one donation you c" & _
            "an register all our software!"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label3.Visible = False
        '
        'Label_Donate_2
        '
        Me.Label_Donate_2.BackColor = System.Drawing.Color.Gold
        Me.Label_Donate_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Donate_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Donate_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Donate_2.ForeColor = System.Drawing.Color.Black
        Me.Label_Donate_2.Location = New System.Drawing.Point(2, 179)
        Me.Label_Donate_2.Name = "Label_Donate_2"
        Me.Label_Donate_2.Size = New System.Drawing.Size(752, 19)
        Me.Label_Donate_2.TabIndex = 103
        Me.Label_Donate_2.Text = "After registering, this window %LOGO%will never displayed anymore :)"
        Me.Label_Donate_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(13, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(147, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 106
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(13, 43)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(147, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 107
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(5, 70)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(527, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 108
        Me.PictureBox5.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.WebBrowser_Donate)
        Me.GroupBox1.Controls.Add(Me.Button_Skip_Donation)
        Me.GroupBox1.Location = New System.Drawing.Point(342, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 170)
        Me.GroupBox1.TabIndex = 110
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Register by DONATING"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.GreenYellow
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(171, 25)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "License type: LIFETIME"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label_License_Bundle)
        Me.GroupBox2.Controls.Add(Me.Button_Install_Bundle)
        Me.GroupBox2.Controls.Add(Me.Label_Bundle)
        Me.GroupBox2.Controls.Add(Me.Button_Skip_Bundle)
        Me.GroupBox2.Location = New System.Drawing.Point(531, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(223, 170)
        Me.GroupBox2.TabIndex = 111
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Register by INSTALLING an app"
        '
        'Label_License_Bundle
        '
        Me.Label_License_Bundle.BackColor = System.Drawing.Color.GreenYellow
        Me.Label_License_Bundle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_License_Bundle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_License_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_License_Bundle.ForeColor = System.Drawing.Color.Black
        Me.Label_License_Bundle.Location = New System.Drawing.Point(6, 16)
        Me.Label_License_Bundle.Name = "Label_License_Bundle"
        Me.Label_License_Bundle.Size = New System.Drawing.Size(212, 25)
        Me.Label_License_Bundle.TabIndex = 114
        Me.Label_License_Bundle.Text = "License type: %MONTHS%"
        Me.Label_License_Bundle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_Install_Bundle
        '
        Me.Button_Install_Bundle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Install_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Install_Bundle.Location = New System.Drawing.Point(6, 116)
        Me.Button_Install_Bundle.Name = "Button_Install_Bundle"
        Me.Button_Install_Bundle.Size = New System.Drawing.Size(211, 23)
        Me.Button_Install_Bundle.TabIndex = 113
        Me.Button_Install_Bundle.Text = "Click to install the FULL version"
        Me.Button_Install_Bundle.UseVisualStyleBackColor = True
        '
        'Label_Bundle
        '
        Me.Label_Bundle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Bundle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bundle.ForeColor = System.Drawing.Color.Black
        Me.Label_Bundle.Location = New System.Drawing.Point(6, 47)
        Me.Label_Bundle.Name = "Label_Bundle"
        Me.Label_Bundle.Size = New System.Drawing.Size(211, 64)
        Me.Label_Bundle.TabIndex = 112
        Me.Label_Bundle.Text = "To register %PRGNAME% simply install the full version and choose also a third part" & _
            "y software offered by one of our advertiser."
        '
        'Button_Skip_Bundle
        '
        Me.Button_Skip_Bundle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Skip_Bundle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Skip_Bundle.Location = New System.Drawing.Point(30, 142)
        Me.Button_Skip_Bundle.Name = "Button_Skip_Bundle"
        Me.Button_Skip_Bundle.Size = New System.Drawing.Size(165, 23)
        Me.Button_Skip_Bundle.TabIndex = 100
        Me.Button_Skip_Bundle.Text = "Skip the install"
        Me.Button_Skip_Bundle.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Controls.Add(Me.Button_Donate)
        Me.GroupBox3.Controls.Add(Me.TextBox_EMail)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.PictureBox5)
        Me.GroupBox3.Controls.Add(Me.TextBox_PayPalID)
        Me.GroupBox3.Controls.Add(Me.PictureBox4)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(110, 204)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(539, 100)
        Me.GroupBox3.TabIndex = 112
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Insert your data here if you have registered the software using the donate button" & _
            ":"
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(761, 308)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label_Donate_2)
        Me.Controls.Add(Me.Label_Line_2)
        Me.Controls.Add(Me.Label_Donate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(777, 346)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(777, 346)
        Me.Name = "Form_Donate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donate"
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Donate As System.Windows.Forms.Label
    Friend WithEvents WebBrowser_Donate As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer_TM As System.Windows.Forms.Timer
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
    Friend WithEvents TextBox_EMail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Skip_Donation As System.Windows.Forms.Button
    Friend WithEvents Label_Line_2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PayPalID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Donate_2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Skip_Bundle As System.Windows.Forms.Button
    Friend WithEvents Label_Bundle As System.Windows.Forms.Label
    Friend WithEvents Button_Install_Bundle As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_License_Bundle As System.Windows.Forms.Label
End Class
