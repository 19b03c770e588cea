<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMSデバッグ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SMSデバッグ))
        Me.CheckBox_クリア = New System.Windows.Forms.CheckBox()
        Me.TextBox_FFFF_DATA = New System.Windows.Forms.TextBox()
        Me.TextBox_FFFE_DATA = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_ROM = New System.Windows.Forms.RadioButton()
        Me.RadioButton_RAM2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_RAM1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMS_FFFC = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_SMS_BANK = New System.Windows.Forms.Button()
        Me.TextBox_FFFD_DATA = New System.Windows.Forms.TextBox()
        Me.RadioButton_SMS_FFFF = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMS_FFFE = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SMS_FFFD = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_クリア
        '
        Me.CheckBox_クリア.AutoSize = True
        Me.CheckBox_クリア.Checked = True
        Me.CheckBox_クリア.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_クリア.Location = New System.Drawing.Point(253, 91)
        Me.CheckBox_クリア.Name = "CheckBox_クリア"
        Me.CheckBox_クリア.Size = New System.Drawing.Size(66, 16)
        Me.CheckBox_クリア.TabIndex = 20
        Me.CheckBox_クリア.Text = "ログクリア"
        Me.CheckBox_クリア.UseVisualStyleBackColor = True
        '
        'TextBox_FFFF_DATA
        '
        Me.TextBox_FFFF_DATA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_FFFF_DATA.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_FFFF_DATA.Location = New System.Drawing.Point(149, 116)
        Me.TextBox_FFFF_DATA.MaxLength = 2
        Me.TextBox_FFFF_DATA.Name = "TextBox_FFFF_DATA"
        Me.TextBox_FFFF_DATA.Size = New System.Drawing.Size(34, 19)
        Me.TextBox_FFFF_DATA.TabIndex = 19
        Me.TextBox_FFFF_DATA.Text = "02"
        '
        'TextBox_FFFE_DATA
        '
        Me.TextBox_FFFE_DATA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_FFFE_DATA.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_FFFE_DATA.Location = New System.Drawing.Point(149, 91)
        Me.TextBox_FFFE_DATA.MaxLength = 2
        Me.TextBox_FFFE_DATA.Name = "TextBox_FFFE_DATA"
        Me.TextBox_FFFE_DATA.Size = New System.Drawing.Size(34, 19)
        Me.TextBox_FFFE_DATA.TabIndex = 18
        Me.TextBox_FFFE_DATA.Text = "01"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_ROM)
        Me.GroupBox1.Controls.Add(Me.RadioButton_RAM2)
        Me.GroupBox1.Controls.Add(Me.RadioButton_RAM1)
        Me.GroupBox1.Location = New System.Drawing.Point(143, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 30)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'RadioButton_ROM
        '
        Me.RadioButton_ROM.AutoSize = True
        Me.RadioButton_ROM.Checked = True
        Me.RadioButton_ROM.Location = New System.Drawing.Point(138, 10)
        Me.RadioButton_ROM.Name = "RadioButton_ROM"
        Me.RadioButton_ROM.Size = New System.Drawing.Size(48, 16)
        Me.RadioButton_ROM.TabIndex = 0
        Me.RadioButton_ROM.TabStop = True
        Me.RadioButton_ROM.Text = "ROM"
        Me.RadioButton_ROM.UseVisualStyleBackColor = True
        '
        'RadioButton_RAM2
        '
        Me.RadioButton_RAM2.AutoSize = True
        Me.RadioButton_RAM2.Location = New System.Drawing.Point(72, 10)
        Me.RadioButton_RAM2.Name = "RadioButton_RAM2"
        Me.RadioButton_RAM2.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton_RAM2.TabIndex = 0
        Me.RadioButton_RAM2.Text = "RAM02"
        Me.RadioButton_RAM2.UseVisualStyleBackColor = True
        '
        'RadioButton_RAM1
        '
        Me.RadioButton_RAM1.AutoSize = True
        Me.RadioButton_RAM1.Location = New System.Drawing.Point(6, 10)
        Me.RadioButton_RAM1.Name = "RadioButton_RAM1"
        Me.RadioButton_RAM1.Size = New System.Drawing.Size(60, 16)
        Me.RadioButton_RAM1.TabIndex = 0
        Me.RadioButton_RAM1.Text = "RAM01"
        Me.RadioButton_RAM1.UseVisualStyleBackColor = True
        '
        'RadioButton_SMS_FFFC
        '
        Me.RadioButton_SMS_FFFC.AutoSize = True
        Me.RadioButton_SMS_FFFC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_SMS_FFFC.Location = New System.Drawing.Point(12, 22)
        Me.RadioButton_SMS_FFFC.Name = "RadioButton_SMS_FFFC"
        Me.RadioButton_SMS_FFFC.Size = New System.Drawing.Size(125, 16)
        Me.RadioButton_SMS_FFFC.TabIndex = 16
        Me.RadioButton_SMS_FFFC.TabStop = True
        Me.RadioButton_SMS_FFFC.Text = "$FFFC [8000-BFFF]"
        Me.RadioButton_SMS_FFFC.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(147, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "DATA"
        '
        'Button_SMS_BANK
        '
        Me.Button_SMS_BANK.Location = New System.Drawing.Point(253, 111)
        Me.Button_SMS_BANK.Name = "Button_SMS_BANK"
        Me.Button_SMS_BANK.Size = New System.Drawing.Size(84, 23)
        Me.Button_SMS_BANK.TabIndex = 14
        Me.Button_SMS_BANK.Text = "バンク"
        Me.Button_SMS_BANK.UseVisualStyleBackColor = True
        '
        'TextBox_FFFD_DATA
        '
        Me.TextBox_FFFD_DATA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_FFFD_DATA.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox_FFFD_DATA.Location = New System.Drawing.Point(149, 67)
        Me.TextBox_FFFD_DATA.MaxLength = 2
        Me.TextBox_FFFD_DATA.Name = "TextBox_FFFD_DATA"
        Me.TextBox_FFFD_DATA.Size = New System.Drawing.Size(34, 19)
        Me.TextBox_FFFD_DATA.TabIndex = 13
        Me.TextBox_FFFD_DATA.Text = "00"
        '
        'RadioButton_SMS_FFFF
        '
        Me.RadioButton_SMS_FFFF.AutoSize = True
        Me.RadioButton_SMS_FFFF.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_SMS_FFFF.Location = New System.Drawing.Point(12, 114)
        Me.RadioButton_SMS_FFFF.Name = "RadioButton_SMS_FFFF"
        Me.RadioButton_SMS_FFFF.Size = New System.Drawing.Size(125, 16)
        Me.RadioButton_SMS_FFFF.TabIndex = 10
        Me.RadioButton_SMS_FFFF.Text = "$FFFF [8000-BFFF]"
        Me.RadioButton_SMS_FFFF.UseVisualStyleBackColor = True
        '
        'RadioButton_SMS_FFFE
        '
        Me.RadioButton_SMS_FFFE.AutoSize = True
        Me.RadioButton_SMS_FFFE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_SMS_FFFE.Location = New System.Drawing.Point(12, 92)
        Me.RadioButton_SMS_FFFE.Name = "RadioButton_SMS_FFFE"
        Me.RadioButton_SMS_FFFE.Size = New System.Drawing.Size(125, 16)
        Me.RadioButton_SMS_FFFE.TabIndex = 11
        Me.RadioButton_SMS_FFFE.Text = "$FFFE [4000-7FFF]"
        Me.RadioButton_SMS_FFFE.UseVisualStyleBackColor = True
        '
        'RadioButton_SMS_FFFD
        '
        Me.RadioButton_SMS_FFFD.AutoSize = True
        Me.RadioButton_SMS_FFFD.Checked = True
        Me.RadioButton_SMS_FFFD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton_SMS_FFFD.Location = New System.Drawing.Point(12, 70)
        Me.RadioButton_SMS_FFFD.Name = "RadioButton_SMS_FFFD"
        Me.RadioButton_SMS_FFFD.Size = New System.Drawing.Size(125, 16)
        Me.RadioButton_SMS_FFFD.TabIndex = 12
        Me.RadioButton_SMS_FFFD.TabStop = True
        Me.RadioButton_SMS_FFFD.Text = "$FFFD [0000-3FFF]"
        Me.RadioButton_SMS_FFFD.UseVisualStyleBackColor = True
        '
        'SMSデバッグ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 150)
        Me.Controls.Add(Me.CheckBox_クリア)
        Me.Controls.Add(Me.TextBox_FFFF_DATA)
        Me.Controls.Add(Me.TextBox_FFFE_DATA)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RadioButton_SMS_FFFC)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_SMS_BANK)
        Me.Controls.Add(Me.TextBox_FFFD_DATA)
        Me.Controls.Add(Me.RadioButton_SMS_FFFF)
        Me.Controls.Add(Me.RadioButton_SMS_FFFE)
        Me.Controls.Add(Me.RadioButton_SMS_FFFD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SMSデバッグ"
        Me.Text = "SMSデバッグ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents CheckBox_クリア As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_FFFF_DATA As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FFFE_DATA As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_ROM As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_RAM2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_RAM1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMS_FFFC As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_SMS_BANK As System.Windows.Forms.Button
    Friend WithEvents TextBox_FFFD_DATA As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton_SMS_FFFF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMS_FFFE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SMS_FFFD As System.Windows.Forms.RadioButton
End Class
