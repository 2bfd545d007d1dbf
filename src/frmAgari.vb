''' <summary>
''' Shows the hand result passed in frmMain.Tag and, when the total score is at least 1000 and
''' Item_Have still has a -1 slot, runs a five-entry item reel. Load builds and shuffles Slot_Item
''' from the score, Timer_Tick scrolls its images, and btnStop_Click sets StopButton so the reel
''' halts and the shown item is stored in Item_Have. noClose turns True only on the skip path or
''' after the stop, and FormClosing refuses to close until then.
''' </summary>
Public Class frmAgari
    ''' <summary>
    ''' Each entry is an index into frmMain.ImageListItem. Count is the entry shown by picItem2 and
    ''' starts at 1 to match the image Load gives it.
    ''' </summary>
    Private Slot_Item(4) As Integer
    Private Count As Integer = 1
    Private StopButton As Boolean = False
    Private noClose As Boolean = False

    Private Sub frmAgari_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Slot_N_Item As Integer
        Dim Slot_N_RunJudge As Integer 'スロット図柄をランダムに振り分ける
        Dim RndKey_Item As New Random()
        Dim Slot_Num() As Integer = {5000, 4000, 3000, 2000, 1000} '5つのアイテムの確率
        Dim i As Integer
        Dim str() As String
        Dim res() As String
        Dim Get_Score As Integer
        res = Split(frmMain.Tag, vbCrLf) '役セット：役結果：役名　結果
        ' The last two lines of the Tag are the score text and the integer total; every earlier
        ' line is a name and a value separated by one space.
        For i = 0 To res.Length - 3
            str = Split(res(i), " ")
            lblYaku.Text &= str(0) & vbCrLf
            lblFan.Text &= str(1) & vbCrLf
        Next i
        lblScore.Text = res(res.Length - 2)
        Get_Score = CInt(res(res.Length - 1)) '合計点数
        For i = 0 To 9
            If Item_Have(i) = -1 Then Exit For
        Next i
        ' If the search loop runs out, i ends at 10, meaning no free slot is left.
        If Get_Score < 1000 OrElse i = 10 Then
            btnStop.Visible = False
            btnNext.Visible = True
            noClose = True
            Exit Sub
        End If
      
        ':::昇順
AGAIN:  For i = 1 To Get_Score \ Slot_Num(Slot_N_Item)
            Slot_Item(Slot_N_RunJudge) = Slot_N_Item
            Slot_N_RunJudge = Slot_N_RunJudge + 1
            If Slot_N_RunJudge = 4 Then GoTo FILL_REST
        Next
        Slot_N_Item = Slot_N_Item + 1
        If Slot_N_Item = 5 Then GoTo FILL_REST
        GoTo AGAIN
FILL_REST: ':::残りの要素は空き(スカ)
        For i = Slot_N_RunJudge To 4
            Slot_Item(i) = ItemName.スカ
        Next
        ':::ランダム生成
        For i = 0 To 100
            Dim Slot_N_Item1 As Integer '古い
            Dim Slot_N_Item2 As Integer '新しい
            Dim Slot_N_Item_Work As Integer
            ' 101 swaps of two random positions, which may be the same position.
            Slot_N_Item1 = RndKey_Item.Next(5)
            Slot_N_Item2 = RndKey_Item.Next(5)
            Slot_N_Item_Work = Slot_Item(Slot_N_Item1)
            Slot_Item(Slot_N_Item1) = Slot_Item(Slot_N_Item2)
            Slot_Item(Slot_N_Item2) = Slot_N_Item_Work
        Next i
        With picItem1
            .Size = New Size(50, 50)
            .Left = 0
            .Top = 0
            .Image = frmMain.ImageListItem.Images(Slot_Item(0))
        End With
        With picItem2
            .Size = New Size(50, 50)
            .Left = 0
            .Top = -50
            .Image = frmMain.ImageListItem.Images(Slot_Item(1))
        End With
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Const SpinSpeed As Integer = 10
        picItem1.Top = picItem1.Top + SpinSpeed
        picItem2.Top = picItem2.Top + SpinSpeed
        ' picItem2 starts at -50, so it reaches exactly 0 after five 10-pixel ticks.
        If picItem2.Top = 0 Then
            picItem1.Top = 0
            picItem1.Image = picItem2.Image
            If StopButton Then
                Timer.Enabled = False
                Exit Sub
            End If
            Count = Count + 1 : If Count = 5 Then Count = 0
            picItem2.Image = frmMain.ImageListItem.Images(Slot_Item(Count))
            picItem2.Top = -50
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        Dim i As Integer
        StopButton = True
        noClose = True
        btnStop.Visible = False
        btnNext.Visible = True
        ' Count is not advanced after StopButton is set, so the award matches the image that ends
        ' up shown. スカ awards nothing.
        If Slot_Item(Count) = ItemName.スカ Then Exit Sub
        For i = 0 To 9
            If Item_Have(i) = -1 Then Exit For
        Next i
        Item_Have(i) = Slot_Item(Count)
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If noClose Then Close()
    End Sub
    Private Sub frmAgari_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A close is cancelled until the skip path or btnStop has set noClose.
        If noClose = False Then
            e.Cancel = True
        Else
            Dispose()
        End If
    End Sub
End Class
