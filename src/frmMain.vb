''' <summary>
''' Runs one hand of a solo mahjong memory game: 136 tiles are shuffled face down on pnlMat, each
''' with its own fixed random rotation, and the player turns them over two at a time. A matching
''' pair sends its tile kind to the hand in pnlSelf through GetPai; while the hand counts more than
''' 13 a tile must be thrown into pnlDump, and four of a kind can be set aside as a kan by
''' right-click. btnTumo_Click tests the hand with Tokushu_Check and Agari_Judge, which fill the
''' shared Yaku table and the Kumi groups that YakuCheck and Result turn into points. Total_Ten_K
''' and Me.Tag carry the outcome to frmAgari, after which the score in mdlProperty is updated and
''' the form closes itself by setting noClose.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Ends with a separator so that file names can be appended directly; URA_NAME and Picture_Name
    ''' both build on it.
    ''' </summary>
    Public PICTURE_PATH As String = IO.Path.Combine(Application.StartupPath, "牌") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' Back face drawn on every face-down tile, and also on the two outer tiles of a kan in pnlKan.
    ''' </summary>
    Public URA_NAME As String = PICTURE_PATH & "uraf.gif"
    Private OTHER_PATH As String = IO.Path.Combine(Application.StartupPath, "他") & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' YOHAKU is the pixel margin used all through the layout. DUMP_ONELINE is both the number of
    ''' discards per row and the extra height of the staggered mat columns. The hand array also
    ''' takes its 15 slots from it.
    ''' </summary>
    Private Const YOHAKU As Integer = 5
    Private Const DUMP_ONELINE As Integer = 15
    Private Const DUMP_ROW As Integer = 9
    Public PAI_WIDTH As Integer = 23
    Public PAI_HEIGHT As Integer = 31
    ''' <summary>
    ''' Tile kind 0–33 for each of the 136 mat positions; the position number is the suffix of the
    ''' matching picPai control's name. Kinds 0–8, 9–17 and 18–26 are the three suits and 27–33 the
    ''' honors, as PaiKind shows.
    ''' </summary>
    Public Pai(135) As Integer
    ''' <summary>
    ''' Random angle 0–359 per mat position. Every redraw, face up or down, reuses it, so a tile
    ''' keeps its tilt when it is turned over.
    ''' </summary>
    Private Kakudo(135) As Integer
    ''' <summary>
    ''' Indexed by kind \ 9: suit 0, 1 or 2, or 3 for every honor.
    ''' </summary>
    Public PictureName() As String = {"man", "pin", "sou", "ji"}
    ''' <summary>
    ''' Set once the first tile of a pair is face up; Omote(0) then holds its position and Omote(1)
    ''' receives the second one.
    ''' </summary>
    Private Two As Boolean = False
    Private Omote(1) As Integer
    ''' <summary>
    ''' Self_Count counts the hand, with each kan counting as three tiles. Self_Pai has one slot per
    ''' picSelf control; 1000 marks an empty slot and, being above every kind, sorts to the end.
    ''' </summary>
    Private Self_Count As Integer = 0
    Private Self_Pai(DUMP_ONELINE - 1) As Integer
    Private Dump_Count As Integer = 0
    ''' <summary>
    ''' True while the hand counts more than 13 and a discard is owed; mat clicks are ignored until
    ''' then.
    ''' </summary>
    Private Dump As Boolean = False
    ''' <summary>
    ''' Kinds declared as kan, filled from index 0; Kan_Count is the index of the last one, -1 when
    ''' there is none.
    ''' </summary>
    Private Kan_Pai(3) As Integer
    Private Kan_Count As Integer = -1
    ''' <summary>
    ''' Set after a kan leaves the hand at 13. The next mat click then finds the matching tile by
    ''' itself, without spending a turn.
    ''' </summary>
    Private Kan_OneGet As Boolean = False
    ''' <summary>
    ''' Kumi_Atama is the pair kind. Kumi(g, 0–2) holds the three tiles of group g, and Kumi(g, 3)
    ''' is 0 for a triplet, 1 for a run. Agari_Judge fills them and YakuCheck reads them.
    ''' </summary>
    Private Kumi_Atama As Integer
    Private Kumi(3, 3) As Integer
    ''' <summary>
    ''' Key is the han digit followed by the yaku name, with 0 for a yakuman; dora entries are added
    ''' as "&lt;count&gt;ドラ". A True value means the yaku is scored.
    ''' </summary>
    Private Yaku As Hashtable = New Hashtable
    ''' <summary>
    ''' Only the 1 and 9 of the three suits; honors are recognised separately by kind \ 9 = 3.
    ''' </summary>
    Private YaochuPai() As Integer = {PaiKind.一マン, PaiKind.九マン, PaiKind.一ピン, PaiKind.九ピン, PaiKind.一ソウ, PaiKind.九ソウ}
    ''' <summary>
    ''' Set in frmMain_Load when mdlProperty.Ke is 0. It makes Man_Calc and Result use the dealer
    ''' payments and gives a repeat hand on a win.
    ''' </summary>
    Private Oya As Boolean = False
    ''' <summary>
    ''' Up to five dora kinds, one added per kan; DoraCount is the index of the last one in use.
    ''' </summary>
    Private DoraPai(4) As Integer
    Private DoraCount As Integer = 0
    ''' <summary>
    ''' Kind of the tile that completed the hand, taken from the last pair or recycled discard;
    ''' YakuCheck uses it for the wait fu.
    ''' </summary>
    Private AgariPai As Integer
    Private Rinshan As Boolean = False
    Private Shibari_Chonbo As Boolean = False
    ''' <summary>
    ''' Points gained or lost by this hand. Result_Show1 and Result_Show2 only replace it with an
    ''' equal or larger total, so the best reading of the hand wins.
    ''' </summary>
    Private Total_Ten_K As Integer = 0
    Private SuperEye As Boolean = False
    Private Recycle As Boolean = False
    ''' <summary>
    ''' Kind of each discard, indexed like the picDump name suffix. Taking a discard back removes
    ''' its control but leaves its entry here.
    ''' </summary>
    Private Dump_Pai() As Integer
    ''' <summary>
    ''' frmMain_FormClosing cancels every close until Nouten or btnTumo_Click sets this.
    ''' </summary>
    Private noClose As Boolean = False

    ''' <summary>
    ''' Names only the kinds that the code tests by name; the values are the kind numbers held in
    ''' Pai and Self_Pai.
    ''' </summary>
    Public Enum PaiKind
        一マン = 0
        九マン = 8
        一ピン = 9
        九ピン = 17
        一ソウ = 18
        九ソウ = 26
        二ソウ = 19
        三ソウ = 20
        四ソウ = 21
        六ソウ = 23
        八ソウ = 25
        東 = 27
        南 = 28
        西 = 29
        北 = 30
        白 = 31
        発 = 32
        中 = 33
    End Enum

    ''' <summary>
    ''' Deals the wall, then builds every control in code and lays them out relative to each other.
    ''' The tile, hand, kan and discard controls are found later through their "picPai", "picSelf",
    ''' "picKan" and "picDump" names followed by an index.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Waru As Integer '残りの点数
        Dim Waru_Cut As Integer '点棒の本数
        Dim c As Integer
        Dim d As Integer
        ' Diagonal of a tile, so a tile rotated by any angle fits in a square cell. With 23 × 31
        ' pixels this is √1490 ≈ 38.6, stored as 39.
        Dim Size As Integer = Math.Sqrt((PAI_WIDTH ^ 2) + (PAI_HEIGHT ^ 2))
        Dim J As Integer '現在のカウント
        Dim kaidan As Boolean = False
        Dim Rand As Random = New Random
        Dim Mark() As String = {"t_man.gif", "t_gosen.gif", "t_sen.gif", "t_hyaku.gif"}
        Dim Score() As Integer = {10000, 5000, 1000, 100}
        Dim Kyoku() As String = {"東", "南"}
        Dim Ke() As String = {"東家", "北家", "西家", "南家"}
        '道具名
        Dim ItemName() As String = { _
                "「ゴッドハンド」" & vbCrLf & "好きな牌をゲットできる", _
                "「スケルトン」" & vbCrLf & "すべての牌を一定時間透視する", _
                "「イナヅモ」" & vbCrLf & "めくった１牌の相手を探し当てる", _
                "「リサイクル」" & vbCrLf & "捨てた牌をゲットできる", _
                "「スーパーアイ」" & vbCrLf & "好きな牌を透視できる"}

        '--------------------------------------------------------------------
        '牌の作成と種類分け
        '--------------------------------------------------------------------
        For c = 0 To 135
            ' Integer division gives four copies of each kind: positions 0–3 hold kind 0 and
            ' positions 132–135 kind 33.
            Pai(c) = c \ 4
            Kakudo(c) = Rand.Next(360)
        Next

        '--------------------------------------------------------------------
        'Ba_Pai_Sort = True になっていたら，ランダムを省く処理を行う
        '--------------------------------------------------------------------
        If Ba_Pai_Sort = False Then
            ' 501 random swaps shuffle the wall; when Ba_Pai_Sort is set the tiles stay in kind
            ' order. A swap may pick the same index twice, which leaves that tile where it was.
            For c = 0 To 500
                Dim rNum1 As Integer = Rand.Next(136)
                Dim rNum2 As Integer = Rand.Next(136)
                Dim Temp As Integer = Pai(rNum1)
                Pai(rNum1) = Pai(rNum2)
                Pai(rNum2) = Temp
            Next
        End If

        '--------------------------------------------------------------------
        '牌が置かれるパネルの処理
        '--------------------------------------------------------------------
        pnlMat.Size = New Size(13 * Size + (YOHAKU * 2), 11 * Size + DUMP_ONELINE + (YOHAKU * 2))
        With pnlSelf
            ' Room for 16 tile widths: 15 slots plus one blank width before slots 13 and 14.
            .Size = New Size(Me.PAI_WIDTH * 16 + (YOHAKU * 2), Me.PAI_HEIGHT + (YOHAKU * 2))

            .Left = 50
            .Top = pnlMat.Top + pnlMat.Height + 30
            btnTumo.Left = .Left + .Width + YOHAKU
            btnTumo.Top = .Top + (.Height - btnTumo.Height)
        End With
        With pnlKan
            .Size = New Size(pnlMat.Width, Me.PAI_HEIGHT + (YOHAKU * 2))
            .Top = pnlSelf.Top + pnlSelf.Height + YOHAKU * 2
        End With
        With pnlItem
            .Size = New Size(50 * 11, 50)
            .Top = pnlKan.Top + pnlKan.Height + YOHAKU * 2
        End With
        With lblItemName
            .Left = pnlItem.Left + pnlItem.Width - .Width
            .Top = pnlItem.Top + pnlItem.Height + YOHAKU
        End With
        Me.pnlStatus.Left = pnlMat.Width + 50
        ' Sits under pnlStatus, right of the mat, and holds DUMP_ROW rows of DUMP_ONELINE
        ' discards.
        With pnlDump
            .Left = pnlMat.Width + 50
            .Top = pnlStatus.Height + 30
            .Width = (Me.PAI_WIDTH * DUMP_ONELINE) + (YOHAKU * 2)
            .Height = (Me.PAI_HEIGHT * DUMP_ROW) + (YOHAKU * 2)
        End With
        '--------------------------------------------------------------------
        'オブジェクトの作成と設定
        '--------------------------------------------------------------------

        Me.Width = pnlStatus.Left + pnlStatus.Width + DUMP_ONELINE

        '牌ピクチャボックス作成
        For c = 0 To 135
            Dim pic As PictureBox = New PictureBox
            pnlMat.Controls.Add(pic)
            With pic
                .Name = "picPai" & c
                .Image = Image.FromFile(URA_NAME)
                ' Rotate disposes the image just loaded and returns a new one, which is why the
                ' result replaces .Image at once.
                .Image = Rotate(.Image, Kakudo(c), Color.Transparent)
                .SizeMode = PictureBoxSizeMode.CenterImage
                .Width = Size
                .Height = Size
                ' The column is position Mod 13, the row position \ 13. kaidan toggles each tile
                ' but is cleared at column 1, so in every row only columns 2, 4, …, 12 drop by
                ' DUMP_ONELINE pixels. Position 15, for example, is row 1, column 2, and is
                ' shifted.
                .Left = (.Width * (c Mod 13)) + YOHAKU
                If c Mod 13 = 1 Then kaidan = False
                If kaidan Then
                    .Top = (.Height * (c \ 13)) + DUMP_ONELINE + YOHAKU
                    kaidan = False
                Else
                    .Top = (.Height * (c \ 13)) + YOHAKU
                    kaidan = True
                End If
                .Visible = True
                .BringToFront()
            End With
            AddHandler pic.Click, AddressOf picPai_Click
        Next

        '自分の手牌作成
        For c = 0 To 14
            Dim pic As PictureBox = New PictureBox
            pnlSelf.Controls.Add(pic)
            With pic
                .Name = "picSelf" & c
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = Me.PAI_WIDTH
                .Height = Me.PAI_HEIGHT
                ' Slots 13 and 14 move one tile width right, leaving a gap between them and the
                ' 13-tile hand.
                If c > 12 Then
                    .Left = (.Width * (c + 1)) + YOHAKU
                Else
                    .Left = (.Width * c) + YOHAKU
                End If
                .Top = YOHAKU
                .Visible = True
                .BringToFront()
            End With
            AddHandler pic.MouseDown, AddressOf picSelf_MouseDown
            ' Every hand slot starts empty.
            Self_Pai(c) = 1000
        Next

        'カンで表示する牌
        Dim Font As Font = New Font("MS UI Gothic", 10, FontStyle.Bold)
        For c = 0 To 15
            Dim pic As PictureBox = New PictureBox
            pnlKan.Controls.Add(pic)
            With pic
                .Name = "picKan" & c
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = Me.PAI_WIDTH
                .Height = Me.PAI_HEIGHT
                ' Four slots per kan with one extra margin after each group: slot 4 sits at 4 × 23
                ' + 2 × 5 = 102.
                .Left = (.Width * c) + ((c \ 4 + 1) * YOHAKU)
                .Top = YOHAKU
                .Visible = True
                .BringToFront()
            End With
        Next

        'ラベルを作成するならここ
        Dim lbl As Label = New Label
        ' The message label is placed right of the last kan slot and shows the prompts after a
        ' kan.
        Dim Pic1 As PictureBox = CType(pnlKan.Controls("picKan15"), PictureBox)
        pnlKan.Controls.Add(lbl)
        With lbl
            .Name = "lblMessage"
            .AutoSize = True
            .Font = Font
            .ForeColor = Color.White
            .Left = Pic1.Left + Pic1.Width + YOHAKU
            .Top = Pic1.Top
            .Visible = True
            .BringToFront()
        End With

        'アイテム
        For c = 0 To 9
            Dim pic As PictureBox = New PictureBox
            pnlItem.Controls.Add(pic)
            With pic
                .Name = "picItem" & c
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Size = New Size(50, 50)
                .Left = (.Width * c) + YOHAKU * (c + 1)
                .Top = 0
                .Visible = True
                .BringToFront()
                '道具を持っている
                If Item_Have(c) > -1 Then
                    ' Item_Have(c) is -1 for an empty slot; otherwise it indexes both the item
                    ' image list and the ItemName texts.
                    .Image = ImageListItem.Images.Item(Item_Have(c))
                    ToolTip.SetToolTip(pic, ItemName(Item_Have(c)))
                End If
            End With
            AddHandler pic.Click, AddressOf picItem_Click
        Next

        '局および家を表すラベル
        If mdlProperty.Ke = 0 Then Oya = True
        Dim lblKyoku As Label = New Label
        pnlStatus.Controls.Add(lblKyoku)
        With lblKyoku
            .Name = "lblKyoku"
            ' KyokuCount \ 4 chooses the round name and KyokuCount Mod 4 + 1 the hand number:
            ' KyokuCount 5 gives 南2局. Ke picks the seat name.
            .Text = Kyoku(KyokuCount \ 4) & KyokuCount Mod 4 + 1 & "局"
            .Text &= "　" & Ke(mdlProperty.Ke)
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = YOHAKU
            .Top = YOHAKU
            .Visible = True
            .BringToFront()
        End With
        '局を表す画像
        Dim picKyoku As PictureBox = New PictureBox
        pnlStatus.Controls.Add(picKyoku)
        With picKyoku
            .Name = "picKyoku"
            ' KyokuCount 0–3 shows the east round picture, anything higher the south one.
            If KyokuCount \ 4 = 0 Then
                .Image = Image.FromFile(OTHER_PATH & "ton.gif")
            Else
                .Image = Image.FromFile(OTHER_PATH & "nan.gif")
            End If
            .SizeMode = PictureBoxSizeMode.StretchImage
            .Width = 50
            .Height = 50
            .Left = YOHAKU
            .Top = lblKyoku.Top + lblKyoku.Height + YOHAKU
            .Visible = True
            .BringToFront()
        End With
        '場の数及び供託を表すラベル
        Dim lblBa As Label = New Label
        pnlStatus.Controls.Add(lblBa)
        With lblBa
            .Name = "lblBa"
            .Text = mdlProperty.BaCount & "本場"
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = picKyoku.Left + picKyoku.Width + 70
            .Top = YOHAKU
            .Visible = True
            .BringToFront()
        End With
        '供託を表す画像
        Dim picBa As PictureBox = New PictureBox
        pnlStatus.Controls.Add(picBa)
        With picBa
            .Name = "picBa"
            .Image = Image.FromFile(OTHER_PATH & "y_hyaku.gif")
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Left = lblBa.Left
            .Top = lblBa.Top + lblBa.Height + YOHAKU
            .Visible = True
            .BringToFront()
        End With
        '供託点
        Dim lblKo As Label = New Label
        pnlStatus.Controls.Add(lblKo)
        With lblKo
            .Text = "×" & mdlProperty.BaCount
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = picBa.Left + picBa.Width
            .Top = picBa.Top
            .Visible = True
            .BringToFront()
        End With
        'ドラ牌
        Dim lblDora As Label = New Label
        pnlStatus.Controls.Add(lblDora)
        With lblDora
            .Text = "ドラ牌"
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = YOHAKU
            .Top = picKyoku.Top + picKyoku.Height + 20 + YOHAKU
            .Visible = True
            .BringToFront()
        End With
        ' Five dora slots exist, one per possible kan plus the first, but only slot 0 is filled
        ' here.
        For c = 0 To 4
            Dim pic As PictureBox = New PictureBox
            pnlStatus.Controls.Add(pic)
            With pic
                .Name = "picDora" & c
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = Me.PAI_WIDTH
                .Height = Me.PAI_HEIGHT
                .Left = (.Width * c) + lblDora.Width + YOHAKU
                .Top = picKyoku.Top + picKyoku.Height + 20
                .Visible = True
                .BringToFront()
            End With
        Next
        ' DoraCount is still 0, so this draws the first dora.
        Call Dora_Add(DoraCount)
        Dim lblRest As Label = New Label
        pnlStatus.Controls.Add(lblRest)
        With lblRest
            .Name = "lblRest"
            .Text = "残り：" & mdlProperty.Have_Count & "回"
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = lblKo.Left
            .Top = picKyoku.Top + picKyoku.Height + 20 + YOHAKU
            .Visible = True
            .BringToFront()
        End With
        ' 21 slots for point stick pictures, filled below from the score.
        For c = 0 To 20
            Dim pic As PictureBox = New PictureBox
            pnlStatus.Controls.Add(pic)
            With pic
                .Name = "picTenbo" & c
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = 16
                .Height = 118
                .Left = (.Width * c) + YOHAKU
                .Top = lblDora.Top + lblDora.Height + 30
                .Visible = True
                .BringToFront()
            End With
        Next
        '現在の持ち点
        Dim lblPoint As Label = New Label
        pnlStatus.Controls.Add(lblPoint)
        With lblPoint
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = YOHAKU
            .Top = lblDora.Top + lblDora.Height + 153
            .Visible = True
            .BringToFront()
        End With
        '持ち点
        Dim lblScore As Label = New Label
        pnlStatus.Controls.Add(lblScore)
        With lblScore
            .Text = "持ち点：" & mdlProperty.Score & "点"
            .Font = Font
            .ForeColor = Color.White
            .AutoSize = True
            .Left = lblBa.Left
            .Top = lblPoint.Top
            .Visible = True
            .BringToFront()
        End With

        '現在の点数表示
        Waru = mdlProperty.Score
        ' Splits the score greedily into 10000, 5000, 1000 and 100 sticks, one picture each. 25300
        ' gives two 10000s, one 5000 and three 100s, filling slots 0–5; lblPoint stays empty in
        ' this branch.
        J = 0
        If mdlProperty.Score < 80000 Then
            For c = 0 To 3
                Waru_Cut = Waru \ Score(c)
                Waru = Waru Mod Score(c)
                For d = 1 To Waru_Cut
                    CType(pnlStatus.Controls("picTenbo" & J), PictureBox).Image = Image.FromFile(OTHER_PATH & Mark(c))
                    J += 1
                Next
            Next
        Else
            lblPoint.Text = "×" & Waru \ Score(0)
            'ポイント置き
            CType(pnlStatus.Controls("picTenbo0"), PictureBox).Image = Image.FromFile(OTHER_PATH & Mark(0))
            ' From 80000 up, the 10000 sticks become one picture with a count in lblPoint, and the
            ' rest start at slot 3. 85300 shows ×8, a 5000 in slot 3 and three 100s in slots 4–6.
            J = 3
            Waru = Waru Mod Score(0)
            For c = 1 To 3
                Waru_Cut = Waru \ Score(c)
                Waru = Waru Mod Score(c)
                For d = 1 To Waru_Cut
                    CType(pnlStatus.Controls("picTenbo" & J), PictureBox).Image = Image.FromFile(OTHER_PATH & Mark(c))
                    J += 1
                Next
            Next
        End If
    End Sub
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing from the title bar is blocked; the form only closes through Nouten or
        ' btnTumo_Click, which set noClose first.
        If noClose = False Then e.Cancel = True
    End Sub
    Private Sub Dora_Add(ByVal Count As Integer)
        ' The dora kind is drawn at random from 0–33, independent of the tiles on the mat, and
        ' shown in slot Count.
        DoraPai(Count) = New Random().Next(34)
        CType(pnlStatus.Controls("picDora" & Count), PictureBox).Image = Image.FromFile(Picture_Name(DoraPai(Count)))
    End Sub

    '牌をクリックしたときに発生するイベント
    Private Sub picPai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Turns over the clicked mat tile. With SuperEye it only peeks. Otherwise the first click
        ' of a turn remembers the tile, and the second either takes the pair into the hand or
        ' turns both back. Other code calls it directly to make the second click itself.
        If Sleeping Then Exit Sub
        ' Mat clicks do nothing while a discard is owed or while Recycle waits for a discard to be
        ' picked.
        If Dump = False Then
            If Recycle Then Exit Sub
            Dim Pai_Name As String
            Dim n As Integer
            Dim pic As PictureBox = CType(sender, PictureBox)
            Dim PaiCtl As Control
            ' The position comes from the control's name suffix, so it indexes Pai and Kakudo
            ' directly.
            n = Replace(pic.Name, "picPai", "")
            Pai_Name = Picture_Name(Pai(n))
            pic.Image = Image.FromFile(Pai_Name)
            pic.Image = Rotate(pic.Image, Kakudo(n), Color.Transparent)

            'スーパーアイ取得状態
            If SuperEye = True Then
                '二枚目であり前にめくったものならば
                If Two And n = Omote(0) Then Exit Sub
                ' SuperEye shows the clicked tile for 1.5 seconds, turns it back and ends the
                ' item, without touching Two or Omote. Clicking the already turned first tile of a
                ' pair exits early, so that tile stays face up.
                sWaitTime(1500)
                pic.Image = Image.FromFile(URA_NAME)
                pic.Image = Rotate(pic.Image, Kakudo(n), Color.Transparent)
                SuperEye = False
                lblItemName.Text = ""
                Exit Sub
            End If

            ' Second tile of a turn. Clicking the first tile again is ignored without spending a
            ' turn.
            If Two = True Then
                '前にめくったものならば
                If n = Omote(0) Then Exit Sub
                '通常の山よりめくった時
                If Kan_OneGet = False Then
                    ' Only a normal turn costs one of Have_Count; the automatic second flip after
                    ' a kan skips this.
                    mdlProperty.Have_Count -= 1
                    ' Select Case takes the first match, so below 10 is red, 10–49 yellow, and 50
                    ' or more keeps its colour.
                    Select Case mdlProperty.Have_Count
                        Case Is < 10
                            CType(pnlStatus.Controls("lblRest"), Label).ForeColor = Color.Red
                        Case Is < 50
                            CType(pnlStatus.Controls("lblRest"), Label).ForeColor = Color.Yellow
                    End Select
                    CType(pnlStatus.Controls("lblRest"), Label).Text = "残り：" & mdlProperty.Have_Count & "回"
                End If

                ' The pause keeps both faces visible before they are taken or turned back.
                sWaitTime(1500)
                Omote(1) = n

                '二枚目が前にめくった牌と一致しているなら
                If Pai(Omote(0)) = Pai(Omote(1)) Then
                    ' Equal kinds form a pair. AgariPai records the kind in case this pair
                    ' completes the hand.
                    AgariPai = Pai(Omote(0))
                    Call GetPai()
                    ' On the last turn, a hand that still counts 13 or fewer cannot discard and
                    ' win, so the hand ends as Nouten.
                    If mdlProperty.Have_Count = 0 Then
                        If Self_Count <= 13 Then
                            Call Nouten()
                            Exit Sub
                        End If
                    End If
                Else
                    ' No match: both tiles are redrawn face down with their own stored angles.
                    pic.Image = Image.FromFile(URA_NAME)
                    pic.Image = Rotate(pic.Image, Kakudo(Omote(1)), Color.Transparent)
                    Dim TempPic As PictureBox = CType(pnlMat.Controls("picPai" & Omote(0)), PictureBox)
                    TempPic.Image = Image.FromFile(URA_NAME)
                    TempPic.Image = Rotate(TempPic.Image, Kakudo(Omote(0)), Color.Transparent)
                    ' A miss on the last turn ends the hand at once.
                    If mdlProperty.Have_Count = 0 Then
                        Call Nouten()
                        Exit Sub
                    End If
                End If
                Two = False
            Else
                ' First tile of a turn; it stays face up until the second tile is chosen.
                Omote(0) = n
                Two = True
                ' After a kan, the replacement tile is completed automatically. The mat is
                ' searched for another position of the same kind and it is clicked in code.
                ' Kan_OneGet is still True during that call, so no turn is spent. If no such tile
                ' is left, Two stays set and the player picks the second tile as usual.
                If Kan_OneGet = True Then
                    CType(pnlKan.Controls("lblMessage"), Label).Text = ""
                    For Each PaiCtl In pnlMat.Controls
                        If PaiCtl.GetType Is GetType(PictureBox) Then
                            n = Replace(CType(PaiCtl, PictureBox).Name, "picPai", "")
                            If Not (n = Omote(0)) Then
                                If Pai(n) = Pai(Omote(0)) Then
                                    picPai_Click(PaiCtl, Nothing)
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    ' Rinshan marks the drawn pair as a replacement draw; picSelf_MouseDown clears
                    ' it when the hand is back to 13.
                    Kan_OneGet = False
                    Rinshan = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves a matched pair off the mat. frmGet chooses through mdlProperty.GetCount how many of
    ''' the two tiles join the hand; any not taken goes to the discards.
    ''' </summary>
    Private Sub GetPai()
        Dim c As Integer
        Dim Pai_Name As String = ""
        ' Both mat controls are removed, so the positions in Omote can never be clicked again.
        pnlMat.Controls.Remove(pnlMat.Controls("picPai" & Omote(0)))
        pnlMat.Controls.Remove(pnlMat.Controls("picPai" & Omote(1)))
        ' Modal, so GetCount is set before the loop below reads it.
        Dim frmGet As frmGet = New frmGet
        frmGet.ShowDialog()
        ' Both tiles are the same kind, so the Omote(0) image fits either slot. After the loop c
        ' is GetCount + 1: with GetCount 1 the discard call below receives Pai(Omote(1)), the
        ' second tile.
        For c = 1 To mdlProperty.GetCount
            With CType(pnlSelf.Controls("picSelf" & Self_Count), PictureBox)
                Pai_Name = Picture_Name(Pai(Omote(0)))
                .Image = Image.FromFile(Pai_Name)
            End With
            Self_Pai(Self_Count) = Pai(Omote(c - 1))
            Self_Count += 1
        Next
        '1枚取得の際はもう1枚を捨て牌にする
        If mdlProperty.GetCount = 1 Then Dump_Make(Pai_Name, Pai(Omote(c - 1)))
        ' Past 13 the hand is left unsorted so the new tiles stay in the separate slots 13 and 14
        ' until a discard is made.
        If Self_Count > 13 Then
            Dump = True
        Else
            Call Self_Sort()
        End If
    End Sub

    ''' <summary>
    ''' A left click discards the clicked tile. A right click declares a kan when all four copies of
    ''' that kind are in the hand. Both only work while a discard is owed.
    ''' </summary>
    Private Sub picSelf_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Dump = False Then Exit Sub
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The slot number comes from the control name and indexes Self_Pai directly.
                Dim n As Integer = Replace(CType(sender, PictureBox).Name, "picSelf", "")
                Dim Pai_Name As String
                ' Clicking an empty slot does nothing.
                If Self_Pai(n) = 1000 Then Exit Sub
                Pai_Name = Picture_Name(Self_Pai(n))
                Call Dump_Make(Pai_Name, Self_Pai(n))
                ' The slot is emptied but not re-sorted until the hand is back at 13. With 15
                ' tiles after taking both of a pair, two discards are needed.
                Self_Pai(n) = 1000
                CType(sender, PictureBox).Image = Nothing
                Self_Count -= 1
                '牌を捨てて１３枚状態に戻った時
                If Self_Count = 13 Then
                    ' Back to 13: the discard is settled, the replacement-draw flag ends, and the
                    ' hand is compacted. The hand ends if no turns are left or the mat is empty.
                    Dump = False
                    Rinshan = False
                    Call Self_Sort()
                    If (mdlProperty.Have_Count = 0) Or (pnlMat.Controls.Count = 0) Then
                        Call Nouten()
                        Exit Sub
                    End If
                End If
                CType(pnlKan.Controls("lblMessage"), Label).Text = ""
            ' Counts the clicked kind over all 15 slots; a kan needs all four copies to be in the
            ' hand.
            Case Windows.Forms.MouseButtons.Right
                Dim c As Integer
                Dim Count As Integer = 0 '牌の数
                Dim n As Integer = Replace(CType(sender, PictureBox).Name, "picSelf", "")
                If Self_Pai(n) = 1000 Then Exit Sub
                Dim Pai_Name As String = Picture_Name(Self_Pai(n))
                For c = 0 To 14
                    If Self_Pai(c) = Self_Pai(n) Then Count += 1
                Next
                If Count = 4 Then
                    ' Kan_Count cannot exceed 3, since Kan_Pai and picKan have room for four kans.
                    Kan_Count += 1
                    Kan_Pai(Kan_Count) = Self_Pai(n)
                    ' This kan uses picKan slots Kan_Count × 4 to +3, so a second kan fills slots
                    ' 4–7. The outer two show the back and the middle two the face.
                    For c = 0 To 3
                        With CType(pnlKan.Controls("picKan" & Kan_Count * 4 + c), PictureBox)
                            Select Case c
                                Case 0, 3
                                    .Image = Image.FromFile(URA_NAME)
                                Case Else
                                    .Image = Image.FromFile(Pai_Name)
                            End Select
                        End With
                    Next
                    ' All four copies leave Self_Pai; btnTumo_Click later puts three of them back
                    ' so the kan counts as a triplet.
                    For c = 0 To 14
                        If Self_Pai(c) = Kan_Pai(Kan_Count) Then Self_Pai(c) = 1000
                    Next
                    Call Self_Sort()
                    ' Self_Count drops by one, not four, because a kan counts as three tiles. At
                    ' 13 a replacement tile is owed, found automatically on the next mat click. At
                    ' 14 a discard is still owed, as the message says.
                    Self_Count -= 1
                    Select Case Self_Count
                        Case 13
                            Dump = False
                            Kan_OneGet = True
                            DoraCount += 1
                            Call Dora_Add(DoraCount)
                            CType(pnlKan.Controls("lblMessage"), Label).Text = "好きな牌を" & vbCrLf & "　選んでください。"
                        Case 14
                            DoraCount += 1
                            Call Dora_Add(DoraCount)
                            CType(pnlKan.Controls("lblMessage"), Label).Text = "１牌捨ててください。" & vbCrLf & "　または、カン/ツモ"
                    End Select
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Adds a discard picture to pnlDump and records its kind in Dump_Pai under the same index used
    ''' in its name, which picDump_Click relies on.
    ''' </summary>
    Private Sub Dump_Make(ByVal Pai_Name As String, ByVal valPai As Integer)
        Dim pic As PictureBox = New PictureBox
        pnlDump.Controls.Add(pic)
        With pic
            .Name = "picDump" & Dump_Count
            .SizeMode = PictureBoxSizeMode.AutoSize
            .Image = Image.FromFile(Pai_Name)
            .Width = Me.PAI_WIDTH
            .Height = Me.PAI_HEIGHT
            ' Fills rows of DUMP_ONELINE from the top left: discard 16 goes to column 1 of row 1.
            .Left = (.Width * (Dump_Count Mod DUMP_ONELINE)) + YOHAKU
            .Top = (.Height * (Dump_Count \ DUMP_ONELINE)) + YOHAKU
            .Visible = True
            .BringToFront()
        End With
        AddHandler pic.Click, AddressOf picDump_Click
        ' ReDim Preserve grows the array by one and keeps earlier entries, so Dump_Pai(Dump_Count)
        ' is always valid.
        ReDim Preserve Dump_Pai(Dump_Count)
        Dump_Pai(Dump_Count) = valPai
        Dump_Count += 1
    End Sub

    ''' <summary>
    ''' Sorts the hand ascending and redraws every slot. The 1000 markers sort last, so the filled
    ''' tiles occupy the first slots in kind order and the empty slots show nothing.
    ''' </summary>
    Private Sub Self_Sort()
        Dim J As Integer
        Array.Sort(Self_Pai)

        For J = 0 To 14
            If Self_Pai(J) = 1000 Then
                CType(pnlSelf.Controls("picSelf" & J), PictureBox).Image = Nothing
            Else
                Dim Pai_Name As String = Picture_Name(Self_Pai(J))
                CType(pnlSelf.Controls("picSelf" & J), PictureBox).Image = Image.FromFile(Pai_Name)
            End If
        Next
    End Sub

    Public Function Picture_Name(ByVal n As Integer) As String
        ' Kind \ 9 picks the prefix and Kind Mod 9 + 1 the number: kind 12 gives "pin4f.gif" and
        ' kind 31 gives "ji5f.gif".
        Picture_Name = PICTURE_PATH & PictureName(n \ 9) & (n Mod 9) + 1 & "f.gif"
    End Function

    ''' <summary>
    ''' Declares a win. Only a hand counting 14 can win; anything else is scored as a false win.
    ''' After frmAgari has shown the result, the outcome goes into the record file and the score,
    ''' and the form closes.
    ''' </summary>
    Private Sub btnTumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTumo.Click
        Dim c As Integer
        Dim Agari As Boolean = False '完成したかどうか
        Dim Result_Pai(18) As Integer '結果(全体)
        Dim d As Integer '現在の列数
        Dim InValid As Boolean = False
        Dim Count As Integer = 0

        If Self_Count = 14 Then
            ' Each kan puts three copies of its kind into empty slots, so Self_Pai holds 14 real
            ' tiles and the kan reads as a closed triplet. The one slot still at 1000 sorts to
            ' index 14 in the checks, which only look at 0–13.
            If Kan_Count > -1 Then
                For d = 0 To Kan_Count
                    '同じ牌を選ぶ
                    Count = 0
                    For c = 0 To 14
                        If Self_Pai(c) = 1000 Then
                            Self_Pai(c) = Kan_Pai(d)
                            Count += 1
                            If Count = 3 Then Exit For
                        End If
                    Next
                Next
            End If
            '特殊条件
            InValid = Tokushu_Check()
            ' For the two yakuman forms the four-group split is skipped, so Yaku keeps
            ' Tokushu_Check's result. Otherwise Agari_Judge may score the hand again through
            ' YakuCheck, and Result_Show1 keeps the higher total.
            If Yaku("0九蓮宝燈") = False And Yaku("0国士無双") = False Then Agari = Agari_Judge()
        Else
            ' A hand that does not count 14 is never a win.
            Agari = False
        End If

        '無効ゲーム成立
        ' A special hand that does not also split into four groups is scored with 25 fu. For the
        ' yakuman the fu value is not used.
        If InValid And Not Agari Then
            Call Result(25)
        Else
            'チョンボ
            If Not Agari Then
                ' A false win costs 8000. The Tag layout matches Result_Show1: a text line with
                ' the points, then the bare number on the last line.
                Total_Ten_K = -8000
                Me.Tag = " " & vbCrLf & "チョンボ　　　" & Total_Ten_K & "点" & vbCrLf & Total_Ten_K
            End If
        End If

        '完成している状態
        If Agari Or InValid Then
            '二翻縛りを満たさない場合はチョンボ
            If Shibari_Chonbo Then
                ' Result sets Shibari_Chonbo when five or more repeat counters stand and the hand
                ' has only one han; the win is then treated as a penalty.
                Total_Ten_K = -8000
                Me.Tag = " " & vbCrLf & "二翻縛り　　　" & Total_Ten_K & "点" & vbCrLf & Total_Ten_K
                mdlProperty.BaCount = 0
            Else
                '親なら連荘
                If Oya Then
                    ' A dealer win decrements KyokuCount and Ke and adds a repeat counter; any
                    ' other outcome resets BaCount to 0.
                    mdlProperty.KyokuCount -= 1
                    mdlProperty.Ke = mdlProperty.Ke - 1
                    mdlProperty.BaCount += 1
                Else
                    mdlProperty.BaCount = 0
                End If
            End If
        Else
            mdlProperty.BaCount = 0
        End If

        ' frmAgari is shown modally, after Total_Ten_K and Me.Tag have been set.
        My.Forms.frmAgari.ShowDialog()

        '和がったなら
        If Total_Ten_K > 0 Then

            ' Only a positive result is recorded, appended to record.txt in Shift-JIS.
            Dim sr As IO.StreamWriter = New IO.StreamWriter(mdlProperty.DATA_PATH & "record.txt", True, System.Text.Encoding.GetEncoding("Shift-JIS"))

            sr.WriteLine("#" & Now.ToString("yyyy/MM/dd HH:mm"))
            sr.WriteLine(CType(pnlStatus.Controls("lblKyoku"), Label).Text & "　" & CType(pnlStatus.Controls("lblBa"), Label).Text)
            sr.WriteLine(Tag)

            '最初の設定
            For c = 0 To 18
                ' Result_Pai has 19 slots: the 15 hand slots plus one for the fourth tile of each
                ' of up to four kans; 1000 marks unused ones.
                Result_Pai(c) = 1000
            Next
            '自分の牌を書き込み
            For c = 0 To 14
                Result_Pai(c) = Self_Pai(c)
            Next
            If Kan_Count > -1 Then
                For d = 0 To Kan_Count
                    For c = 0 To 14
                        ' Kan tiles are raised by 100 to mark them apart from the rest of the
                        ' hand. For a kan of kind 5, the three copies in the hand become 105 and
                        ' slot 15 gets the fourth 105. After sorting, plain tiles come first, kan
                        ' tiles next and empty slots last.
                        If Result_Pai(c) = Kan_Pai(d) Then
                            Result_Pai(c) += 100
                        End If
                    Next
                    Result_Pai(15 + d) = Kan_Pai(d) + 100
                Next
            End If
            Array.Sort(Result_Pai)

            Dim str As String = Result_Pai(0)
            ' The kinds are joined with "@", stopping at the first empty marker.
            For c = 1 To 18
                If Result_Pai(c) = 1000 Then Exit For
                str &= "@" & Result_Pai(c)
            Next
            sr.WriteLine(str)
            sr.Close()
        End If
        ' The score changes by the hand's result whatever its sign, penalties included.
        mdlProperty.Score = mdlProperty.Score + Total_Ten_K
        ' noClose lets the FormClosing handler allow this close.
        noClose = True
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Nouten()
        ' Ends the hand without a win: 3000 points are lost, the repeat counters are reset, and
        ' the Tag uses the same layout as the other results.
        Total_Ten_K = -3000
        Me.Tag = " " & vbCrLf & "不聴罰符　　　" & Total_Ten_K & "点" & vbCrLf & Total_Ten_K

        mdlProperty.BaCount = 0

        My.Forms.frmAgari.ShowDialog()
        mdlProperty.Score = mdlProperty.Score + Total_Ten_K
        noClose = True
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Splits the 14 sorted tiles into one pair and four groups. Each adjacent equal pair is tried
    ''' as the head in turn. The rest is then consumed greedily from its lowest tile, first as a
    ''' triplet, else as a run starting there. Every split that succeeds is passed to YakuCheck.
    ''' </summary>
    Private Function Agari_Judge() As Boolean
        Agari_Judge = False
        Dim a, c As Integer
        Dim Temp_Pai() As Integer
        Dim Temp1, Temp2 As Integer
        Dim Complete(13) As Boolean
        c = 0
        Dim FindedA, FindedB As ArrayList
        FindedA = New ArrayList : FindedB = New ArrayList
        Dim Search As Integer = 0

        '手牌を複製して並び変える。
        Temp_Pai = Self_Pai.Clone()
        ' Sorting puts equal kinds side by side and the 1000 empty marker at index 14, out of
        ' reach of the 0–13 scan.
        Array.Sort(Temp_Pai)

        '雀頭の候補を順に確認
        Do
            ' A kind appearing three times offers two adjacent pairs, so the same head may be
            ' tried twice.
            If Temp_Pai(c) = Temp_Pai(c + 1) Then
                Kumi_Atama = Temp_Pai(c)
                '比較回数をゼロに戻す
                Search = 0
                '組み合わせ済フラグをオフにする。
                For a = 0 To 13
                    Complete(a) = False
                Next
                '開始した時点で組み合わせ済フラグをオンにする。
                Complete(c) = True : Complete(c + 1) = True

                ' After the head, 12 tiles remain and each group takes 3, so at least three unused
                ' tiles always remain while any is left.
                Do
                    '組み合わせ済フラグがオフのものを探索
                    For a = 0 To 13
                        If Complete(a) = False Then Exit For
                    Next
                    ' All 14 flagged means four groups were found. Exit Do only leaves the inner
                    ' loop, so the outer loop keeps trying later heads. Each success scores again,
                    ' and Result_Show1 keeps the highest total.
                    If a = 14 Then
                        Call YakuCheck(Temp_Pai)
                        Agari_Judge = True
                        Exit Do
                    Else
                        ' FindedA holds the unused kinds in sorted order and FindedB their indexes
                        ' in Temp_Pai, so groups can be flagged in Complete.
                        FindedA.Clear() : FindedB.Clear()
                        '組み合わせ済フラグがオフのものを配列にする。
                        For a = 0 To 13
                            If Complete(a) = False Then
                                FindedA.Add(Temp_Pai(a)) : FindedB.Add(a)
                            End If
                        Next
                        '刻を見つける
                        If FindedA(0) = FindedA(1) And FindedA(1) = FindedA(2) Then
                            ' The lowest unused tile and the next two are equal: a triplet, marked
                            ' with 0 in column 3.
                            For a = 0 To 2
                                Kumi(Search, a) = FindedA(a)
                                Complete(FindedB(a)) = True
                            Next
                            Kumi(Search, 3) = 0
                            Search += 1
                        Else
                            '字牌なら順子とはならない
                            If FindedA(0) >= PaiKind.東 Then Exit Do
                            ' A run needs n, n+1 and n+2 in the same suit. Honors and numbers 8 or
                            ' 9 (kind Mod 9 of 7 or 8) cannot start one, so this head fails.
                            If FindedA(0) Mod 9 >= 7 Then Exit Do

                            '先頭の牌から始まる順子を見つける
                            Temp1 = 0
                            ' Finds the first n+1 and the first n+2 among the unused tiles. With
                            ' 2,3,4,4,5,6 left, the run 2,3,4 is taken first and 4,5,6 next.
                            For a = 1 To FindedA.Count - 1
                                If FindedA(a) = FindedA(0) + 1 Then Temp1 = a : Exit For
                            Next
                            Temp2 = 0
                            For a = 2 To FindedA.Count - 1
                                If FindedA(a) = FindedA(0) + 2 Then Temp2 = a : Exit For
                            Next
                            '順子を見つけた
                            If Temp1 > 0 And Temp2 > 0 Then
                                Kumi(Search, 0) = FindedA(0)
                                Kumi(Search, 1) = FindedA(Temp1)
                                Kumi(Search, 2) = FindedA(Temp2)
                                Kumi(Search, 3) = 1
                                Search += 1
                                Complete(FindedB(0)) = True : Complete(FindedB(Temp1)) = True : Complete(FindedB(Temp2)) = True
                            Else
                                ' No run starts with the lowest tile, so this head cannot complete
                                ' the hand.
                                Exit Do
                            End If
                        End If
                    End If
                Loop
            End If
            c += 1
            ' Heads can start at 0–12 only; the function returns with whatever was found.
            If c = 13 Then Exit Function
        Loop
    End Function

    ''' <summary>
    ''' Counts dora over the given tiles, once for each matching dora entry, so a kind drawn as dora
    ''' twice counts double. Kan tiles count once more through Kan_Pai: a kan of a dora kind appears
    ''' three times in CPai and adds one here, four in all.
    ''' </summary>
    Private Function Dora_Check(ByVal CPai() As Integer) As Integer
        Dim c, d As Integer
        Dora_Check = 0

        For c = 0 To CPai.Length - 1
            For d = 0 To DoraCount
                If CPai(c) = DoraPai(d) Then
                    Dora_Check += 1
                End If
            Next
        Next

        For c = 0 To Kan_Count
            For d = 0 To DoraCount
                If Kan_Pai(c) = DoraPai(d) Then
                    Dora_Check += 1
                End If
            Next
        Next
    End Function

    Private Sub Yaku_Kind()
        ' Rebuilds the table with every yaku False. The first character of each key is the han
        ' that Result reads, and 0 marks a yakuman. A Hashtable has no set order, which is why
        ' Result_Show1 lists yaku in its own order.
        Yaku.Clear()

        '役一覧を登録。
        Yaku.Add("1門前清自摸和", False)
        Yaku.Add("1平和", False)
        Yaku.Add("1断公九", False)
        Yaku.Add("1一盃口", False)
        Yaku.Add("1白", False)
        Yaku.Add("1発", False)
        Yaku.Add("1中", False)
        Yaku.Add("1東", False)
        Yaku.Add("1南", False)
        Yaku.Add("1西", False)
        Yaku.Add("1北", False)
        Yaku.Add("1海底摸月", False)
        Yaku.Add("1嶺上開花", False)

        Yaku.Add("2ダブ東", False)
        Yaku.Add("2ダブ南", False)
        Yaku.Add("2小三元", False)
        Yaku.Add("2全帯公", False)
        Yaku.Add("2一気通貫", False)
        Yaku.Add("2三色同順", False)
        Yaku.Add("2三色同刻", False)
        Yaku.Add("2三槓子", False)
        Yaku.Add("2三暗刻", False)
        Yaku.Add("2七対子", False)
        Yaku.Add("2混老頭", False)

        Yaku.Add("3混一色", False)
        Yaku.Add("3純全帯公", False)
        Yaku.Add("3二盃口", False)

        Yaku.Add("6清一色", False)

        Yaku.Add("0四暗刻", False)
        Yaku.Add("0清老頭", False)
        Yaku.Add("0大三元", False)
        Yaku.Add("0字一色", False)
        Yaku.Add("0緑一色", False)
        Yaku.Add("0大四喜", False)
        Yaku.Add("0小四喜", False)
        Yaku.Add("0四槓子", False)
        Yaku.Add("0九蓮宝燈", False)
        Yaku.Add("0国士無双", False)
    End Sub

    Private Function Tokushu_Check() As Boolean
        Dim c As Integer
        Dim Temp_Pai() As Integer
        Dim Dora_Count As Integer
        Dim HasJihai As Boolean = False
        Dim HasShuhai As Boolean = False
        Dim NumberFlag(8) As Boolean
        Dim JihaiFlag() As Boolean = {False, False, False, False, False, False, False}
        Dim Kumi_Shuhai(6) As Integer
        Dim Shuhai As Integer
        Dim d As Integer
        Dim Yaochu_Pai() As Integer = {PaiKind.一マン, PaiKind.九マン, PaiKind.一ピン, PaiKind.九ピン, PaiKind.一ソウ, PaiKind.九ソウ, _
            PaiKind.東, PaiKind.南, PaiKind.西, PaiKind.北, PaiKind.白, PaiKind.発, PaiKind.中}
        Dim YaochuFlag() As Boolean = {False, False, False, False, False, False, False}
        Dim KokushiFlag(12) As Boolean

        ' Checks the three special forms that do not split into four groups: seven pairs, nine
        ' gates and thirteen orphans. It returns True for any of them with Yaku filled; otherwise
        ' it returns False.
        Tokushu_Check = False
        Yaku_Kind()
        Dim c2 As Integer

        '変数は↑で宣言済み
        c = 0 : c2 = 0 : d = 0
        ' Works on a sorted copy so Self_Pai stays as it is.
        Temp_Pai = Self_Pai.Clone()
        Array.Sort(Temp_Pai)

        '５組プラス１を作る前に検出できる役の検出
        '七対子
        For c = 0 To 12 Step 2
            ' The loop ends with c at 14 only if every position pair 0–1, 2–3, …, 12–13 is equal.
            If Temp_Pai(c) <> Temp_Pai(c + 1) Then Exit For
        Next
        If c = 14 Then
            ' Ends with c at 12 only if no two neighbouring pairs share a kind, which rules out
            ' four of a kind counted as two pairs.
            For c = 0 To 10 Step 2
                If Temp_Pai(c) = Temp_Pai(c + 2) Then Exit For
            Next
            If c = 12 Then
                '海底摸月
                If Have_Count = 0 Then Yaku("1海底摸月") = True
                '門前清自摸和
                Yaku("1門前清自摸和") = True
                '七対子
                Yaku("2七対子") = True

                '七対子でドラ抽出
                Dora_Count = Dora_Check(Temp_Pai)
                ' Dora adds an entry whose han is the count, for example "2ドラ".
                If Dora_Count > 0 Then Yaku.Add(Dora_Count & "ドラ", True)

                '全種類をみる
                For c = 0 To 6
                    YaochuFlag(c) = False
                    JihaiFlag(c) = False
                Next
                '全牌検索
                For c = 0 To 12 Step 2
                    '種類の配列を作る
                    Kumi_Shuhai(c \ 2) = Temp_Pai(c) \ 9
                    ' Kumi_Shuhai holds the suit 0-3 of each pair and JihaiFlag marks honor pairs.
                    ' YaochuFlag marks terminal pairs, because YaochuPai has no honors.
                    If Kumi_Shuhai(c \ 2) = 3 Then JihaiFlag(c \ 2) = True
                    '混老頭用な要素がある。
                    For d = 0 To YaochuPai.Length - 1
                        ' JihaiFlag and YaochuFlag are indexed by pair number, 0–6.
                        If Temp_Pai(c) = YaochuPai(d) Then YaochuFlag(c \ 2) = True : Exit For
                    Next
                Next
                '字牌以外があれば，Exit For
                For c = 0 To 6
                    ' c reaches 7 only when all seven pairs are honors; 字一色 then replaces 七対子.
                    If JihaiFlag(c) = False Then Exit For
                Next
                If c = 7 Then
                    Yaku("2七対子") = False
                    Yaku("0字一色") = True
                End If
                '一色のみの役をつくるならば
                If c < 7 Then
                    '断公九
                    For c = 0 To 6
                        ' 断公九 needs every pair to be neither an honor nor a 1 or 9.
                        If JihaiFlag(c) Then Exit For
                        If YaochuFlag(c) Then Exit For
                    Next
                    If c = 7 Then Yaku("1断公九") = True

                    '混老頭
                    For c = 0 To 6
                        ' 混老頭 needs every pair to be an honor or a terminal.
                        If JihaiFlag(c) = False And YaochuFlag(c) = False Then Exit For
                    Next
                    If c = 7 Then Yaku("2混老頭") = True

                    '清一色
                    Shuhai = Temp_Pai(0) \ 9
                    ' Compares the suit of each pair with the first pair; all equal sets 清一色.
                    For c = 2 To 12 Step 2
                        If Shuhai <> Temp_Pai(c) \ 9 Then Exit For
                    Next
                    If c = 14 Then Yaku("6清一色") = True

                    '混一色
                    For c = 0 To 6
                        ' HasJihai notes an honor pair, HasShuhai a suited one; Shuhai ends as the
                        ' suit of the last suited pair.
                        If JihaiFlag(c) = True Then HasJihai = True Else HasShuhai = True : Shuhai = Kumi_Shuhai(c)
                    Next
                    ' 混一色 needs both honors and suited pairs, with every suited pair in one suit.
                    If HasJihai Then
                        If HasShuhai Then
                            For c = 0 To 6
                                If Kumi_Shuhai(c) <> Shuhai And JihaiFlag(c) = False Then Exit For
                            Next
                            If c = 7 Then Yaku("3混一色") = True
                        End If
                    End If
                End If
                ' Seven pairs is complete even without a four-group split, so it is reported here.
                Return True
            End If
        End If
        '七対子は発見できなかった
        '九蓮宝燈の発見
        Shuhai = Temp_Pai(0) \ 9
        ' The nine gates check reuses Shuhai as the suit of the lowest tile.
        If Not (Shuhai \ 9 = 3) Then
            '一色かどうか
            For c = 0 To 13
                ' Every tile must share that suit, otherwise the thirteen orphans check follows.
                If Temp_Pai(c) \ 9 <> Shuhai Then GoTo Kokushi_Check
            Next
            Dim OneCount As Integer = 0 '一の数
            Dim NineCount As Integer = 0 '九の数
            ' Marks which numbers 1–9 appear and counts the 1s and 9s.
            For c = 0 To 13
                NumberFlag(Temp_Pai(c) Mod 9) = True
                Select Case Temp_Pai(c) Mod 9
                    Case 0
                        OneCount += 1
                    Case 8
                        NineCount += 1
                End Select
            Next
            ' Nine gates needs at least three 1s, at least three 9s and every number 1–9 in the
            ' hand. 1112345678999 plus one more 5 qualifies.
            If OneCount >= 3 And NineCount >= 3 Then
                For c = 0 To 8
                    If Not NumberFlag(c) Then GoTo Kokushi_Check
                Next
                Yaku("0九蓮宝燈") = True
                Return True
            End If
        End If

' Thirteen orphans: the first adjacent equal pair is the head, and it must be one of the 13
' terminal and honor kinds. Every tile must be one of them, and all 13 must appear.
Kokushi_Check:
        '国士無双の発見
        Do
            If Temp_Pai(c2) = Temp_Pai(c2 + 1) Then
                For c = 0 To 12
                    KokushiFlag(c) = False
                Next
                Kumi_Atama = Temp_Pai(c2)
                For c = 0 To Yaochu_Pai.Length - 1
                    If Kumi_Atama = Yaochu_Pai(c) Then
                        KokushiFlag(c) = True : Exit For
                    End If
                Next
                ' c equal to the length means the head matched no terminal or honor kind.
                If Not c = Yaochu_Pai.Length Then
                    For c = 0 To 13
                        For d = 0 To Yaochu_Pai.Length - 1
                            If Temp_Pai(c) = Yaochu_Pai(d) Then
                                KokushiFlag(d) = True : Exit For
                            End If
                        Next
                        ' d reaching the length means this tile is not a terminal or honor, so the
                        ' hand cannot be thirteen orphans.
                        If d = Yaochu_Pai.Length Then GoTo End_Check
                    Next
                    '么九牌がすべて揃っていれば国士無双
                    For c = 0 To 12
                        If KokushiFlag(c) = False Then GoTo End_Check
                    Next
                    Yaku("0国士無双") = True
                    Return True
                End If
                ' Only the first pair found is tested as the head.
                Exit Do
            Else
                c2 += 1
                If c2 = 13 Then Exit Do
            End If
        Loop

End_Check:
        Return False
    End Function

    ''' <summary>
    ''' Scores one split found by Agari_Judge. It reads Kumi and Kumi_Atama, fills Yaku for this
    ''' split, works out the fu and hands them to Result.
    ''' </summary>
    Private Sub YakuCheck(ByVal CPai() As Integer)
        ' The kinds allowed in 緑一色.
        Dim Midori_Pai() As Integer = {PaiKind.二ソウ, PaiKind.三ソウ, PaiKind.四ソウ, PaiKind.六ソウ, PaiKind.八ソウ, PaiKind.発}
        Dim JihaiFlag() As Boolean = {False, False, False, False, False}
        ' Slots 0–11 flag each group tile for 緑一色 and slot 12 flags the head.
        Dim Complete(12) As Boolean
        Dim c, c2, d, m As Integer
        Dim Dora_Count As Integer = 0
        Dim Kaze_Count As Integer = 0
        Dim Sangen As Integer = 0
        Dim Peiko_Count As Integer = 0
        Dim Renben(2, 2) As Boolean
        Dim SanshokuFlag() As Boolean = {False, False, False}
        Dim Kumi_Shuhai(4) As Integer
        Dim Shuhai As Integer = 0
        Dim JyunFlag As Boolean = False
        Dim Kanchan As Boolean = False
        Dim Penchan As Boolean = False
        Dim Ryanmen As Boolean = False
        Dim Same_Count As Integer = 0
        Dim ShuntsuArray As ArrayList
        ShuntsuArray = New ArrayList
        Dim KotsuArray As ArrayList = New ArrayList
        Dim YaochuFlag(4) As Boolean
        Dim Total_Fu As Integer = 20
        Dim Temp1 As Integer
        Dim HasJihai As Boolean = False
        Dim HasShuhai As Boolean = False
        Dim Anko_Count As Integer = 0
        Dim Sangen_Atama As Boolean = False
        Dim Tanki As Boolean = False
        Dim Kotsu_Fu As Integer
        Dim Fu_Ratio As Integer

        ' Yaku_Kind clears the table, so any seven-pairs result from Tokushu_Check is gone here.
        Call Yaku_Kind()
        ' No tiles are ever called, so every win is closed and self-drawn.
        Yaku("1門前清自摸和") = True

        'ドラ
        Dora_Count = Dora_Check(CPai)
        If Dora_Count > 0 Then Yaku.Add(Dora_Count & "ドラ", True)
        '直前の牌がカンの後ならば、嶺上開花
        If Rinshan Then Yaku("1嶺上開花") = True
        ' Have_Count 0 means the pair came with the last turn.
        If Have_Count = 0 Then Yaku("1海底摸月") = True

        ' Three or four kans give their yaku directly from the kan count.
        Select Case Kan_Count
            Case 2
                Yaku("2三槓子") = True
            Case 3
                Yaku("0四槓子") = True
        End Select

        '緑一色
        For c = 0 To 5
            ' 緑一色 needs the head and every tile of the four groups to be green kinds; any other
            ' tile skips to the wind check.
            If Kumi_Atama = Midori_Pai(c) Then Complete(12) = True : Exit For
        Next
        If Complete(12) Then
            For c = 0 To 3
                For d = 0 To 2
                    For c2 = 0 To 5
                        If Kumi(c, d) = Midori_Pai(c2) Then
                            Complete(c * 3 + d) = True : Exit For
                        End If
                    Next
                    If Complete(c * 3 + d) = False Then GoTo 風で抜ける
                Next
            Next
            For c = 0 To 12
                If Complete(c) = False Then Exit For
            Next
            If c = 13 Then Yaku("0緑一色") = True
        End If
風で抜ける:

        '風牌：４組刻子あり->大四喜　３組刻子と雀頭->小四喜
        For c = 0 To 3
            ' Only triplets count for winds and dragons. Ke Mod 4 is the seat, as frmMain_Load
            ' names them: 0 east, 1 north, 2 west, 3 south.
            If Kumi(c, 3) = 0 Then
                'まとまりの数だけ調べる
                Select Case Kumi(c, 0)
                    Case PaiKind.東
                        ' East scores in the east round and for the east seat (Ke mod 4 = 0):
                        ' double when both hold, otherwise 1 han. South works the same way in the
                        ' south round and for the south seat (3), as frmMain_Load labels the seats.
                        If KyokuCount \ 4 = 0 Then
                            If Ke Mod 4 = 0 Then
                                Yaku("2ダブ東") = True
                            Else
                                Yaku("1東") = True
                            End If
                        ElseIf Ke Mod 4 = 0 Then
                            Yaku("1東") = True
                        End If

                        Kaze_Count += 1
                    Case PaiKind.南
                        If KyokuCount \ 4 = 1 Then
                            If Ke Mod 4 = 3 Then
                                Yaku("2ダブ南") = True
                            Else
                                Yaku("1南") = True
                            End If
                        ElseIf Ke Mod 4 = 3 Then
                            Yaku("1南") = True
                        End If
                        Kaze_Count += 1
                    Case PaiKind.西
                        If Ke Mod 4 = 2 Then
                            Yaku("1西") = True
                        End If
                        Kaze_Count += 1
                    Case PaiKind.北
                        If Ke Mod 4 = 1 Then
                            Yaku("1北") = True
                        End If
                        Kaze_Count += 1
                End Select
            End If
        Next
        '大四喜
        Select Case Kaze_Count
            ' Four wind triplets give 大四喜, and three with a wind head give 小四喜.
            Case 4
                ' Also set with three wind triplets when the head is a wind.
                Yaku("0大四喜") = True
            Case 3
                '雀頭が風牌なら小四喜
                If Kumi_Atama = PaiKind.東 Or _
                Kumi_Atama = PaiKind.南 Or _
                Kumi_Atama = PaiKind.西 Or _
                Kumi_Atama = PaiKind.北 Then
                    Yaku("0小四喜") = True
                End If
        End Select
        '三元牌：小三元,大三元
        For c = 0 To 3
            ' Each dragon triplet scores its own yaku; Sangen counts them.
            If Kumi(c, 3) = 0 Then
                Select Case Kumi(c, 0)
                    Case PaiKind.白
                        Yaku("1白") = True
                        Sangen += 1
                    Case PaiKind.発
                        Yaku("1発") = True
                        Sangen += 1
                    Case PaiKind.中
                        Yaku("1中") = True
                        Sangen += 1
                End Select
            End If
        Next
        'まとまりの数だけ調べる
        Select Case Sangen
            ' Three dragon triplets give 大三元; two plus a dragon head give 小三元.
            Case 3
                Yaku("0大三元") = True
            Case 2
                '小三元確定条件チェック
                If Kumi_Atama = PaiKind.白 Or _
                Kumi_Atama = PaiKind.発 Or _
                Kumi_Atama = PaiKind.中 Then
                    Yaku("2小三元") = True
                End If
        End Select

        '順子の一覧
        ShuntsuArray.Clear()
        ' Lists runs by their first tile.
        For c = 0 To 3
            If Kumi(c, 3) = 1 Then ShuntsuArray.Add(Kumi(c, 0))
        Next
        If ShuntsuArray.Count > 0 Then
            '一盃口，二盃口
            For c = 0 To ShuntsuArray.Count - 2
                ' Counts pairs of identical runs: two equal runs make 1 and two such couples make
                ' 2. Three identical runs make 3, which matches neither.
                For d = c + 1 To ShuntsuArray.Count - 1
                    If ShuntsuArray(c) = ShuntsuArray(d) Then Peiko_Count += 1
                Next
            Next
            Select Case Peiko_Count
                Case 1
                    Yaku("1一盃口") = True
                Case 2
                    Yaku("3二盃口") = True
            End Select


            '一気通貫
            For c = 0 To 2
                For d = 0 To 2
                    Renben(c, d) = False
                Next
            Next
            ' A run starting on 1, 4 or 7 of a suit has kind Mod 3 = 0, since the suits start at
            ' 0, 9 and 18. Kind 12 (4 of suit 1) marks Renben(1, 1).
            For c = 0 To ShuntsuArray.Count - 1
                '数を９で割る(萬子・筒子・索子)
                m = ShuntsuArray(c) \ 9
                If ShuntsuArray(c) Mod 3 = 0 Then
                    Renben(m, (ShuntsuArray(c) Mod 9) \ 3) = True
                End If
            Next
            ' 一気通貫 needs all three starts in one suit.
            For c = 0 To 2
                For d = 0 To 2
                    If Renben(c, d) = False Then Exit For
                Next
                If d = 3 Then
                    Yaku("2一気通貫") = True
                    Exit For
                End If
            Next

            '三色同順
            For c = 0 To ShuntsuArray.Count - 3
                ' For each run, collects the suits of every run with the same number. Three such
                ' runs covering all three suits give 三色同順.
                For d = 0 To 2
                    SanshokuFlag(d) = False
                Next
                Same_Count = 0
                Temp1 = ShuntsuArray(c) Mod 9
                For d = 0 To ShuntsuArray.Count - 1
                    If ShuntsuArray(d) Mod 9 = Temp1 Then
                        SanshokuFlag(ShuntsuArray(d) \ 9) = True
                        Same_Count += 1
                    End If
                Next
                If Same_Count >= 3 Then
                    For d = 0 To 2
                        If SanshokuFlag(d) = False Then Exit For
                    Next
                    If d = 3 Then Yaku("2三色同順") = True
                End If
            Next
        End If

        '並び変えられた順番で牌種類を列挙。
        For c = 0 To 3
            ' The suit of each group and of the head, with 3 for honors, feed 混一色.
            Kumi_Shuhai(c) = Kumi(c, 0) \ 9
        Next
        Kumi_Shuhai(4) = Kumi_Atama \ 9

        '混一色：字牌を含む一色
        For c = 0 To 4
            ' Suit 3 is honors. Shuhai keeps the suit of the last suited group.
            If Kumi_Shuhai(c) = 3 Then
                HasJihai = True
            Else
                HasShuhai = True
                Shuhai = Kumi_Shuhai(c)
            End If
        Next
        ' As in the seven pairs check: some honors plus suited groups in just one suit.
        If HasJihai Then
            If HasShuhai Then
                For c = 0 To 4
                    If Kumi_Shuhai(c) <> Shuhai And Kumi_Shuhai(c) <> 3 Then Exit For
                Next
                If c = 5 Then
                    Yaku("3混一色") = True
                End If
            End If
        End If

        '清一色
        For c = 0 To 3
            ' Every group in the head's suit gives 清一色, or 字一色 when that suit is the honors.
            If Kumi(c, 0) \ 9 <> Kumi_Atama \ 9 Then Exit For
        Next
        If c = 4 Then
            If Kumi_Atama \ 9 = 3 Then
                Yaku("0字一色") = True
            Else
                Yaku("6清一色") = True
            End If
        End If

        '組の中にある么九牌を発見
        For c = 0 To 4
            ' YaochuFlag marks a group whose first or last tile is a 1 or 9, or a terminal head.
            ' JihaiFlag marks honor groups, and JyunFlag notes that at least one exists.
            YaochuFlag(c) = False : JihaiFlag(c) = False
        Next
        'アタマ
        If Kumi_Atama \ 9 = 3 Then JihaiFlag(4) = True : JyunFlag = True
        For c = 0 To YaochuPai.Length - 1
            If Kumi_Atama = YaochuPai(c) Then YaochuFlag(4) = True : Exit For
        Next
        '中央
        For d = 0 To 3
            If Kumi(d, 0) \ 9 = 3 Then JihaiFlag(d) = True : JyunFlag = True
            For c = 0 To YaochuPai.Length - 1
                If Kumi(d, 0) = YaochuPai(c) Or Kumi(d, 2) = YaochuPai(c) Then
                    YaochuFlag(d) = True : Exit For
                End If
            Next
        Next
        '純全帯公チェック
        For c = 0 To 4
            ' 純全帯公 needs a terminal in every group and the head; YaochuFlag never marks an honor.
            If YaochuFlag(c) = False Then Exit For
        Next
        If c = 5 Then Yaku("3純全帯公") = True

        ' c stays below 5 when some group is not an honor. With at least one honor as well, 全帯公 is
        ' tested; otherwise 断公九 is.
        For c = 0 To 4
            If JihaiFlag(c) = False Then Exit For
        Next
        '全帯公チェック
        If c < 5 And JyunFlag Then
            ' Every group and the head hold an honor or a terminal.
            For c = 0 To 4
                If JihaiFlag(c) = False And YaochuFlag(c) = False Then Exit For
            Next
            If c = 5 Then Yaku("2全帯公") = True
        Else
            '断公九
            For c = 0 To 4
                ' 断公九 fails at the first honor or terminal group.
                If JihaiFlag(c) Then Exit For
                If YaochuFlag(c) Then Exit For
            Next
            If c = 5 Then Yaku("1断公九") = True
        End If


        '暗刻カウント
        For c = 0 To 3
            ' Every triplet counts as concealed, since no tile is ever called.
            If Kumi(c, 3) = 0 Then Anko_Count += 1
        Next
        '四暗刻と３暗刻チェック
        Select Case Anko_Count
            Case 4
                Yaku("0四暗刻") = True
                ' YaochuFlag is rebuilt from first tiles only. 清老頭 needs a terminal head and four
                ' terminal triplets.
                For c = 0 To 4
                    YaochuFlag(c) = False
                Next
                For c = 0 To YaochuPai.Length - 1
                    If Kumi_Atama = YaochuPai(c) Then YaochuFlag(4) = True : Exit For
                Next
                If YaochuFlag(4) Then
                    For d = 0 To 3
                        For c = 0 To YaochuPai.Length - 1
                            If Kumi(d, 0) = YaochuPai(c) Then YaochuFlag(d) = True : Exit For
                        Next
                    Next
                    '清老頭条件チェック
                    For c = 0 To 3
                        If YaochuFlag(c) = False Then Exit For
                    Next
                    If c = 4 Then Yaku("0清老頭") = True
                End If
            ' Three triplets give 三暗刻.
            Case 3
                Yaku("2三暗刻") = True
        End Select

        '刻子の一覧
        KotsuArray.Clear()
        ' Lists triplets by kind.
        For c = 0 To 3
            If Kumi(c, 3) = 0 Then KotsuArray.Add(Kumi(c, 0))
        Next
        '三色同刻
        If KotsuArray.Count >= 3 Then
            ' Counts triplets in the three suits (kind \ 9 below 3) with the same number as
            ' triplet c. Two kinds with the same number and suit would be the same kind, so a
            ' count of 3 means one per suit.
            For c = 0 To KotsuArray.Count - 3
                Same_Count = 0
                Temp1 = KotsuArray(c) Mod 9
                For d = 0 To KotsuArray.Count - 1
                    If KotsuArray(d) Mod 9 = Temp1 And KotsuArray(d) \ 9 < 3 Then
                        Same_Count += 1
                    End If
                Next
                If Same_Count = 3 Then Yaku("2三色同刻") = True
            Next
        End If


        '符計算
        Kotsu_Fu = 4

        ' Fu_Ratio multiplies Kotsu_Fu, a simple triplet's 4 fu: terminal or honor triplet 8, simple
        ' kan 16, terminal or honor kan 32.
        Sangen_Atama = False : Tanki = False : Penchan = False
        '副底20符
        Total_Fu = 20
        ' Every hand starts from 20 fu.
        Select Case Kumi_Atama
            Case PaiKind.白, PaiKind.発, PaiKind.中
                ' A dragon head adds 2 fu.
                Sangen_Atama = True : Total_Fu += 2
        End Select

        ' A head of the winning kind counts as a single wait.
        If Kumi_Atama = AgariPai Then Tanki = True

        ' YaochuFlag here may be the copy rebuilt from first tiles in the four-triplet case. A
        ' kind found in Kan_Pai is a kan. A terminal or honor kan gives 4 × 8 = 32 fu, a simple
        ' triplet 4 × 1 = 4.
        For c = 0 To 3
            Select Case Kumi(c, 3)
                Case 0
                    If YaochuFlag(c) Or Kumi(c, 0) \ 9 = 3 Then
                        For d = 0 To Kan_Count
                            If Kumi(c, 0) = Kan_Pai(d) Then
                                Exit For
                            End If
                        Next
                        '么九牌の刻子
                        If d = Kan_Count + 1 Then
                            Fu_Ratio = 2
                        Else '么九牌の槓子
                            Fu_Ratio = 8
                        End If
                    Else
                        For d = 0 To Kan_Count
                            If Kumi(c, 0) = Kan_Pai(d) Then
                                Exit For
                            End If
                        Next
                        '中張牌の刻子
                        If d = Kan_Count + 1 Then
                            Fu_Ratio = 1
                        Else '中張牌の槓子
                            Fu_Ratio = 4
                        End If
                    End If
                    Total_Fu += Kotsu_Fu * Fu_Ratio
                Case 1
                    ' A winning 3 (kind Mod 9 = 2) in a run that starts on 1, or a winning 7 in a
                    ' run that ends on 9, is an edge wait.
                    Select Case AgariPai Mod 9
                        Case 2
                            If Kumi(c, 0) Mod 9 = 0 Then
                                Penchan = True : '辺張
                            End If
                        Case 6
                            If (Kumi(c, 2) Mod 9) = 8 Then
                                Penchan = True : '辺張
                            End If
                    End Select

                    ' The winning tile in the middle of a run is a closed wait; at either end, not
                    ' an edge wait, it is an open wait.
                    If Kumi(c, 1) = AgariPai Then
                        Kanchan = True
                    Else
                        If Penchan = False Then
                            If Kumi(c, 0) = AgariPai Or Kumi(c, 2) = AgariPai Then
                                Ryanmen = True
                            End If
                        End If

                    End If
            End Select
        Next

        ' An open wait with no dragon head and four runs gives 平和, which adds no fu.
        If Ryanmen Then
            If Sangen_Atama = False Then
                For c = 0 To 3
                    If Kumi(c, 3) = 0 Then Exit For
                Next
                If c = 4 Then
                    Yaku("1平和") = True
                End If
            End If

        Else
            ' The jumps add 2 fu for a single, edge or closed wait and skip it for any other wait.
            If Tanki = False Then
                If Penchan Then GoTo WAIT_FU
                If Kanchan = False Then GoTo TSUMO_FU
            End If
WAIT_FU:
            Total_Fu += 2
        End If

TSUMO_FU:
        ' Self-draw adds 2 fu except with 平和, so a 平和 hand stays at 20 fu.
        If Yaku("1平和") = False Then Total_Fu += 2

        Call Result(Total_Fu)
    End Sub

    ''' <summary>
    ''' Turns the Yaku table and fu into points. Yakuman take precedence. Otherwise han and fu give
    ''' basic points, which become a payment or a limit hand.
    ''' </summary>
    Private Sub Result(ByVal Total_Fu As Integer)
        Dim YakuEntry As DictionaryEntry
        Dim total_han As Integer = 0
        Dim YakuMan_List As ArrayList = New ArrayList
        Dim han As Integer
        Dim s As String
        '役満
        Dim YakuMan() As String = {"役満", "ダブル役満", "トリプル役満"}
        YakuMan_List.Clear()
        ' Sums the han of every scored yaku. A dora key such as "3ドラ" gives 3; other keys give
        ' their first character.
        Dim e As IDictionaryEnumerator = Yaku.GetEnumerator
        While e.MoveNext
            YakuEntry = e.Current
            '成立している
            If YakuEntry.Value Then
                If InStr(YakuEntry.Key, "ドラ") > 0 Then
                    s = "ドラ"
                    han = Replace(YakuEntry.Key, "ドラ", "")
                Else
                    s = Mid(YakuEntry.Key, 2)
                    han = YakuEntry.Key.Substring(0, 1)
                End If
                total_han += han
                ' A han of 0 marks a yakuman; their count chooses the yakuman name and the
                ' multiplier.
                If han = 0 Then YakuMan_List.Add(s)
            End If
        End While

        Dim Ten_Temp As Integer
        If YakuMan_List.Count > 0 Then
            ' The number of yakuman picks the name and multiplier. One uses Man_Calc(4): 32000 for
            ' a non-dealer, 48000 for the dealer. Two use Man_Calc(8): 64000 or 96000.
            Call Result_Show2(YakuMan(YakuMan_List.Count - 1), YakuMan_List, Man_Calc(4 * YakuMan_List.Count))
            Exit Sub
        End If

        '連荘５本場以降は役１で二翻縛り
        If BaCount >= 5 Then
            ' With five or more repeat counters a single han does not count; btnTumo_Click scores
            ' it as a penalty.
            If total_han = 1 Then Shibari_Chonbo = True
        End If

        ' Total_Fu is rounded up to a multiple of 10, 32 becoming 40, except 25 fu. Basic points
        ' are fu × 2^(han + 2). At 2000 or more the hand is paid as 満貫.
        Select Case total_han
            Case Is < 5
                If Total_Fu = 25 Then
                    Ten_Temp = Total_Fu * 2 ^ (total_han + 2)
                Else
                    Total_Fu = Math.Ceiling(Total_Fu / 10) * 10
                End If
                Ten_Temp = Total_Fu * 2 ^ (total_han + 2)
                If Ten_Temp >= 2000 Then
                    Call Result_Show1("満貫", Yaku, Man_Calc(1))
                    Exit Sub
                Else
                    If Oya Then
                        ' The dealer receives twice the basic points, rounded up to 100, from each
                        ' of three players. 30 fu 3 han: 30 × 32 = 960, 1920 → 2000, total 6000.
                        Ten_Temp = Math.Ceiling(Ten_Temp * 2 / 100) * 100 * 3
                    Else
                        ' A non-dealer gets double from the dealer and single from two others,
                        ' each rounded up to 100: 960 gives 2000 + 1000 × 2 = 4000.
                        Ten_Temp = Math.Ceiling(Ten_Temp * 2 / 100) * 100 + Math.Ceiling(Ten_Temp / 100) * 100 * 2
                    End If
                End If
                Call Result_Show1(Total_Fu & "符 " & total_han & "翻", Yaku, Ten_Temp)
            Case 5
                Call Result_Show1("満貫", Yaku, Man_Calc(1))
            ' Dora count in total_han, so the limit is chosen from the total.
            Case 6, 7
                Call Result_Show1("跳満", Yaku, Man_Calc(1.5))
            Case 8 To 10
                Call Result_Show1("倍満", Yaku, Man_Calc(2))
            Case 11, 12
                Call Result_Show1("三倍満", Yaku, Man_Calc(3))
            Case Is >= 13
                Call Result_Show1("数え役満", Yaku, Man_Calc(4))
        End Select
    End Sub

    Private Function Man_Calc(ByVal Ratio As Decimal) As Integer
        ' The dealer gets 12000 per 満貫 unit and others 8000; 1.5 gives 18000 or 12000.
        If Oya = True Then
            Man_Calc = 12000 * Ratio
        Else
            Man_Calc = 8000 * Ratio
        End If
    End Function

    ''' <summary>
    ''' Adds 300 points per repeat counter and, if the result is not lower than the current best,
    ''' writes it to Total_Ten_K and Me.Tag. Me.Tag gets one line per scored yaku, then the name and
    ''' points, then the bare points.
    ''' </summary>
    Private Sub Result_Show1(ByVal Name As String, ByVal YakuList As Hashtable, ByVal Total_Ten As Integer)
        Dim c As Integer
        Dim YakuEntry As DictionaryEntry
        Dim han As Integer
        Dim s As String
        ' Sets the display order of the yaku lines, since the Hashtable has none.
        Dim Yaku_Order(28) As Object
        Yaku_Order(0) = "門前清自摸和"
        Yaku_Order(1) = "ドラ"
        Yaku_Order(2) = "海底摸月"
        Yaku_Order(3) = "嶺上開花"
        Yaku_Order(4) = "東"
        Yaku_Order(5) = "ダブ東"
        Yaku_Order(6) = "南"
        Yaku_Order(7) = "ダブ南"
        Yaku_Order(8) = "西"
        Yaku_Order(9) = "北"
        Yaku_Order(10) = "白"
        Yaku_Order(11) = "発"
        Yaku_Order(12) = "中"
        Yaku_Order(13) = "平和"
        Yaku_Order(14) = "断公九"
        Yaku_Order(15) = "一盃口"
        Yaku_Order(16) = "七対子"
        Yaku_Order(17) = "小三元"
        Yaku_Order(18) = "全帯公"
        Yaku_Order(19) = "一気通貫"
        Yaku_Order(20) = "三色同順"
        Yaku_Order(21) = "三色同刻"
        Yaku_Order(22) = "三暗刻"
        Yaku_Order(23) = "混老頭"
        Yaku_Order(24) = "三槓子"
        Yaku_Order(25) = "混一色"
        Yaku_Order(26) = "純全帯公"
        Yaku_Order(27) = "二盃口"
        Yaku_Order(28) = "清一色"

        Total_Ten += (mdlProperty.BaCount * 300)

        If Total_Ten >= Total_Ten_K Then
            Total_Ten_K = Total_Ten
            Me.Tag = ""
            ' Yaku_Order fixes the order of the yaku lines.
            For c = 0 To 28
                Dim e As IDictionaryEnumerator = YakuList.GetEnumerator
                While e.MoveNext
                    YakuEntry = e.Current
                    ' A key matches when removing the name leaves only a number. "1東" minus "東"
                    ' leaves "1", but "2ダブ東" leaves "2ダブ", so 東 never matches ダブ東. Yakuman names
                    ' are not in the list; Result_Show2 shows those.
                    If IsNumeric(Replace(YakuEntry.Key, Yaku_Order(c), "")) Then
                        If YakuEntry.Value = True Then
                            If InStr(YakuEntry.Key, "ドラ") > 0 Then
                                s = "ドラ"
                                han = Replace(YakuEntry.Key, "ドラ", "")
                            Else
                                s = Mid(YakuEntry.Key, 2)
                                han = YakuEntry.Key.Substring(0, 1)
                            End If
                            Me.Tag &= s & " " & han & "翻" & vbCrLf
                        End If
                    End If
                End While
            Next
            Me.Tag &= Name & "　　　" & Total_Ten & "点" & vbCrLf & Total_Ten
        End If
    End Sub

    ''' <summary>
    ''' Same as Result_Show1 for yakuman: each yakuman name gets its own line, with no han.
    ''' </summary>
    Private Sub Result_Show2(ByVal Name As String, ByVal YakuList As ArrayList, ByVal Total_Ten As Integer)
        Dim c As Integer

        Total_Ten += (mdlProperty.BaCount * 300)

        If Total_Ten >= Total_Ten_K Then
            Total_Ten_K = Total_Ten
            Me.Tag = ""
            For c = 0 To YakuList.Count - 1
                Me.Tag &= YakuList(c) & " " & vbCrLf
            Next
            Me.Tag &= Name & "　　　" & Total_Ten & "点" & vbCrLf & Total_Ten
        End If
    End Sub

    ''' <summary>
    ''' Uses the item in the clicked slot if the game state allows it. UseItem empties the slot and
    ''' shows the item text, which is cleared when the effect ends.
    ''' </summary>
    Private Sub picItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim container As PictureBox = CType(sender, PictureBox)
        Dim Have As Integer = Replace(container.Name, "picItem", "")
        Select Case Item_Have(Have)
            Case ItemName.ゴッドハンド '「好きな牌をゲットできる」
                ' God hand: frmGodHand sets GodHand_Pai. The first two mat tiles of that kind are
                ' then clicked in code, the first starting a turn and the second completing it.
                ' FlagA stops the loop after the second; with only one left, the turn waits for a
                ' normal second click.
                If Two = False And Dump = False And Recycle = False And SuperEye = False Then
                    UseItem(container, Have)
                    Dim PaiCtl As Control
                    Dim n As Integer
                    Dim frmGodHand As frmGodHand = New frmGodHand
                    Dim FlagA As Boolean = False
                    frmGodHand.ShowDialog()
                    For Each PaiCtl In pnlMat.Controls
                        n = Replace(PaiCtl.Name, "picPai", "")
                        If Pai(n) = GodHand_Pai Then
                            picPai_Click(PaiCtl, Nothing)
                            If FlagA = True Then Exit For Else FlagA = True
                        End If
                    Next
                    lblItemName.Text = ""
                End If
            Case ItemName.スケルトン '「すべての牌を一定時間透視する」
                ' Skeleton shows every mat tile face up for five seconds, then turns all of them
                ' back.
                If Two = False And Dump = False And Recycle = False And SuperEye = False Then
                    UseItem(container, Have)
                    Dim PaiCtl As Control
                    Dim n As Integer
                    For Each PaiCtl In pnlMat.Controls
                        With CType(PaiCtl, PictureBox)
                            n = Replace(.Name, "picPai", "")
                            .Image = Image.FromFile(Picture_Name(Pai(n)))
                            .Image = Rotate(.Image, Kakudo(n), Color.Transparent)
                        End With
                    Next
                    sWaitTime(5000)
                    For Each PaiCtl In pnlMat.Controls
                        With CType(PaiCtl, PictureBox)
                            n = Replace(.Name, "picPai", "")
                            .Image = Image.FromFile(URA_NAME)
                            .Image = Rotate(.Image, Kakudo(n), Color.Transparent)
                        End With
                    Next
                    lblItemName.Text = ""
                End If
            Case ItemName.イナヅモ '「めくった１牌の相手を探し当てる」
                ' Needs a first tile already turned. It clicks the next mat tile of the same kind,
                ' which completes the pair as a normal turn, spending one of Have_Count.
                If Two = True And SuperEye = False Then
                    UseItem(container, Have)

                    Dim PaiCtl As Control
                    Dim n As Integer
                    For Each PaiCtl In pnlMat.Controls
                        n = Replace(CType(PaiCtl, PictureBox).Name, "picPai", "")
                        If Omote(0) <> n Then
                            If Pai(Omote(0)) = Pai(n) Then
                                picPai_Click(pnlMat.Controls("picPai" & n), Nothing)
                                Exit For
                            End If
                        End If
                    Next
                    lblItemName.Text = ""
                End If
            Case ItemName.リサイクル '「捨てた牌をゲットできる」
                ' Recycle needs at least one discard and a settled 13-count hand. It only sets
                ' Recycle; picDump_Click does the rest, and mat clicks are ignored meanwhile.
                If pnlDump.Controls.Count > 0 Then
                    If Two = False And Dump = False And Kan_OneGet = False And Recycle = False And SuperEye = False Then
                        If Self_Count = 13 Then
                            UseItem(container, Have)
                            Recycle = True
                        End If
                    End If
                End If
            Case ItemName.スーパーアイ '「好きな牌を透視できる」
                ' Super eye only sets SuperEye; picPai_Click then shows one tile briefly.
                If Dump = False And Recycle = False And SuperEye = False Then
                    UseItem(container, Have)
                    SuperEye = True
                End If
        End Select
    End Sub

    Private Sub UseItem(ByVal pic As PictureBox, ByVal Num As Integer)
        lblItemName.Text = Item(Item_Have(Num))
        pic.Image = Nothing
        ' -1 empties the slot, so the same item cannot be used twice.
        Item_Have(Num) = -1
        ToolTip.SetToolTip(pnlItem.Controls("picItem" & Num), "")
    End Sub

    ''' <summary>
    ''' While Recycle is set, a clicked discard goes into the next hand slot. It becomes the winning
    ''' kind candidate and forces a discard, like a drawn tile.
    ''' </summary>
    Private Sub picDump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Recycle = True Then
            ' The name suffix is the index into Dump_Pai given by Dump_Make.
            Dim c As Integer = Replace(sender.Name, "picDump", "")
            CType(pnlSelf.Controls("picSelf" & Self_Count), PictureBox).Image = Image.FromFile(Picture_Name(Dump_Pai(c)))
            Self_Pai(Self_Count) = Dump_Pai(c)
            Self_Count += 1
            ' Only the control is removed; the Dump_Pai entry stays and new discards keep
            ' numbering from Dump_Count.
            pnlDump.Controls.Remove(sender)
            AgariPai = Dump_Pai(c)
            Dump = True
            Recycle = False
            lblItemName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns a copy of Source rotated by Degree on a bitmap just big enough to hold it, with the
    ''' corners filled with BackColor.
    ''' </summary>
    Private Function Rotate(ByVal Source As Image, _
    ByVal Degree As Integer, ByVal BackColor As Color) As Image
        If IsNothing(Source) Then
            Throw New NullReferenceException("Sourceに値が設定されていません。")
        End If
        '0以上の値にする
        If Degree < 0 Then
            ' Negative angles are brought into 0–359: -30 becomes 330.
            Degree = 360 - ((0 - Degree) Mod 360)
        End If
        'Degree分回転させた場合の
        '幅と高さの最大値を求める
        Dim W As Integer
        Dim H As Integer
        Dim RadSin As Single
        '回転できるように複製
        Dim Target As Image = CType(Source.Clone(), Image)
        '90度ごとの倍数の分は先に回転させる
        Select Case (Degree \ 90) Mod 4
            ' Whole quarter turns go through RotateFlip and only the remainder is drawn: 200° is a
            ' 180° flip plus 20°.
            Case 1
                Target.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Degree = Degree Mod 90
            Case 2
                Target.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Degree = Degree Mod 90
            Case 3
                Target.RotateFlip(RotateFlipType.Rotate270FlipNone)
                Degree = Degree Mod 90
        End Select
        ' The rotated size is w·cos + h·sin by h·cos + w·sin. A 23 × 31 tile at 30° gives 35 × 38,
        ' which fits the 39-pixel mat cell.
        RadSin = Target.Height * Math.Sin(ToRadian(Degree))
        W = CInt(Target.Width * Math.Cos(ToRadian(Degree)) + RadSin)
        H = CInt(Target.Height * Math.Cos(ToRadian(Degree)) + _
            Target.Width * Math.Sin(ToRadian(Degree)))
        '余白のある画像を作成（背景色）
        Dim Rotated As Bitmap = New Bitmap(W, H)
        Dim g As Graphics = Graphics.FromImage(Rotated)
        Dim RotateMatrix As Drawing2D.Matrix = New Drawing2D.Matrix()
        Dim Brush As SolidBrush = New SolidBrush(BackColor)
        g.FillRectangle(Brush, Rotated.GetBounds(GraphicsUnit.Pixel))
        '回転中心点をShear分ずらす
        RotateMatrix.Translate(RadSin, 0.0F)
        ' Shifting by h·sin before rotating keeps the corner that swings left inside the bitmap.
        RotateMatrix.Rotate(Degree)
        g.Transform = RotateMatrix
        g.DrawImage(Target, New Point(0, 0))
        Brush.Dispose() : RotateMatrix.Dispose() : g.Dispose() : Target.Dispose()
        ' Every caller hands in the image it has just loaded from file and puts the result in its
        ' place, so the source is released here too.
        Source.Dispose()
        Return Rotated
    End Function

    ''' <summary>
    ''' Degrees to radians for Math.Sin and Math.Cos.
    ''' </summary>
    Private Shared Function ToRadian(ByVal Degrees As Double) As Double
        ToRadian = (Math.PI / 180 * Degrees)
    End Function

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        ' On Yes, End stops the whole program at once instead of going through Close, so noClose
        ' plays no part.
        If MsgBox("ゲームを強制終了します。", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "終了") = MsgBoxResult.Yes Then
            End
        End If
    End Sub

End Class
