' Module_Globals: the program's shared types and state, and its start-up data.
Public Module Module_Globals

    ' one monitored site
    Public Structure STC_WebSite
        Dim s_SiteName As String
        Dim s_SiteURL As String
        Dim s_Status As String
        Dim s_PingTime As String
        Dim s_PingStatus As String
        Dim s_ErrorDetails As String
        Dim s_LastCheck As DateTime
        Dim s_NextCheck As DateTime
        Dim s_CheckInterval As Integer   ' seconds
        Dim s_Retry As Integer
        Dim s_EmailKOSent As Boolean
        Dim s_EmailOKSent As Boolean
        Dim f_Modified As Boolean
    End Structure

    ' the texts and back colours of Form_Main's status label
    Public NotInheritable Class STC_Status_MSG
        Public Const s_NoSites As String = "NO SITES TO MONITOR"
        Public Const s_NoNetwork As String = "NO NETWORK"
        Public Const s_Monitoring As String = "MONITORING"
        Public Const s_Checking As String = "CHECKING"
        Public Shared ReadOnly s_NoSitesBG As Color = Color.Gold
        Public Shared ReadOnly s_NoNetworkBG As Color = Color.OrangeRed
        Public Shared ReadOnly s_MonitoringBG As Color = Color.GreenYellow
        Public Shared ReadOnly s_CheckingBG As Color = Color.Yellow
    End Class

    ' program
    Public PRG_Name As String = "My Website Monitor"
    Public PRG_Title As String = PRG_Name
    Public PRG_Version As Version = GetType(Module_Globals).Assembly.GetName().Version
    Public PRG_AutoStart_Command As String = ""
    Public PRG_Exit As Boolean = False
    Public PRG_Loading As Boolean = True
    Public PRG_Loaded As Boolean = False
    Public DEBUG_MODE As Boolean = False

    ' data files
    Public DAT_Path As String = ""
    Public DAT_VLOG As String = ""
    Public DAT_MPS_Config As String = ""
    Public DAT_Config As String = ""
    Public DAT_Dialog As Boolean = False

    ' monitoring
    Public WM_SiteData() As STC_WebSite = New STC_WebSite(0) {}
    Public WM_Monitoring As Boolean = False
    Public WM_Monitoring_reInit As Boolean = False
    Public WM_CFG_RetryInterval As Integer = 60
    Public WM_CFG_MaxRetry As Integer = 5
    Public WM_CFG_Alert_Email As Boolean = False

    ' windows and timers
    Public GLB_FRM_Main_Visible As Boolean = True
    Public GLB_Timer_CK_count As Integer = 0
    Public GLB_Timer_CK_onlyStats As Boolean = False

    ' Init_PRG_Data
    ' PURPOSE: set the program names, the data folder (created when missing) and the settings read at start
    ' IN: my_AutoStart_Command (STRING) the command line that autostart registers
    ' OUT: n/a
    Public Sub Init_PRG_Data(ByVal my_AutoStart_Command As String)
        PRG_Title = PRG_Name & " " & PRG_Version.ToString(3)
        PRG_AutoStart_Command = my_AutoStart_Command

        DAT_Path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), PRG_Name) & IO.Path.DirectorySeparatorChar
        If Not IO.Directory.Exists(DAT_Path) Then IO.Directory.CreateDirectory(DAT_Path)
        DAT_Config = DAT_Path & "config.ini"

        WM_CFG_RetryInterval = Val(Config_Read("retrySeconds", "60"))
        WM_CFG_MaxRetry = Val(Config_Read("retryEmail", "5"))
        WM_CFG_Alert_Email = (Config_Read("alertEmail", "") = "Y")
    End Sub

End Module
