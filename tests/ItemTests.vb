''' <summary>The five items of frmMain's item panel, and the slot of frmAgari that awards them.</summary>
Public Class ItemTests
    ''' <summary>
    ''' Self_Pai without its empty slots, which hold 1000 as Deal fills them.
    ''' </summary>
    Private Shared Function Hand(ByVal m As frmMain) As Integer()
        Return CType(UI.Field(m, "Self_Pai"), Integer()).Where(Function(p) p <> 1000).ToArray()
    End Function

    Private Shared Sub UseItem(ByVal m As frmMain)
        ' Every test here puts its item in slot 0, so the first item picture uses it.
        UI.Click(m.pnlItem.Controls("picItem0"))
    End Sub

    <Fact>
    Sub GodHandTakesThePairOfTheChosenKind()
        UI.NewGame()
        Item_Have(0) = ItemName.ゴッドハンド
        Dim taken() As Integer = Nothing
        Dim gone As Boolean
        ' frmGodHand reaches the other branch of Player, which picks kind 7 from its own panel and
        ' confirms.
        UI.Run(Sub() Forms.frmMain.ShowDialog(),
               UI.Player(Sub(m)
                             UseItem(m)
                             taken = Hand(m)
                             ' On the sorted mat, kind 7 lies at positions 28 to 31 (7 × 4), and
                             ' two of them must be gone.
                             gone = Enumerable.Range(28, 4).Count(Function(n) UI.Mat(m, n) Is Nothing) = 2 AndAlso m.pnlMat.Controls.Count = 134
                             UI.Click(m.btnTumo)
                         End Sub, Nothing,
                         Sub(f)
                             Dim g As frmGodHand = f
                             UI.Click(g.pnlMat.Controls("picPai7"))
                             UI.Click(g.btnOK)
                         End Sub))
        Assert.Equal(Enumerable.Repeat(7, GetCount), taken)
        Assert.True(gone)
        ' Using an item frees its slot, which reads -1 again.
        Assert.Equal(-1, Item_Have(0))
    End Sub

    <Fact>
    Sub SkeletonShowsEveryTileForFiveSeconds()
        UI.NewGame()
        Item_Have(0) = ItemName.スケルトン
        Dim during, after As Boolean
        UI.PlayHand(Sub(m)
                        Dim tiles = m.pnlMat.Controls.Cast(Of PictureBox)
                        ' after is read as soon as UseItem returns, so the click must return only
                        ' once the tiles are face down. The 4000 ms tick, inside the five seconds,
                        ' has to fire while the click is still running.
                        Dim peek As New Timer With {.Interval = 4000}
                        AddHandler peek.Tick, Sub()
                                                  peek.Stop()
                                                  during = tiles.All(Function(p) UI.Face(p) <> UI.BACK)
                                              End Sub
                        peek.Start()
                        UseItem(m)
                        after = tiles.All(Function(p) UI.Face(p) = UI.BACK)
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.True(during)
        Assert.True(after)
    End Sub

    <Fact>
    Sub InazumoFindsThePartnerOfTheOpenTile()
        UI.NewGame()
        Item_Have(0) = ItemName.イナヅモ
        Dim taken() As Integer = Nothing
        UI.PlayHand(Sub(m)
                        ' With mat 0 open, the item brings its partner, and the pair costs one
                        ' flip (150 → 149).
                        UI.Click(UI.Mat(m, 0))
                        UseItem(m)
                        taken = Hand(m)
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.Equal(Enumerable.Repeat(0, GetCount), taken)
        Assert.Equal(149, Have_Count)
    End Sub

    <Fact>
    Sub RecycleTakesBackADiscard()
        UI.NewGame()
        Item_Have(0) = ItemName.リサイクル
        Dim taken() As Integer = Nothing
        Dim discards As Integer, waits As Boolean
        UI.PlayHand(Sub(m)
                        UI.Deal(m, 0, 1, 2, 3, 4, 5, 9, 10, 11, 12, 13, 14, 20, 30)
                        ' Sorted, the last hand tile is the 30; discarding it leaves one entry in
                        ' the discard panel for the item to take back.
                        UI.Press(m.pnlSelf.Controls("picSelf13"), MouseButtons.Left)
                        UseItem(m)
                        UI.Click(m.pnlDump.Controls("picDump0"))
                        taken = Hand(m)
                        discards = m.pnlDump.Controls.Count
                        ' Dump is True: with fourteen tiles again, the hand waits for a discard.
                        waits = UI.Field(m, "Dump")
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.Contains(30, taken)
        Assert.Equal(14, taken.Length)
        Assert.Equal(0, discards)
        Assert.True(waits)
    End Sub

    <Fact>
    Sub SuperEyePeeksAtOneTileForFree()
        UI.NewGame()
        Item_Have(0) = ItemName.スーパーアイ
        Dim during, after As Boolean
        Dim open As New List(Of Boolean)
        UI.PlayHand(Sub(m)
                        ' The 700 ms tick falls inside the click on mat 0, while the peeked tile
                        ' is still face up; the click returns only after turning it back.
                        Dim peek As New Timer With {.Interval = 700}
                        AddHandler peek.Tick, Sub()
                                                  peek.Stop()
                                                  during = UI.Face(UI.Mat(m, 0)) <> UI.BACK
                                              End Sub
                        UseItem(m)
                        peek.Start()
                        UI.Click(UI.Mat(m, 0))
                        after = UI.Face(UI.Mat(m, 0)) = UI.BACK
                        ' The peek leaves Two False and spends no flip; only the click on mat 4
                        ' sets Two.
                        open.Add(UI.Field(m, "Two"))
                        UI.Click(UI.Mat(m, 4))
                        open.Add(UI.Field(m, "Two"))
                        UI.Click(m.btnTumo)
                    End Sub)
        Assert.True(during)
        Assert.True(after)
        Assert.Equal({False, True}, open)
        Assert.Equal(150, Have_Count)
    End Sub

    ''' <summary>Shows frmAgari for a result of `points`; `answer` gets it once it is on screen.</summary>
    Private Shared Sub Agari(ByVal points As Integer, ByVal answer As Action(Of frmAgari))
        UI.Run(Sub()
                   ' frmAgari reads its result from frmMain's Tag: the text to show, a line break,
                   ' then the points alone, which decide whether the slot appears.
                   Forms.frmMain.Tag = "満貫　　　" & points & "点" & vbCrLf & points
                   Forms.frmAgari.ShowDialog()
               End Sub, Sub(f) answer(f))
    End Sub

    <Fact>
    Sub StopAwardsTheItemShownIntoTheFirstFreeSlot()
        UI.NewGame()
        Item_Have(0) = ItemName.イナヅモ
        Item_Have(1) = ItemName.スーパーアイ
        Dim shown As Integer
        Agari(8000, Sub(a)
                        UI.Click(a.btnStop)
                        ' btnStop does not settle the slot at once, so its Timer is waited out
                        ' with DoEvents before the item at index Count is read.
                        Do While a.Timer.Enabled
                            Application.DoEvents()
                        Loop
                        shown = CType(UI.Field(a, "Slot_Item"), Integer())(UI.Field(a, "Count"))
                        UI.Click(a.btnNext)
                    End Sub)
        ' The won item goes into slot 2, the first free slot after the two set above. スカ leaves
        ' that slot at -1, and slot 3 stays empty.
        Assert.Equal({ItemName.イナヅモ, ItemName.スーパーアイ, If(shown = ItemName.スカ, -1, shown), -1}, Item_Have.Take(4))
    End Sub

    <Theory>
    <InlineData(999, 0)>
    <InlineData(1000, 10)>
    Sub TheSlotIsSkippedBelow1000OrWithTenItems(ByVal points As Integer, ByVal items As Integer)
        UI.NewGame()
        ' Ten items fill every slot that NewGame clears.
        For i As Integer = 0 To items - 1
            Item_Have(i) = ItemName.スケルトン
        Next
        Dim slot As Boolean = True, closes As Boolean
        Agari(points, Sub(a)
                          ' 999 points is below the 1000 the slot needs, and 1000 points with all
                          ' ten slots full is refused as well; either way only 次局 is offered.
                          slot = a.btnStop.Visible
                          closes = a.btnNext.Visible
                          UI.Click(a.btnNext)
                      End Sub)
        Assert.False(slot)
        Assert.True(closes)
    End Sub
End Class
