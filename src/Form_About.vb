''' <summary>
''' Fills the about dialog when it loads, using the main window's icon, the program name in its
''' title and label, and the full version number; OK closes it.
''' </summary>
Public Class Form_About

    Private Sub Form_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form_Main.Icon
        Me.Text = "About " & PRG_Name
        Label_Name.Text = PRG_Name
        Label_Version.Text = "Version " & PRG_Version.ToString()
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
