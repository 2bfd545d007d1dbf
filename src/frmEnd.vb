' Runs when the end screen opens: it reads the best score from high_score.txt, compares it with
' the global Score, overwrites the file and shows picNew when the record is beaten, then displays
' the score in full-width digits.
Imports System.IO
Imports System.Text

Public Class frmEnd

    Private Sub frmEnd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sr As StreamReader
        Dim BestScore As Integer

        '固有ファイルからベスト得点を取得
        sr = New StreamReader(DATA_PATH & "high_score.txt", Encoding.GetEncoding("Shift-JIS"))
        ' ReadLine returns a string that is implicitly converted to Integer, so the file's first
        ' line must hold a number.
        BestScore = sr.ReadLine
        sr.Close()

        If Score > BestScore Then   'ハイスコア更新時
            picNew.Visible = True
            'ベストスコアを上書き
            Dim sw As New StreamWriter(DATA_PATH & "high_score.txt", False, Encoding.GetEncoding("Shift-JIS"))
            sw.WriteLine(Score)
            sw.Close()
        End If

        lblScore.Text = StrConv(Format(Score, "0,#"), VbStrConv.Wide) & "点"   'フレームに得点表示
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        'フォームを閉じる
        Me.Close()
        Me.Dispose()
    End Sub
End Class
