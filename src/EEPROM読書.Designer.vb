<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EEPROM読書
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EEPROM読書))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_デバイス = New System.Windows.Forms.ComboBox()
        Me.ComboBox_SIZE = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_W_EEP_CRC = New System.Windows.Forms.Label()
        Me.Button_書込_1byte = New System.Windows.Forms.Button()
        Me.Label_R_EEP_CRC = New System.Windows.Forms.Label()
        Me.Button_読込_1byte = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "CRC32:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "CRC32:"
        '
        'ComboBox_デバイス
        '
        Me.ComboBox_デバイス.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_デバイス.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox_デバイス.FormattingEnabled = True
        Me.ComboBox_デバイス.Location = New System.Drawing.Point(12, 23)
        Me.ComboBox_デバイス.Name = "ComboBox_デバイス"
        Me.ComboBox_デバイス.Size = New System.Drawing.Size(76, 20)
        Me.ComboBox_デバイス.TabIndex = 20
        '
        'ComboBox_SIZE
        '
        Me.ComboBox_SIZE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox_SIZE.FormattingEnabled = True
        Me.ComboBox_SIZE.Location = New System.Drawing.Point(94, 23)
        Me.ComboBox_SIZE.Name = "ComboBox_SIZE"
        Me.ComboBox_SIZE.Size = New System.Drawing.Size(112, 20)
        Me.ComboBox_SIZE.TabIndex = 19
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 24)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "詳しくはPDFファイルの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "「EEPROMアダプター制作」をご覧くだ" & _
    "さい。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "デバイス"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(92, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "サイズ"
        '
        'Label_W_EEP_CRC
        '
        Me.Label_W_EEP_CRC.AutoSize = True
        Me.Label_W_EEP_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_W_EEP_CRC.Location = New System.Drawing.Point(55, 102)
        Me.Label_W_EEP_CRC.Name = "Label_W_EEP_CRC"
        Me.Label_W_EEP_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_W_EEP_CRC.TabIndex = 15
        Me.Label_W_EEP_CRC.Text = "--------"
        '
        'Button_書込_1byte
        '
        Me.Button_書込_1byte.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_書込_1byte.Location = New System.Drawing.Point(114, 97)
        Me.Button_書込_1byte.Name = "Button_書込_1byte"
        Me.Button_書込_1byte.Size = New System.Drawing.Size(92, 23)
        Me.Button_書込_1byte.TabIndex = 14
        Me.Button_書込_1byte.Text = "書込"
        Me.Button_書込_1byte.UseVisualStyleBackColor = True
        '
        'Label_R_EEP_CRC
        '
        Me.Label_R_EEP_CRC.AutoSize = True
        Me.Label_R_EEP_CRC.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_R_EEP_CRC.Location = New System.Drawing.Point(55, 73)
        Me.Label_R_EEP_CRC.Name = "Label_R_EEP_CRC"
        Me.Label_R_EEP_CRC.Size = New System.Drawing.Size(53, 12)
        Me.Label_R_EEP_CRC.TabIndex = 13
        Me.Label_R_EEP_CRC.Text = "--------"
        '
        'Button_読込_1byte
        '
        Me.Button_読込_1byte.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_読込_1byte.Location = New System.Drawing.Point(114, 68)
        Me.Button_読込_1byte.Name = "Button_読込_1byte"
        Me.Button_読込_1byte.Size = New System.Drawing.Size(92, 23)
        Me.Button_読込_1byte.TabIndex = 12
        Me.Button_読込_1byte.Text = "読込"
        Me.Button_読込_1byte.UseVisualStyleBackColor = True
        '
        'EEPROM読書
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 190)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_デバイス)
        Me.Controls.Add(Me.ComboBox_SIZE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_W_EEP_CRC)
        Me.Controls.Add(Me.Button_書込_1byte)
        Me.Controls.Add(Me.Label_R_EEP_CRC)
        Me.Controls.Add(Me.Button_読込_1byte)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EEPROM読書"
        Me.Text = "EEPROM読書"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_デバイス As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_SIZE As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_W_EEP_CRC As System.Windows.Forms.Label
    Friend WithEvents Button_書込_1byte As System.Windows.Forms.Button
    Friend WithEvents Label_R_EEP_CRC As System.Windows.Forms.Label
    Friend WithEvents Button_読込_1byte As System.Windows.Forms.Button
End Class
