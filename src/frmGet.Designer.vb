<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGet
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
        Me.btnRight = New System.Windows.Forms.Button
        Me.btnLeft = New System.Windows.Forms.Button
        Me.btnMiddle = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnRight
        '
        Me.btnRight.BackColor = System.Drawing.Color.MediumTurquoise
        Me.btnRight.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRight.Location = New System.Drawing.Point(334, 33)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(122, 177)
        Me.btnRight.TabIndex = 1
        Me.btnRight.TabStop = False
        Me.btnRight.UseVisualStyleBackColor = False
        '
        'btnLeft
        '
        Me.btnLeft.BackColor = System.Drawing.Color.MediumTurquoise
        Me.btnLeft.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnLeft.Location = New System.Drawing.Point(35, 33)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(122, 177)
        Me.btnLeft.TabIndex = 2
        Me.btnLeft.TabStop = False
        Me.btnLeft.UseVisualStyleBackColor = False
        '
        'btnMiddle
        '
        Me.btnMiddle.BackColor = System.Drawing.Color.MediumTurquoise
        Me.btnMiddle.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMiddle.Location = New System.Drawing.Point(184, 34)
        Me.btnMiddle.Name = "btnMiddle"
        Me.btnMiddle.Size = New System.Drawing.Size(122, 177)
        Me.btnMiddle.TabIndex = 3
        Me.btnMiddle.TabStop = False
        Me.btnMiddle.UseVisualStyleBackColor = False
        '
        'frmGet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.ClientSize = New System.Drawing.Size(489, 244)
        Me.Controls.Add(Me.btnMiddle)
        Me.Controls.Add(Me.btnLeft)
        Me.Controls.Add(Me.btnRight)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "どれ？"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRight As System.Windows.Forms.Button
    Friend WithEvents btnLeft As System.Windows.Forms.Button
    Friend WithEvents btnMiddle As System.Windows.Forms.Button
End Class
