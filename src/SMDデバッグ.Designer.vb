<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMDデバッグ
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SMDデバッグ))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_ADDR = New System.Windows.Forms.TextBox()
        Me.CheckBox_クリア = New System.Windows.Forms.CheckBox()
        Me.Button_SMD_READ = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "アドレス $"
        '
        'TextBox_ADDR
        '
        Me.TextBox_ADDR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_ADDR.Location = New System.Drawing.Point(71, 12)
        Me.TextBox_ADDR.MaxLength = 6
        Me.TextBox_ADDR.Name = "TextBox_ADDR"
        Me.TextBox_ADDR.Size = New System.Drawing.Size(60, 19)
        Me.TextBox_ADDR.TabIndex = 1
        Me.TextBox_ADDR.Text = "000000"
        '
        'CheckBox_クリア
        '
        Me.CheckBox_クリア.AutoSize = True
        Me.CheckBox_クリア.Checked = True
        Me.CheckBox_クリア.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_クリア.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox_クリア.Name = "CheckBox_クリア"
        Me.CheckBox_クリア.Size = New System.Drawing.Size(66, 16)
        Me.CheckBox_クリア.TabIndex = 2
        Me.CheckBox_クリア.Text = "ログクリア"
        Me.CheckBox_クリア.UseVisualStyleBackColor = True
        '
        'Button_SMD_READ
        '
        Me.Button_SMD_READ.Location = New System.Drawing.Point(137, 38)
        Me.Button_SMD_READ.Name = "Button_SMD_READ"
        Me.Button_SMD_READ.Size = New System.Drawing.Size(84, 23)
        Me.Button_SMD_READ.TabIndex = 3
        Me.Button_SMD_READ.Text = "読込"
        Me.Button_SMD_READ.UseVisualStyleBackColor = True
        '
        'SMDデバッグ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(233, 73)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_ADDR)
        Me.Controls.Add(Me.CheckBox_クリア)
        Me.Controls.Add(Me.Button_SMD_READ)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SMDデバッグ"
        Me.Text = "SMDデバッグ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_ADDR As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_クリア As System.Windows.Forms.CheckBox
    Friend WithEvents Button_SMD_READ As System.Windows.Forms.Button
End Class
