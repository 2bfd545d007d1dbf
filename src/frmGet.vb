''' <summary>
''' Dialog where the player picks one of three buttons to receive a random count. Rand.Next(3)
''' yields 0, 1 or 2, so the shared GetCount becomes 1 two times in three and 2 otherwise. The
''' chosen button then shows the count, and after a pause the form closes itself. Clicks during the
''' shared Sleeping wait are ignored.
''' </summary>
Public Class frmGet

    Private FormClose As Boolean = True
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click, btnMiddle.Click, btnRight.Click
        'ウェイト中なら
        If Sleeping Then
            '牌を取れない
            Exit Sub
        End If

        '乱数を発生
        Dim RndNum As Integer
        Dim rand As New Random
        RndNum = rand.Next(3)

        'ランダムに得点を加算（ハズレもあり）
        Select Case RndNum
            Case 0, 1
                GetCount = 1
            Case 2
                GetCount = 2
        End Select

        '該当ボタンに数値を表示
        With CType(sender, Button)
            .BackColor = Color.White
            .Text = "×" & StrConv(CStr(GetCount), VbStrConv.Wide)
        End With

        'ウェイト
        sWaitTime(1500)

        '画面終了
        FormClose = False
        Me.Close()
    End Sub

    Private Sub frmGet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' FormClose starts True, so any close before a pick, such as the title-bar button, is
        ' cancelled.
        If FormClose Then
            e.Cancel = True
        End If
    End Sub
End Class
