<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_main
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
        Me.B_passw_set = New System.Windows.Forms.Button()
        Me.B_passw_chk = New System.Windows.Forms.Button()
        Me.B_呼び出し元フォーム = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'B_passw_set
        '
        Me.B_passw_set.Location = New System.Drawing.Point(12, 12)
        Me.B_passw_set.Name = "B_passw_set"
        Me.B_passw_set.Size = New System.Drawing.Size(150, 34)
        Me.B_passw_set.TabIndex = 0
        Me.B_passw_set.Text = "パスワード設定"
        Me.B_passw_set.UseVisualStyleBackColor = True
        '
        'B_passw_chk
        '
        Me.B_passw_chk.Location = New System.Drawing.Point(12, 52)
        Me.B_passw_chk.Name = "B_passw_chk"
        Me.B_passw_chk.Size = New System.Drawing.Size(150, 34)
        Me.B_passw_chk.TabIndex = 1
        Me.B_passw_chk.Text = "パスワード確認"
        Me.B_passw_chk.UseVisualStyleBackColor = True
        '
        'B_呼び出し元フォーム
        '
        Me.B_呼び出し元フォーム.Location = New System.Drawing.Point(12, 92)
        Me.B_呼び出し元フォーム.Name = "B_呼び出し元フォーム"
        Me.B_呼び出し元フォーム.Size = New System.Drawing.Size(150, 34)
        Me.B_呼び出し元フォーム.TabIndex = 2
        Me.B_呼び出し元フォーム.Text = "呼び出し元フォーム"
        Me.B_呼び出し元フォーム.UseVisualStyleBackColor = True
        '
        'F_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(174, 138)
        Me.Controls.Add(Me.B_呼び出し元フォーム)
        Me.Controls.Add(Me.B_passw_chk)
        Me.Controls.Add(Me.B_passw_set)
        Me.Name = "F_main"
        Me.Text = "Exact_AComp"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents B_passw_set As System.Windows.Forms.Button
    Friend WithEvents B_passw_chk As System.Windows.Forms.Button
    Friend WithEvents B_呼び出し元フォーム As System.Windows.Forms.Button
End Class
