''' <summary>
''' Loads custom.txt (Shift-JIS) into the sort box, the flip counter and the five item counters,
''' each labelled with its item name. On OK it writes the same seven lines back in that order and
''' closes. A total above ten shows a message and leaves both the file and the form as they were.
''' </summary>
Public Class frmCustom

    ' custom.txt は frmTitle.btnStart_Click が読む順に並ぶ：ソートの有無、めくれる回数、アイテム0～4の個数。

    Private Sub frmCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim sr As New StreamReader(DATA_PATH & "custom.txt", Encoding.GetEncoding("Shift-JIS"))
        chkSort.Checked = sr.ReadLine
        nudHand.Value = sr.ReadLine
        For i = 0 To 4
            Controls("lblItem" & i).Text = Item(i)
            CType(Controls("nudItem" & i), NumericUpDown).Value = sr.ReadLine
        Next
        sr.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim i As Integer
        Dim Total As Integer = 0
        For i = 0 To 4
            Total += CType(Controls("nudItem" & i), NumericUpDown).Value
        Next
        ' Item_Have の枠は１０個なので、それを超える設定は保存しない。
        If Total > 10 Then
            MsgBox("アイテムは合計１０個までです。", MsgBoxStyle.Exclamation, "設定")
            Exit Sub
        End If
        ' False overwrites rather than appends, so the file holds exactly the seven lines that the
        ' load reads back.
        Dim sw As New StreamWriter(DATA_PATH & "custom.txt", False, Encoding.GetEncoding("Shift-JIS"))
        sw.WriteLine(chkSort.Checked)
        sw.WriteLine(nudHand.Value)
        For i = 0 To 4
            sw.WriteLine(CType(Controls("nudItem" & i), NumericUpDown).Value)
        Next
        sw.Close()
        Me.Close()
    End Sub

    Private Sub frmCustom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
End Class
