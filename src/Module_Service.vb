' Module_Service: updates, the program check, statistics, donation and bundle (the maker's web service).
Public Module Module_Service

    Public PRG_Donate As Boolean = False
    Public PRG_Donate_Last_State As String = ""
    Public PRG_Donate_Days As Integer = 0
    Public PRG_Donate_Bundle As Boolean = False
    Public PRG_Donate_Bundle_License_Expired As Boolean = False
    Public PRG_Donate_Bundle_License_Months_Desc As String = ""
    Public PRG_PayPal_Logo As Boolean = True
    Public DAT_Bundle_Question_Wait As Boolean = False
    Public DAT_Bundle_Question_ResponseY As Boolean = False

    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_NotifyIcon As NotifyIcon) As Boolean
        Return False
    End Function

    Public Sub PRG_CheckUpdates(ByVal my_Unused As Boolean)
    End Sub

    Public Sub WEB_Verify_MD5_EXE()
    End Sub

    Public Function WEB_Generate_Stats_URL() As String
        Return "about:blank"
    End Function

    Public Sub Donate_Check(ByVal my_Days As Integer)
    End Sub

    Public Function Donate_Check_Email(ByVal my_Email As String, ByVal my_ID As String) As String
        Return "E"
    End Function

    Public Sub Show_Bundle_Question(ByVal my_Unused As Boolean)
    End Sub

End Module
