' Each part started as its README command starts it
Public Class StartTests

    ''' <summary>
    ''' Started with mcb5, the program shows the dialog centred with both server buttons, and its
    ''' close button ends the program. Started with no argument, it must end by itself within ten
    ''' seconds.
    ''' </summary>
    <Fact>
    Public Sub MultiClickAppOpensTheTimeSyncDialogCentredOnlyWithMcb5AndClosesOnItsButton()
        Using app = New StartedApp("MultiClickApp.exe", "mcb5")
            Assert.True(WaitFor(Function() app.ShownCentred("『マルチクリック番５』－「時刻同期」")))
            Assert.Single(app.Windows("日本標準時 の時刻サーバーを使用する"))
            Assert.Single(app.Windows("Windows の時刻サーバーを使用する"))
            Assert.True(app.ClickUntilExit("閉じる"))
        End Using
        Using app = New StartedApp("MultiClickApp.exe", "")
            Assert.True(app.WaitForExit(10000))
        End Using
    End Sub

    ''' <summary>
    ''' The pad likewise needs mcb5 to open its five numbered buttons, and it ends by itself without
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub MultiClickPadShowsButtonsOneToFiveOnlyWithMcb5()
        Using app = New StartedApp("MultiClickPad.exe", "mcb5")
            Assert.True(WaitFor(Function() app.ShownCentred("『マルチクリック番５』－リンク")))
            For n = 1 To 5
                Assert.Single(app.Windows(n.ToString()))
            Next
        End Using
        Using app = New StartedApp("MultiClickPad.exe", "")
            Assert.True(app.WaitForExit(10000))
        End Using
    End Sub

    <Fact>
    Public Sub AppClickCounterOpensWithBothCountersAtZeroAndClosesOnItsButton()
        Using app = New StartedApp("AppClickCounter.exe", "")
            Assert.True(WaitFor(Function() app.ShownCentred("『マルチクリック番５』－「クリックテスト」")))
            ' The two windows named 0 are the two counter labels, and both start at zero.
            Assert.True(WaitFor(Function() app.Windows("0").Length = 2))
            Assert.True(app.ClickUntilExit("閉じる"))
        End Using
    End Sub

End Class
