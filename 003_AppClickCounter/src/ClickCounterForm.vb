''' <summary>
''' Runs a form with two separate counters, each with its own plus, minus and reset buttons. Every
''' button handler first changes its counter through aClk_Cnt or aClk_Rst. It then passes its own
''' name to aClk_Tme, which sets the matching time label. The values live in n2Cnt1 and n2Cnt2 and
''' stay within ±999,999, and the count labels show them in red while negative. Load fills in the
''' starting texts and colours through aClk_Prp, and Shown moves focus to the close button.
''' </summary>
Public Class ClickCounterForm
    Const z2FrmTtl As String = "クリックテスト"
    Const z2FrmMsg As String = "　カウンター範囲： ［＋］999,999まで ［－］-999,999まで"
    ''' <summary>
    ''' These are inclusive bounds for both counters, and aClk_Cnt drops any step that would leave
    ''' them.
    ''' </summary>
    Const z2CntMax As Integer = 999999
    Const z2CntMin As Integer = -999999
    ''' <summary>
    ''' Both counters start at 0, matching the "0" that aClk_Prp writes into the labels.
    ''' </summary>
    Dim n2Cnt1 As Integer = 0
    Dim n2Cnt2 As Integer = 0

    Private Sub ClickCounterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormHelper.a_FrmHid(Me, True)
        aClk_Prp()
    End Sub

    Private Sub ClickCounterForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus is set here rather than in Load because a control cannot take focus before the
        ' form is visible.
        BtnClo1.Focus()
        FormHelper.a_FrmCtr(Me, False)
        Cursor = Cursors.Default
    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) _
        Handles BtnClo1.Click
        Me.Close()
    End Sub

    Private Sub BtnMns1_Click(sender As Object, e As EventArgs) _
    Handles BtnMns1.Click
        aClk_Cnt(1, -1)
        ' The time label is set even when aClk_Cnt refused the step at a limit.
        aClk_Tme("BtnMns1")
    End Sub

    Private Sub BtnMns2_Click(sender As Object, e As EventArgs) _
    Handles BtnMns2.Click
        aClk_Cnt(2, -1)
        aClk_Tme("BtnMns2")
    End Sub

    Private Sub BtnPls1_Click(sender As Object, e As EventArgs) _
    Handles BtnPls1.Click
        aClk_Cnt(1, 1)
        aClk_Tme("BtnPls1")

    End Sub

    Private Sub BtnPls2_Click(sender As Object, e As EventArgs) _
    Handles BtnPls2.Click
        aClk_Cnt(2, 1)
        aClk_Tme("BtnPls2")
    End Sub

    Private Sub BtnRst1_Click(sender As Object, e As EventArgs) _
        Handles BtnRst1.Click
        aClk_Rst(1)
        aClk_Tme("BtnRst1")
    End Sub

    Private Sub BtnRst2_Click(sender As Object, e As EventArgs) _
    Handles BtnRst2.Click
        aClk_Rst(2)
        aClk_Tme("BtnRst2")
    End Sub

    Private Sub LogoPicture_Click(sender As Object, e As EventArgs) _
        Handles LogoPicture.Click
        FormHelper.a_HidVer("『マルチクリック番５』", "5.0.0.01.a")
    End Sub

    ''' <summary>
    ''' Picks the time label from the button name: plus, minus and reset for counter 1 go to
    ''' TimeLabel1 to TimeLabel3, and for counter 2 to TimeLabel4 to TimeLabel6. A name not listed
    ''' changes nothing.
    ''' </summary>
    Private Sub aClk_Tme(ByVal qBtnNme As String)
        Select Case qBtnNme
            Case "BtnPls1"
                TimeLabel1.Text = FormHelper.q_Tme(-1)
            Case "BtnMns1"
                TimeLabel2.Text = FormHelper.q_Tme(-1)
            Case "BtnRst1"
                TimeLabel3.Text = FormHelper.q_Tme(-1)
            Case "BtnPls2"
                TimeLabel4.Text = FormHelper.q_Tme(-1)
            Case "BtnMns2"
                TimeLabel5.Text = FormHelper.q_Tme(-1)
            Case "BtnRst2"
                TimeLabel6.Text = FormHelper.q_Tme(-1)
            Case Else
        End Select
    End Sub



    ''' <summary>
    ''' The sum is built in n2WrkI first, so the range test sees the new value before it is stored.
    ''' For example, at 999,999 a step of +1 gives 1,000,000, which falls to Case Else and leaves
    ''' the counter and its label as they were. An nIdx other than 1 or 2 does nothing.
    ''' </summary>
    Private Sub aClk_Cnt(ByVal nIdx As Integer, ByVal nNum As Integer)
        Dim n2WrkI As Integer = 0
        Select Case nIdx
            Case 1
                n2WrkI = n2Cnt1 + nNum
                Select Case n2WrkI
                    Case z2CntMin To z2CntMax
                        n2Cnt1 = n2WrkI
                        With LblCnt1
                            .Text = n2Cnt1.ToString
                            ' Zero counts as non-negative, so it shows in black.
                            If n2Cnt1 < 0 Then
                                .ForeColor = Color.Red
                            Else
                                .ForeColor = Color.Black
                            End If
                        End With
                    Case Else
                End Select
            Case 2
                n2WrkI = n2Cnt2 + nNum
                Select Case n2WrkI
                    Case z2CntMin To z2CntMax
                        n2Cnt2 = n2WrkI
                        With LblCnt2
                            .Text = n2Cnt2.ToString
                            If n2Cnt2 < 0 Then
                                .ForeColor = Color.Red
                            Else
                                .ForeColor = Color.Black
                            End If
                        End With
                    Case Else
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' This is called once from Load, before the form is shown.
    ''' </summary>
    Private Sub aClk_Prp()
        LblCnt1.Text = "0"
        LblCnt2.Text = "0"
        StatusLabel.Text = z2FrmMsg

        Me.BackColor = Color.FromArgb(224, 216, 192)
        Me.Text = "『マルチクリック番５』－「" & z2FrmTtl & "」"
    End Sub

    ''' <summary>
    ''' Reset needs no range check because 0 is always inside the limits. Black is set because a
    ''' zero count is never negative.
    ''' </summary>
    Private Sub aClk_Rst(ByVal nIdx As Integer)
        Select Case nIdx
            Case 1
                n2Cnt1 = 0
                With LblCnt1
                    .Text = n2Cnt1.ToString
                    .ForeColor = Color.Black
                End With
            Case 2
                n2Cnt2 = 0
                With LblCnt2
                    .Text = n2Cnt2.ToString
                    .ForeColor = Color.Black
                End With
        End Select
    End Sub
End Class
