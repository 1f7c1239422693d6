<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_msgb
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L_msg = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.B_1 = New System.Windows.Forms.Button()
        Me.B_2 = New System.Windows.Forms.Button()
        Me.B_3 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'L_msg
        '
        Me.L_msg.AutoSize = True
        Me.L_msg.Location = New System.Drawing.Point(12, 12)
        Me.L_msg.Name = "L_msg"
        Me.L_msg.Size = New System.Drawing.Size(0, 12)
        Me.L_msg.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.B_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.B_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.B_1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 60)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(6)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(284, 46)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'B_1
        '
        Me.B_1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.B_1.Name = "B_1"
        Me.B_1.Size = New System.Drawing.Size(75, 28)
        Me.B_1.TabIndex = 0
        Me.B_1.Text = "OK"
        Me.B_1.UseVisualStyleBackColor = True
        '
        'B_2
        '
        Me.B_2.DialogResult = System.Windows.Forms.DialogResult.No
        Me.B_2.Name = "B_2"
        Me.B_2.Size = New System.Drawing.Size(75, 28)
        Me.B_2.TabIndex = 1
        Me.B_2.Text = "いいえ"
        Me.B_2.UseVisualStyleBackColor = True
        '
        'B_3
        '
        Me.B_3.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.B_3.Name = "B_3"
        Me.B_3.Size = New System.Drawing.Size(75, 28)
        Me.B_3.TabIndex = 2
        Me.B_3.Text = "キャンセル"
        Me.B_3.UseVisualStyleBackColor = True
        '
        'F_msgb
        '
        Me.AcceptButton = Me.B_1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 106)
        Me.ControlBox = False
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.L_msg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "F_msgb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exact Msgbox"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_msg As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents B_1 As System.Windows.Forms.Button
    Friend WithEvents B_2 As System.Windows.Forms.Button
    Friend WithEvents B_3 As System.Windows.Forms.Button
End Class
