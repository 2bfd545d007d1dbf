<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustom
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
        Me.chkSort = New System.Windows.Forms.CheckBox
        Me.lblHand = New System.Windows.Forms.Label
        Me.nudHand = New System.Windows.Forms.NumericUpDown
        Me.lblItem0 = New System.Windows.Forms.Label
        Me.nudItem0 = New System.Windows.Forms.NumericUpDown
        Me.lblItem1 = New System.Windows.Forms.Label
        Me.nudItem1 = New System.Windows.Forms.NumericUpDown
        Me.lblItem2 = New System.Windows.Forms.Label
        Me.nudItem2 = New System.Windows.Forms.NumericUpDown
        Me.lblItem3 = New System.Windows.Forms.Label
        Me.nudItem3 = New System.Windows.Forms.NumericUpDown
        Me.lblItem4 = New System.Windows.Forms.Label
        Me.nudItem4 = New System.Windows.Forms.NumericUpDown
        Me.btnOK = New System.Windows.Forms.Button
        CType(Me.nudHand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItem0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSort
        '
        Me.chkSort.AutoSize = True
        Me.chkSort.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSort.Location = New System.Drawing.Point(17, 15)
        Me.chkSort.Name = "chkSort"
        Me.chkSort.Size = New System.Drawing.Size(142, 19)
        Me.chkSort.TabIndex = 0
        Me.chkSort.Text = "場牌をソートする"
        Me.chkSort.UseVisualStyleBackColor = True
        '
        'lblHand
        '
        Me.lblHand.AutoSize = True
        Me.lblHand.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHand.Location = New System.Drawing.Point(17, 47)
        Me.lblHand.Name = "lblHand"
        Me.lblHand.Size = New System.Drawing.Size(97, 15)
        Me.lblHand.TabIndex = 1
        Me.lblHand.Text = "めくれる回数"
        '
        'nudHand
        '
        Me.nudHand.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudHand.Location = New System.Drawing.Point(140, 45)
        Me.nudHand.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudHand.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHand.Name = "nudHand"
        Me.nudHand.Size = New System.Drawing.Size(70, 22)
        Me.nudHand.TabIndex = 2
        Me.nudHand.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblItem0
        '
        Me.lblItem0.AutoSize = True
        Me.lblItem0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem0.Location = New System.Drawing.Point(17, 77)
        Me.lblItem0.Name = "lblItem0"
        Me.lblItem0.Size = New System.Drawing.Size(97, 15)
        Me.lblItem0.TabIndex = 3
        '
        'nudItem0
        '
        Me.nudItem0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudItem0.Location = New System.Drawing.Point(140, 75)
        Me.nudItem0.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudItem0.Name = "nudItem0"
        Me.nudItem0.Size = New System.Drawing.Size(70, 22)
        Me.nudItem0.TabIndex = 4
        '
        'lblItem1
        '
        Me.lblItem1.AutoSize = True
        Me.lblItem1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem1.Location = New System.Drawing.Point(17, 107)
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Size = New System.Drawing.Size(97, 15)
        Me.lblItem1.TabIndex = 5
        '
        'nudItem1
        '
        Me.nudItem1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudItem1.Location = New System.Drawing.Point(140, 105)
        Me.nudItem1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudItem1.Name = "nudItem1"
        Me.nudItem1.Size = New System.Drawing.Size(70, 22)
        Me.nudItem1.TabIndex = 6
        '
        'lblItem2
        '
        Me.lblItem2.AutoSize = True
        Me.lblItem2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem2.Location = New System.Drawing.Point(17, 137)
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Size = New System.Drawing.Size(97, 15)
        Me.lblItem2.TabIndex = 7
        '
        'nudItem2
        '
        Me.nudItem2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudItem2.Location = New System.Drawing.Point(140, 135)
        Me.nudItem2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudItem2.Name = "nudItem2"
        Me.nudItem2.Size = New System.Drawing.Size(70, 22)
        Me.nudItem2.TabIndex = 8
        '
        'lblItem3
        '
        Me.lblItem3.AutoSize = True
        Me.lblItem3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem3.Location = New System.Drawing.Point(17, 167)
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Size = New System.Drawing.Size(97, 15)
        Me.lblItem3.TabIndex = 9
        '
        'nudItem3
        '
        Me.nudItem3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudItem3.Location = New System.Drawing.Point(140, 165)
        Me.nudItem3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudItem3.Name = "nudItem3"
        Me.nudItem3.Size = New System.Drawing.Size(70, 22)
        Me.nudItem3.TabIndex = 10
        '
        'lblItem4
        '
        Me.lblItem4.AutoSize = True
        Me.lblItem4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblItem4.Location = New System.Drawing.Point(17, 197)
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Size = New System.Drawing.Size(97, 15)
        Me.lblItem4.TabIndex = 11
        '
        'nudItem4
        '
        Me.nudItem4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudItem4.Location = New System.Drawing.Point(140, 195)
        Me.nudItem4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudItem4.Name = "nudItem4"
        Me.nudItem4.Size = New System.Drawing.Size(70, 22)
        Me.nudItem4.TabIndex = 12
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(75, 235)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "決定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Goldenrod
        Me.ClientSize = New System.Drawing.Size(227, 275)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.nudItem4)
        Me.Controls.Add(Me.lblItem4)
        Me.Controls.Add(Me.nudItem3)
        Me.Controls.Add(Me.lblItem3)
        Me.Controls.Add(Me.nudItem2)
        Me.Controls.Add(Me.lblItem2)
        Me.Controls.Add(Me.nudItem1)
        Me.Controls.Add(Me.lblItem1)
        Me.Controls.Add(Me.nudItem0)
        Me.Controls.Add(Me.lblItem0)
        Me.Controls.Add(Me.nudHand)
        Me.Controls.Add(Me.lblHand)
        Me.Controls.Add(Me.chkSort)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "カスタム設定"
        CType(Me.nudHand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItem0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSort As System.Windows.Forms.CheckBox
    Friend WithEvents lblHand As System.Windows.Forms.Label
    Friend WithEvents nudHand As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem0 As System.Windows.Forms.Label
    Friend WithEvents nudItem0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem1 As System.Windows.Forms.Label
    Friend WithEvents nudItem1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem2 As System.Windows.Forms.Label
    Friend WithEvents nudItem2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem3 As System.Windows.Forms.Label
    Friend WithEvents nudItem3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblItem4 As System.Windows.Forms.Label
    Friend WithEvents nudItem4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
