' Starts a game from the title screen. The round count, the starting hand size and the item slots
' come from the option buttons or from custom.txt. The main screen is then shown modally once per
' round, and the end screen follows. The other buttons open their own dialogs, and the setting
' button first selects the custom option.
Imports System.Text

Public Class frmTitle

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim i As Integer
        Dim HandSet As Integer
        Dim j As Integer
        Dim Random As New System.Random()
        Dim sr As System.IO.StreamReader
        Dim Item_Count As Integer = 0
        Dim KyokuEnd As Integer

        Ba_Pai_Sort = False
        If optTon.Checked = True Then KyokuEnd = 4 Else KyokuEnd = 8
        For i = 0 To 9
            ' -1 marks an empty slot in the ten-entry Item_Have table.
            Item_Have(i) = -1
        Next
        If optEasy.Checked = True Then
            HandSet = 150
        ElseIf optNormal.Checked = True Then
            HandSet = 125
        ElseIf optHard.Checked = True Then
            HandSet = 100
        ElseIf optCustom.Checked = True Then
            ' Reads custom.txt in Shift-JIS, one value per line: the Ba_Pai_Sort flag, the hand
            ' size, then five counts for item indexes 0 to 4. For example, counts 2, 0, 1, 0, 0
            ' fill the slots with 0, 0, 2 and leave the rest at -1.
            sr = New System.IO.StreamReader(DATA_PATH + "custom.txt", System.Text.Encoding.GetEncoding("Shift-JIS"))
            Ba_Pai_Sort = sr.ReadLine
            HandSet = sr.ReadLine
            For i = 0 To 4
                For j = 1 To sr.ReadLine
                    Item_Have(Item_Count) = i
                    Item_Count = Item_Count + 1
                Next j
            Next i
            sr.Close()
        End If
        KyokuCount = 0 : BaCount = 0
        Score = 0
        Ke = Random.Next(4)


        Do
            ' Each round restarts with the full hand size. Ke moves one step per round and wraps
            ' from 3 back to 0, so the random value only sets the first round.
            Have_Count = HandSet
            frmMain.ShowDialog() 'メイン画面のモーダルを開く
            KyokuCount = KyokuCount + 1
            Ke = Ke + 1
            If Ke = 4 Then Ke = 0
        Loop Until KyokuCount = KyokuEnd

        frmEnd.ShowDialog()
    End Sub

    Private Sub btnRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecord.Click
        frmRecord.ShowDialog()
    End Sub

    Private Sub btnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlay.Click
        frmPlay.ShowDialog()
    End Sub

    Private Sub btnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetting.Click
        optCustom.Checked = True
        frmCustom.ShowDialog()
    End Sub
End Class
