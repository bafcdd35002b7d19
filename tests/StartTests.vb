' J1, J4, J7: each part started as its README command starts it
Public Class StartTests

    <Fact>
    Public Sub MultiClickAppOpensTheTimeSyncDialogCentredOnlyWithMcb5AndClosesOnItsButton()
        Using app = New StartedApp("MultiClickApp.exe", "mcb5")
            Assert.True(WaitFor(Function() ShownCentred("『マルチクリック番５』－「時刻同期」")))
            Assert.NotNull(FindWindow("日本標準時 の時刻サーバーを使用する"))
            Assert.NotNull(FindWindow("Windows の時刻サーバーを使用する"))
            Assert.True(ClickUntilExit(app, "閉じる"))
        End Using
        Using app = New StartedApp("MultiClickApp.exe", "")
            Assert.True(app.WaitForExit(10000))
            Assert.Null(FindWindow("『マルチクリック番５』－「時刻同期」"))
        End Using
    End Sub

    <Fact>
    Public Sub MultiClickPadShowsButtonsOneToFiveOnlyWithMcb5()
        Using app = New StartedApp("MultiClickPad.exe", "mcb5")
            Assert.True(WaitFor(Function() ShownCentred("『マルチクリック番５』－リンク")))
            For n = 1 To 5
                Assert.NotNull(FindWindow(n.ToString()))
            Next
        End Using
        Using app = New StartedApp("MultiClickPad.exe", "")
            Assert.True(app.WaitForExit(10000))
        End Using
    End Sub

    <Fact>
    Public Sub AppClickCounterOpensWithBothCountersAtZeroAndClosesOnItsButton()
        Using app = New StartedApp("AppClickCounter.exe", "")
            Assert.True(WaitFor(Function() ShownCentred("『マルチクリック番５』－「クリックテスト」")))
            Assert.True(WaitFor(Function() Regex.Matches(Run("xwininfo", "-root -tree"), """0"": ").Count = 2))
            Assert.True(ClickUntilExit(app, "閉じる"))
        End Using
    End Sub

End Class
