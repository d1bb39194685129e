' Tests of the uninstall feedback dialog, driven through its form as the program runs it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks
Imports UninstallFeedBack

Public Class UninstallFeedBackTests
    Implements IDisposable

    ''' <summary>
    ''' Listener replaces the process-wide WebRequest.DefaultWebProxy. Dispose puts back the proxy
    ''' saved here, along with the exit code, after every test.
    ''' </summary>
    Private ReadOnly savedProxy As IWebProxy = WebRequest.DefaultWebProxy

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = savedProxy
        Environment.ExitCode = 0
    End Sub

    ' Shows the dialog, types the reason and clicks a button, as a user would.
    Private Function Run(reason As String, button As Func(Of frmUninstallRespond, Button), Optional appName As String = Nothing) As frmUninstallRespond
        Dim form As New frmUninstallRespond()
        form.Show()
        If appName IsNot Nothing Then form.AppName = appName
        form.txtReasonInfo.Text = reason
        ' The exit code is set to -1 first, so each button must set its own code. Cancel's
        ' expected 0 then cannot come from an earlier test.
        Environment.ExitCode = -1
        button(form).PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub FirstArgumentShowsInBothTexts()
        ' The test host's own first argument, if any, stands for the program name here.
        Dim args() As String = Environment.GetCommandLineArgs()
        ' Without a command-line argument, the dialog is expected to use "My Application" as the
        ' program name.
        Dim name As String = If(args.Length > 1, args(1), "My Application")
        Using form As New frmUninstallRespond()
            form.Show()
            Assert.Equal(name, form.AppName)
            Assert.Contains("We are sorry to see you go. Thank you for using " & name & ".", form.lblMoreInfo.Text)
            Assert.Contains("uninstalling " & name & ",", form.lblReasonInfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SubmitPostsReasonAndEndsWithCode2()
        Using server As New Listener()
            ' Both fields contain &, %, +, = and non-ASCII letters. They must survive the form's
            ' URL encoding and the listener's decoding unchanged.
            Dim form = Run("Příliš žluťoučký kůň & 50% + more", Function(f) f.cmdOK, "Tisk & Co = Obálky 2")
            Assert.Equal(2, Environment.ExitCode)
            ' Submit closes and disposes the form as well as setting exit code 2.
            Assert.True(form.IsDisposed)
            Assert.Equal("Tisk & Co = Obálky 2", server.Posts.Single()("program"))
            Assert.Equal("Příliš žluťoučký kůň & 50% + more", server.Posts.Single()("message"))
        End Using
    End Sub

    <Fact>
    Public Sub UninstallOnlyPostsReasonAndEndsWithCode1()
        Using server As New Listener()
            Run("Too expensive", Function(f) f.btnUninstallOnly)
            Assert.Equal(1, Environment.ExitCode)
            Assert.Equal("Too expensive", server.Posts.Single()("message"))
        End Using
    End Sub

    <Fact>
    Public Sub CancelPostsNothingAndEndsWithCode0()
        Using server As New Listener()
            Run("Changed my mind", Function(f) f.cmdCancel)
            Assert.Equal(0, Environment.ExitCode)
            Assert.Empty(server.Posts)
        End Using
    End Sub

    <Fact>
    Public Sub SubmitWithoutServerStillEndsWithCode2()
        Dim port As Integer
        Using server As New Listener()
            port = server.Port
        End Using
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Run("Nobody is listening", Function(f) f.cmdOK)
        Assert.Equal(2, Environment.ExitCode)
    End Sub

    <Fact>
    Public Sub URLEncodeRules()
        Using form As New frmUninstallRespond()
            ' Letters, digits and -_.~ pass unchanged and a space becomes +. Every other character
            ' is sent as its UTF-8 bytes in uppercase %XX form, and a surrogate pair counts as one
            ' four-byte character.
            Assert.Equal("AZaz09-_.~", form.URLEncode("AZaz09-_.~"))
            Assert.Equal("a+b", form.URLEncode("a b"))
            Assert.Equal("%26%25%2B%3D%2F%0D%0A", form.URLEncode("&%+=/" & vbCrLf))
            Assert.Equal("%C3%A9%C5%99", form.URLEncode("éř"))
            Assert.Equal("%E2%82%AC", form.URLEncode("€"))
            Assert.Equal("a%F0%9F%98%80b", form.URLEncode("a😀b"))
        End Using
    End Sub

    ' Takes the form's POST in place of the feedback server; the form reaches it as its proxy.
    Private Class Listener
        Implements IDisposable

        Public ReadOnly Posts As New List(Of Dictionary(Of String, String))
        ''' <summary>
        ''' Port 0 lets the system pick a free loopback port, which Port reads back after Start.
        ''' </summary>
        Private ReadOnly tcp As New TcpListener(IPAddress.Loopback, 0)

        Public Sub New()
            tcp.Start()
            ' With the default proxy on this port, the form's request for any host arrives here as
            ' a plain HTTP request.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Port)
            Task.Run(AddressOf Serve)
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(tcp.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Private Sub Serve()
            Try
                Do
                    ' ASCII decoding fits because the body is URL-encoded, so its byte count in
                    ' Content-Length equals its character count.
                    Using client As TcpClient = tcp.AcceptTcpClient(), stream As NetworkStream = client.GetStream(), reader As New StreamReader(stream, Encoding.ASCII)
                        Dim length As Integer = 0
                        Dim line As String = reader.ReadLine()
                        ' Headers end at the blank line. In Visual Basic a Nothing from ReadLine
                        ' at end of stream also equals "", so a closed connection ends the loop
                        ' too.
                        Do Until line = ""
                            ' "Content-Length:" is 15 characters long, and CInt accepts the space
                            ' left after it.
                            If line.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then length = CInt(line.Substring(15))
                            ' The interim 100 Continue answers a client that waits before sending
                            ' the body.
                            If line.StartsWith("Expect:", StringComparison.OrdinalIgnoreCase) Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
                            line = reader.ReadLine()
                        Loop
                        ' A length of 0 gives body(-1), an empty array, and the read loop is
                        ' skipped.
                        Dim body(length - 1) As Char
                        Dim done As Integer = 0
                        While done < length
                            done += reader.Read(body, done, length - done)
                        End While
                        Dim post As New Dictionary(Of String, String)
                        For Each pair As String In New String(body).Split("&"c)
                            Dim kv() As String = pair.Split(New Char() {"="c}, 2)
                            ' A + is turned into a space before unescaping. Done the other way
                            ' round, an encoded %2B would become a space instead of a plus.
                            post(kv(0)) = Uri.UnescapeDataString(kv(1).Replace("+", " "))
                        Next
                        Posts.Add(post)
                        ' Content-Length 0 and Connection: close end the response, so the client
                        ' does not wait for more.
                        Send(stream, "HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 0" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    End Using
                Loop
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            End Try
        End Sub

        Private Sub Send(stream As NetworkStream, text As String)
            Dim bytes() As Byte = Encoding.ASCII.GetBytes(text)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener makes the blocked AcceptTcpClient throw, and Serve catches
            ' that and ends quietly.
            tcp.Stop()
        End Sub
    End Class

End Class
