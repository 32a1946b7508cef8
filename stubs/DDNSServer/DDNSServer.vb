' Stand-in for the DDNS server that the client posts its update to (POST /DDNS/asp/index.asp).
' Listens on 127.0.0.1 port 80, checks each login against accounts.txt beside it (one account
' a line: username, a space, password) and records the address a good login comes from.
Module DDNSServer

    Private ReadOnly Accounts As New Dictionary(Of String, String)
    Private ReadOnly CurrentIP As New Dictionary(Of String, String)

    Sub Main()
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"))
            Dim space As Integer = line.IndexOf(" "c)
            If space > 0 Then Accounts(line.Substring(0, space)) = line.Substring(space + 1)
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, 80)
        listener.Start()
        Console.WriteLine("DDNS server listening on 127.0.0.1:80")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Call New Threading.Thread(Sub() Serve(client)).Start()
        Loop
    End Sub

    ''' <summary>Answers every request on the connection until the client closes it.</summary>
    Private Sub Serve(ByVal client As TcpClient)
        Dim ip As String = CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString()
        Using stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Do
                Dim line As String = reader.ReadLine()
                ' the client ends each body with a CR LF that Content-Length does not count
                Do While line = ""
                    If line Is Nothing Then Return
                    line = reader.ReadLine()
                Loop
                Dim length As Integer = 0
                Do
                    line = reader.ReadLine()
                    If line Is Nothing Then Return
                    If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15).Trim())
                Loop Until line = ""
                Dim body(length - 1) As Char
                reader.ReadBlock(body, 0, length)
                Dim page As Byte() = Encoding.ASCII.GetBytes(Answer(ParseForm(New String(body)), ip))
                stream.Write(page, 0, page.Length)
            Loop
        End Using
    End Sub

    Private Function ParseForm(ByVal body As String) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)
        For Each pair As String In body.Split("&"c)
            Dim parts As String() = pair.Split(New Char() {"="c}, 2)
            If parts.Length = 2 Then fields(parts(0)) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
        Next
        Return fields
    End Function

    Private Function Answer(ByVal fields As Dictionary(Of String, String), ByVal ip As String) As String
        Dim username As String = If(fields.ContainsKey("username"), fields("username"), "")
        Dim password As String = If(fields.ContainsKey("password"), fields("password"), "")
        Dim status As String = "failed"
        If Accounts.ContainsKey(username) AndAlso Accounts(username) = password Then
            status = "online"
            SyncLock CurrentIP
                CurrentIP(username) = ip
            End SyncLock
            Console.WriteLine("{0} is at {1} (local IP {2}, update {3})", username, ip, fields("localip"), fields("updateDNSStatus"))
        Else
            Console.WriteLine("login failed for '{0}' from {1}", username, ip)
        End If
        Dim body As String = "<html><body>s5555" & ip & ":" & status & "</body></html>"
        Return "HTTP/1.1 200 OK" & vbCrLf &
            "Content-Type: text/html" & vbCrLf &
            "Set-Cookie: ASPSESSIONID=" & Guid.NewGuid().ToString("N") & "; path=/" & vbCrLf &
            "Content-Length: " & body.Length & vbCrLf & vbCrLf & body
    End Function

End Module
