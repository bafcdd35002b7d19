''' <summary>
''' Dialog that lets the user pick one of two time servers, asks it for the current time over SNTP
''' (UDP port 123), and sets the PC clock from the reply. Load applies the form's status text,
''' background colour and title, and Shown focuses the close button, centres the window and restores
''' the cursor. Each server button passes a server kind to aTme_Sme, which calls bTme_Sme to do the
''' network exchange and then shows a success or error message. bTme_Sme reports failures through
''' its ByRef error number and description, and aTme_Sme puts them into the message.
''' </summary>
Public Class TimeSyncDialog
    Private Const z2FrmTtl As String = "時刻同期"
    Private Const z2FrmMsg As String = "　いずれかの時刻サーバーを選択してください。"

    Private Sub TimeSyncDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '---------------------------------------------
        'TimeSyncDialog      時刻同期
        'TimeSyncDialog_Load Form Initializing
        '---------------------------------------------

        'フォームを非表示にする
        FormHelper.a_FrmHid(Me, True)

        'フォーム属性の設定値
        aTme_Prp()

    End Sub

    Private Sub TimeSyncDialog_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        '---------------------------------------------
        'TimeSyncDialog       時刻同期
        'TimeSyncDialog_Shown Form Activating
        '---------------------------------------------

        'フォーカスをセット
        Me.BtnClo1.Focus()


        'ウインドウセンタリング処理--------------------
        FormHelper.a_FrmCtr(Me, False)


        'マウスカーソルを元に戻す----------------------
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub BtnClo1_Click(sender As Object, e As EventArgs) Handles BtnClo1.Click
        '---------------------------------------------
        'TimeSyncDialog    時刻同期
        'BtnClo1_Click     閉じる ボタン
        '---------------------------------------------
        Me.Close()

    End Sub

    Private Sub BtnJpn1_Click(sender As Object, e As EventArgs) Handles BtnJpn1.Click
        '---------------------------------------------
        'TimeSyncDialog    時刻同期
        'BtnJpn1_Click     「日本標準時 の時刻サーバーを使用する」 ボタン
        '---------------------------------------------
        Const z1Svr1 As Integer = 1

        ' Kind 1 selects ntp.nict.jp here and the label 日本標準時 in the success message.
        aTme_Sme(z1Svr1)

    End Sub

    Private Sub BtnWin1_Click(sender As Object, e As EventArgs) Handles BtnWin1.Click
        '---------------------------------------------
        'TimeSyncDialog    時刻同期
        'BtnWin1_Click     「Windows の時刻サーバーを使用する」 ボタン
        '---------------------------------------------
        Const z1Svr2 As Integer = 2

        ' Kind 2 has no case of its own; it reaches the Case Else branches, so any value other
        ' than 1 means the Windows server.
        aTme_Sme(z1Svr2)

    End Sub

    Private Sub aTme_Prp()
        '---------------------------------------------
        'TimeSyncDialog  時刻同期
        'aTme_Prp        フォーム属性の設定値
        '---------------------------------------------

        'ステータスバーの文言
        StaLbl1.Text = z2FrmMsg

        'フォーム背景色
        Me.BackColor = Color.FromArgb(&HE0, &HD8, &HC0)

        'フォームのタイトル
        Me.Text = "『マルチクリック番５』－" & "「" & z2FrmTtl & "」"

    End Sub

    ''' <summary>
    ''' Closes the dialog only on success; on failure it stays open so the other server can be
    ''' tried.
    ''' </summary>
    Private Sub aTme_Sme(ByVal nKndSvr As Integer)
        '---------------------------------------------
        'TimeSyncDialog  時刻同期
        'aTme_Sme        時刻同期処理（共通処理）
        '---------------------------------------------
        Const z1OK As Boolean = True
        Dim nErrNum As Integer = 0 'エラー番号
        Dim qErrDsc As String = "" 'エラー文
        Dim qSvrNam As String = "" 'サーバー名（表示用）
        Dim rRetVal As Boolean

        '　時刻同期
        rRetVal = bTme_Sme(nKndSvr, nErrNum, qErrDsc)

        Select Case rRetVal

            Case z1OK
                'サーバーと時刻同期成功時

                Select Case nKndSvr
                    Case 1
                        qSvrNam = "日本標準時"

                    Case Else
                        qSvrNam = "Windows"

                End Select


                'メッセージ文
                FormHelper.q0Msg = qSvrNam & " の時刻サーバーと同期し、現在のPC時刻は正確です。"

                'メッセージタイトル
                FormHelper.q0Ttl = "■ 時刻同期 ■"
                '情報メッセージ
                FormHelper.n0Dmy = My.Forms.MessageBoxForm.n_MsgBox(1, FormHelper.q0Msg, FormHelper.q0Ttl, 30, True)


                'フォームを閉じる
                Me.Close()

            Case Else
                'サーバーと時刻同期失敗時

                'メッセージ文
                FormHelper.q0Msg = "サーバーとの時刻同期で、エラーがありました。" & vbCrLf & vbCrLf & "　＜ご不便をおかけして申し訳ございません＞" & vbCrLf & vbCrLf & "エラー内容(" & nErrNum.ToString & ")： " & qErrDsc

                'メッセージタイトル
                FormHelper.q0Ttl = "■ 時刻同期エラー ■"
                'エラーメッセージ
                FormHelper.n0Dmy = My.Forms.MessageBoxForm.n_MsgBox(4, FormHelper.q0Msg, FormHelper.q0Ttl, 30, True)

        End Select

    End Sub

    ''' <summary>
    ''' Returns True only when the clock was actually set; any exception makes it return False with
    ''' nRetErr and qRetErr filled in. The cursor is reset on both paths at xO_Exit.
    ''' </summary>
    Private Function bTme_Sme(ByVal nKndSvr As Integer, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        '---------------------------------------------
        'TimeSyncDialog  時刻同期
        'bTme_Sme        時刻同期処理
        '---------------------------------------------
        Const z1True As Boolean = True
        Const z1False As Boolean = False
        Dim bRetVal As Boolean = z1False 'サーバーと時刻同期 戻り値
        Dim nDay As Long
        Dim nHour As Long, nMin As Long
        Dim nTmpSec As Long
        Dim qSvrNam As String = ""

        'マウスカーソルの設定
        Me.Cursor = Cursors.WaitCursor


        '　時刻同期先のサーバー設定
        Select Case nKndSvr
            Case 1
                qSvrNam = "ntp.nict.jp"
            Case Else
                qSvrNam = "time.windows.com"
        End Select


        '　時刻同期処理
        Dim s As System.Net.Sockets.UdpClient = Nothing
        Try
            '　日時を取得
            Dim ep As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
            ' Port 0 lets the system choose a free local port, bound on any local address.
            s = New System.Net.Sockets.UdpClient(ep)
            ' After 5000 ms Receive throws instead of blocking forever, and the Catch below
            ' reports it as a failure.
            s.Client.ReceiveTimeout = 5000
            ' For UDP, Connect only fixes the default remote end for Send and Receive; 123 is the
            ' NTP port.
            s.Connect(qSvrNam, 123)

            ' A 48-byte NTP request; byte 0 = 11 encodes leap 0, version 1, mode 3 (client), and
            ' the rest stays zero apart from the stamp below.
            Dim SendBuf(47) As Byte

            'データを要求する
            SendBuf(0) = 11
            ' Random bytes go into the Transmit Timestamp field at offset 40. The server copies
            ' them into the reply's Originate Timestamp at offset 24, so the loop below can tell
            ' that the reply answers this request.
            Dim nTxStamp(7) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(nTxStamp)
            End Using
            Array.Copy(nTxStamp, 0, SendBuf, 40, 8)
            s.Send(SendBuf, SendBuf.GetLength(0))

            'サーバからのデータを受信する
            Dim RecvBuf As Byte() = s.Receive(ep)

            '応答の長さと要求の送信時刻（Originate Timestamp）を確認する
            If RecvBuf Is Nothing OrElse RecvBuf.Length < 48 Then
                Throw New System.IO.InvalidDataException("サーバーからの応答の長さが不正です。")
            End If
            ' Offsets 24 to 31 of the reply must equal offsets 40 to 47 of the request, byte for
            ' byte.
            For i As Integer = 0 To 7
                If RecvBuf(24 + i) <> SendBuf(40 + i) Then
                    Throw New System.IO.InvalidDataException("サーバーからの応答が要求と一致しません。")
                End If
            Next

            '1900/1/1 00:00:00 からの経過秒数を取り出す
            Dim nNtpSec As Long = RecvBuf(40) * 2 ^ 24 + RecvBuf(41) * 2 ^ 16 + RecvBuf(42) * 2 ^ 8 + RecvBuf(43)

            ' Bytes 40 to 43 hold the big-endian whole seconds since 1900; the fraction in bytes
            ' 44 to 47 is ignored. For example, 3,900,000,000 gives 45138 days, then 76,800 s,
            ' which is 21 h and 1200 s, which is 20 min and 0 s.
            nDay = nNtpSec \ 86400 : nTmpSec = nNtpSec Mod 86400
            nHour = nTmpSec \ 3600 : nTmpSec = nTmpSec Mod 3600
            nMin = nTmpSec \ 60 : nTmpSec = nTmpSec Mod 60

            'PCの時刻を変更する
            Dim DtmUtc As Date = CDate("1900/01/01")
            DtmUtc = DtmUtc.AddDays(nDay)
            DtmUtc = DtmUtc.AddHours(nHour)
            DtmUtc = DtmUtc.AddMinutes(nMin)
            DtmUtc = DtmUtc.AddSeconds(nTmpSec) '世界標準時
            ' A fixed +9 hours converts UTC to Japan time, whatever time zone the PC is set to.
            DtmUtc = DtmUtc.AddHours(9) '日本標準時

            ' Setting TimeOfDay and Today changes the system clock, and both take the same value.
            ' If the process is not allowed to do this, the setter throws and the Catch reports
            ' it.
            TimeOfDay = DtmUtc
            Today = DtmUtc

        Catch ex As Exception
            'エラーの内容を表示
            With Err()
                ' Inside the Catch, Err reflects the caught exception's number and message.
                nRetErr = .Number
                qRetErr = .Description
            End With
            ' Jumps past bRetVal = True so that False is returned; the Finally still runs first
            ' and closes the socket.
            GoTo xO_Exit

        Finally
            If s IsNot Nothing Then s.Close()
        End Try

        bRetVal = z1True

xO_Exit:

        'マウスカーソルを元に戻す
        Me.Cursor = Cursors.Default


        '戻り値
        bTme_Sme = bRetVal

    End Function

End Class
