' Drives the click counter form in this process through its controls. The tests check the counters
' and their colours, the time written beside each button, the upper limit of a counter and the
' version box opened from the logo.
Imports System.Reflection
Imports App.ClickCounter

' The click-test window
Public Class ClickCounterTests

    <Fact>
    Public Sub PlusAndMinusCountWithinTheRangeNegativeInRedResetInBlackAndEachPressWritesTheTimeBesideIt()
        Using frm As New ClickCounterForm()
            frm.Show()
            Dim count1 = Ctl(Of Label)(frm, "LblCnt1"), count2 = Ctl(Of Label)(frm, "LblCnt2")
            Dim pressed = {"BtnPls1", "BtnMns1", "BtnRst1", "BtnPls2", "BtnMns2", "BtnRst2"}
            For i = 0 To 5
                Ctl(Of Button)(frm, pressed(i)).PerformClick()
                ' Button i writes TimeLabel i+1, so BtnPls1 fills TimeLabel1 and BtnRst2 fills
                ' TimeLabel6.
                Assert.Matches("^\d\d:\d\d:\d\d$", Ctl(Of Label)(frm, "TimeLabel" & (i + 1)).Text)
            Next
            ' The loop ended counter 1 with a reset, so one minus takes it from 0 to -1.
            Ctl(Of Button)(frm, "BtnMns1").PerformClick()
            Assert.Equal("-1", count1.Text)
            Assert.Equal(Color.Red, count1.ForeColor)
            Ctl(Of Button)(frm, "BtnRst1").PerformClick()
            Assert.Equal("0", count1.Text)
            Assert.Equal(Color.Black, count1.ForeColor)
            ' The private count is set to 999998 through reflection. The first plus then reaches
            ' 999999, and the second leaves it there.
            GetType(ClickCounterForm).GetField("n2Cnt2", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, 999998)
            Ctl(Of Button)(frm, "BtnPls2").PerformClick()
            Ctl(Of Button)(frm, "BtnPls2").PerformClick()
            Assert.Equal("999999", count2.Text)
            Assert.Equal("0", count1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AClickOnTheLogoShowsTheProductNameAndVersion()
        Using frm As New ClickCounterForm()
            frm.Show()
            Dim box = AnswerMessageBox(Sub() Raise(Ctl(Of PictureBox)(frm, "LogoPicture"), "OnClick", EventArgs.Empty))
            Assert.Contains("『マルチクリック番５』", box)
            Assert.Contains("5.0.0.01.a", box)
        End Using
    End Sub

End Class
