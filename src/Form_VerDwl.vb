Public Class Form_VerDwl

    Dim PRV_Remote As String = ""
    Dim PRV_File As String = ""

    ' Offer
    ' PURPOSE: offer a file of the web service for download
    ' IN: my_Text (STRING) the offer
    '     my_Remote (STRING) its address under WEB_Service_URL
    '     my_File (STRING) its file name in DAT_Path
    ' OUT: n/a
    Friend Sub Offer(ByVal my_Text As String, ByVal my_Remote As String, ByVal my_File As String)
        PRV_Remote = my_Remote
        PRV_File = my_File
        Me.Text = PRG_Name & " - Download"
        Me.Icon = Form_Main.Icon
        Label_Info.Text = my_Text
        Button_Download.Enabled = True
        Me.Show()
    End Sub

    ''' <summary>
    ''' The downloaded installer is started and Timer_Close ends the program, so the installer can
    ''' replace it.
    ''' </summary>
    Private Sub Button_Download_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Download.Click
        Dim my_File As String = DAT_Path & PRV_File
        Button_Download.Enabled = False
        Label_Info.Text = "Downloading, please wait..."
        Application.DoEvents()
        Try
            Using my_Client As New Net.WebClient()
                my_Client.DownloadFile(WEB_Service_URL() & PRV_Remote, my_File)
            End Using
            Process.Start(New ProcessStartInfo(my_File) With {.UseShellExecute = False})
            Label_Info.Text = "The installer has been started (" & my_File & ")." & vbCrLf & vbCrLf & PRG_Name & " closes in 10 seconds."
            Form_Main.Timer_Close.Enabled = True
        Catch ex As Exception
            Update_LOG("ERROR [Form_VerDwl.Download(" & PRV_Remote & ")]: " & ex.Message, False, "", False)
            Label_Info.Text = "Download failed: " & ex.Message
            Button_Download.Enabled = True
        End Try
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Close()
    End Sub

End Class
