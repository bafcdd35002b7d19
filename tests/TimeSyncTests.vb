' The time-sync dialog's two server buttons
Public Class TimeSyncTests

    Private Shared Function ShownDialog() As MultiClickApp.TimeSyncDialog
        Dim dlg As New MultiClickApp.TimeSyncDialog()
        dlg.Show()
        Return dlg
    End Function

    ' With the NTP stand-in answering for both names, as run.sh starts it
    <Theory>
    <InlineData("BtnJpn1", "日本標準時")>
    <InlineData("BtnWin1", "Windows")>
    Public Sub AServerButtonHandsTheJapaneseTimeToThePcClockShowsTheInformationBoxAndCloses(button As String, server As String)
        Dim clock As New IO.StringWriter()
        Dim out = Console.Out
        Dim box As String
        Console.SetOut(clock)
        Try
            Using dlg = ShownDialog()
                box = AnswerMessageBox(Sub() Ctl(Of Button)(dlg, button).PerformClick())
                Assert.True(dlg.IsDisposed)
            End Using
        Finally
            Console.SetOut(out)
        End Try
        Assert.Equal("■ 時刻同期 ■|" & server & " の時刻サーバーと同期し、現在のPC時刻は正確です。", box)
        Dim m = Regex.Match(clock.ToString(), "time set to (\S+)\s+PC clock: date set to (\S+)")
        Dim given = Date.ParseExact(m.Groups(2).Value & " " & m.Groups(1).Value, "yyyy/MM/dd HH:mm:ss", Nothing)
        Dim jst = Date.UtcNow.AddHours(9)
        Assert.InRange(given, jst.AddSeconds(-10), jst)
    End Sub

    <Fact, Trait("Category", "NoNtpServer")>
    Public Sub WithNoServerAnsweringTheErrorBoxShowsTheErrorAndTheDialogStaysOpen()
        Using dlg = ShownDialog()
            Dim box = AnswerMessageBox(Sub() Ctl(Of Button)(dlg, "BtnJpn1").PerformClick())
            Assert.Matches("(?s)^■ 時刻同期エラー ■\|サーバーとの時刻同期で、エラーがありました。.*エラー内容\(-?\d+\)： \S", box)
            Assert.True(dlg.Visible)
        End Using
    End Sub

    ' A server on this machine sends the request itself back: at once, and its originate stamp (empty) is
    ' the error, or only after the box, and the dialog has to give up waiting for it first
    <Theory, Trait("Category", "NoNtpServer")>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub AReplyThatIsNotTheRequestsOrThatDoesNotComeEndsInTheErrorBox(late As Boolean)
        Using server As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Loopback, 123)), dlg = ShownDialog()
            server.Client.ReceiveTimeout = 10000
            Dim box As String = Nothing
            Dim echo = Threading.Tasks.Task.Run(
                Sub()
                    Dim client As Net.IPEndPoint = Nothing
                    Dim request = server.Receive(client)
                    If late Then WaitFor(Function() box IsNot Nothing, 20) ' frees a dialog that would wait for ever
                    server.Send(request, request.Length, client)
                End Sub)
            box = AnswerMessageBox(Sub() Ctl(Of Button)(dlg, "BtnJpn1").PerformClick())
            echo.Wait()
            Assert.Matches("^■ 時刻同期エラー ■\|", box)
            Assert.Equal(Not late, box.Contains("サーバーからの応答が要求と一致しません。"))
            Assert.True(dlg.Visible)
        End Using
    End Sub

End Class
