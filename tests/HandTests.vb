''' <summary>frmMain's hand: flips, discards, kan, 自摸, nouten and the force quit.</summary>
Public Class HandTests
    ''' <summary>
    ''' Reads frmMain's private hand counter by reflection: the number of tiles in the hand.
    ''' </summary>
    Private Function Count(ByVal m As frmMain) As Integer
        Return UI.Field(m, "Self_Count")
    End Function

    <Fact>
    Sub APairCostsAFlipAndAMatchMovesToTheHand()
        ' Ten flips, and NewGame leaves Ba_Pai_Sort set. The test relies on mat positions 0 and 1
        ' holding one kind and position 4 another, so 0 then 4 misses and 0 then 1 matches.
        UI.NewGame(10)
        Dim missBack As Boolean, afterMiss, got, hand, dumps, afterMatch As Integer
        Dim gone As Boolean
        UI.PlayHand(Sub(m)
                        UI.Click(UI.Mat(m, 0))
                        UI.Click(UI.Mat(m, 4))
                        missBack = UI.Face(UI.Mat(m, 0)) = UI.BACK AndAlso UI.Face(UI.Mat(m, 4)) = UI.BACK
                        ' A miss costs one flip (10 → 9), and the match below costs another (9 →
                        ' 8).
                        afterMiss = Have_Count
                        UI.Click(UI.Mat(m, 0))
                        UI.Click(UI.Mat(m, 1))
                        afterMatch = Have_Count
                        got = GetCount
                        hand = Count(m)
                        dumps = m.pnlDump.Controls.Count
                        ' Both matched tiles leave the mat, so 136 − 2 = 134 remain.
                        gone = UI.Mat(m, 0) Is Nothing AndAlso UI.Mat(m, 1) Is Nothing AndAlso m.pnlMat.Controls.Count = 134
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.True(missBack)
        Assert.Equal(9, afterMiss)
        Assert.Equal(8, afterMatch)
        Assert.Equal(got, hand)
        ' Of the pair's two tiles, GetCount go to the hand and the rest to the discard panel: with
        ' GetCount 1 one tile is discarded, and with 2 none are.
        Assert.Equal(2 - got, dumps)
        Assert.True(gone)
    End Sub

    <Fact>
    Sub ATileIsDiscardedOnlyAboveThirteen()
        UI.NewGame()
        Dim counts As New List(Of Integer)
        UI.PlayHand(Sub(m)
                        ' Fourteen tiles, so Deal sets Dump and the first left press on a hand
                        ' tile discards it.
                        UI.Deal(m, 0, 1, 2, 3, 4, 5, 9, 10, 11, 12, 13, 14, 20, 20)
                        UI.Press(m.pnlSelf.Controls("picSelf0"), MouseButtons.Left)
                        counts.Add(Count(m))
                        counts.Add(m.pnlDump.Controls.Count)
                        ' The hand is now at thirteen, so the same press does nothing and both
                        ' counts stay at 13 and 1.
                        UI.Press(m.pnlSelf.Controls("picSelf0"), MouseButtons.Left)
                        counts.Add(Count(m))
                        counts.Add(m.pnlDump.Controls.Count)
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.Equal({13, 1, 13, 1}, counts)
    End Sub

    <Fact>
    Sub AConcealedKanAddsADoraAndAFreePair()
        UI.NewGame()
        Dim kanShown, doraShown, backShown As Boolean
        Dim afterKan, afterPair, flips As Integer
        UI.PlayHand(Sub(m)
                        ' Deal sorts the hand, so picSelf0 is one of the four 5s, and the right
                        ' press declares the kan on them.
                        UI.Deal(m, 5, 5, 5, 5, 9, 10, 11, 12, 13, 14, 20, 21, 22, 30)
                        UI.Press(m.pnlSelf.Controls("picSelf0"), MouseButtons.Right)
                        Dim kan = Function(i As Integer) CType(m.pnlKan.Controls("picKan" & i), PictureBox)
                        backShown = kan(0).Image IsNot Nothing AndAlso kan(3).Image IsNot Nothing
                        kanShown = kan(1).Image IsNot Nothing AndAlso kan(2).Image IsNot Nothing
                        doraShown = CType(m.pnlStatus.Controls("picDora1"), PictureBox).Image IsNot Nothing
                        afterKan = Count(m)
                        flips = Have_Count
                        ' On the sorted mat, position 60 holds kind 60 \ 4 = 15; the pair taken
                        ' after the kan must not spend a flip.
                        UI.Click(UI.Mat(m, 60))
                        afterPair = CType(UI.Field(m, "Self_Pai"), Integer()).Count(Function(p) p = 15)
                        flips -= Have_Count
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.True(backShown And kanShown And doraShown)
        Assert.Equal(13, afterKan)
        Assert.InRange(afterPair, 1, 2)
        Assert.Equal(GetCount, afterPair)
        Assert.Equal(0, flips)
    End Sub

    <Fact>
    Sub ADealerTsumoIsScoredRecordedAndRepeatsTheHand()
        UI.NewGame()
        ' Seat 0 is the dealer; NewGame leaves Ke at 1.
        Ke = 0
        Dim shown As String = UI.Tsumo(0, -1, 0, 1, 2, 3, 4, 5, 10, 11, 12, 23, 24, 25, 17, 17)
        Assert.Equal("門前清自摸和" & vbCrLf & "平和" & vbCrLf & "20符 2翻　　　2100点", shown)
        Assert.Equal(2100, Score)
        ' After the dealer's win, KyokuCount and Ke read -1 and BaCount reads 1, which the test
        ' takes as the same hand repeating with one honba.
        Assert.Equal({-1, -1, 1}, {KyokuCount, Ke, BaCount})
        Dim rec() As String = IO.File.ReadAllLines(DATA_PATH & "record.txt", Text.Encoding.GetEncoding("Shift-JIS"))
        ' The first line and any blank lines are skipped. The hand is stored sorted and joined
        ' with @, so the dealt 17 17 come after 12.
        Assert.Equal({"東1局　東家　0本場", "門前清自摸和 1翻", "平和 1翻", "20符 2翻　　　2100点", "2100",
                      "0@1@2@3@4@5@10@11@12@17@17@23@24@25"}, rec.Skip(1).Where(Function(l) l <> ""))
    End Sub

    <Fact>
    Sub FlipsUsedUpEndInNouten()
        ' One flip only: a single miss spends it, and the hand ends in nouten without 自摸.
        UI.NewGame(1)
        Dim shown As String = UI.PlayHand(Sub(m)
                                              UI.Click(UI.Mat(m, 0))
                                              UI.Click(UI.Mat(m, 4))
                                          End Sub)
        Assert.Equal("不聴罰符　　　-3000点", shown.Trim())
        Assert.Equal(-3000, Score)
    End Sub

    <Fact>
    Sub AnEmptyMatEndsInNoutenAtTheDiscard()
        UI.NewGame()
        Dim shown As String = UI.PlayHand(Sub(m)
                                              UI.Deal(m, 0, 1, 2, 3, 4, 5, 9, 10, 11, 12, 13, 14, 20, 30)
                                              ' With the mat emptied, the discard that brings the
                                              ' hand back to thirteen ends it in nouten.
                                              m.pnlMat.Controls.Clear()
                                              UI.Press(m.pnlSelf.Controls("picSelf13"), MouseButtons.Left)
                                          End Sub)
        Assert.Equal("不聴罰符　　　-3000点", shown.Trim())
    End Sub

    <Fact>
    Sub ForceQuitAnsweredNoKeepsTheHand()
        UI.NewGame()
        Dim stays As Boolean
        UI.PlayHand(Sub(m)
                        ' btnEnd asks for confirmation and Player answers No, so frmMain must
                        ' still be shown; btnTumo then ends the hand.
                        UI.Click(m.btnEnd)
                        stays = m.Visible AndAlso Not m.IsDisposed
                        UI.Click(m.btnTumo)
                    End Sub, DialogResult.No)
        Assert.True(stays)
    End Sub
End Class
