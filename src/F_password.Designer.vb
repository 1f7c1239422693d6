<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_password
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_password))
        Me.TB_pw = New System.Windows.Forms.TextBox()
        Me.B_set = New System.Windows.Forms.Button()
        Me.L_msg = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CB_pvisible = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.L_caps = New System.Windows.Forms.Label()
        Me.CB_pone = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CB_pwsave = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'TB_pw
        '
        Me.TB_pw.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TB_pw.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TB_pw.Location = New System.Drawing.Point(12, 68)
        Me.TB_pw.Name = "TB_pw"
        Me.TB_pw.Size = New System.Drawing.Size(189, 20)
        Me.TB_pw.TabIndex = 0
        '
        'B_set
        '
        Me.B_set.Location = New System.Drawing.Point(160, 148)
        Me.B_set.Name = "B_set"
        Me.B_set.Size = New System.Drawing.Size(41, 34)
        Me.B_set.TabIndex = 1
        Me.B_set.Text = "SET"
        Me.B_set.UseVisualStyleBackColor = True
        '
        'L_msg
        '
        Me.L_msg.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_msg.Location = New System.Drawing.Point(12, 8)
        Me.L_msg.Name = "L_msg"
        Me.L_msg.Size = New System.Drawing.Size(189, 19)
        Me.L_msg.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(113, 148)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 34)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "とじる"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CB_pvisible
        '
        Me.CB_pvisible.AutoSize = True
        Me.CB_pvisible.Location = New System.Drawing.Point(15, 98)
        Me.CB_pvisible.Name = "CB_pvisible"
        Me.CB_pvisible.Size = New System.Drawing.Size(48, 16)
        Me.CB_pvisible.TabIndex = 5
        Me.CB_pvisible.Text = "表示"
        Me.ToolTip1.SetToolTip(Me.CB_pvisible, "パスワードの入力文字を表示する")
        Me.CB_pvisible.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'L_caps
        '
        Me.L_caps.BackColor = System.Drawing.SystemColors.ControlLight
        Me.L_caps.Location = New System.Drawing.Point(12, 36)
        Me.L_caps.Name = "L_caps"
        Me.L_caps.Size = New System.Drawing.Size(189, 21)
        Me.L_caps.TabIndex = 6
        '
        'CB_pone
        '
        Me.CB_pone.AutoSize = True
        Me.CB_pone.Location = New System.Drawing.Point(75, 98)
        Me.CB_pone.Name = "CB_pone"
        Me.CB_pone.Size = New System.Drawing.Size(77, 16)
        Me.CB_pone.TabIndex = 7
        Me.CB_pone.Text = "１回Moode"
        Me.ToolTip1.SetToolTip(Me.CB_pone, "パスワード入力を１回にする")
        Me.CB_pone.UseVisualStyleBackColor = True
        '
        'CB_pwsave
        '
        Me.CB_pwsave.AutoSize = True
        Me.CB_pwsave.Location = New System.Drawing.Point(15, 119)
        Me.CB_pwsave.Name = "CB_pwsave"
        Me.CB_pwsave.Size = New System.Drawing.Size(95, 16)
        Me.CB_pwsave.TabIndex = 8
        Me.CB_pwsave.Text = "パスワード記憶"
        Me.ToolTip1.SetToolTip(Me.CB_pwsave, "パスワード入力を１回にする")
        Me.CB_pwsave.UseVisualStyleBackColor = True
        '
        'F_password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(214, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.CB_pwsave)
        Me.Controls.Add(Me.CB_pone)
        Me.Controls.Add(Me.L_caps)
        Me.Controls.Add(Me.CB_pvisible)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.L_msg)
        Me.Controls.Add(Me.B_set)
        Me.Controls.Add(Me.TB_pw)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_password"
        Me.Text = "password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB_pw As System.Windows.Forms.TextBox
    Friend WithEvents B_set As System.Windows.Forms.Button
    Friend WithEvents L_msg As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CB_pvisible As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents L_caps As System.Windows.Forms.Label
    Friend WithEvents CB_pone As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CB_pwsave As System.Windows.Forms.CheckBox
End Class
