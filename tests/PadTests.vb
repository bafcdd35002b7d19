' The pad saves its pattern as the program setting mcb5 / x34 / clk
Public Class PadTests

    ' Shown closes the pad of a program started without mcb5, as this test host is;
    ' the pad is kept open here, as the argument would keep it, by cancelling that first close
    Private Shared Function ShownPad() As MultiClickPad.MultiClickForm
        Dim pad As New MultiClickPad.MultiClickForm()
        Dim keepOpen As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        AddHandler pad.FormClosing, keepOpen
        pad.Show()
        RemoveHandler pad.FormClosing, keepOpen
        Return pad
    End Function

    <Fact>
    Public Sub AButtonOrANumpadKeySavesItsPatternAndOtherKeysSaveNothing()
        Using pad = ShownPad()
            Assert.True(pad.TopMost)
            Ctl(Of Button)(pad, "BtnPtn3").PerformClick()
            Assert.Equal("3", GetSetting("mcb5", "x34", "clk"))
            Raise(pad, "OnKeyUp", New KeyEventArgs(Keys.NumPad6))
            Assert.Equal("5", GetSetting("mcb5", "x34", "clk"))
            Raise(pad, "OnKeyUp", New KeyEventArgs(Keys.D1))
            Assert.Equal("5", GetSetting("mcb5", "x34", "clk"))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingThePadSavesEnd()
        Using pad = ShownPad()
            Ctl(Of Button)(pad, "BtnPtn1").PerformClick()
            pad.Close()
            Assert.Equal("end", GetSetting("mcb5", "x34", "clk"))
        End Using
    End Sub

    <Fact>
    Public Sub ASettingThatCannotBeSavedAnswersFalseWithTheError()
        Dim value = "1", number = 0, text = ""
        Assert.False(MultiClickApp.FormHelper.b_Reg(2, "", "x34", "clk", value, number, text))
        Assert.NotEqual(0, number)
        Assert.NotEmpty(text)
    End Sub

End Class
