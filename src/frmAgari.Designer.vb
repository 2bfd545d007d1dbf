<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgari
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblYaku = New System.Windows.Forms.Label
        Me.lblFan = New System.Windows.Forms.Label
        Me.lblScore = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.pnlItem = New System.Windows.Forms.Panel
        Me.picItem2 = New System.Windows.Forms.PictureBox
        Me.picItem1 = New System.Windows.Forms.PictureBox
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.btnStop = New System.Windows.Forms.Button
        Me.pnlItem.SuspendLayout()
        CType(Me.picItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblYaku
        '
        Me.lblYaku.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYaku.ForeColor = System.Drawing.Color.White
        Me.lblYaku.Location = New System.Drawing.Point(12, 9)
        Me.lblYaku.Name = "lblYaku"
        Me.lblYaku.Size = New System.Drawing.Size(191, 370)
        Me.lblYaku.TabIndex = 0
        '
        'lblFan
        '
        Me.lblFan.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFan.ForeColor = System.Drawing.Color.White
        Me.lblFan.Location = New System.Drawing.Point(209, 9)
        Me.lblFan.Name = "lblFan"
        Me.lblFan.Size = New System.Drawing.Size(110, 370)
        Me.lblFan.TabIndex = 1
        '
        'lblScore
        '
        Me.lblScore.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblScore.ForeColor = System.Drawing.Color.White
        Me.lblScore.Location = New System.Drawing.Point(12, 379)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(336, 37)
        Me.lblScore.TabIndex = 2
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(273, 484)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 23)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "次局"
        Me.btnNext.UseVisualStyleBackColor = True
        Me.btnNext.Visible = False
        '
        'pnlItem
        '
        Me.pnlItem.Controls.Add(Me.picItem2)
        Me.pnlItem.Controls.Add(Me.picItem1)
        Me.pnlItem.Location = New System.Drawing.Point(155, 428)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(50, 50)
        Me.pnlItem.TabIndex = 4
        '
        'picItem2
        '
        Me.picItem2.Location = New System.Drawing.Point(32, 3)
        Me.picItem2.Name = "picItem2"
        Me.picItem2.Size = New System.Drawing.Size(23, 26)
        Me.picItem2.TabIndex = 1
        Me.picItem2.TabStop = False
        '
        'picItem1
        '
        Me.picItem1.Location = New System.Drawing.Point(3, 3)
        Me.picItem1.Name = "picItem1"
        Me.picItem1.Size = New System.Drawing.Size(23, 26)
        Me.picItem1.TabIndex = 0
        Me.picItem1.TabStop = False
        '
        'Timer
        '
        Me.Timer.Enabled = True
        Me.Timer.Interval = 10
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(143, 484)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(75, 23)
        Me.btnStop.TabIndex = 5
        Me.btnStop.Text = "ストップ"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'frmAgari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(360, 523)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.pnlItem)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblScore)
        Me.Controls.Add(Me.lblFan)
        Me.Controls.Add(Me.lblYaku)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "和了"
        Me.pnlItem.ResumeLayout(False)
        CType(Me.picItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblYaku As System.Windows.Forms.Label
    Friend WithEvents lblFan As System.Windows.Forms.Label
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents picItem2 As System.Windows.Forms.PictureBox
    Friend WithEvents picItem1 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents btnStop As System.Windows.Forms.Button
End Class
