<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlMat = New System.Windows.Forms.Panel
        Me.pnlSelf = New System.Windows.Forms.Panel
        Me.pnlDump = New System.Windows.Forms.Panel
        Me.btnTumo = New System.Windows.Forms.Button
        Me.pnlKan = New System.Windows.Forms.Panel
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.btnEnd = New System.Windows.Forms.Button
        Me.pnlItem = New System.Windows.Forms.Panel
        Me.ImageListItem = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblItemName = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pnlMat
        '
        Me.pnlMat.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlMat.Location = New System.Drawing.Point(0, 0)
        Me.pnlMat.Name = "pnlMat"
        Me.pnlMat.Size = New System.Drawing.Size(465, 356)
        Me.pnlMat.TabIndex = 0
        '
        'pnlSelf
        '
        Me.pnlSelf.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlSelf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSelf.Location = New System.Drawing.Point(0, 377)
        Me.pnlSelf.Name = "pnlSelf"
        Me.pnlSelf.Size = New System.Drawing.Size(383, 68)
        Me.pnlSelf.TabIndex = 1
        '
        'pnlDump
        '
        Me.pnlDump.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlDump.Location = New System.Drawing.Point(471, 299)
        Me.pnlDump.Name = "pnlDump"
        Me.pnlDump.Size = New System.Drawing.Size(355, 249)
        Me.pnlDump.TabIndex = 2
        '
        'btnTumo
        '
        Me.btnTumo.BackColor = System.Drawing.Color.DarkGreen
        Me.btnTumo.ForeColor = System.Drawing.Color.Blue
        Me.btnTumo.Location = New System.Drawing.Point(92, 596)
        Me.btnTumo.Name = "btnTumo"
        Me.btnTumo.Size = New System.Drawing.Size(75, 23)
        Me.btnTumo.TabIndex = 3
        Me.btnTumo.TabStop = False
        Me.btnTumo.Text = "自摸"
        Me.btnTumo.UseVisualStyleBackColor = True
        '
        'pnlKan
        '
        Me.pnlKan.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlKan.Location = New System.Drawing.Point(0, 451)
        Me.pnlKan.Name = "pnlKan"
        Me.pnlKan.Size = New System.Drawing.Size(383, 68)
        Me.pnlKan.TabIndex = 4
        '
        'pnlStatus
        '
        Me.pnlStatus.BackColor = System.Drawing.Color.Green
        Me.pnlStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlStatus.Location = New System.Drawing.Point(471, 0)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(355, 292)
        Me.pnlStatus.TabIndex = 5
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.ForeColor = System.Drawing.Color.Red
        Me.btnEnd.Location = New System.Drawing.Point(12, 649)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(75, 23)
        Me.btnEnd.TabIndex = 6
        Me.btnEnd.TabStop = False
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'pnlItem
        '
        Me.pnlItem.BackColor = System.Drawing.Color.DarkGreen
        Me.pnlItem.Location = New System.Drawing.Point(0, 525)
        Me.pnlItem.Name = "pnlItem"
        Me.pnlItem.Size = New System.Drawing.Size(383, 68)
        Me.pnlItem.TabIndex = 7
        '
        'ImageListItem
        '
        Me.ImageListItem.ImageStream = CType(resources.GetObject("ImageListItem.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListItem.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListItem.Images.SetKeyName(0, "ゴッドハンド.bmp")
        Me.ImageListItem.Images.SetKeyName(1, "スケルトン.bmp")
        Me.ImageListItem.Images.SetKeyName(2, "イナヅモ.bmp")
        Me.ImageListItem.Images.SetKeyName(3, "リサイクル.bmp")
        Me.ImageListItem.Images.SetKeyName(4, "スーパーアイ.bmp")
        Me.ImageListItem.Images.SetKeyName(5, "スカ.bmp")
        '
        'lblItemName
        '
        Me.lblItemName.Font = New System.Drawing.Font("HGP創英角ﾎﾟｯﾌﾟ体", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItemName.ForeColor = System.Drawing.Color.Yellow
        Me.lblItemName.Location = New System.Drawing.Point(213, 613)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(230, 42)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGreen
        Me.ClientSize = New System.Drawing.Size(992, 684)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.pnlItem)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlKan)
        Me.Controls.Add(Me.btnTumo)
        Me.Controls.Add(Me.pnlDump)
        Me.Controls.Add(Me.pnlSelf)
        Me.Controls.Add(Me.pnlMat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "麻雀衰弱"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMat As System.Windows.Forms.Panel
    Friend WithEvents pnlSelf As System.Windows.Forms.Panel
    Friend WithEvents pnlDump As System.Windows.Forms.Panel
    Friend WithEvents btnTumo As System.Windows.Forms.Button
    Friend WithEvents pnlKan As System.Windows.Forms.Panel
    Friend WithEvents pnlStatus As System.Windows.Forms.Panel
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents pnlItem As System.Windows.Forms.Panel
    Friend WithEvents ImageListItem As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblItemName As System.Windows.Forms.Label
End Class
