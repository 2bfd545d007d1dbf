' Reads the high score and the win history from two Shift-JIS text files in DATA_PATH, shows the
' history as sortable list rows, and shows the selected win's hands, fan and tiles. The load
' handler parses record.txt into list items and three parallel arrays that share one record index.
' The selection handler looks that index up again from the item's text. The erase button
' overwrites both files and closes the form.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.ListViewItem

Public Class frmRecord

    ' このクラスの動作内容：
    ' 和了の情報を画面に表示する。

    Private listViewItemSorter As ListViewItemComparer
    ''' <summary>
    ''' Yaku names for each record, one per line, at the same index as the list item's text;
    ''' Data_Fan and Data_Pai follow the same indexing.
    ''' </summary>
    Private Data_Yaku() As String
    Private Data_Fan() As String
    Private Data_Pai() As String

    ' 高得点をラベルに表示する。
    ' 和了履歴をリストビューに表示する。

    Private Sub frmRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 高得点をラベルに表示する。
        Dim src As StreamReader = New StreamReader(DATA_PATH & "high_score.txt", _
                System.Text.Encoding.GetEncoding("Shift-JIS"))
        Dim Score As Integer = src.ReadLine
        src.Close()

        If Score > 0 Then
            ' For example, 32000 is formatted as "32,000", converted to full-width characters and
            ' given the 点 suffix; a stored 0 leaves the label unchanged.
            lblScore.Text = StrConv(Format(Score, "0,#"), VbStrConv.Wide) & "点"
        End If

        ' 和了履歴をリストビューに表示する。
        Dim Idx As Integer = 0
        Dim Tmp() As String
        Dim sr As StreamReader = New StreamReader(DATA_PATH & "record.txt", _
                System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' Each record must start with a "#" line, because the following lines write to item "key"
        ' & Idx; the "@" tile line ends the record and moves Idx on to the next one.
        Do Until sr.Peek = -1
            Dim s As String = sr.ReadLine()
            If InStr(s, "#") > 0 Then
                ReDim Preserve Data_Yaku(Idx)
                ReDim Preserve Data_Fan(Idx)
                ReDim Preserve Data_Pai(Idx)
                Dim itm As ListViewItem = lvwRecord.Items.Add("key" & Idx, CStr(Idx), "")
                For n As Integer = 1 To 4
                    itm.SubItems.Add("")
                Next
                ' Mid drops the leading marker character.
                itm.SubItems(1).Text = Mid(s, 2)
                itm = Nothing
            ElseIf InStr(s, "本場") > 0 Then
                lvwRecord.Items("key" & Idx).SubItems(2).Text = s
            ElseIf InStr(s, "点") > 0 Then
                Dim pos As Integer = InStr(s, "　")
                ' Only the text before the first full-width space is kept.
                s = Strings.Left(s, pos - 1)
                lvwRecord.Items("key" & Idx).SubItems(3).Text = s
            ElseIf IsNumeric(s) Then
                Dim w As String = Space(5) & Format(CInt(s), "0,#")
                ' Padding and keeping the rightmost 8 characters right-aligns the points so they
                ' sort correctly as strings. For example, 12000 becomes "     12,000", which is
                ' cut to "  12,000".
                w = Strings.Right(w, 8)
                lvwRecord.Items("key" & Idx).SubItems(4).Text = w
            ElseIf InStr(s, "@") Then
                Data_Pai(Idx) = s
                Idx = Idx + 1
            Else
                ' Any other line is expected to be "name fan" separated by a space; both parts are
                ' appended as new lines.
                Tmp = Split(s, " ")
                Data_Yaku(Idx) = Data_Yaku(Idx) & Tmp(0) & vbCrLf
                Data_Fan(Idx) = Data_Fan(Idx) & Tmp(1) & vbCrLf
            End If
        Loop
        sr.Close()

        listViewItemSorter = New ListViewItemComparer
        ' Column 0 holds the record index and is compared as a number; the other four columns are
        ' compared as text.
        listViewItemSorter.ColumnModes = New ListViewItemComparer.ComparerMode() { _
        ListViewItemComparer.ComparerMode.Integer, _
        ListViewItemComparer.ComparerMode.String, _
        ListViewItemComparer.ComparerMode.String, _
        ListViewItemComparer.ComparerMode.String, _
        ListViewItemComparer.ComparerMode.String _
        }
        lvwRecord.ListViewItemSorter = listViewItemSorter


        ' リストビュー上に麻雀牌を表示するPictureBoxを配置する。
        Dim pic As PictureBox
        ' The 18 tile boxes are placed side by side, each one tile width to the right of the
        ' previous one.
        For n As Integer = 0 To 17
            pic = New PictureBox
            pnlSelf.Controls.Add(pic)
            With pic
                .Name = "picSelf" & n
                .SizeMode = PictureBoxSizeMode.AutoSize
                .Width = frmMain.PAI_WIDTH
                .Height = frmMain.PAI_HEIGHT
                .Left = .Width * n
                .Top = 0
                .Visible = True
                .BringToFront()
            End With
        Next n

    End Sub

    Private Sub lvwRecord_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwRecord.ColumnClick
        listViewItemSorter.Column = e.Column
        lvwRecord.Sort()
    End Sub

    Private Sub lvwRecord_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwRecord.ItemSelectionChanged
        ' リストビューで選択された和了を画面に表示する。

        Dim Idx As Integer
        Dim Tmp() As String

        Dim Sw As Integer = 0
        ' 和了役をラベルに表示する。
        ' 和了時の得点パターンをラベルに表示する。
        ' 和了時の手牌の状態をPictureBoxに表示する。

        Idx = e.Item.Text
        ' Idx comes from the item's text rather than its position, so the arrays still match after
        ' the list has been sorted.
        lblYaku.Text = Data_Yaku(Idx)
        lblFan.Text = Data_Fan(Idx)
        lblFu_Fan.Text = e.Item.SubItems(3).Text & "　" & e.Item.SubItems(4).Text & "点"

        For i As Integer = 0 To 17
            Dim pic As PictureBox = pnlSelf.Controls("picSelf" & i)
            ' The previous images are disposed so the files opened by Image.FromFile are released
            ' before the boxes are reused.
            If pic.Image IsNot Nothing Then pic.Image.Dispose()
            pic.Image = Nothing
        Next

        Tmp = Split(Data_Pai(Idx), "@")
        For n As Integer = 0 To Tmp.Length - 1
            ' Values of 100 or more have 100 subtracted, and Sw counts through them in a cycle of
            ' four. Positions 0 and 3 in each cycle show the URA_NAME image, and positions 1 and 2
            ' show the tile face. For example, four values of 105 display back, 5, 5, back.
            If CInt(Tmp(n)) >= 100 Then
                Tmp(n) = Tmp(n) - 100
                Select Case Sw
                    Case 0, 3
                        Dim pic As PictureBox = pnlSelf.Controls("picSelf" & n)
                        pic.Image = Image.FromFile(frmMain.URA_NAME)
                    Case Else
                        Dim pic As PictureBox = pnlSelf.Controls("picSelf" & n)
                        pic.Image = Image.FromFile(frmMain.Picture_Name(CInt(Tmp(n))))
                End Select

                Sw = Sw + 1
                If Sw = 4 Then
                    Sw = 0
                End If
            Else
                Dim pic As PictureBox = pnlSelf.Controls("picSelf" & n)
                pic.Image = Image.FromFile(frmMain.Picture_Name(CInt(Tmp(n))))
            End If
        Next

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        Dim ans As MsgBoxResult

        ' DefaultButton2 makes No the default answer.
        ans = MsgBox("すべてのデータを消去します", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "データ消去")

        If ans = MsgBoxResult.Yes Then
            ' レコードをすべて削除する。
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter _
                    (DATA_PATH & "high_score.txt", False, System.Text.Encoding.GetEncoding("Shift-JIS"))
            ' Writing 0 resets the high score, so the load handler leaves the score label
            ' unchanged next time.
            sw.WriteLine(0)
            sw.Close()

            ' Opening with append set to False and closing right away empties the history file.
            Dim rw As StreamWriter = New StreamWriter(DATA_PATH & "record.txt", False, System.Text.Encoding.GetEncoding("Shift-JIS"))
            rw.Close()

            ' レコードを閉じる。
            Me.Close()
        End If

    End Sub
    Private Sub frmRecord_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed on every close.
        Me.Dispose()
    End Sub
End Class
