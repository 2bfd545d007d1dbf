<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlay
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlay))
        Me.vsbMain = New System.Windows.Forms.VScrollBar()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lbl5b = New System.Windows.Forms.Label()
        Me.lbl5a = New System.Windows.Forms.Label()
        Me.lbl4b = New System.Windows.Forms.Label()
        Me.lblItem4 = New System.Windows.Forms.Label()
        Me.lblItem3 = New System.Windows.Forms.Label()
        Me.lblItem2 = New System.Windows.Forms.Label()
        Me.lblItem1 = New System.Windows.Forms.Label()
        Me.lblItem0 = New System.Windows.Forms.Label()
        Me.picItem4 = New System.Windows.Forms.PictureBox()
        Me.picItem3 = New System.Windows.Forms.PictureBox()
        Me.picItem2 = New System.Windows.Forms.PictureBox()
        Me.picItem1 = New System.Windows.Forms.PictureBox()
        Me.picItem0 = New System.Windows.Forms.PictureBox()
        Me.lbl4a = New System.Windows.Forms.Label()
        Me.lbl3b = New System.Windows.Forms.Label()
        Me.lbl3a = New System.Windows.Forms.Label()
        Me.lbl2b = New System.Windows.Forms.Label()
        Me.lbl2a = New System.Windows.Forms.Label()
        Me.lbl1b = New System.Windows.Forms.Label()
        Me.lbl1a = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        CType(Me.picItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vsbMain
        '
        Me.vsbMain.Dock = System.Windows.Forms.DockStyle.Right
        Me.vsbMain.LargeChange = 50
        Me.vsbMain.Location = New System.Drawing.Point(642, 0)
        Me.vsbMain.Name = "vsbMain"
        Me.vsbMain.Size = New System.Drawing.Size(17, 535)
        Me.vsbMain.SmallChange = 10
        Me.vsbMain.TabIndex = 1
        Me.vsbMain.TabStop = True
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnClose)
        Me.pnlMain.Controls.Add(Me.lbl5b)
        Me.pnlMain.Controls.Add(Me.lbl5a)
        Me.pnlMain.Controls.Add(Me.lbl4b)
        Me.pnlMain.Controls.Add(Me.lblItem4)
        Me.pnlMain.Controls.Add(Me.lblItem3)
        Me.pnlMain.Controls.Add(Me.lblItem2)
        Me.pnlMain.Controls.Add(Me.lblItem1)
        Me.pnlMain.Controls.Add(Me.lblItem0)
        Me.pnlMain.Controls.Add(Me.picItem4)
        Me.pnlMain.Controls.Add(Me.picItem3)
        Me.pnlMain.Controls.Add(Me.picItem2)
        Me.pnlMain.Controls.Add(Me.picItem1)
        Me.pnlMain.Controls.Add(Me.picItem0)
        Me.pnlMain.Controls.Add(Me.lbl4a)
        Me.pnlMain.Controls.Add(Me.lbl3b)
        Me.pnlMain.Controls.Add(Me.lbl3a)
        Me.pnlMain.Controls.Add(Me.lbl2b)
        Me.pnlMain.Controls.Add(Me.lbl2a)
        Me.pnlMain.Controls.Add(Me.lbl1b)
        Me.pnlMain.Controls.Add(Me.lbl1a)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(612, 523)
        Me.pnlMain.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(269, 276)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 39
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lbl5b
        '
        Me.lbl5b.AutoSize = True
        Me.lbl5b.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl5b.Location = New System.Drawing.Point(19, 497)
        Me.lbl5b.Name = "lbl5b"
        Me.lbl5b.Size = New System.Drawing.Size(358, 26)
        Me.lbl5b.TabIndex = 38
        Me.lbl5b.Text = "過去のゲーム履歴が閲覧できます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※和了履歴リスト内の項目を選択すると、その内容が表示されます。"
        '
        'lbl5a
        '
        Me.lbl5a.AutoSize = True
        Me.lbl5a.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl5a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbl5a.Location = New System.Drawing.Point(14, 478)
        Me.lbl5a.Name = "lbl5a"
        Me.lbl5a.Size = New System.Drawing.Size(90, 19)
        Me.lbl5a.TabIndex = 37
        Me.lbl5a.Text = "☆レコード"
        '
        'lbl4b
        '
        Me.lbl4b.AutoSize = True
        Me.lbl4b.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl4b.Location = New System.Drawing.Point(307, 426)
        Me.lbl4b.Name = "lbl4b"
        Me.lbl4b.Size = New System.Drawing.Size(295, 26)
        Me.lbl4b.TabIndex = 36
        Me.lbl4b.Text = "・使用できるタイミングはアイテムや状況により異なります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・アイテムは合計１０" & _
            "個まで持つことができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblItem4
        '
        Me.lblItem4.AutoSize = True
        Me.lblItem4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem4.Location = New System.Drawing.Point(19, 452)
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Size = New System.Drawing.Size(231, 39)
        Me.lblItem4.TabIndex = 35
        Me.lblItem4.Text = "「スーパーアイ」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "場の好きな牌を透視できる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（「これ" & _
            "なんだっけ？」というときに使用します）"
        '
        'lblItem3
        '
        Me.lblItem3.AutoSize = True
        Me.lblItem3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem3.Location = New System.Drawing.Point(17, 426)
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Size = New System.Drawing.Size(271, 39)
        Me.lblItem3.TabIndex = 34
        Me.lblItem3.Text = "「リサイクル」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１度捨ててしまった牌を再獲得できる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（捨てられ" & _
            "た牌の中から好きな牌を選択してください）"
        '
        'lblItem2
        '
        Me.lblItem2.AutoSize = True
        Me.lblItem2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem2.Location = New System.Drawing.Point(21, 400)
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Size = New System.Drawing.Size(309, 39)
        Me.lblItem2.TabIndex = 33
        Me.lblItem2.Text = "「イナヅモ」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "めくった１牌の相手を探し当てる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（１牌" & _
            "めくった状態で、その牌を獲得したいときに使用します）"
        '
        'lblItem1
        '
        Me.lblItem1.AutoSize = True
        Me.lblItem1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem1.Location = New System.Drawing.Point(19, 374)
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Size = New System.Drawing.Size(193, 39)
        Me.lblItem1.TabIndex = 32
        Me.lblItem1.Text = "「スケルトン」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "すべての牌を一定時間透視する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（「できるだ" & _
            "けたくさん覚えるぞ！！」）"
        '
        'lblItem0
        '
        Me.lblItem0.AutoSize = True
        Me.lblItem0.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem0.Location = New System.Drawing.Point(21, 354)
        Me.lblItem0.Name = "lblItem0"
        Me.lblItem0.Size = New System.Drawing.Size(300, 39)
        Me.lblItem0.TabIndex = 31
        Me.lblItem0.Text = "「ゴッドハンド」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "場に残っている好きな牌を獲得できる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（牌の" & _
            "一覧が表示されるので好きな牌を選択してください）"
        '
        'picItem4
        '
        Me.picItem4.Location = New System.Drawing.Point(494, 335)
        Me.picItem4.Name = "picItem4"
        Me.picItem4.Size = New System.Drawing.Size(50, 50)
        Me.picItem4.TabIndex = 30
        Me.picItem4.TabStop = False
        '
        'picItem3
        '
        Me.picItem3.Location = New System.Drawing.Point(438, 335)
        Me.picItem3.Name = "picItem3"
        Me.picItem3.Size = New System.Drawing.Size(50, 50)
        Me.picItem3.TabIndex = 29
        Me.picItem3.TabStop = False
        '
        'picItem2
        '
        Me.picItem2.Location = New System.Drawing.Point(382, 335)
        Me.picItem2.Name = "picItem2"
        Me.picItem2.Size = New System.Drawing.Size(50, 50)
        Me.picItem2.TabIndex = 28
        Me.picItem2.TabStop = False
        '
        'picItem1
        '
        Me.picItem1.Location = New System.Drawing.Point(326, 335)
        Me.picItem1.Name = "picItem1"
        Me.picItem1.Size = New System.Drawing.Size(50, 50)
        Me.picItem1.TabIndex = 27
        Me.picItem1.TabStop = False
        '
        'picItem0
        '
        Me.picItem0.Location = New System.Drawing.Point(270, 335)
        Me.picItem0.Name = "picItem0"
        Me.picItem0.Size = New System.Drawing.Size(50, 50)
        Me.picItem0.TabIndex = 26
        Me.picItem0.TabStop = False
        '
        'lbl4a
        '
        Me.lbl4a.AutoSize = True
        Me.lbl4a.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl4a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl4a.Location = New System.Drawing.Point(20, 335)
        Me.lbl4a.Name = "lbl4a"
        Me.lbl4a.Size = New System.Drawing.Size(92, 19)
        Me.lbl4a.TabIndex = 25
        Me.lbl4a.Text = "☆アイテム"
        '
        'lbl3b
        '
        Me.lbl3b.AutoSize = True
        Me.lbl3b.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl3b.Location = New System.Drawing.Point(21, 157)
        Me.lbl3b.Name = "lbl3b"
        Me.lbl3b.Size = New System.Drawing.Size(482, 182)
        Me.lbl3b.TabIndex = 24
        Me.lbl3b.Text = resources.GetString("lbl3b.Text")
        '
        'lbl3a
        '
        Me.lbl3a.AutoSize = True
        Me.lbl3a.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl3a.ForeColor = System.Drawing.Color.Red
        Me.lbl3a.Location = New System.Drawing.Point(20, 138)
        Me.lbl3a.Name = "lbl3a"
        Me.lbl3a.Size = New System.Drawing.Size(86, 19)
        Me.lbl3a.TabIndex = 23
        Me.lbl3a.Text = "☆遊び方"
        '
        'lbl2b
        '
        Me.lbl2b.AutoSize = True
        Me.lbl2b.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2b.Location = New System.Drawing.Point(13, 73)
        Me.lbl2b.Name = "lbl2b"
        Me.lbl2b.Size = New System.Drawing.Size(575, 78)
        Me.lbl2b.TabIndex = 22
        Me.lbl2b.Text = resources.GetString("lbl2b.Text")
        '
        'lbl2a
        '
        Me.lbl2a.AutoSize = True
        Me.lbl2a.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl2a.ForeColor = System.Drawing.Color.Fuchsia
        Me.lbl2a.Location = New System.Drawing.Point(12, 54)
        Me.lbl2a.Name = "lbl2a"
        Me.lbl2a.Size = New System.Drawing.Size(80, 19)
        Me.lbl2a.TabIndex = 21
        Me.lbl2a.Text = "☆ルール"
        '
        'lbl1b
        '
        Me.lbl1b.AutoSize = True
        Me.lbl1b.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1b.Location = New System.Drawing.Point(13, 28)
        Me.lbl1b.Name = "lbl1b"
        Me.lbl1b.Size = New System.Drawing.Size(500, 26)
        Me.lbl1b.TabIndex = 20
        Me.lbl1b.Text = "このゲームは、麻雀牌を用いた「神経衰弱」です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "でも、ただの神経衰弱ではつまらないの" & _
            "で、獲得した牌を用いて麻雀をやってしまおうという訳です。"
        '
        'lbl1a
        '
        Me.lbl1a.AutoSize = True
        Me.lbl1a.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl1a.ForeColor = System.Drawing.Color.Blue
        Me.lbl1a.Location = New System.Drawing.Point(12, 9)
        Me.lbl1a.Name = "lbl1a"
        Me.lbl1a.Size = New System.Drawing.Size(94, 19)
        Me.lbl1a.TabIndex = 19
        Me.lbl1a.Text = "☆はじめに"
        '
        'frmPlay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(659, 535)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.vsbMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "遊び方"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.picItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vsbMain As System.Windows.Forms.VScrollBar
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lbl3b As System.Windows.Forms.Label
    Friend WithEvents lbl3a As System.Windows.Forms.Label
    Friend WithEvents lbl2b As System.Windows.Forms.Label
    Friend WithEvents lbl2a As System.Windows.Forms.Label
    Friend WithEvents lbl1b As System.Windows.Forms.Label
    Friend WithEvents lbl1a As System.Windows.Forms.Label
    Friend WithEvents lbl4a As System.Windows.Forms.Label
    Friend WithEvents picItem0 As System.Windows.Forms.PictureBox
    Friend WithEvents picItem4 As System.Windows.Forms.PictureBox
    Friend WithEvents picItem3 As System.Windows.Forms.PictureBox
    Friend WithEvents picItem2 As System.Windows.Forms.PictureBox
    Friend WithEvents picItem1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblItem0 As System.Windows.Forms.Label
    Friend WithEvents lblItem1 As System.Windows.Forms.Label
    Friend WithEvents lblItem4 As System.Windows.Forms.Label
    Friend WithEvents lblItem3 As System.Windows.Forms.Label
    Friend WithEvents lblItem2 As System.Windows.Forms.Label
    Friend WithEvents lbl4b As System.Windows.Forms.Label
    Friend WithEvents lbl5b As System.Windows.Forms.Label
    Friend WithEvents lbl5a As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
