' Stand-in for the Alsalia web API, for running and testing AlnoRex here; it is not the real
' service. It listens on the port named on its command line (AlnoRex reaches it through
' http_proxy, keeping its host name) and answers the default paths of AlnoRex's settings in the
' API's reply form: a status digit, ":" and a value. Logins are checked against users.txt
' (username|password), info values come from info.txt (key|value), tokens are GUIDs kept in
' tokens.txt (token|username), and uploads are saved in the uploads folder beside the program.
Module Program

    Dim DataPath As String = AppDomain.CurrentDomain.BaseDirectory

    Sub Main(args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://*:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Alsalia API stand-in listening on port " & args(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim reply As String = Answer(context.Request)
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " -> " & reply)
            If reply Is Nothing Then
                context.Response.StatusCode = 404
            Else
                Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            End If
            context.Response.Close()
        Loop
    End Sub

    Function Answer(request As HttpListenerRequest) As String
        Dim token As String = If(request.Headers("ALSALIA_TOKEN"), "")
        Dim tokens As Dictionary(Of String, String) = ReadPairs("tokens.txt")
        Dim urlPath As String = request.Url.AbsolutePath
        Select Case True
            Case urlPath = "/v1/auth/"
                Dim form As Dictionary(Of String, String) = ReadForm(request)
                Dim users As Dictionary(Of String, String) = ReadPairs("users.txt")
                If form.ContainsKey("username") AndAlso form.ContainsKey("password") AndAlso users.ContainsKey(form("username")) AndAlso users(form("username")) = form("password") Then
                    token = Guid.NewGuid().ToString()
                    File.AppendAllText(Path.Combine(DataPath, "tokens.txt"), token & "|" & form("username") & vbCrLf)
                    Return "1:" & token
                End If
                Return "2:Invalid Login"
            Case urlPath = "/v1/status/"
                If token = "" Then Return "2:Not Logged In"
                If tokens.ContainsKey(token) Then Return "1:" & tokens(token)
                Return "3:Login Expired"
            Case urlPath.StartsWith("/v1/info/")
                Dim info As Dictionary(Of String, String) = ReadPairs("info.txt")
                Dim key As String = Uri.UnescapeDataString(urlPath.Substring("/v1/info/".Length))
                If info.ContainsKey(key) Then Return "1:" & info(key)
                Return "2:Unknown Key"
            Case urlPath = "/v1/ip/"
                Return "1:" & request.RemoteEndPoint.Address.ToString()
            Case urlPath = "/v1/upload/"
                If Not tokens.ContainsKey(token) Then Return "3:Login Expired"
                Dim fileName As String = SaveUpload(request)
                If fileName = "" Then Return "0:No File"
                Return "1:" & ReadPairs("info.txt")("App_AlsaliaWebsiteURL") & "uploads/" & fileName
        End Select
        Return Nothing
    End Function

    Function ReadPairs(fileName As String) As Dictionary(Of String, String)
        Dim pairs As New Dictionary(Of String, String)
        If Not File.Exists(Path.Combine(DataPath, fileName)) Then Return pairs
        For Each line As String In File.ReadAllLines(Path.Combine(DataPath, fileName))
            Dim parts As String() = line.Split("|"c)
            If parts.Length = 2 Then pairs(parts(0).Trim) = parts(1).Trim
        Next
        Return pairs
    End Function

    Function ReadForm(request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        Using reader As New StreamReader(request.InputStream)
            For Each pair As String In reader.ReadToEnd().Split("&"c)
                Dim parts As String() = pair.Split("="c)
                If parts.Length = 2 Then form(Uri.UnescapeDataString(parts(0).Replace("+", " "))) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
            Next
        End Using
        Return form
    End Function

    ' Takes the first file of a multipart/form-data body, as WebClient.UploadFile sends it, and
    ' returns the name it was saved under, or "" when the body holds no file. Latin-1 maps each
    ' byte to one character, so the file's bytes survive the round trip through a string.
    Function SaveUpload(request As HttpListenerRequest) As String
        Dim latin1 As Encoding = Encoding.GetEncoding(28591)
        Dim body As String
        Using buffer As New MemoryStream
            request.InputStream.CopyTo(buffer)
            body = latin1.GetString(buffer.ToArray())
        End Using
        Dim boundary As String = vbCrLf & "--" & request.ContentType.Substring(request.ContentType.IndexOf("boundary=") + 9).Trim(""""c)
        Dim nameStart As Integer = body.IndexOf("filename=""")
        If nameStart < 0 Then Return ""
        nameStart += 10
        Dim fileName As String = Path.GetFileName(body.Substring(nameStart, body.IndexOf(""""c, nameStart) - nameStart))
        Dim dataStart As Integer = body.IndexOf(vbCrLf & vbCrLf, nameStart) + 4
        Dim dataEnd As Integer = body.IndexOf(boundary, dataStart)
        If fileName = "" Or dataStart < 4 Or dataEnd < 0 Then Return ""
        Directory.CreateDirectory(Path.Combine(DataPath, "uploads"))
        File.WriteAllBytes(Path.Combine(DataPath, "uploads", fileName), latin1.GetBytes(body.Substring(dataStart, dataEnd - dataStart)))
        Return fileName
    End Function

End Module
