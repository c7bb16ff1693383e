' Module_Config: the settings file, the sites file and the text and date conversions they use.
Public Module Module_Config

    ' Config_Read
    ' PURPOSE: read a setting; the settings file keeps one "key=value" a line
    ' IN: my_Key (STRING) setting name
    '     my_Default (STRING) value returned when the setting is missing
    ' OUT: (STRING) the setting
    Public Function Config_Read(ByVal my_Key As String, ByVal my_Default As String) As String
        If Not IO.File.Exists(DAT_Config) Then Return my_Default
        For Each my_Line As String In IO.File.ReadAllLines(DAT_Config)
            If my_Line.StartsWith(my_Key & "=", StringComparison.Ordinal) Then Return my_Line.Substring(my_Key.Length + 1)
        Next
        Return my_Default
    End Function

    ' Config_Save
    ' PURPOSE: write a setting, or remove it
    ' IN: my_Key (STRING) setting name
    '     my_Value (STRING) new value; a line break in it is kept as "<br>", so the value stays one line
    '     my_Unused (STRING) always "" in the callers
    '     my_Remove (BOOLEAN) True = remove the setting
    ' OUT: n/a
    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, ByVal my_Unused As String, ByVal my_Remove As Boolean)
        Dim my_Lines As New List(Of String)
        If IO.File.Exists(DAT_Config) Then my_Lines.AddRange(IO.File.ReadAllLines(DAT_Config))
        my_Lines.RemoveAll(Function(my_Line) my_Line.StartsWith(my_Key & "=", StringComparison.Ordinal))
        If Not my_Remove Then my_Lines.Add(my_Key & "=" & Text.RegularExpressions.Regex.Replace(my_Value, "\r\n?|\n", "<br>"))
        IO.File.WriteAllLines(DAT_Config, my_Lines)
    End Sub

    ' Config_MPS_Read
    ' PURPOSE: read the sites file (one site a line)
    ' IN: my_Unused (STRING) always "" in the callers
    ' OUT: (STRING) the whole file, "" when missing
    Public Function Config_MPS_Read(ByVal my_Unused As String) As String
        If Not IO.File.Exists(DAT_MPS_Config) Then Return ""
        Return IO.File.ReadAllText(DAT_MPS_Config)
    End Function

    ' Config_MPS_Save
    ' PURPOSE: write my_Data as the line of the sites file that holds my_Key
    ' IN: my_Data (STRING) the new line; "" removes the line
    '     my_Key (STRING) the text that finds the line ("#siteurl#URL#")
    '     my_OnlyIfFound (BOOLEAN) True = only replace a line that exists; False = add it when missing
    '     my_Unused (BOOLEAN) always False in the callers
    ' OUT: (BOOLEAN) True when the file was written
    Public Function Config_MPS_Save(ByVal my_Data As String, ByVal my_Key As String, ByVal my_OnlyIfFound As Boolean, ByVal my_Unused As Boolean) As Boolean
        Try
            Dim my_Lines As New List(Of String)
            Dim my_Found As Boolean = False
            For Each my_Line As String In Config_MPS_Read("").Split(vbLf)
                If my_Line.Contains(my_Key) Then
                    my_Found = True
                    If my_Data <> "" Then my_Lines.Add(my_Data)
                ElseIf Trim(my_Line) <> "" Then
                    my_Lines.Add(my_Line.TrimEnd(vbCr))
                End If
            Next
            If Not my_Found And Not my_OnlyIfFound And my_Data <> "" Then my_Lines.Add(my_Data)
            IO.File.WriteAllLines(DAT_MPS_Config, my_Lines)
            Return True
        Catch ex As Exception
            Update_LOG("ERROR [Config_MPS_Save]: " & ex.Message, False, "", False)
            Return False
        End Try
    End Function

    ' Parse_Page_Data
    ' PURPOSE: the text between the part of my_Pattern before "|" and the part after it
    ' IN: my_Text (STRING) text to search
    '     my_Pattern (STRING) "begin|end"
    '     my_Unused (BOOLEAN) always False, False, False, True in the callers
    ' OUT: (STRING) the text found, "" when missing
    Public Function Parse_Page_Data(ByVal my_Text As String, ByVal my_Pattern As String, ByVal ParamArray my_Unused() As Boolean) As String
        Dim my_Parts() As String = my_Pattern.Split("|"c)
        Dim my_Begin As Integer = my_Text.IndexOf(my_Parts(0), StringComparison.Ordinal)
        If my_Begin = -1 Then Return ""
        my_Begin += my_Parts(0).Length
        Dim my_End As Integer = my_Text.IndexOf(my_Parts(1), my_Begin, StringComparison.Ordinal)
        If my_End = -1 Then Return ""
        Return my_Text.Substring(my_Begin, my_End - my_Begin)
    End Function

    ' Convert_Date_to_String
    ' PURPOSE: the saved form of a date ("2013-02-13 12:30:45"); Nothing gives ""
    ' IN: my_Date (DATETIME) date
    '     my_Unused (BOOLEAN) always True in the callers
    ' OUT: (STRING) the date text
    Public Function Convert_Date_to_String(ByVal my_Date As DateTime, ByVal my_Unused As Boolean) As String
        If my_Date = Nothing Then Return ""
        Return my_Date.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Convert_stringDate_to_DateTime
    ' PURPOSE: read a date saved by Convert_Date_to_String
    ' IN: my_Text (STRING) the date text
    ' OUT: (DATETIME) the date, Nothing when the text is empty or not a date
    Public Function Convert_stringDate_to_DateTime(ByVal my_Text As String) As DateTime
        Dim my_Date As DateTime = Nothing
        DateTime.TryParseExact(my_Text, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, my_Date)
        Return my_Date
    End Function

    ' find_Site_ID
    ' PURPOSE: the index of a site in WM_SiteData
    ' IN: my_URL (STRING) site URL
    ' OUT: (INTEGER) index, -1 when absent
    Public Function find_Site_ID(ByVal my_URL As String) As Integer
        For my_Index As Integer = 0 To WM_SiteData.Length - 1
            If WM_SiteData(my_Index).s_SiteURL = my_URL Then Return my_Index
        Next
        Return -1
    End Function

End Module
