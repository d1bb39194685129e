' Collects an uninstall reason, posts it as URL-encoded form data to a fixed feedback address, and
' reports the user's choice through the process exit code. On load, the first command-line
' argument becomes AppName and is substituted into two labels. Both submitting buttons call
' HttpSendInfo, which builds the request body from AppName and the reason text via URLEncode.
' URLEncode walks the text one character at a time, keeping surrogate pairs together, and
' URLEncode_Char turns each character into itself, "+", or percent-escaped UTF-8 bytes produced by
' gethex. Network errors are caught and only set the offline flag, so the form still closes with
' its exit code.
Imports System.Net
Imports System.Text
Imports System.IO

Public Class frmUninstallRespond
    ''' <summary>
    ''' These values are written to Environment.ExitCode just before Close, which is how the chosen
    ''' action leaves this form.
    ''' </summary>
    Enum ExitCode
        Cancel = 0
        UninstallOnly = 1
        UninstallSubmit = 2
    End Enum
    Public AppName As String

    Dim offline As Boolean = False

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        ' Empty or one-character text shows a message and keeps the form open, with no request
        ' sent and no exit code set.
        If txtReasonInfo.TextLength < 2 Then
            MsgBox("Please, textbox is empty.", MsgBoxStyle.Information)
        Else
            HttpSendInfo()
            System.Environment.ExitCode = ExitCode.UninstallSubmit
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        System.Environment.ExitCode = ExitCode.Cancel
        Me.Close()

    End Sub

    Private Sub btnUninstallOnly_Click(sender As System.Object, e As System.EventArgs) Handles btnUninstallOnly.Click
        HttpSendInfo()
        System.Environment.ExitCode = ExitCode.UninstallOnly
        Me.Close()
    End Sub

    Private Sub frmUninstallRespond_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ' With no arguments the index throws and the fallback equals the label placeholder, so
            ' the Replace calls below change nothing.
            AppName = My.Application.CommandLineArgs(0)
        Catch ex As Exception
            AppName = "My Application"
        End Try

        lblMoreInfo.Text = lblMoreInfo.Text.Replace("My Application", AppName)
        lblReasonInfo.Text = lblReasonInfo.Text.Replace("My Application", AppName)

    End Sub

    Private Sub HttpSendInfo()
        Dim _WebRequest As WebRequest
        _WebRequest = WebRequest.Create("http://www.feedback-host.example/software/UninstallFeedBack.php")
        _WebRequest.ContentType = "application/x-www-form-urlencoded"
        Dim _PostingData As String
        ' Each value is encoded so that "&" or "=" in the text cannot split fields, and the output
        ' is pure ASCII, so Encoding.ASCII below loses nothing.
        _PostingData = "program=" + URLEncode(AppName) + "&message=" + URLEncode(txtReasonInfo.Text)
        Dim _ByteData() As Byte = Encoding.ASCII.GetBytes(_PostingData)
        _WebRequest.Method = "POST"
        _WebRequest.ContentLength = _ByteData.Length
        Dim _Stream As Stream

        Try
            _Stream = _WebRequest.GetRequestStream
            _Stream.Write(_ByteData, 0, _ByteData.Length)
            _Stream.Close()

            Dim _WebResponse As WebResponse
            ' The response body is never read. Any failure in connecting, writing or the server's
            ' status lands in Catch.
            _WebResponse = _WebRequest.GetResponse
            Dim _StreamReader As StreamReader = New StreamReader(_WebResponse.GetResponseStream())
            _StreamReader.Close()
            _WebResponse.Close()

        Catch ex As Exception
            offline = True
        End Try


    End Sub

    Private unreserved As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz-_.~"
    Private reserved As String = "!*'();:@&=+$,/?%#[]"
    Private allowed As String = unreserved + reserved
    Private hexchars As String = "0123456789ABCDEFabcdef"


    Public Function URLEncode(ByVal StringToEncode As String, _
                              Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True _
                              ) As String

        ' similar to ColdFusion, supports international Unicode chars
        ' The default behavior matches ColdFusion, in that a standard
        ' URL hex encoded is returned, but spaces are returned as a
        ' plus sign ("+").

        Dim TempAns As String = ""

        ' For a surrogate pair at position 5, length is 2, so iLoop becomes 6 and the For step
        ' moves on to 7.
        For iLoop As Integer = 1 To Len(StringToEncode)

            ' A surrogate pair is one character: both halves go to URLEncode_Char together.
            Dim length As Integer = If(Char.IsSurrogatePair(StringToEncode, iLoop - 1), 2, 1)
            TempAns += URLEncode_Char(Mid$(StringToEncode, iLoop, length), _
                       UsePlusRatherThanHexForSpace)
            iLoop += length - 1

        Next iLoop

        Return TempAns

    End Function
    Function gethex(_decimal As Integer) As String
        ' Expects 0 to 255. For example, 233 gives 233 >> 4 = 14 ("E") and 233 And 15 = 9, so the
        ' result is "%E9", always uppercase.
        Return ("%" & hexchars.Substring((_decimal >> 4), 1) & hexchars.Substring((_decimal And &HF), 1))
    End Function


    Function URLEncode_Char(ByVal str As String, _
                            Optional ByVal UsePlusRatherThanHexForSpace As Boolean = True _
                            ) As String

        Dim TempAns As String = ""
        Dim ch As Integer = If(str.Length = 2, Char.ConvertToUtf32(str, 0), AscW(str))

        ' The lookup is a substring search, so only a single unreserved character matches. A
        ' two-char surrogate pair never does.
        If unreserved.IndexOf(str, StringComparison.Ordinal) <> -1 Then
            TempAns &= str

        ElseIf ch < 128 Then

            If UsePlusRatherThanHexForSpace And (ch = 32) Then
                TempAns &= ("+")
            Else
                TempAns &= (gethex(ch))
            End If


        ElseIf ((ch > 127) And (ch < 2048)) Then
            ' Two-byte UTF-8. For é (233): (233 >> 6) Or 192 = 195 gives "%C3", and (233 And 63)
            ' Or 128 = 169 gives "%A9".
            TempAns &= (gethex(((ch >> 6) Or 192)))
            TempAns &= (gethex(((ch And 63) Or 128)))

        ElseIf ((ch > 2047) And (ch < 65536)) Then
            ' Three-byte UTF-8 for the rest of the 16-bit range.
            TempAns &= (gethex(((ch >> 12) Or 224)))
            TempAns &= (gethex((((ch >> 6) And 63) Or 128)))
            TempAns &= (gethex(((ch And 63) Or 128)))

        Else
            ' Four-byte UTF-8, reached only for code points above 65535, which come from surrogate
            ' pairs.
            TempAns &= (gethex(((ch >> 18) Or 240)))
            TempAns &= (gethex((((ch >> 12) And 63) Or 128)))
            TempAns &= (gethex((((ch >> 6) And 63) Or 128)))
            TempAns &= (gethex(((ch And 63) Or 128)))

        End If


        Return TempAns

    End Function

End Class
