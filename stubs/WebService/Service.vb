' STAND-IN for the maker's web service, which cannot be had here. It listens on 127.0.0.1 only.
' - version: the version and MD5 of the release file it is started with; download: that file.
' - stats: logs each statistics visit.
' - donate: as a licence server it always refuses: every check answers "N" (no donation).
' - bundle: the advertising bundle is a plain stand-in: it hands out the release, with no offer,
'   and registers nothing.
' Start: mono WebService.exe RELEASE_FILE [PORT]   (PORT 8642 by default)
Module Service

    Sub Main(ByVal args() As String)
        If args.Length < 1 Then
            Console.WriteLine("usage: WebService.exe RELEASE_FILE [PORT]")
            Return
        End If
        Dim my_Release() As Byte = IO.File.ReadAllBytes(args(0))
        Dim my_Version As String = Reflection.AssemblyName.GetAssemblyName(args(0)).Version.ToString()
        Dim my_MD5 As String
        Using my_Hash As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            my_MD5 = BitConverter.ToString(my_Hash.ComputeHash(my_Release)).Replace("-", "").ToLower()
        End Using

        Dim my_Listener As New Net.HttpListener()
        my_Listener.Prefixes.Add("http://127.0.0.1:" & If(args.Length > 1, args(1), "8642") & "/")
        my_Listener.Start()
        Console.WriteLine("publishing " & args(0) & " version " & my_Version & " MD5 " & my_MD5)

        Do
            Dim my_Context As Net.HttpListenerContext = my_Listener.GetContext()
            Dim my_Request As Net.HttpListenerRequest = my_Context.Request
            Dim my_Body() As Byte = Nothing
            Select Case my_Request.Url.AbsolutePath
                Case "/version"
                    my_Body = Text.Encoding.UTF8.GetBytes(my_Version & vbLf & my_MD5)
                Case "/download", "/bundle"
                    my_Body = my_Release
                Case "/stats"
                    Console.WriteLine("statistics visit: " & my_Request.Url.Query)
                    my_Body = Text.Encoding.UTF8.GetBytes("OK")
                Case "/donate"
                    Console.WriteLine("donation check: " & my_Request.Url.Query & " -> no donation")
                    my_Body = Text.Encoding.UTF8.GetBytes("N")
            End Select
            Console.WriteLine(my_Request.HttpMethod & " " & my_Request.RawUrl & " " & If(my_Body Is Nothing, 404, 200))
            If my_Body Is Nothing Then
                my_Context.Response.StatusCode = 404
            Else
                my_Context.Response.OutputStream.Write(my_Body, 0, my_Body.Length)
            End If
            my_Context.Response.Close()
        Loop
    End Sub

End Module
