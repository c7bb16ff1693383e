' Module_UI: message boxes, the logs and hiding the main window to the systray.
Public Module Module_UI

    ' my_MsgBox
    ' PURPOSE: show a message box; DAT_Dialog is True while it is up
    ' IN: my_Text (STRING) message
    '     my_Icon (MESSAGEBOXICON) icon
    '     my_YesNo (BOOLEAN) True = Yes/No buttons, False = OK
    ' OUT: (DIALOGRESULT) the button pressed
    Public Function my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon, ByVal my_YesNo As Boolean) As DialogResult
        DAT_Dialog = True
        Try
            Return MessageBox.Show(my_Text, PRG_Name, If(my_YesNo, MessageBoxButtons.YesNo, MessageBoxButtons.OK), my_Icon)
        Finally
            DAT_Dialog = False
        End Try
    End Function

    ' Update_VLOG
    ' PURPOSE: append a time-stamped line to the log shown on screen and to its file (DAT_VLOG)
    ' IN: my_TextBox (TEXTBOX) the log on screen
    '     my_Text (STRING) text; "" adds an empty line
    '     my_SaveToFile (BOOLEAN) True = also write it to DAT_VLOG
    ' OUT: n/a
    Public Sub Update_VLOG(ByVal my_TextBox As TextBox, ByVal my_Text As String, ByVal my_SaveToFile As Boolean)
        Dim my_Line As String = ""
        If my_Text <> "" Then my_Line = Convert_Date_to_String(Now, True) & " - " & my_Text
        my_TextBox.AppendText(my_Line & vbCrLf)
        If my_SaveToFile Then
            Try
                IO.File.AppendAllText(DAT_VLOG, my_Line & vbCrLf)
            Catch ex As Exception
                Update_LOG("ERROR [Update_VLOG]: " & ex.Message, False, "", False)
            End Try
        End If
    End Sub

    ' Update_LOG
    ' PURPOSE: append a time-stamped line to the error log (error.log in DAT_Path)
    ' IN: my_Text (STRING) text
    '     my_Fatal (BOOLEAN) True = the error stops a job; marked FATAL
    '     my_Unused (STRING, BOOLEAN) always "" and False in the callers
    ' OUT: n/a
    Public Sub Update_LOG(ByVal my_Text As String, ByVal my_Fatal As Boolean, ByVal my_Unused As String, ByVal my_Unused2 As Boolean)
        Try
            IO.File.AppendAllText(DAT_Path & "error.log", Convert_Date_to_String(Now, True) & If(my_Fatal, " FATAL ", " ") & my_Text & vbCrLf)
        Catch ex As Exception

        End Try
    End Sub

    ' Hide_Form
    ' PURPOSE: hide the main window to the systray; it stays hidden until show_myForm
    '          (Form_Main.SetVisibleCore)
    ' IN: my_Form (FORM) the main window
    ' OUT: n/a
    Public Sub Hide_Form(ByVal my_Form As Form)
        GLB_FRM_Main_Visible = False
        my_Form.Hide()
    End Sub

    ' show_myForm
    ' PURPOSE: show the main window again
    ' IN: my_Form (FORM) the main window
    '     my_Position (STRING) "C" = centre of the screen
    '     my_Activate (BOOLEAN) True = give it the focus
    ' OUT: n/a
    Public Sub show_myForm(ByVal my_Form As Form, ByVal my_Position As String, ByVal my_Activate As Boolean)
        GLB_FRM_Main_Visible = True
        my_Form.Show()
        my_Form.WindowState = FormWindowState.Normal
        If my_Position = "C" Then
            Dim my_Area As Rectangle = Screen.FromControl(my_Form).WorkingArea
            my_Form.Location = New Point(my_Area.Left + (my_Area.Width - my_Form.Width) \ 2, my_Area.Top + (my_Area.Height - my_Form.Height) \ 2)
        End If
        If my_Activate Then my_Form.Activate()
    End Sub

End Module
