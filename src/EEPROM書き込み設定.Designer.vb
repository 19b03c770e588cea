<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EEPROM書き込み設定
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EEPROM書き込み設定))
        Me.RadioButton_L = New System.Windows.Forms.RadioButton()
        Me.RadioButton_M = New System.Windows.Forms.RadioButton()
        Me.RadioButton_H = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'RadioButton_L
        '
        Me.RadioButton_L.AutoSize = True
        Me.RadioButton_L.Location = New System.Drawing.Point(12, 12)
        Me.RadioButton_L.Name = "RadioButton_L"
        Me.RadioButton_L.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_L.TabIndex = 0
        Me.RadioButton_L.Text = "低速"
        Me.RadioButton_L.UseVisualStyleBackColor = True
        '
        'RadioButton_M
        '
        Me.RadioButton_M.AutoSize = True
        Me.RadioButton_M.Checked = True
        Me.RadioButton_M.Location = New System.Drawing.Point(12, 56)
        Me.RadioButton_M.Name = "RadioButton_M"
        Me.RadioButton_M.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_M.TabIndex = 0
        Me.RadioButton_M.TabStop = True
        Me.RadioButton_M.Text = "中速"
        Me.RadioButton_M.UseVisualStyleBackColor = True
        '
        'RadioButton_H
        '
        Me.RadioButton_H.AutoSize = True
        Me.RadioButton_H.Location = New System.Drawing.Point(12, 100)
        Me.RadioButton_H.Name = "RadioButton_H"
        Me.RadioButton_H.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_H.TabIndex = 0
        Me.RadioButton_H.Text = "高速"
        Me.RadioButton_H.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(353, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "書き込む速度は速くなりますが書込みエラーになりやすいです。"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "通常はこちらに設定してください。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(293, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "書込みエラーとなる場合こちらに設定してください。"
        '
        'EEPROM書き込み設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 151)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton_H)
        Me.Controls.Add(Me.RadioButton_M)
        Me.Controls.Add(Me.RadioButton_L)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EEPROM書き込み設定"
        Me.Text = "EEPROM書き込み設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RadioButton_L As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_M As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_H As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
