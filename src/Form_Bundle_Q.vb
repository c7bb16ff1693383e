''' <summary>
''' Shows a prompt naming the program and brings it to the front once on load. Closing it by any
''' means sets the shared yes response and clears the wait flag.
''' </summary>
Public Class Form_Bundle_Q

    Private Sub Form_Bundle_Q_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DAT_Bundle_Question_ResponseY = True
        DAT_Bundle_Question_Wait = False
    End Sub

    Private Sub Form_Bundle_Q_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = PRG_Title
        Me.Icon = Form_Main.Icon
        Me.WindowState = FormWindowState.Normal
        Label_Bundle.Text = Label_Bundle.Text.Replace("%PRGNAME%", PRG_Name)
        Me.TopMost = True
        ' Toggling TopMost around DoEvents lifts the form above other windows once without pinning
        ' it there.
        Application.DoEvents()
        Me.TopMost = False
    End Sub

    Private Sub Button_Response_Y_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Response_Y.Click
        ' FormClosing records the response.
        Me.Close()
    End Sub
End Class
