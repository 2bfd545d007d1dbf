''' <summary>
''' Builds a scrollable help screen at load by stacking its section labels and five item pictures
''' down one column, each placed from the bottom of the one above, and grows pnlMain to fit the
''' close button. The scrollbar then scrolls the content by moving pnlMain up.
''' </summary>
Public Class frmPlay

    '☆前処理☆

    '☆ロード時☆
    Private Sub frmPlay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The first heading's left edge sets the column: body text is indented 5 pixels, item
        ' pictures 10, and each new section starts 10 pixels below the last one.
        Dim Left As Integer = lbl1a.Left

        'はじめに
        lbl1b.Left = Left + 5
        lbl1b.Top = lbl1a.Top + lbl1a.Height

        'ルール
        lbl2a.Left = Left
        lbl2a.Top = lbl1b.Top + lbl1b.Height + 10
        lbl2b.Left = Left + 5
        lbl2b.Top = lbl2a.Top + lbl2a.Height

        '遊び方
        lbl3a.Left = Left
        lbl3a.Top = lbl2b.Top + lbl2b.Height + 10
        lbl3b.Left = Left + 5
        lbl3b.Top = lbl3a.Top + lbl3a.Height

        'アイテム
        lbl4a.Left = Left
        lbl4a.Top = lbl3b.Top + lbl3b.Height + 10
        Dim i As Integer = 0
        Do While i <= 4
            Dim pic As PictureBox = pnlMain.Controls("picItem" & i)
            pic.Left = Left + 10
            ' Each row allows 50 pixels plus a 5-pixel gap, so for i = 2 the picture sits 100 + 15
            ' = 115 pixels below the heading.
            pic.Top = lbl4a.Top + lbl4a.Height + (i * 50) + (5 * (i + 1))
            ' frmMain's ImageListItem must hold at least five images.
            pic.Image = My.Forms.frmMain.ImageListItem.Images(i)

            Dim lbl As Label = pnlMain.Controls("lblItem" & i)
            lbl.Left = pic.Left + pic.Width + 20
            lbl.Top = pic.Top

            i += 1
        Loop
        lbl4b.Left = Left
        lbl4b.Top = pnlMain.Controls("picItem4").Top + _
            pnlMain.Controls("picItem4").Height + 10

        'レコード
        lbl5a.Left = Left
        lbl5a.Top = lbl4b.Top + lbl4b.Height + 10
        lbl5b.Left = Left + 5
        lbl5b.Top = lbl5a.Top + lbl5a.Height

        'ボタン
        btnClose.Top = lbl5b.Top + lbl5b.Height + 30

        'pnlMainの大きさ
        Dim pnlHeight As Integer = btnClose.Top + btnClose.Height + _
            30
        pnlMain.Height = pnlHeight
        ' LargeChange is added because users can only scroll to Maximum − LargeChange + 1, which
        ' here is the panel's overflow.
        vsbMain.Maximum = pnlHeight - Me.ClientSize.Height + _
            vsbMain.LargeChange

    End Sub

    '☆通常処理☆

    '☆スクロール時☆
    Private Sub vsbMain_Scroll(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.ScrollEventArgs _
            ) Handles vsbMain.Scroll
        ' A scroll value of 0 puts the panel back at the top.
        pnlMain.Top = -e.NewValue
    End Sub

    '☆後処理☆

    '☆閉じるボタン☆
    Private Sub btnClose_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    '☆フォームクローズ時（フォームが閉じる時）☆
    Private Sub frmPlay_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs _
            ) Handles Me.FormClosing
        Me.Dispose()
    End Sub

End Class
