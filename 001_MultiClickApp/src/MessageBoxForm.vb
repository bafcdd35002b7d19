''' <summary>
''' A modal message box that shows an error or information icon with the given text and title, and
''' closes itself when its timer runs out. The caller gets the dialog result as an integer.
''' </summary>
Public Class MessageBoxForm

    Public Function n_MsgBox(ByVal nKnd As Integer, ByVal qMsg As String, ByVal qTtl As String, ByVal nSec As Integer, ByVal bTop As Boolean) As Integer
        '---------------------------------------------
        'MessageBoxForm  メッセージ
        'n_MsgBox        メッセージの表示（nKnd 1：情報 4：エラー、nSec 秒後に自動で閉じる）
        '---------------------------------------------

        'アイコン
        Select Case nKnd
            Case 4
                PicIco1.Image = SystemIcons.Error.ToBitmap()
            Case Else
                PicIco1.Image = SystemIcons.Information.ToBitmap()
        End Select

        'メッセージ文とタイトル
        LblMsg1.Text = qMsg
        Me.Text = qTtl

        'フォームを常に最前面表示
        Me.TopMost = bTop

        '自動で閉じるまでの時間
        TmrClo1.Interval = nSec * 1000
        TmrClo1.Start()

        n_MsgBox = CInt(Me.ShowDialog())

        ' The timer is stopped once the box has closed, so it cannot close the box again when it
        ' is shown later.
        TmrClo1.Stop()

    End Function

    Private Sub TmrClo1_Tick(sender As Object, e As EventArgs) Handles TmrClo1.Tick
        '---------------------------------------------
        'MessageBoxForm  メッセージ
        'TmrClo1_Tick    時間切れで閉じる
        '---------------------------------------------
        Me.Close()

    End Sub

End Class
