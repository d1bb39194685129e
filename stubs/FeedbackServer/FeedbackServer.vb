' Stands in for the maker's feedback server: takes the uninstall feedback form POST on 127.0.0.1.
' Usage: mono FeedbackServer.exe [port=8088] [file=feedback.txt]; the program reaches it through http_proxy.
Module FeedbackServer

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8088)
        Dim feedbackFile As String = If(args.Length > 1, args(1), "feedback.txt")
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Feedback server listening on http://127.0.0.1:" & port & "/, writing to " & feedbackFile)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Dim stream As NetworkStream = client.GetStream()
                Dim lines() As String = ReadHead(stream).Split(New String() {vbCrLf}, StringSplitOptions.None)
                Dim requestLine() As String = lines(0).Split(" "c)
                Dim length As Integer = 0
                For Each line As String In lines
                    If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15).Trim())
                    If line.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                Next
                Dim body(length - 1) As Byte
                Dim done As Integer = 0
                While done < length
                    Dim n As Integer = stream.Read(body, done, length - done)
                    If n = 0 Then Exit While
                    done += n
                End While
                ' A proxy request line carries the absolute URL; a direct one only the path.
                Dim path As String = New Uri(New Uri("http://127.0.0.1/"), requestLine(1)).AbsolutePath
                If requestLine(0) = "POST" AndAlso path = "/software/UninstallFeedBack.php" Then
                    Dim form As New Dictionary(Of String, String)
                    For Each pair As String In Encoding.ASCII.GetString(body, 0, done).Split("&"c)
                        Dim kv() As String = pair.Split(New Char() {"="c}, 2)
                        form(Decode(kv(0))) = If(kv.Length > 1, Decode(kv(1)), "")
                    Next
                    Dim entry As String = DateTime.Now.ToString("s") & vbTab & "program=" & Lookup(form, "program") & vbTab & "message=" & Lookup(form, "message")
                    File.AppendAllText(feedbackFile, entry & Environment.NewLine)
                    Console.WriteLine(entry)
                    Send(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 2" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "OK")
                Else
                    Send(stream, "HTTP/1.1 404 Not Found" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                End If
            End Using
        Loop
    End Sub

    Function ReadHead(stream As NetworkStream) As String
        Dim head As New StringBuilder()
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 Then Exit Do
            head.Append(ChrW(b))
        Loop Until head.Length >= 4 AndAlso head.ToString(head.Length - 4, 4) = vbCrLf & vbCrLf
        Return head.ToString()
    End Function

    Sub Send(stream As NetworkStream, text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    ' Form encoding: "+" is a space, %XX are the bytes of UTF-8.
    Function Decode(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+", " "))
    End Function

    Function Lookup(form As Dictionary(Of String, String), key As String) As String
        Return If(form.ContainsKey(key), form(key), "")
    End Function

End Module
