<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.TextBox1 = New System.Windows.Forms.TextBox
    Me.TextBox2 = New System.Windows.Forms.TextBox
    Me.Button1 = New System.Windows.Forms.Button
    Me.Button3 = New System.Windows.Forms.Button
    Me.Label3 = New System.Windows.Forms.Label
    Me.TextBox3 = New System.Windows.Forms.TextBox
    Me.Button4 = New System.Windows.Forms.Button
    Me.Button6 = New System.Windows.Forms.Button
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(11, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(57, 12)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "ネットワーク"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(238, 8)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(60, 12)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "チェック結果"
    '
    'TextBox1
    '
    Me.TextBox1.BackColor = System.Drawing.Color.White
    Me.TextBox1.Location = New System.Drawing.Point(14, 32)
    Me.TextBox1.Multiline = True
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.ReadOnly = True
    Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.TextBox1.Size = New System.Drawing.Size(218, 268)
    Me.TextBox1.TabIndex = 2
    '
    'TextBox2
    '
    Me.TextBox2.BackColor = System.Drawing.Color.White
    Me.TextBox2.Location = New System.Drawing.Point(240, 32)
    Me.TextBox2.Multiline = True
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.ReadOnly = True
    Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.TextBox2.Size = New System.Drawing.Size(210, 268)
    Me.TextBox2.TabIndex = 3
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(41, 314)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(124, 23)
    Me.Button1.TabIndex = 4
    Me.Button1.Text = "切れ目(なし)"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Location = New System.Drawing.Point(295, 314)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(124, 23)
    Me.Button3.TabIndex = 6
    Me.Button3.Text = "ループ(なし)"
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(16, 361)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(50, 12)
    Me.Label3.TabIndex = 7
    Me.Label3.Text = "ノード数："
    '
    'TextBox3
    '
    Me.TextBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.TextBox3.Location = New System.Drawing.Point(72, 358)
    Me.TextBox3.MaxLength = 2
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Size = New System.Drawing.Size(74, 19)
    Me.TextBox3.TabIndex = 8
    '
    'Button4
    '
    Me.Button4.Location = New System.Drawing.Point(295, 392)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(124, 23)
    Me.Button4.TabIndex = 11
    Me.Button4.Text = "ループチェック"
    Me.Button4.UseVisualStyleBackColor = True
    '
    'Button6
    '
    Me.Button6.Location = New System.Drawing.Point(41, 392)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(124, 23)
    Me.Button6.TabIndex = 9
    Me.Button6.Text = "切れ目チェック"
    Me.Button6.UseVisualStyleBackColor = True
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(462, 427)
    Me.Controls.Add(Me.Button4)
    Me.Controls.Add(Me.Button6)
    Me.Controls.Add(Me.TextBox3)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.TextBox2)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Form1"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Button3 As System.Windows.Forms.Button
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
  Friend WithEvents Button4 As System.Windows.Forms.Button
  Friend WithEvents Button6 As System.Windows.Forms.Button

End Class
