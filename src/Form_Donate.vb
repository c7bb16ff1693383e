''' <summary>
''' Shows the donation and registration window. On load it fills labels from program settings,
''' embeds a PayPal donate form in the browser control, prefills the email and transaction id from
''' saved configuration, and reads the expiry text of a stored bundle license. A registered program
''' gets an enabled close button and no countdown. Otherwise the timer lowers PRV_Countdown on each
''' tick, keeping both skip buttons disabled and the form pushed to the front until the counter
''' reaches zero. FormClosing reads the same counter to block an early close unless the program is
''' exiting. The register button sends the email and id to Donate_Check_Email and branches on its
''' one-letter reply, setting PRG_Donate and closing the form on success.
''' </summary>
Public Class Form_Donate

    ''' <summary>
    ''' Ticks left before the skip buttons unlock: 10 when unregistered, 0 when registered or when
    ''' the bundle install starts, and also checked by FormClosing.
    ''' </summary>
    Dim PRV_Countdown As Integer
    ''' <summary>
    ''' Set once the timer has made the form topmost, so it is raised only once; a successful
    ''' registration also sets it to stop any further raising.
    ''' </summary>
    Dim PRV_Form_TOP As Boolean = False
    ''' <summary>
    ''' Set when a close is allowed to proceed.
    ''' </summary>
    Dim FRM_Closing As Boolean = False

    ''' <summary>
    ''' A close is cancelled while the counter is above 1, unless PRG_Exit is set; at 1 or 0 it goes
    ''' through whatever the button state.
    ''' </summary>
    Private Sub Form_Donate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If PRV_Countdown > 1 And PRG_Exit = False Then
            e.Cancel = True
        Else
            FRM_Closing = True
        End If
    End Sub

    Private Sub Form_Donate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim BI_License_Readed As String

        Dim MyString() As String

        Me.Text = PRG_Name & " - Donate and register"

        'Replace variables
        Label_Bundle.Text = Label_Bundle.Text.Replace("%PRGNAME%", PRG_Name)

        Label_License_Bundle.Text = "License type: " & PRG_Donate_Bundle_License_Months_Desc

        ' The page is a self-contained PayPal form that opens in a new browser window (target
        ' _blank); the chosen amount is sent in field os0 along with the encrypted button data,
        ' with the Standard amount preselected.
        WebBrowser_Donate.DocumentText = "<head><body style='margin: 0px 0px 0px 0px; background-color:#F5F5F5;'><form action='https://www.paypal.com/cgi-bin/webscr' method='post' target='_blank'><input type='hidden' name='cmd' value='_s-xclick'><table><tr><td align='center'><input type='hidden' name='on0' value='Donation amount'>Donation amount</td></tr><tr><td align='center'><select name='os0'><option value='Base'>Low €5,00</option><option value='Medium' selected>Standard €10,00</option><option value='High'>High €15,00</option><option value='Generous'>Generous €20,00</option><option value='Very generous'>Very generous €30,00</option><option value='I love your work'>I love your work €50,00</option></select> </td></tr></table><input type='hidden' name='currency_code' value='EUR'><input type='hidden' name='encrypted' value='-----BEGIN PKCS7-----PAYPAL_ENCRYPTED_BUTTON_PLACEHOLDER-----END PKCS7-----'><div align='center'><input type='image' src='https://www.paypalobjects.com/en_GB/i/btn/btn_donate_SM.gif' border='0' name='submit' alt='PayPal — The safer, easier way to pay online.'></div><img alt='' border='0' src='https://www.paypalobjects.com/it_IT/i/scr/pixel.gif' width='1' height='1'></form></body></head>"

        'Set the alert/hints label size
        Label_Line_2.Size = New Size(Label_Line_2.Size.Width, 1)

        ' The %LOGO% placeholder in the label is either replaced with a phrase or removed,
        ' depending on PRG_PayPal_Logo.
        If PRG_PayPal_Logo Then
            Label_Donate_2.Text = Label_Donate_2.Text.Replace("%LOGO%", "and the DONATE logo ")
        Else
            Label_Donate_2.Text = Label_Donate_2.Text.Replace("%LOGO%", "")
        End If

        ' Saved values prefill the fields; the bundle branch below overwrites them with a marker
        ' text.
        TextBox_EMail.Text = Config_Read("Donate_Email", "")
        TextBox_PayPalID.Text = Config_Read("Donate_ID", "")

        BI_License_Readed = ""
        ' The stored license is decrypted and split on the pipe character, keeping only the first
        ' field as the expiry text, e.g. a decrypted "abc|def" yields "abc"; with no stored
        ' license the text stays empty.
        If Config_Read("BIlicense", "") <> "" Then
            'Read the license 
            BI_License_Readed = my_Decrypt(Config_Read("BIlicense", ""), Nothing)
            MyString = BI_License_Readed.Split(Chr(124))
            BI_License_Readed = MyString(0)
        End If

        ' Registered: the counter is zeroed and the timer stopped, so the close guard and button
        ' lock never apply.
        If PRG_Donate Then
            PRV_Countdown = 0
            'Show all ok to close the window
            Button_Skip_Donation.Text = "Close"
            Button_Skip_Donation.Enabled = True
            Button_Install_Bundle.Enabled = False
            ' Bundle installs put a marker text in both fields, which Button_Donate_Click
            ' recognizes and refuses.
            If PRG_Donate_Bundle Then
                Button_Skip_Bundle.Enabled = False
                Button_Skip_Bundle.Text = "License expire: " & BI_License_Readed
                Button_Install_Bundle.Text = "Bundle already installed"
                TextBox_EMail.Text = "[BUNDLE VERSION]"
                TextBox_PayPalID.Text = "[BUNDLE VERSION]"
            Else
                'REGISTRED version
                Button_Install_Bundle.Text = "Version already registered"
                Button_Skip_Bundle.Visible = False
                TextBox_EMail.Enabled = False
                TextBox_PayPalID.Enabled = False
                Button_Donate.Enabled = False
            End If
            Timer_TM.Enabled = False
        Else
            'Not registred
            PRV_Countdown = 10
            Button_Skip_Donation.Text = "(10) Skip donation"
            Button_Skip_Bundle.Text = "(10) Skip registration"
            ' The title shows the expiry whenever a license is stored, even if the expired flag is
            ' False; when only the flag is set, the appended text is empty.
            If PRG_Donate_Bundle_License_Expired Or Config_Read("BIlicense", "") <> "" Then
                Me.Text &= " - Bundle license expired on: " & BI_License_Readed
            End If
            Button_Skip_Donation.Enabled = False
            Button_Skip_Bundle.Enabled = False
            Timer_TM.Enabled = True
        End If

        Me.Show()
    End Sub

    Private Sub Timer_TM_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TM.Tick

        'Get the focus
        Me.WindowState = FormWindowState.Normal
        ' While Form_VerDwl is visible or DAT_Dialog is set, the form gives up topmost so the
        ' other window stays usable, and under DAT_Dialog it is also sent back.
        If Form_VerDwl.Visible Or DAT_Dialog Then
            Me.TopMost = False
            If DAT_Dialog Then
                Me.SendToBack()
            End If
        Else
            'Get the focus
            If Me.TopMost = False And PRV_Form_TOP = False Then
                'Get focus
                Me.TopMost = True
                PRV_Form_TOP = True
            End If
        End If
        ' The counter is lowered before the captions are built, so a start of 10 shows "(9)" after
        ' the first tick and reaches 0 on the tenth; the buttons unlock on the eleventh tick,
        ' which also stops the timer.
        If PRV_Countdown < 1 Then
            'Tempo scaduto, mostra 
            Me.TopMost = False
            'Timer era attivo
            Button_Skip_Donation.Enabled = True
            Button_Skip_Bundle.Enabled = True
            Button_Skip_Donation.Text = "Skip donation"
            Button_Skip_Bundle.Text = "Skip registration"
            Timer_TM.Enabled = False
        Else
            PRV_Countdown -= 1
            Button_Skip_Donation.Enabled = False
            Button_Skip_Bundle.Enabled = False
            Button_Skip_Donation.Text = "(" & PRV_Countdown & ") Skip donation"
            Button_Skip_Bundle.Text = "(" & PRV_Countdown & ") Skip registration"
        End If
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click

        Dim MSG_Return As String

        'Trim texbox from space
        TextBox_EMail.Text = Trim(TextBox_EMail.Text)
        ' Only the transaction id is upper-cased; the email keeps its case, since the not-found
        ' message tells users the email is case sensitive.
        TextBox_PayPalID.Text = Trim(TextBox_PayPalID.Text).ToUpper

        'Wait some time for async
        Application.DoEvents()

        If (TextBox_EMail.Text = "") Then
            MessageBox.Show("Insert the email!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If (TextBox_PayPalID.Text = "") Then
            MessageBox.Show("Insert the PayPal transaction id!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The marker text is refused only while PRG_Donate_Bundle is set; otherwise it would be
        ' sent to the check as typed.
        If (TextBox_EMail.Text = "[BUNDLE VERSION]" Or TextBox_PayPalID.Text = "[BUNDLE VERSION]") And PRG_Donate_Bundle Then
            MessageBox.Show("The software has already been registered with an advertiser bundle.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The button is locked during the check so a second click can't start another request, and
        ' DoEvents repaints the WAIT caption first.
        Button_Donate.Enabled = False
        Button_Donate.Text = "WAIT"

        'Wait for the button update
        Application.DoEvents()

        'Do checks
        MSG_Return = Donate_Check_Email(TextBox_EMail.Text, TextBox_PayPalID.Text)

        ' Replies: "E" network failure, "D" registered, "I" plus a hint prefix, "B" blacklisted;
        ' anything else is treated as no donation found.
        If MSG_Return = "E" Then
            'Cannot check
            MessageBox.Show("Cannot verify your email. Network connection error. Please retry.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MSG_Return = "D" Then
            'Email registred
            'License OK!
            PRG_Donate = True
            ' Setting PRV_Form_TOP keeps the timer from forcing the form topmost again.
            PRV_Form_TOP = True
            Form_Main.Donate_Set()
            'Show license
            MessageBox.Show("Thank you so much for your donation!" & vbNewLine & vbNewLine & "The software has been registered!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        ElseIf MSG_Return.StartsWith("I") Then
            'License wrong
            PRG_Donate = False
            ' The hint is everything after the leading "I", e.g. a reply "IAB12" shows
            ' "AB12.....".
            MessageBox.Show("The registration code is wrong." & vbNewLine & vbNewLine & "It can be found in the email you have received from us with the subject:" & vbNewLine & vbNewLine & "'Northwind Apps - registration code'" & vbNewLine & vbNewLine & "Verify that this email has not been sent to the spam folder!" & vbNewLine & vbNewLine & "HINT: your registration code starts with: " & Mid(MSG_Return, 2) & ".....", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MSG_Return = "B" Then
            'License wrong
            PRG_Donate = False
            MessageBox.Show("This email has been blacklisted. Contact us for more info.", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'License wrong
            MessageBox.Show("There isn't a donation made by " & TextBox_EMail.Text & vbNewLine & vbNewLine & "Make sure you have entered the same email used on PayPal (it's case sensitive! Enter it EXACTLY as on PayPal)." & vbNewLine & vbNewLine & "If you made it today, it will be validated within one hour." & vbNewLine & vbNewLine & "You'll receive a confirmation email from us with the subject:" & vbNewLine & "'Northwind Apps - registration code'" & vbNewLine & vbNewLine & "Verify that this email has not been sent to the spam folder!", PRG_Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The button is restored after every reply, so the user can retry after a failure.
        Button_Donate.Enabled = True
        Button_Donate.Text = "Register"
    End Sub

    ''' <summary>
    ''' Both skip buttons share this handler; the close is still subject to the FormClosing guard.
    ''' </summary>
    Private Sub Button_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Skip_Donation.Click, Button_Skip_Bundle.Click
        Me.Close()
    End Sub

    Private Sub Button_Install_Bundle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Install_Bundle.Click
        ' Zeroing the counter first lets the FormClosing guard accept the close even during the
        ' countdown.
        PRV_Countdown = 0
        Me.Close()
        'Install the software
        Show_Bundle_Question(False)
    End Sub

End Class
