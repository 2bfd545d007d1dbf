''' <summary>
''' Drives the title screen and the forms it opens: the startup form, whole games at each length and
''' difficulty, the help screen, and the custom settings saved through frmCustom and used by the
''' next start. Games run under UI.Run with a Player answer that declares 自摸 at once, so every hand
''' is a -8000 チョンボ, and the flip counter is collected as each hand opens.
''' </summary>
Public Class TitleTests
    <Fact>
    Sub StartOpensTheTitleScreen()
        UI.Run(Sub()
                   ' The startup path is invoked by reflection, and OnCreateMainForm must leave
                   ' the title screen as MainForm.
                   Dim app = Global.麻雀衰弱.My.MyProject.Application
                   UI.Invoke(app, "OnCreateMainForm")
                   Assert.IsType(Of frmTitle)(UI.Invoke(app, "get_MainForm"))
               End Sub)
    End Sub

    ''' <summary>
    ''' Plays a game from the title screen, declaring 自摸 at once in every hand (a チョンボ), and
    ''' returns each hand's flip counter and the final score that frmEnd shows.
    ''' </summary>
    Private Function PlayGame(ByVal choose As Action(Of frmTitle), ByVal rests As List(Of String)) As String
        Dim final As String = Nothing
        UI.Run(Sub() Forms.frmTitle.ShowDialog(),
               UI.Player(Sub(m)
                             ' Read as each hand's frmMain first appears, before any flip.
                             rests.Add(m.pnlStatus.Controls("lblRest").Text)
                             UI.Click(m.btnTumo)
                         End Sub, Nothing,
                         Sub(f)
                             If TypeOf f Is frmTitle Then
                                 choose(f)
                                 ' The game runs inside btnStart's click, and closing the title
                                 ' afterwards lets the body's ShowDialog return.
                                 UI.Click(CType(f, frmTitle).btnStart)
                                 f.Close()
                             ElseIf TypeOf f Is frmEnd Then
                                 final = CType(f, frmEnd).lblScore.Text
                                 UI.Click(CType(f, frmEnd).btnEnd)
                             End If
                         End Sub))
        Return final
    End Function

    <Theory>
    <InlineData(True, 0, 4, 150)>
    <InlineData(False, 1, 8, 125)>
    <InlineData(True, 2, 4, 100)>
    Sub StartPlaysTheChosenLengthAndFlips(ByVal ton As Boolean, ByVal level As Integer, ByVal hands As Integer, ByVal flips As Integer)
        UI.NewGame()
        Dim rests As New List(Of String)
        ' Easy, Normal and Hard give 150, 125 and 100 flips; optTon plays four hands and the other
        ' choice eight.
        Dim final As String = PlayGame(Sub(t)
                                           t.optTon.Checked = ton
                                           t.optHan.Checked = Not ton
                                           CType(t.grbDifficult.Controls("opt" & {"Easy", "Normal", "Hard"}(level)), RadioButton).Checked = True
                                       End Sub, rests)
        Assert.Equal(Enumerable.Repeat("残り：" & flips & "回", hands), rests)
        Assert.Equal(-8000 * hands, Score)
        ' For four hands, -32000 formats as "-32,000" with "0,#" and is widened to full-width
        ' before 点 is added.
        Assert.Equal(StrConv(Format(-8000 * hands, "0,#"), VbStrConv.Wide) & "点", final)
    End Sub

    <Fact>
    Sub HelpShowsRulesAndItemPictures()
        UI.Run(Sub() Forms.frmPlay.ShowDialog(),
               Sub(f)
                   Dim p As frmPlay = f
                   Assert.Contains("半荘戦は８局", p.lbl2b.Text)
                   Assert.Contains("自摸", p.lbl3b.Text)
                   For i As Integer = 0 To 4
                       Assert.NotNull(CType(p.pnlMain.Controls("picItem" & i), PictureBox).Image)
                   Next
                   ' The content is taller than the window, and scrolling to Maximum moves the
                   ' panel's top to -Maximum.
                   Assert.True(p.pnlMain.Height > p.ClientSize.Height)
                   UI.Raise(p.vsbMain, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, p.vsbMain.Maximum))
                   Assert.Equal(-p.vsbMain.Maximum, p.pnlMain.Top)
                   UI.Click(p.btnClose)
               End Sub)
    End Sub

    Private Function Lines(ByVal name As String) As String()
        Return IO.File.ReadAllLines(DATA_PATH & name)
    End Function

    <Fact>
    Sub CustomSettingsAreSavedAndStartTheCustomGame()
        UI.NewGame()
        Dim loaded As String = Nothing
        Dim saved() As String = Nothing
        Dim rests As New List(Of String)
        Dim items As New List(Of Integer)
        Dim sorted As Boolean
        UI.Run(Sub() Forms.frmTitle.ShowDialog(),
               UI.Player(Sub(m)
                             rests.Add(m.pnlStatus.Controls("lblRest").Text)
                             If rests.Count = 1 Then
                                 For i As Integer = 0 To 9
                                     ' Checked in the first hand only; a slot whose picture has no
                                     ' image is recorded as -1.
                                     items.Add(If(CType(m.pnlItem.Controls("picItem" & i), PictureBox).Image Is Nothing, -1, Item_Have(i)))
                                 Next
                                 ' A sorted layout puts kind c \ 4 at position c, four tiles to a
                                 ' kind.
                                 sorted = Enumerable.Range(0, 136).All(Function(c) m.Pai(c) = c \ 4)
                             End If
                             UI.Click(m.btnTumo)
                         End Sub, Nothing,
                         Sub(f)
                             If TypeOf f Is frmTitle Then
                                 ' frmCustom stays modal inside this click and is saved by the
                                 ' branch below before custom.txt is read.
                                 UI.Click(CType(f, frmTitle).btnSetting)
                                 saved = Lines("custom.txt")
                                 UI.Click(CType(f, frmTitle).btnStart)
                                 f.Close()
                             ElseIf TypeOf f Is frmCustom Then
                                 Dim c As frmCustom = f
                                 ' NewGame's file gives False, 150 flips and 0 of item 4, whose
                                 ' label shows スーパーアイ.
                                 loaded = c.chkSort.Checked & " " & c.nudHand.Value & " " & c.lblItem4.Text & c.nudItem4.Value
                                 c.chkSort.Checked = True
                                 c.nudHand.Value = 7
                                 ' Two of item 1 and one of item 4 are saved as 0 2 0 0 1, and the
                                 ' game fills item slots 0 to 2 with 1, 1, 4.
                                 c.nudItem1.Value = 2
                                 c.nudItem4.Value = 1
                                 UI.Click(c.btnOK)
                             ElseIf TypeOf f Is frmEnd Then
                                 UI.Click(CType(f, frmEnd).btnEnd)
                             End If
                         End Sub))
        Assert.Equal("False 150 スーパーアイ0", loaded)
        Assert.Equal({"True", "7", "0", "2", "0", "0", "1"}, saved)
        Assert.Equal(Enumerable.Repeat("残り：7回", 4), rests)
        Assert.Equal({1, 1, 4, -1, -1, -1, -1, -1, -1, -1}, items)
        Assert.True(sorted)
    End Sub

    <Fact>
    Sub CustomSettingsRefuseMoreThanTenItems()
        UI.NewGame()
        Dim before() As String = Lines("custom.txt")
        Dim refused As Boolean
        UI.Run(Sub() Forms.frmCustom.ShowDialog(),
               Sub(f)
                   If TypeOf f Is frmCustom Then
                       Dim c As frmCustom = f
                       c.nudItem0.Value = 6
                       ' 6 + 5 = 11 exceeds ten, so OK shows the warning, writes nothing and
                       ' leaves the form open.
                       c.nudItem3.Value = 5
                       UI.Click(c.btnOK)
                       refused = c.Visible
                       c.Close()
                   Else
                       ' The warning box opens inside the click above, and this branch answers it
                       ' so that the click can return.
                       f.DialogResult = DialogResult.OK
                   End If
               End Sub)
        Assert.True(refused)
        Assert.Equal(before, Lines("custom.txt"))
    End Sub
End Class
