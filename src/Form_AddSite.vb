''' <summary>
''' Collects a site name, URL and check interval, validates them and writes the site through
''' Config_MPS_Save as a record whose fields are delimited by '#'. When TB_URL.Tag is not empty it
''' names an existing site's URL: the first save is keyed on it, the second on the entered URL, and
''' during monitoring it picks "modified" over "added". While WM_Monitoring is set, the change is
''' deferred by flagging the site and setting WM_Monitoring_reInit; otherwise the main form's grid
''' is rebuilt at once.
''' </summary>
Public Class Form_AddSite

    Private Sub Form_AddSite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Forms.Form_Main.Icon
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        Dim site_String As String
        Dim site_ID As Integer

        'Remove the spaces at the start and in the end of strings
        TB_Name.Text = TB_Name.Text.Trim
        TB_URL.Text = TB_URL.Text.Trim

        'Check for entered parameters
        If TB_Name.Text = "" Then
            my_MsgBox("Insert a site name!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        If TB_URL.Text = "" Then
            my_MsgBox("Insert a site URL!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If

        'Check for invalid characters
        If (TB_Name.Text.Contains("#") = True Or TB_URL.Text.Contains("#") = True) Then
            my_MsgBox("Please do not insert this character: #", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If
        ' Both zero would give an interval of 0 seconds; 1 h 30 min becomes 3600 + 1800 = 5400
        ' seconds below.
        If (TB_Hours.Value = 0 And TB_Minutes.Value = 0) Then
            my_MsgBox("Insert at least a check interval of 1 minute!", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If

        Button_Save.Enabled = False
        Button_Save.Text = "Saving..."

        'Convert Check interval time into secs
        Dim site_interval As Integer = (TB_Hours.Value * 60 * 60) + (TB_Minutes.Value * 60)

        If (TB_URL.Text.ToUpper.StartsWith("HTTP://") = False And TB_URL.Text.ToUpper.StartsWith("HTTPS://") = False) Then
            TB_URL.Text = "http://" & TB_URL.Text
        End If

        'Save Site fields
        site_String = "#sitename#" & TB_Name.Text & "# #siteurl#" & TB_URL.Text & "# #laststatus## #pingtime## #pingstatus## #lastcheck## #nextcheck## #checkinterval#" & site_interval & "#"
        Config_MPS_Save(site_String, "#siteurl#" & TB_URL.Tag & "#", True, False)

        'Save Site fields
        site_String = "#sitename#" & TB_Name.Text & "# #siteurl#" & TB_URL.Text & "# #laststatus## #pingtime## #pingstatus## #lastcheck## #nextcheck## #checkinterval#" & site_interval & "#"
        Config_MPS_Save(site_String, "#siteurl#" & TB_URL.Text & "#", False, False)

        Me.Visible = False

        If WM_Monitoring = True Then
            'Find string to be used in the next message
            Dim string_msg As String = "added"
            If TB_URL.Tag <> "" Then
                ' A result of -1 means the tagged URL is not in WM_SiteData, so no site is flagged
                ' and the message still says "added".
                site_ID = find_Site_ID(TB_URL.Tag)
                If site_ID <> -1 Then
                    WM_SiteData(site_ID).f_Modified = True
                    string_msg = "modified"
                End If
            End If

            my_MsgBox("There is a monitoring in progress." & vbNewLine & vbNewLine & "Site will be " & string_msg & " after the end of monitoring.", MessageBoxIcon.Information, False)

            'Init Monitoring timer to a value of 2 seconds to avoid a long delay
            My.Forms.Form_Main.Timer_CHECK.Interval = 2000

            ' The 2000 ms timer interval set just above makes the next tick come about 2 seconds
            ' later, and this flag marks that the deferred change must still be applied.
            WM_Monitoring_reInit = True
        Else
            'Renew Sites Grid with Site_Data
            My.Forms.Form_Main.init_SiteData()
        End If

        'Close the form
        Me.Close()
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub

End Class
