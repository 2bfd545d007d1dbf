''' <summary>The end of a game (frmEnd) and the records (frmRecord) that the wins leave.</summary>
Public Class RecordTests
    ''' <summary>
    ''' Used to read the game's files back in the encoding the game writes them in.
    ''' </summary>
    Private Shared ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift-JIS")

    <Theory>
    <InlineData(0, 5000, True)>
    <InlineData(5000, 5000, False)>
    Sub EndReplacesTheBestScoreOnlyWhenBeaten(ByVal best As Integer, ByVal points As Integer, ByVal beaten As Boolean)
        UI.NewGame()
        ' The stored best is replaced only by a higher score: 5000 beats 0 but not a tie at 5000.
        IO.File.WriteAllText(DATA_PATH & "high_score.txt", best & vbCrLf)
        Score = points
        Dim shown As String = Nothing, newShown As Boolean
        UI.Run(Sub() Forms.frmEnd.ShowDialog(),
               Sub(f)
                   Dim e As frmEnd = f
                   shown = e.lblScore.Text
                   newShown = e.picNew.Visible
                   UI.Click(e.btnEnd)
               End Sub)
        ' The score is shown in full-width digits with a comma.
        Assert.Equal("５，０００点", shown)
        Assert.Equal(beaten, newShown)
        Assert.Equal(CStr(Math.Max(best, points)), IO.File.ReadAllText(DATA_PATH & "high_score.txt").Trim())
    End Sub

    <Fact>
    Sub RecordsListSortShowAndEraseTheWins()
        UI.NewGame()
        ' Two wins: first from seat 1 as NewGame leaves it (2700), then, with the counters reset,
        ' as dealer (2100).
        UI.Tsumo(2, -1, 1, 2, 3, 13, 14, 15, 20, 21, 22, 27, 27, 27, 8, 8)
        Ke = 0 : BaCount = 0 : KyokuCount = 0
        UI.Tsumo(0, -1, 0, 1, 2, 3, 4, 5, 10, 11, 12, 23, 24, 25, 17, 17)
        IO.File.WriteAllText(DATA_PATH & "high_score.txt", "4800" & vbCrLf)
        Dim best As String = Nothing, shown As String = Nothing, tiles As Integer
        Dim orders As New List(Of String)
        ' Joins the points column (index 4) of every row, in list order.
        Dim order = Function(r As frmRecord) String.Join("|", r.lvwRecord.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(4).Text.Trim()))
        UI.Run(Sub() Forms.frmRecord.ShowDialog(),
               UI.Player(Nothing, Nothing,
                         Sub(f)
                             Dim r As frmRecord = f
                             best = r.lblScore.Text
                             orders.Add(order(r))
                             For n As Integer = 1 To 2
                                 ' The first click on column 4 sorts by points ascending and the
                                 ' second reverses it: 2700|2100 → 2100|2700 → 2700|2100.
                                 UI.Raise(r.lvwRecord, "OnColumnClick", New ColumnClickEventArgs(4))
                                 orders.Add(order(r))
                             Next
                             ' After the second click, row 1 is the 2100 dealer win, whose yaku,
                             ' han, fu lines and 14 tiles are shown.
                             r.lvwRecord.Items(1).Selected = True
                             shown = r.lblYaku.Text & r.lblFan.Text & r.lblFu_Fan.Text
                             tiles = r.pnlSelf.Controls.Cast(Of PictureBox).Count(Function(p) p.Image IsNot Nothing)
                             ' The question that follows is answered Yes, and the records are
                             ' erased: the best resets to 0 and record.txt is left empty.
                             UI.Click(r.btnEnd)
                         End Sub, DialogResult.Yes))
        Assert.Equal("４，８００点", best)
        Assert.Equal({"2,700|2,100", "2,100|2,700", "2,700|2,100"}, orders)
        Assert.Equal("門前清自摸和" & vbCrLf & "平和" & vbCrLf & "1翻" & vbCrLf & "1翻" & vbCrLf & "20符 2翻　   2,100点", shown)
        Assert.Equal(14, tiles)
        Assert.Equal("0", IO.File.ReadAllText(DATA_PATH & "high_score.txt", SJIS).Trim())
        Assert.Equal("", IO.File.ReadAllText(DATA_PATH & "record.txt", SJIS))
    End Sub
End Class
