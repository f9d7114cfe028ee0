Imports System.IO
Imports System.Net.Http
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Xunit

Public Class SiteTests
    ''' <summary>
    ''' Each box name pairs by index with the entry in Values, so Values(2) is the address typed
    ''' into txtEmail.
    ''' </summary>
    Private Shared ReadOnly Boxes As String() = {"txtFirstName", "txtLastname", "txtEmail", "txtPhone", "txtStreetAddr", "txtCity", "txtState", "txtZip"}
    Private Shared ReadOnly Values As String() = {"Ann", "Lee", "ann@example.org", "555 0100", "1 Main St", "Springfield", "IL", "62701"}
    Private ReadOnly Client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    <Fact>
    Public Sub OpensTheContactForm()
        Dim page = Client.GetStringAsync("WebForm1.aspx").Result
        For Each box In Boxes
            Assert.Contains($"type=""text"" name=""{box}""", page)
        Next
        Assert.Contains("type=""submit"" name=""Button1""", page)
    End Sub

    <Fact>
    Public Sub SubmitMailsTheBoxesToTheTypedAddressWithACopy()
        Dim server = Process.Start(New ProcessStartInfo(Path.Combine(AppContext.BaseDirectory, "../../../../stubs/smtp/run")) With {.RedirectStandardOutput = True})
        ' Polls port 25 up to 60 times, 500 ms apart (about 30 seconds), until the stub server
        ' accepts a connection.
        For i = 1 To 60
            Try
                Using New TcpClient("127.0.0.1", 25)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(500)
            End Try
        Next
        Dim answer = Submit()
        ' Killing the whole process tree ends the stub's output, so ReadToEnd below can return.
        server.Kill(True)
        server.WaitForExit()
        Dim mail = server.StandardOutput.ReadToEnd()
        ' Lines end in CRLF, and in Multiline mode $ matches before the \n, so \r$ anchors the
        ' whole header line; exactly one Subject is allowed.
        Assert.Single(Regex.Matches(mail, "^Subject: Test Email\r$", RegexOptions.Multiline))
        For Each header In {"From: store@example.com", "To: ann@example.org", "Cc: copy@example.com"}
            Assert.Contains(vbCrLf & header & vbCrLf, mail)
        Next
        ' The body follows the blank line after the headers, with one value per line in box order.
        Assert.Contains(vbCrLf & vbCrLf & String.Join(vbCrLf, Values), mail)
        Assert.Contains("name=""Button1""", answer)
    End Sub

    <Fact>
    Public Sub SubmitThatCannotSendStillAnswersTheForm()
        ' This test starts no stub mail server, yet the form must still come back.
        Assert.Contains("name=""Button1""", Submit())
        ' An empty address is kept as typed, since If only replaces Nothing.
        Assert.Contains("name=""Button1""", Submit(""))
    End Sub

    ' Posts the form back as a browser does, pressing OK on each message box until the answer comes.
    Private Function Submit(Optional email As String = Nothing) As String
        Dim page = Client.GetStringAsync("WebForm1.aspx").Result
        ' Copies each field whose name starts with two underscores, with its value, so the
        ' postback carries the page's own state.
        Dim fields = Regex.Matches(page, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""").ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
        For i = 0 To Boxes.Length - 1
            fields(Boxes(i)) = Values(i)
        Next
        fields("txtEmail") = If(email, Values(2))
        fields("Button1") = "Send"
        Dim answer = Client.PostAsync("WebForm1.aspx", New FormUrlEncodedContent(fields))
        ' Each second the post is still pending, xdotool presses Return to close a message box.
        Do Until answer.Wait(1000)
            Process.Start("xdotool", "key Return").WaitForExit()
        Loop
        Return answer.Result.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Function
End Class
