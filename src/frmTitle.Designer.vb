<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTitle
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTitle))
        Me.Label3 = New System.Windows.Forms.Label
        Me.grbDifficult = New System.Windows.Forms.GroupBox
        Me.btnSetting = New System.Windows.Forms.Button
        Me.optCustom = New System.Windows.Forms.RadioButton
        Me.optHard = New System.Windows.Forms.RadioButton
        Me.optNormal = New System.Windows.Forms.RadioButton
        Me.optEasy = New System.Windows.Forms.RadioButton
        Me.grbWar = New System.Windows.Forms.GroupBox
        Me.optHan = New System.Windows.Forms.RadioButton
        Me.optTon = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnRecord = New System.Windows.Forms.Button
        Me.btnPlay = New System.Windows.Forms.Button
        Me.grbDifficult.SuspendLayout()
        Me.grbWar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(106, 459)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(249, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "2008 fentedex All Right Reserved."
        '
        'grbDifficult
        '
        Me.grbDifficult.Controls.Add(Me.btnSetting)
        Me.grbDifficult.Controls.Add(Me.optCustom)
        Me.grbDifficult.Controls.Add(Me.optHard)
        Me.grbDifficult.Controls.Add(Me.optNormal)
        Me.grbDifficult.Controls.Add(Me.optEasy)
        Me.grbDifficult.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grbDifficult.ForeColor = System.Drawing.Color.Black
        Me.grbDifficult.Location = New System.Drawing.Point(239, 134)
        Me.grbDifficult.Name = "grbDifficult"
        Me.grbDifficult.Size = New System.Drawing.Size(169, 128)
        Me.grbDifficult.TabIndex = 9
        Me.grbDifficult.TabStop = False
        Me.grbDifficult.Text = "難易度"
        '
        'btnSetting
        '
        Me.btnSetting.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetting.Location = New System.Drawing.Point(92, 94)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(54, 26)
        Me.btnSetting.TabIndex = 13
        Me.btnSetting.Text = "設定"
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'optCustom
        '
        Me.optCustom.AutoSize = True
        Me.optCustom.Location = New System.Drawing.Point(17, 96)
        Me.optCustom.Name = "optCustom"
        Me.optCustom.Size = New System.Drawing.Size(69, 19)
        Me.optCustom.TabIndex = 3
        Me.optCustom.Text = "カスタム"
        Me.optCustom.UseVisualStyleBackColor = True
        '
        'optHard
        '
        Me.optHard.AutoSize = True
        Me.optHard.Location = New System.Drawing.Point(17, 71)
        Me.optHard.Name = "optHard"
        Me.optHard.Size = New System.Drawing.Size(104, 19)
        Me.optHard.TabIndex = 2
        Me.optHard.Text = "上級(100回)"
        Me.optHard.UseVisualStyleBackColor = True
        '
        'optNormal
        '
        Me.optNormal.AutoSize = True
        Me.optNormal.Location = New System.Drawing.Point(17, 46)
        Me.optNormal.Name = "optNormal"
        Me.optNormal.Size = New System.Drawing.Size(104, 19)
        Me.optNormal.TabIndex = 1
        Me.optNormal.Text = "中級(125回)"
        Me.optNormal.UseVisualStyleBackColor = True
        '
        'optEasy
        '
        Me.optEasy.AutoSize = True
        Me.optEasy.Checked = True
        Me.optEasy.Location = New System.Drawing.Point(17, 21)
        Me.optEasy.Name = "optEasy"
        Me.optEasy.Size = New System.Drawing.Size(104, 19)
        Me.optEasy.TabIndex = 0
        Me.optEasy.TabStop = True
        Me.optEasy.Text = "初級(150回)"
        Me.optEasy.UseVisualStyleBackColor = True
        '
        'grbWar
        '
        Me.grbWar.Controls.Add(Me.optHan)
        Me.grbWar.Controls.Add(Me.optTon)
        Me.grbWar.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grbWar.ForeColor = System.Drawing.Color.Black
        Me.grbWar.Location = New System.Drawing.Point(46, 134)
        Me.grbWar.Name = "grbWar"
        Me.grbWar.Size = New System.Drawing.Size(169, 128)
        Me.grbWar.TabIndex = 8
        Me.grbWar.TabStop = False
        Me.grbWar.Text = "戦種"
        '
        'optHan
        '
        Me.optHan.AutoSize = True
        Me.optHan.Location = New System.Drawing.Point(17, 46)
        Me.optHan.Name = "optHan"
        Me.optHan.Size = New System.Drawing.Size(70, 19)
        Me.optHan.TabIndex = 1
        Me.optHan.Text = "半荘戦"
        Me.optHan.UseVisualStyleBackColor = True
        '
        'optTon
        '
        Me.optTon.AutoSize = True
        Me.optTon.Checked = True
        Me.optTon.Location = New System.Drawing.Point(17, 21)
        Me.optTon.Name = "optTon"
        Me.optTon.Size = New System.Drawing.Size(70, 19)
        Me.optTon.TabIndex = 0
        Me.optTon.TabStop = True
        Me.optTon.Text = "東風戦"
        Me.optTon.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("HGP行書体", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label1.Location = New System.Drawing.Point(14, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(426, 97)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "麻雀衰弱"
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnStart.Location = New System.Drawing.Point(155, 292)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(144, 39)
        Me.btnStart.TabIndex = 6
        Me.btnStart.Text = "スタート"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnRecord
        '
        Me.btnRecord.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRecord.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnRecord.Location = New System.Drawing.Point(155, 337)
        Me.btnRecord.Name = "btnRecord"
        Me.btnRecord.Size = New System.Drawing.Size(144, 39)
        Me.btnRecord.TabIndex = 11
        Me.btnRecord.Text = "レコード"
        Me.btnRecord.UseVisualStyleBackColor = True
        '
        'btnPlay
        '
        Me.btnPlay.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPlay.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnPlay.Location = New System.Drawing.Point(155, 382)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(144, 39)
        Me.btnPlay.TabIndex = 12
        Me.btnPlay.Text = "遊び方"
        Me.btnPlay.UseVisualStyleBackColor = True
        '
        'frmTitle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Goldenrod
        Me.ClientSize = New System.Drawing.Size(454, 508)
        Me.Controls.Add(Me.btnPlay)
        Me.Controls.Add(Me.btnRecord)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grbDifficult)
        Me.Controls.Add(Me.grbWar)
        Me.Controls.Add(Me.btnStart)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTitle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "麻雀衰弱"
        Me.grbDifficult.ResumeLayout(False)
        Me.grbDifficult.PerformLayout()
        Me.grbWar.ResumeLayout(False)
        Me.grbWar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grbDifficult As System.Windows.Forms.GroupBox
    Friend WithEvents optHard As System.Windows.Forms.RadioButton
    Friend WithEvents optNormal As System.Windows.Forms.RadioButton
    Friend WithEvents optEasy As System.Windows.Forms.RadioButton
    Friend WithEvents grbWar As System.Windows.Forms.GroupBox
    Friend WithEvents optHan As System.Windows.Forms.RadioButton
    Friend WithEvents optTon As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnRecord As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents optCustom As System.Windows.Forms.RadioButton
    Friend WithEvents btnSetting As System.Windows.Forms.Button
End Class
