''' <summary>
''' Lets the player choose one of 34 tile kinds, offering only kinds currently on the main form's
''' mat. Load builds a nine-wide grid of picture boxes named picPai0 to picPai33 and hides kinds
''' absent from frmMain.pnlMat. A click highlights one tile, stores its number in the shared
''' GodHand_Pai and unlocks closing. OK then closes, and until a tile is chosen every close request
''' is cancelled.
''' </summary>
Public Class frmGodHand

    Private Sub frmGodHand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pic As PictureBox
        Dim OnMat() As Boolean
        ReDim OnMat(33)
        Dim ctl As Control

        '画像作成
        Dim i As Integer
        For i = 0 To 33
            pic = New PictureBox
            pnlMat.Controls.Add(pic)
            With pic
                .Name = "picPai" & i
                .Image = Image.FromFile(frmMain.Picture_Name(i))
                .SizeMode = PictureBoxSizeMode.CenterImage
                .Width = frmMain.PAI_WIDTH + 4
                .Height = frmMain.PAI_HEIGHT + 4
                ' For i = 20, the column is 20 Mod 9 = 2 and the row is 20 \ 9 = 2, so the tile
                ' sits two cells right and two cells down.
                .Left = .Width * (i Mod 9)
                .Top = .Height * (i \ 9)
                .Visible = True
                .BringToFront()
            End With
            AddHandler pic.Click, AddressOf picPai_Click
        Next

        '対応番号の表示中フラグを下ろしておく
        For i = 0 To 33
            OnMat(i) = False
        Next

        '表示中の画像の番号を確認
        Dim p As Integer
        For Each ctl In frmMain.pnlMat.Controls
            ' Main-mat controls are named picPai plus a slot number p, and frmMain.Pai(p) is used
            ' as the OnMat index, so it must lie between 0 and 33.
            p = CInt(Replace(ctl.Name, "picPai", ""))
            OnMat(frmMain.Pai(p)) = True
        Next

        '対応番号が表示されていなければ表示しない
        For i = 0 To 33
            If OnMat(i) = False Then
                pnlMat.Controls("picPai" & i).Visible = False
            End If
        Next
    End Sub

    Private Sub picPai_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim n As Integer
        n = CInt(Replace(sender.Name, "picPai", ""))

        '全体を非選択状態に
        Dim i As Integer
        For i = 0 To 33
            pnlMat.Controls("picPai" & i).BackColor = Color.Transparent
        Next

        '選択された牌のみ外枠を付ける
        pnlMat.Controls("picPai" & n).BackColor = Color.Red

        GodHand_Pai = n
        noClose = True
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private noClose As Boolean = False
    Private Sub frmGodHand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If noClose Then
            ' Disposing the form does not dispose the tile images that frmGodHand_Load loaded from
            ' file, so they are released here.
            For Each ctl As Control In pnlMat.Controls
                CType(ctl, PictureBox).Image.Dispose()
            Next
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub
End Class
