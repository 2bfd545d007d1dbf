''' <summary>
''' The rules that 自摸 rests on: the win judgement (Tokushu_Check, Agari_Judge), the yaku, fu, han
''' and points (YakuCheck, Result), through btnTumo_Click as the player declares it; and the
''' record list's sorting.
''' </summary>
Public Class RuleTests
    Private Shared Function Tiles(ByVal hand As String) As Integer()
        Return hand.Split(" "c).Select(Function(t) CInt(t)).ToArray()
    End Function

    ''' <summary>What frmAgari shows, its lines joined with "/".</summary>
    Private Shared Function Shows(ByVal agari As Integer, ByVal dora As Integer, ByVal hand As String) As String
        ' Line breaks become "/" so that one expected string covers every line.
        Return UI.Tsumo(agari, dora, Tiles(hand)).Replace(vbCrLf, "/")
    End Function

    <Theory>
    <InlineData("0 1 2 3 4 5 10 11 12 23 24 25 17 17", "門前清自摸和/平和/20符 2翻　　　1500点")>
    <InlineData("1 1 3 3 5 5 10 10 12 12 20 20 30 30", "門前清自摸和/七対子/25符 3翻　　　3200点")>
    <InlineData("0 8 9 17 18 26 27 28 29 30 31 32 33 33", "国士無双/役満　　　32000点")>
    <InlineData("0 0 0 1 2 3 4 5 6 7 8 8 8 4", "九蓮宝燈/役満　　　32000点")>
    <InlineData("0 1 2 3 4 5 10 11 12 23 24 25 17 18", "/チョンボ　　　-8000点")>
    Sub TsumoJudgesTheWinningShapes(ByVal hand As String, ByVal shown As String)
        UI.NewGame()
        ' NewGame leaves Ke at 1, a non-dealer, so the pinfu hand scores 1500 here against 2100 as
        ' dealer.
        Assert.Equal(shown, Shows(0, -1, hand))
        ' The points follow the last full-width space, less 点: "-8000点" gives -8000.
        Assert.Equal(CInt(shown.Split("　"c).Last().Replace("点", "")), Score)
    End Sub

    ''' <summary>Seats as frmMain_Load labels them (0 東家, 1 北家, 2 西家, 3 南家); rounds 0-3 are east, 4-7 south.</summary>
    <Theory>
    <InlineData(0, 1, 0, -1, 27, "門前清自摸和/東/40符 2翻　　　2700点")>
    <InlineData(0, 1, 0, 8, 27, "門前清自摸和/ドラ/東/満貫　　　8000点")>
    <InlineData(0, 0, 0, -1, 27, "門前清自摸和/ダブ東/40符 3翻　　　7800点")>
    <InlineData(4, 0, 0, -1, 27, "門前清自摸和/東/40符 2翻　　　3900点")>
    <InlineData(0, 3, 0, -1, 28, "門前清自摸和/南/40符 2翻　　　2700点")>
    <InlineData(4, 3, 0, -1, 28, "門前清自摸和/ダブ南/40符 3翻　　　5200点")>
    <InlineData(0, 1, 0, -1, 30, "門前清自摸和/北/40符 2翻　　　2700点")>
    Sub TsumoScoresFuHanAndPoints(ByVal round As Integer, ByVal seat As Integer, ByVal honba As Integer, ByVal dora As Integer, ByVal wind As Integer, ByVal shown As String)
        UI.NewGame()
        ' Round 4 changes the round wind, so seat 0's triplet is ダブ東 (3 han) in round 0 but plain
        ' 東 in round 4.
        KyokuCount = round : Ke = seat : BaCount = honba
        ' Replace turns "w w w" into a triplet of the wind tile, so the hand is three runs, that
        ' triplet and the 8 8 pair, won on tile 2.
        Assert.Equal(shown, Shows(2, dora, "1 2 3 13 14 15 20 21 22 " & Replace("w w w", "w", wind) & " 8 8"))
    End Sub

    <Theory>
    <InlineData(4, "門前清自摸和/30符 1翻　　　2300点", 0)>
    <InlineData(5, "/二翻縛り　　　-8000点", 0)>
    Sub OneHanIsChonboFromFiveHonba(ByVal honba As Integer, ByVal shown As String, ByVal after As Integer)
        UI.NewGame()
        BaCount = honba
        ' At honba 4 the one-han hand scores 2300; at honba 5 it is 二翻縛り, a -8000 chonbo. BaCount
        ' is 0 afterwards in both cases.
        Assert.Equal(shown, Shows(11, -1, "0 1 2 13 13 13 23 24 25 10 11 12 26 26"))
        Assert.Equal(after, BaCount)
    End Sub

    <Fact>
    Sub TwoYakumanScoreAsDoubleYakuman()
        UI.NewGame()
        Dim shown() As String = Shows(27, -1, "27 27 27 28 28 28 29 29 29 31 31 31 33 33").Split("/"c)
        ' Both sides are sorted, so the order of the lines is not part of the check.
        Assert.Equal({"四暗刻", "字一色", "ダブル役満　　　64000点"}.OrderBy(Function(s) s), shown.OrderBy(Function(s) s))
    End Sub

    <Fact>
    Sub ComparerSortsByColumnModeAndFlipsOnTheSameColumn()
        Dim x As New ListViewItem({"10", "b", "2026/01/02"})
        Dim y As New ListViewItem({"9", "a", "2026/01/01"})
        Dim c As New ListViewItemComparer
        ' With no modes set, the columns compare as text, and "10" sorts before "9".
        Assert.True(c.Compare(x, y) < 0)
        c.ColumnModes = {ListViewItemComparer.ComparerMode.Integer, ListViewItemComparer.ComparerMode.String, ListViewItemComparer.ComparerMode.DateTime}
        Assert.True(c.Compare(x, y) > 0)
        c.Column = 1
        ' A newly chosen column sorts ascending ("b" after "a"); choosing the same column again
        ' reverses it.
        Assert.True(c.Compare(x, y) > 0)
        c.Column = 1
        Assert.True(c.Compare(x, y) < 0)
        c.Column = 2
        ' x's date is the later one, yet the result is negative: the order reversed on column 1 is
        ' expected to carry over to column 2.
        Assert.True(c.Compare(x, y) < 0)
    End Sub
End Class
