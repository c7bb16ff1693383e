' Module_System: stored credentials, user rights and starting with the user's session.
Public Module Module_System

    Private Const AUTOSTART_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ' my_Encrypt
    ' PURPOSE: encrypt a credential for the settings, for the current user only (DPAPI)
    ' IN: my_Text (STRING) plain text
    '     my_Entropy (BYTE()) extra key, Nothing = none
    ' OUT: (STRING) the encrypted text (Base64)
    Public Function my_Encrypt(ByVal my_Text As String, ByVal my_Entropy As Byte()) As String
        Return Convert.ToBase64String(Security.Cryptography.ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(my_Text), my_Entropy, Security.Cryptography.DataProtectionScope.CurrentUser))
    End Function

    ' my_Decrypt
    ' PURPOSE: decrypt a text of my_Encrypt
    ' IN: my_Text (STRING) encrypted text
    '     my_Entropy (BYTE()) the extra key given to my_Encrypt
    ' OUT: (STRING) plain text, "" when the text is empty or cannot be decrypted
    Public Function my_Decrypt(ByVal my_Text As String, ByVal my_Entropy As Byte()) As String
        Try
            Return Text.Encoding.UTF8.GetString(Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(my_Text), my_Entropy, Security.Cryptography.DataProtectionScope.CurrentUser))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ' Admin_Rights_Check
    ' PURPOSE: verify if the user has administrator rights
    ' OUT: (BOOLEAN) True for an administrator
    Public Function Admin_Rights_Check() As Boolean
        Try
            Return New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent()).IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' AutoStartup_Verify
    ' PURPOSE: check the menu item when the program starts with the user's session (the Run key)
    ' IN: my_MenuItem (TOOLSTRIPMENUITEM) the autostart menu item
    Public Sub AutoStartup_Verify(ByVal my_MenuItem As ToolStripMenuItem)
        Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(AUTOSTART_KEY)
            my_MenuItem.Checked = my_Key IsNot Nothing AndAlso my_Key.GetValue(PRG_Name) IsNot Nothing
        End Using
    End Sub

    ' AutoStartup_AddRemove
    ' PURPOSE: toggle the start with the user's session (PRG_AutoStart_Command in the Run key)
    ' IN: my_MenuItem (TOOLSTRIPMENUITEM) the autostart menu item; its check mark shows the new state
    Public Sub AutoStartup_AddRemove(ByVal my_MenuItem As ToolStripMenuItem)
        Try
            Using my_Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(AUTOSTART_KEY)
                If my_MenuItem.Checked Then
                    my_Key.DeleteValue(PRG_Name, False)
                Else
                    my_Key.SetValue(PRG_Name, PRG_AutoStart_Command)
                End If
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [AutoStartup_AddRemove]: " & ex.Message, False, "", False)
        End Try
        AutoStartup_Verify(my_MenuItem)
    End Sub

End Module
