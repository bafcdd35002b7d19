''' <summary>
''' Shared helpers for the forms: centring a window on its screen's working area and showing or
''' hiding it by opacity, writing a program setting with any error handed back instead of thrown,
''' giving the current time as text, and showing version information through MessageBoxForm. The
''' public work fields hold message text and discarded return values between calls.
''' </summary>
Public Module FormHelper
    '---------------------------------------------
    'FormHelper      フォーム共通処理
    '---------------------------------------------
    Public q0Msg As String = "" 'メッセージ文（作業用）
    Public q0Ttl As String = "" 'メッセージタイトル（作業用）
    Public n0Dmy As Integer     '戻り値の受け取り（作業用）
    Public b0Dmy As Boolean     '戻り値の受け取り（作業用）

    Public Sub a_FrmHid(ByVal frmWrk As Form, ByVal bHid As Boolean)
        '---------------------------------------------
        'FormHelper      フォーム共通処理
        'a_FrmHid        フォームの非表示（True）／表示（False）
        '---------------------------------------------
        If bHid Then
            ' Opacity 0 leaves the form shown but invisible, and 1 makes it fully visible again.
            frmWrk.Opacity = 0
        Else
            frmWrk.Opacity = 1
        End If

    End Sub

    Public Sub a_FrmCtr(ByVal frmWrk As Form, ByVal bHid As Boolean)
        '---------------------------------------------
        'FormHelper      フォーム共通処理
        'a_FrmCtr        ウインドウセンタリング処理（画面の中央に置き、表示する）
        '---------------------------------------------
        Dim rScr As Rectangle = Screen.FromControl(frmWrk).WorkingArea

        ' Integer division centres the form within the working area, which leaves out the taskbar:
        ' a 400×300 form on a 1920×1040 area at 0,0 goes to 760,370.
        frmWrk.Location = New Point(rScr.Left + (rScr.Width - frmWrk.Width) \ 2, rScr.Top + (rScr.Height - frmWrk.Height) \ 2)

        ' Visibility is applied only after the move, so the form does not appear at its old place
        ' first.
        a_FrmHid(frmWrk, bHid)

    End Sub

    Public Function b_Reg(ByVal nKnd As Integer, ByVal qApp As String, ByVal qSec As String, ByVal qKey As String,
                          ByRef qVal As String, ByRef nRetErr As Integer, ByRef qRetErr As String) As Boolean
        '---------------------------------------------
        'FormHelper      フォーム共通処理
        'b_Reg           プログラム設定（レジストリ）の処理　nKnd 2：書き込み
        '---------------------------------------------
        Try
            If nKnd = 2 Then
                SaveSetting(qApp, qSec, qKey, qVal)
            End If

        Catch ex As Exception
            'エラーの内容を返す
            With Err()
                ' The exception was caught in a Catch block, so Err holds its number and
                ' description. These go back through the ByRef arguments, and the call returns
                ' False.
                nRetErr = .Number
                qRetErr = .Description
            End With
            Return False

        End Try

        Return True

    End Function

    Public Function q_Tme(ByVal nKnd As Integer) As String
        '---------------------------------------------
        'FormHelper      フォーム共通処理
        'q_Tme           時刻の文字列　nKnd -1：現在時刻
        '---------------------------------------------
        Return Now.ToString("HH:mm:ss")

    End Function

    Public Sub a_HidVer(ByVal qAppNme As String, ByVal qAppVer As String)
        '---------------------------------------------
        'FormHelper      フォーム共通処理
        'a_HidVer        バージョン情報の表示
        '---------------------------------------------
        n0Dmy = My.Forms.MessageBoxForm.n_MsgBox(1, qAppNme & vbCrLf & vbCrLf & "バージョン " & qAppVer, "■ バージョン情報 ■", 30, True)

    End Sub

End Module
