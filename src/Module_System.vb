' Module_System: stored credentials, user rights and starting with the user's session.
Public Module Module_System

    Public Function my_Encrypt(ByVal my_Text As String, ByVal my_Entropy As Byte()) As String
        Return my_Text
    End Function

    Public Function my_Decrypt(ByVal my_Text As String, ByVal my_Entropy As Byte()) As String
        Return my_Text
    End Function

    Public Function Admin_Rights_Check() As Boolean
        Return False
    End Function

    Public Sub AutoStartup_Verify(ByVal my_MenuItem As ToolStripMenuItem)
    End Sub

    Public Sub AutoStartup_AddRemove(ByVal my_MenuItem As ToolStripMenuItem)
    End Sub

End Module
