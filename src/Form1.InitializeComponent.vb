Partial Public Class Form1
  Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
    Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.EEPROM書き込み設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.デバッグToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.デバッグ_SMDROM読込 = New System.Windows.Forms.ToolStripMenuItem()
    Me.デバッグ_SMSバンク = New System.Windows.Forms.ToolStripMenuItem()
    Me.EEPROM24LC0124C0102読書 = New System.Windows.Forms.ToolStripMenuItem()
    Me.スイッチ操作方法ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PIC32接続ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.PIC32切断ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Me.TabControl1 = New System.Windows.Forms.TabControl()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.GroupBox_自動 = New System.Windows.Forms.GroupBox()
    Me.GroupBox_ROM情報 = New System.Windows.Forms.GroupBox()
    Me.Button_カートリッジ交換_自動 = New System.Windows.Forms.Button()
    Me.Button_ROM情報 = New System.Windows.Forms.Button()
    Me.Label_RAMSIZE = New System.Windows.Forms.Label()
    Me.Label_RAMTYPE = New System.Windows.Forms.Label()
    Me.Label_ROMSIZE = New System.Windows.Forms.Label()
    Me.Label_ハード = New System.Windows.Forms.Label()
    Me.Label_タイトル2 = New System.Windows.Forms.Label()
    Me.Label_タイトル1 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.GroupBox_RAM_自動 = New System.Windows.Forms.GroupBox()
    Me.CheckBox_ダンプ表示_自動 = New System.Windows.Forms.CheckBox()
    Me.Button_RAM読み込み_自動 = New System.Windows.Forms.Button()
    Me.Button_RAM書き込み_自動 = New System.Windows.Forms.Button()
    Me.CheckBox_保存_自動 = New System.Windows.Forms.CheckBox()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label_W_CRC_自動 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label_R_CRC_自動 = New System.Windows.Forms.Label()
    Me.GroupBox_ROM_自動 = New System.Windows.Forms.GroupBox()
    Me.Button_ROM_READ = New System.Windows.Forms.Button()
    Me.RadioButton_自動_拡張子SMD = New System.Windows.Forms.RadioButton()
    Me.RadioButton_自動_拡張子BIN = New System.Windows.Forms.RadioButton()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.GroupBox_手動 = New System.Windows.Forms.GroupBox()
    Me.Button_カートリッジ交換_手動 = New System.Windows.Forms.Button()
    Me.GroupBox_ROM_手動 = New System.Windows.Forms.GroupBox()
    Me.ComboBox_手動_読み込み方法 = New System.Windows.Forms.ComboBox()
    Me.RadioButton_手動_拡張子32X = New System.Windows.Forms.RadioButton()
    Me.RadioButton_手動_拡張子SMD = New System.Windows.Forms.RadioButton()
    Me.RadioButton_手動_拡張子BIN = New System.Windows.Forms.RadioButton()
    Me.ComboBox_手動_ROMサイズ = New System.Windows.Forms.ComboBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Button_ROM吸い出し_手動 = New System.Windows.Forms.Button()
    Me.Button_カートリッジセットOK = New System.Windows.Forms.Button()
    Me.GroupBox_RAM_手動 = New System.Windows.Forms.GroupBox()
    Me.CheckBox_ダンプ表示_手動 = New System.Windows.Forms.CheckBox()
    Me.CheckBox_SAVE_手動 = New System.Windows.Forms.CheckBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.ComboBox_手動_RAMサイズ = New System.Windows.Forms.ComboBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Button_セーブ読込_手動 = New System.Windows.Forms.Button()
    Me.Label_W_CRC_手動 = New System.Windows.Forms.Label()
    Me.Button_セーブ書込_手動 = New System.Windows.Forms.Button()
    Me.Label_R_CRC_手動 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
    Me.ListView1 = New System.Windows.Forms.ListView()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.ログクリアToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
    Me.MenuStrip1.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.GroupBox_自動.SuspendLayout()
    Me.GroupBox_ROM情報.SuspendLayout()
    Me.GroupBox_RAM_自動.SuspendLayout()
    Me.GroupBox_ROM_自動.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.GroupBox_手動.SuspendLayout()
    Me.GroupBox_ROM_手動.SuspendLayout()
    Me.GroupBox_RAM_手動.SuspendLayout()
    Me.ContextMenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オプションToolStripMenuItem, Me.スイッチ操作方法ToolStripMenuItem, Me.PIC32接続ToolStripMenuItem, Me.PIC32切断ToolStripMenuItem})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(534, 24)
    Me.MenuStrip1.TabIndex = 23
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'オプションToolStripMenuItem
    '
    Me.オプションToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EEPROM書き込み設定ToolStripMenuItem, Me.ToolStripSeparator1, Me.デバッグToolStripMenuItem})
    Me.オプションToolStripMenuItem.Enabled = False
    Me.オプションToolStripMenuItem.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
    Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
    Me.オプションToolStripMenuItem.Text = "オプション"
    '
    'EEPROM書き込み設定ToolStripMenuItem
    '
    Me.EEPROM書き込み設定ToolStripMenuItem.Name = "EEPROM書き込み設定ToolStripMenuItem"
    Me.EEPROM書き込み設定ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
    Me.EEPROM書き込み設定ToolStripMenuItem.Text = "EEPROM書き込み設定"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(185, 6)
    '
    'デバッグToolStripMenuItem
    '
    Me.デバッグToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.デバッグ_SMDROM読込, Me.デバッグ_SMSバンク, Me.EEPROM24LC0124C0102読書})
    Me.デバッグToolStripMenuItem.Enabled = False
    Me.デバッグToolStripMenuItem.Name = "デバッグToolStripMenuItem"
    Me.デバッグToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
    Me.デバッグToolStripMenuItem.Text = "デバッグ"
    '
    'デバッグ_SMDROM読込
    '
    Me.デバッグ_SMDROM読込.Name = "デバッグ_SMDROM読込"
    Me.デバッグ_SMDROM読込.Size = New System.Drawing.Size(241, 22)
    Me.デバッグ_SMDROM読込.Text = "SMD ROM読込"
    '
    'デバッグ_SMSバンク
    '
    Me.デバッグ_SMSバンク.Name = "デバッグ_SMSバンク"
    Me.デバッグ_SMSバンク.Size = New System.Drawing.Size(241, 22)
    Me.デバッグ_SMSバンク.Text = "SMS バンク"
    '
    'EEPROM24LC0124C0102読書
    '
    Me.EEPROM24LC0124C0102読書.Name = "EEPROM24LC0124C0102読書"
    Me.EEPROM24LC0124C0102読書.Size = New System.Drawing.Size(241, 22)
    Me.EEPROM24LC0124C0102読書.Text = "EEPROM 24LC01・24C01/02 読書"
    '
    'スイッチ操作方法ToolStripMenuItem
    '
    Me.スイッチ操作方法ToolStripMenuItem.Name = "スイッチ操作方法ToolStripMenuItem"
    Me.スイッチ操作方法ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
    Me.スイッチ操作方法ToolStripMenuItem.Text = "操作手順"
    '
    'PIC32接続ToolStripMenuItem
    '
    Me.PIC32接続ToolStripMenuItem.Name = "PIC32接続ToolStripMenuItem"
    Me.PIC32接続ToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
    Me.PIC32接続ToolStripMenuItem.Text = "PIC32接続"
    '
    'PIC32切断ToolStripMenuItem
    '
    Me.PIC32切断ToolStripMenuItem.Enabled = False
    Me.PIC32切断ToolStripMenuItem.Name = "PIC32切断ToolStripMenuItem"
    Me.PIC32切断ToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
    Me.PIC32切断ToolStripMenuItem.Text = "PIC32切断"
    '
    'TabControl1
    '
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Location = New System.Drawing.Point(12, 27)
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(510, 242)
    Me.TabControl1.TabIndex = 34
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.GroupBox_自動)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(502, 216)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "自動"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'GroupBox_自動
    '
    Me.GroupBox_自動.Controls.Add(Me.GroupBox_ROM情報)
    Me.GroupBox_自動.Controls.Add(Me.GroupBox_RAM_自動)
    Me.GroupBox_自動.Controls.Add(Me.GroupBox_ROM_自動)
    Me.GroupBox_自動.Enabled = False
    Me.GroupBox_自動.Location = New System.Drawing.Point(3, 0)
    Me.GroupBox_自動.Name = "GroupBox_自動"
    Me.GroupBox_自動.Size = New System.Drawing.Size(494, 213)
    Me.GroupBox_自動.TabIndex = 50
    Me.GroupBox_自動.TabStop = False
    '
    'GroupBox_ROM情報
    '
    Me.GroupBox_ROM情報.Controls.Add(Me.Button_カートリッジ交換_自動)
    Me.GroupBox_ROM情報.Controls.Add(Me.Button_ROM情報)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_RAMSIZE)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_RAMTYPE)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_ROMSIZE)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_ハード)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_タイトル2)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label_タイトル1)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label7)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label4)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label3)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label16)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label14)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label20)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label19)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label9)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label8)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label2)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label6)
    Me.GroupBox_ROM情報.Controls.Add(Me.Label1)
    Me.GroupBox_ROM情報.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox_ROM情報.Location = New System.Drawing.Point(7, 9)
    Me.GroupBox_ROM情報.Name = "GroupBox_ROM情報"
    Me.GroupBox_ROM情報.Size = New System.Drawing.Size(480, 108)
    Me.GroupBox_ROM情報.TabIndex = 47
    Me.GroupBox_ROM情報.TabStop = False
    Me.GroupBox_ROM情報.Text = "ROM情報"
    '
    'Button_カートリッジ交換_自動
    '
    Me.Button_カートリッジ交換_自動.Enabled = False
    Me.Button_カートリッジ交換_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_カートリッジ交換_自動.Location = New System.Drawing.Point(268, 79)
    Me.Button_カートリッジ交換_自動.Name = "Button_カートリッジ交換_自動"
    Me.Button_カートリッジ交換_自動.Size = New System.Drawing.Size(100, 23)
    Me.Button_カートリッジ交換_自動.TabIndex = 11
    Me.Button_カートリッジ交換_自動.Text = "カートリッジ交換"
    Me.Button_カートリッジ交換_自動.UseVisualStyleBackColor = True
    '
    'Button_ROM情報
    '
    Me.Button_ROM情報.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_ROM情報.Location = New System.Drawing.Point(374, 79)
    Me.Button_ROM情報.Name = "Button_ROM情報"
    Me.Button_ROM情報.Size = New System.Drawing.Size(100, 23)
    Me.Button_ROM情報.TabIndex = 10
    Me.Button_ROM情報.Text = "ROM情報取得"
    Me.Button_ROM情報.UseVisualStyleBackColor = True
    '
    'Label_RAMSIZE
    '
    Me.Label_RAMSIZE.AutoSize = True
    Me.Label_RAMSIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_RAMSIZE.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_RAMSIZE.Location = New System.Drawing.Point(80, 89)
    Me.Label_RAMSIZE.Name = "Label_RAMSIZE"
    Me.Label_RAMSIZE.Size = New System.Drawing.Size(65, 12)
    Me.Label_RAMSIZE.TabIndex = 35
    Me.Label_RAMSIZE.Text = "----------"
    '
    'Label_RAMTYPE
    '
    Me.Label_RAMTYPE.AutoSize = True
    Me.Label_RAMTYPE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_RAMTYPE.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_RAMTYPE.Location = New System.Drawing.Point(80, 75)
    Me.Label_RAMTYPE.Name = "Label_RAMTYPE"
    Me.Label_RAMTYPE.Size = New System.Drawing.Size(65, 12)
    Me.Label_RAMTYPE.TabIndex = 35
    Me.Label_RAMTYPE.Text = "----------"
    '
    'Label_ROMSIZE
    '
    Me.Label_ROMSIZE.AutoSize = True
    Me.Label_ROMSIZE.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_ROMSIZE.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_ROMSIZE.Location = New System.Drawing.Point(80, 60)
    Me.Label_ROMSIZE.Name = "Label_ROMSIZE"
    Me.Label_ROMSIZE.Size = New System.Drawing.Size(65, 12)
    Me.Label_ROMSIZE.TabIndex = 35
    Me.Label_ROMSIZE.Text = "----------"
    '
    'Label_ハード
    '
    Me.Label_ハード.AutoSize = True
    Me.Label_ハード.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_ハード.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_ハード.Location = New System.Drawing.Point(80, 45)
    Me.Label_ハード.Name = "Label_ハード"
    Me.Label_ハード.Size = New System.Drawing.Size(65, 12)
    Me.Label_ハード.TabIndex = 35
    Me.Label_ハード.Text = "----------"
    '
    'Label_タイトル2
    '
    Me.Label_タイトル2.AutoSize = True
    Me.Label_タイトル2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_タイトル2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_タイトル2.Location = New System.Drawing.Point(80, 30)
    Me.Label_タイトル2.Name = "Label_タイトル2"
    Me.Label_タイトル2.Size = New System.Drawing.Size(65, 12)
    Me.Label_タイトル2.TabIndex = 35
    Me.Label_タイトル2.Text = "----------"
    Me.Label_タイトル2.UseMnemonic = False
    '
    'Label_タイトル1
    '
    Me.Label_タイトル1.AutoSize = True
    Me.Label_タイトル1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_タイトル1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_タイトル1.Location = New System.Drawing.Point(80, 15)
    Me.Label_タイトル1.Name = "Label_タイトル1"
    Me.Label_タイトル1.Size = New System.Drawing.Size(65, 12)
    Me.Label_タイトル1.TabIndex = 35
    Me.Label_タイトル1.Text = "----------"
    Me.Label_タイトル1.UseMnemonic = False
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(6, 45)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(41, 12)
    Me.Label7.TabIndex = 1
    Me.Label7.Text = "ハード"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(6, 75)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(59, 12)
    Me.Label4.TabIndex = 1
    Me.Label4.Text = "RAMタイプ"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(6, 90)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(59, 12)
    Me.Label3.TabIndex = 1
    Me.Label3.Text = "RAMサイズ"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label16.Location = New System.Drawing.Point(64, 45)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(17, 12)
    Me.Label16.TabIndex = 1
    Me.Label16.Text = "："
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(64, 30)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(17, 12)
    Me.Label14.TabIndex = 1
    Me.Label14.Text = "："
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label20.Location = New System.Drawing.Point(64, 89)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(17, 12)
    Me.Label20.TabIndex = 1
    Me.Label20.Text = "："
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label19.Location = New System.Drawing.Point(64, 75)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(17, 12)
    Me.Label19.TabIndex = 1
    Me.Label19.Text = "："
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(64, 60)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(17, 12)
    Me.Label9.TabIndex = 1
    Me.Label9.Text = "："
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(64, 15)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(17, 12)
    Me.Label8.TabIndex = 1
    Me.Label8.Text = "："
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(6, 60)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(59, 12)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "ROMサイズ"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(6, 30)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(59, 12)
    Me.Label6.TabIndex = 1
    Me.Label6.Text = "タイトル2"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(6, 15)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(59, 12)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "タイトル1"
    '
    'GroupBox_RAM_自動
    '
    Me.GroupBox_RAM_自動.Controls.Add(Me.CheckBox_ダンプ表示_自動)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Button_RAM読み込み_自動)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Button_RAM書き込み_自動)
    Me.GroupBox_RAM_自動.Controls.Add(Me.CheckBox_保存_自動)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Label15)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Label_W_CRC_自動)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Label5)
    Me.GroupBox_RAM_自動.Controls.Add(Me.Label_R_CRC_自動)
    Me.GroupBox_RAM_自動.Enabled = False
    Me.GroupBox_RAM_自動.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox_RAM_自動.Location = New System.Drawing.Point(250, 120)
    Me.GroupBox_RAM_自動.Name = "GroupBox_RAM_自動"
    Me.GroupBox_RAM_自動.Size = New System.Drawing.Size(237, 85)
    Me.GroupBox_RAM_自動.TabIndex = 49
    Me.GroupBox_RAM_自動.TabStop = False
    Me.GroupBox_RAM_自動.Text = "セーブデータ"
    '
    'CheckBox_ダンプ表示_自動
    '
    Me.CheckBox_ダンプ表示_自動.AutoSize = True
    Me.CheckBox_ダンプ表示_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CheckBox_ダンプ表示_自動.Location = New System.Drawing.Point(188, 13)
    Me.CheckBox_ダンプ表示_自動.Name = "CheckBox_ダンプ表示_自動"
    Me.CheckBox_ダンプ表示_自動.Size = New System.Drawing.Size(51, 16)
    Me.CheckBox_ダンプ表示_自動.TabIndex = 41
    Me.CheckBox_ダンプ表示_自動.Text = "ダンプ"
    Me.CheckBox_ダンプ表示_自動.UseVisualStyleBackColor = True
    '
    'Button_RAM読み込み_自動
    '
    Me.Button_RAM読み込み_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_RAM読み込み_自動.Location = New System.Drawing.Point(131, 32)
    Me.Button_RAM読み込み_自動.Name = "Button_RAM読み込み_自動"
    Me.Button_RAM読み込み_自動.Size = New System.Drawing.Size(100, 23)
    Me.Button_RAM読み込み_自動.TabIndex = 31
    Me.Button_RAM読み込み_自動.Text = "読込"
    Me.Button_RAM読み込み_自動.UseVisualStyleBackColor = True
    '
    'Button_RAM書き込み_自動
    '
    Me.Button_RAM書き込み_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_RAM書き込み_自動.Location = New System.Drawing.Point(131, 56)
    Me.Button_RAM書き込み_自動.Name = "Button_RAM書き込み_自動"
    Me.Button_RAM書き込み_自動.Size = New System.Drawing.Size(100, 23)
    Me.Button_RAM書き込み_自動.TabIndex = 33
    Me.Button_RAM書き込み_自動.Text = "書込"
    Me.Button_RAM書き込み_自動.UseVisualStyleBackColor = True
    '
    'CheckBox_保存_自動
    '
    Me.CheckBox_保存_自動.AutoSize = True
    Me.CheckBox_保存_自動.Checked = True
    Me.CheckBox_保存_自動.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBox_保存_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CheckBox_保存_自動.Location = New System.Drawing.Point(134, 13)
    Me.CheckBox_保存_自動.Name = "CheckBox_保存_自動"
    Me.CheckBox_保存_自動.Size = New System.Drawing.Size(48, 16)
    Me.CheckBox_保存_自動.TabIndex = 32
    Me.CheckBox_保存_自動.Text = "保存"
    Me.CheckBox_保存_自動.UseVisualStyleBackColor = True
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(30, 37)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(41, 12)
    Me.Label15.TabIndex = 39
    Me.Label15.Text = "CRC32:"
    '
    'Label_W_CRC_自動
    '
    Me.Label_W_CRC_自動.AutoSize = True
    Me.Label_W_CRC_自動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_W_CRC_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_W_CRC_自動.Location = New System.Drawing.Point(73, 61)
    Me.Label_W_CRC_自動.Name = "Label_W_CRC_自動"
    Me.Label_W_CRC_自動.Size = New System.Drawing.Size(53, 12)
    Me.Label_W_CRC_自動.TabIndex = 40
    Me.Label_W_CRC_自動.Text = "--------"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(30, 61)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(41, 12)
    Me.Label5.TabIndex = 39
    Me.Label5.Text = "CRC32:"
    '
    'Label_R_CRC_自動
    '
    Me.Label_R_CRC_自動.AutoSize = True
    Me.Label_R_CRC_自動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_R_CRC_自動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_R_CRC_自動.Location = New System.Drawing.Point(73, 37)
    Me.Label_R_CRC_自動.Name = "Label_R_CRC_自動"
    Me.Label_R_CRC_自動.Size = New System.Drawing.Size(53, 12)
    Me.Label_R_CRC_自動.TabIndex = 40
    Me.Label_R_CRC_自動.Text = "--------"
    '
    'GroupBox_ROM_自動
    '
    Me.GroupBox_ROM_自動.Controls.Add(Me.Button_ROM_READ)
    Me.GroupBox_ROM_自動.Controls.Add(Me.RadioButton_自動_拡張子SMD)
    Me.GroupBox_ROM_自動.Controls.Add(Me.RadioButton_自動_拡張子BIN)
    Me.GroupBox_ROM_自動.Enabled = False
    Me.GroupBox_ROM_自動.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox_ROM_自動.Location = New System.Drawing.Point(7, 120)
    Me.GroupBox_ROM_自動.Name = "GroupBox_ROM_自動"
    Me.GroupBox_ROM_自動.Size = New System.Drawing.Size(237, 85)
    Me.GroupBox_ROM_自動.TabIndex = 48
    Me.GroupBox_ROM_自動.TabStop = False
    Me.GroupBox_ROM_自動.Text = "ROM"
    '
    'Button_ROM_READ
    '
    Me.Button_ROM_READ.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_ROM_READ.Location = New System.Drawing.Point(131, 56)
    Me.Button_ROM_READ.Name = "Button_ROM_READ"
    Me.Button_ROM_READ.Size = New System.Drawing.Size(100, 23)
    Me.Button_ROM_READ.TabIndex = 23
    Me.Button_ROM_READ.Text = "吸い出し"
    Me.Button_ROM_READ.UseVisualStyleBackColor = True
    '
    'RadioButton_自動_拡張子SMD
    '
    Me.RadioButton_自動_拡張子SMD.AutoSize = True
    Me.RadioButton_自動_拡張子SMD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.RadioButton_自動_拡張子SMD.ForeColor = System.Drawing.SystemColors.ControlText
    Me.RadioButton_自動_拡張子SMD.Location = New System.Drawing.Point(64, 59)
    Me.RadioButton_自動_拡張子SMD.Name = "RadioButton_自動_拡張子SMD"
    Me.RadioButton_自動_拡張子SMD.Size = New System.Drawing.Size(41, 16)
    Me.RadioButton_自動_拡張子SMD.TabIndex = 22
    Me.RadioButton_自動_拡張子SMD.Text = "smd"
    Me.RadioButton_自動_拡張子SMD.UseVisualStyleBackColor = True
    '
    'RadioButton_自動_拡張子BIN
    '
    Me.RadioButton_自動_拡張子BIN.AutoSize = True
    Me.RadioButton_自動_拡張子BIN.Checked = True
    Me.RadioButton_自動_拡張子BIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.RadioButton_自動_拡張子BIN.ForeColor = System.Drawing.SystemColors.ControlText
    Me.RadioButton_自動_拡張子BIN.Location = New System.Drawing.Point(17, 59)
    Me.RadioButton_自動_拡張子BIN.Name = "RadioButton_自動_拡張子BIN"
    Me.RadioButton_自動_拡張子BIN.Size = New System.Drawing.Size(41, 16)
    Me.RadioButton_自動_拡張子BIN.TabIndex = 21
    Me.RadioButton_自動_拡張子BIN.TabStop = True
    Me.RadioButton_自動_拡張子BIN.Text = "bin"
    Me.RadioButton_自動_拡張子BIN.UseVisualStyleBackColor = True
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.GroupBox_手動)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage3.Size = New System.Drawing.Size(502, 216)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "手動"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'GroupBox_手動
    '
    Me.GroupBox_手動.Controls.Add(Me.Button_カートリッジ交換_手動)
    Me.GroupBox_手動.Controls.Add(Me.GroupBox_ROM_手動)
    Me.GroupBox_手動.Controls.Add(Me.Button_カートリッジセットOK)
    Me.GroupBox_手動.Controls.Add(Me.GroupBox_RAM_手動)
    Me.GroupBox_手動.Location = New System.Drawing.Point(3, 0)
    Me.GroupBox_手動.Name = "GroupBox_手動"
    Me.GroupBox_手動.Size = New System.Drawing.Size(494, 213)
    Me.GroupBox_手動.TabIndex = 46
    Me.GroupBox_手動.TabStop = False
    '
    'Button_カートリッジ交換_手動
    '
    Me.Button_カートリッジ交換_手動.Enabled = False
    Me.Button_カートリッジ交換_手動.Location = New System.Drawing.Point(255, 45)
    Me.Button_カートリッジ交換_手動.Name = "Button_カートリッジ交換_手動"
    Me.Button_カートリッジ交換_手動.Size = New System.Drawing.Size(110, 23)
    Me.Button_カートリッジ交換_手動.TabIndex = 43
    Me.Button_カートリッジ交換_手動.Text = "カートリッジ交換"
    Me.Button_カートリッジ交換_手動.UseVisualStyleBackColor = True
    '
    'GroupBox_ROM_手動
    '
    Me.GroupBox_ROM_手動.Controls.Add(Me.ComboBox_手動_読み込み方法)
    Me.GroupBox_ROM_手動.Controls.Add(Me.RadioButton_手動_拡張子32X)
    Me.GroupBox_ROM_手動.Controls.Add(Me.RadioButton_手動_拡張子SMD)
    Me.GroupBox_ROM_手動.Controls.Add(Me.RadioButton_手動_拡張子BIN)
    Me.GroupBox_ROM_手動.Controls.Add(Me.ComboBox_手動_ROMサイズ)
    Me.GroupBox_ROM_手動.Controls.Add(Me.Label17)
    Me.GroupBox_ROM_手動.Controls.Add(Me.Label18)
    Me.GroupBox_ROM_手動.Controls.Add(Me.Label10)
    Me.GroupBox_ROM_手動.Controls.Add(Me.Button_ROM吸い出し_手動)
    Me.GroupBox_ROM_手動.Enabled = False
    Me.GroupBox_ROM_手動.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox_ROM_手動.Location = New System.Drawing.Point(7, 85)
    Me.GroupBox_ROM_手動.Name = "GroupBox_ROM_手動"
    Me.GroupBox_ROM_手動.Size = New System.Drawing.Size(237, 121)
    Me.GroupBox_ROM_手動.TabIndex = 41
    Me.GroupBox_ROM_手動.TabStop = False
    Me.GroupBox_ROM_手動.Text = "ROM"
    '
    'ComboBox_手動_読み込み方法
    '
    Me.ComboBox_手動_読み込み方法.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBox_手動_読み込み方法.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ComboBox_手動_読み込み方法.FormattingEnabled = True
    Me.ComboBox_手動_読み込み方法.Location = New System.Drawing.Point(46, 16)
    Me.ComboBox_手動_読み込み方法.Name = "ComboBox_手動_読み込み方法"
    Me.ComboBox_手動_読み込み方法.Size = New System.Drawing.Size(185, 20)
    Me.ComboBox_手動_読み込み方法.TabIndex = 5
    '
    'RadioButton_手動_拡張子32X
    '
    Me.RadioButton_手動_拡張子32X.AutoSize = True
    Me.RadioButton_手動_拡張子32X.ForeColor = System.Drawing.SystemColors.ControlText
    Me.RadioButton_手動_拡張子32X.Location = New System.Drawing.Point(111, 69)
    Me.RadioButton_手動_拡張子32X.Name = "RadioButton_手動_拡張子32X"
    Me.RadioButton_手動_拡張子32X.Size = New System.Drawing.Size(41, 16)
    Me.RadioButton_手動_拡張子32X.TabIndex = 4
    Me.RadioButton_手動_拡張子32X.Text = "32x"
    Me.RadioButton_手動_拡張子32X.UseVisualStyleBackColor = True
    '
    'RadioButton_手動_拡張子SMD
    '
    Me.RadioButton_手動_拡張子SMD.AutoSize = True
    Me.RadioButton_手動_拡張子SMD.ForeColor = System.Drawing.SystemColors.ControlText
    Me.RadioButton_手動_拡張子SMD.Location = New System.Drawing.Point(158, 69)
    Me.RadioButton_手動_拡張子SMD.Name = "RadioButton_手動_拡張子SMD"
    Me.RadioButton_手動_拡張子SMD.Size = New System.Drawing.Size(44, 16)
    Me.RadioButton_手動_拡張子SMD.TabIndex = 4
    Me.RadioButton_手動_拡張子SMD.Text = "smd"
    Me.RadioButton_手動_拡張子SMD.UseVisualStyleBackColor = True
    '
    'RadioButton_手動_拡張子BIN
    '
    Me.RadioButton_手動_拡張子BIN.AutoSize = True
    Me.RadioButton_手動_拡張子BIN.Checked = True
    Me.RadioButton_手動_拡張子BIN.ForeColor = System.Drawing.SystemColors.ControlText
    Me.RadioButton_手動_拡張子BIN.Location = New System.Drawing.Point(67, 69)
    Me.RadioButton_手動_拡張子BIN.Name = "RadioButton_手動_拡張子BIN"
    Me.RadioButton_手動_拡張子BIN.Size = New System.Drawing.Size(38, 16)
    Me.RadioButton_手動_拡張子BIN.TabIndex = 4
    Me.RadioButton_手動_拡張子BIN.TabStop = True
    Me.RadioButton_手動_拡張子BIN.Text = "bin"
    Me.RadioButton_手動_拡張子BIN.UseVisualStyleBackColor = True
    '
    'ComboBox_手動_ROMサイズ
    '
    Me.ComboBox_手動_ROMサイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBox_手動_ROMサイズ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ComboBox_手動_ROMサイズ.FormattingEnabled = True
    Me.ComboBox_手動_ROMサイズ.Location = New System.Drawing.Point(46, 42)
    Me.ComboBox_手動_ROMサイズ.Name = "ComboBox_手動_ROMサイズ"
    Me.ComboBox_手動_ROMサイズ.Size = New System.Drawing.Size(185, 20)
    Me.ComboBox_手動_ROMサイズ.TabIndex = 2
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Location = New System.Drawing.Point(6, 71)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(55, 12)
    Me.Label17.TabIndex = 1
    Me.Label17.Text = "フォーマット"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label18.Location = New System.Drawing.Point(6, 20)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(29, 12)
    Me.Label18.TabIndex = 1
    Me.Label18.Text = "読込"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(6, 45)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(34, 12)
    Me.Label10.TabIndex = 1
    Me.Label10.Text = "サイズ"
    '
    'Button_ROM吸い出し_手動
    '
    Me.Button_ROM吸い出し_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_ROM吸い出し_手動.Location = New System.Drawing.Point(121, 93)
    Me.Button_ROM吸い出し_手動.Name = "Button_ROM吸い出し_手動"
    Me.Button_ROM吸い出し_手動.Size = New System.Drawing.Size(110, 23)
    Me.Button_ROM吸い出し_手動.TabIndex = 3
    Me.Button_ROM吸い出し_手動.Text = "吸い出し"
    Me.Button_ROM吸い出し_手動.UseVisualStyleBackColor = True
    '
    'Button_カートリッジセットOK
    '
    Me.Button_カートリッジセットOK.Location = New System.Drawing.Point(371, 45)
    Me.Button_カートリッジセットOK.Name = "Button_カートリッジセットOK"
    Me.Button_カートリッジセットOK.Size = New System.Drawing.Size(110, 23)
    Me.Button_カートリッジセットOK.TabIndex = 44
    Me.Button_カートリッジセットOK.Text = "カートリッジセットOK"
    Me.Button_カートリッジセットOK.UseVisualStyleBackColor = True
    '
    'GroupBox_RAM_手動
    '
    Me.GroupBox_RAM_手動.Controls.Add(Me.CheckBox_ダンプ表示_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.CheckBox_SAVE_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Label11)
    Me.GroupBox_RAM_手動.Controls.Add(Me.ComboBox_手動_RAMサイズ)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Label13)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Button_セーブ読込_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Label_W_CRC_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Button_セーブ書込_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Label_R_CRC_手動)
    Me.GroupBox_RAM_手動.Controls.Add(Me.Label12)
    Me.GroupBox_RAM_手動.Enabled = False
    Me.GroupBox_RAM_手動.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox_RAM_手動.Location = New System.Drawing.Point(250, 85)
    Me.GroupBox_RAM_手動.Name = "GroupBox_RAM_手動"
    Me.GroupBox_RAM_手動.Size = New System.Drawing.Size(237, 121)
    Me.GroupBox_RAM_手動.TabIndex = 42
    Me.GroupBox_RAM_手動.TabStop = False
    Me.GroupBox_RAM_手動.Text = "セーブデータ"
    '
    'CheckBox_ダンプ表示_手動
    '
    Me.CheckBox_ダンプ表示_手動.AutoSize = True
    Me.CheckBox_ダンプ表示_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CheckBox_ダンプ表示_手動.Location = New System.Drawing.Point(185, 45)
    Me.CheckBox_ダンプ表示_手動.Name = "CheckBox_ダンプ表示_手動"
    Me.CheckBox_ダンプ表示_手動.Size = New System.Drawing.Size(51, 16)
    Me.CheckBox_ダンプ表示_手動.TabIndex = 42
    Me.CheckBox_ダンプ表示_手動.Text = "ダンプ"
    Me.CheckBox_ダンプ表示_手動.UseVisualStyleBackColor = True
    '
    'CheckBox_SAVE_手動
    '
    Me.CheckBox_SAVE_手動.AutoSize = True
    Me.CheckBox_SAVE_手動.Checked = True
    Me.CheckBox_SAVE_手動.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBox_SAVE_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CheckBox_SAVE_手動.Location = New System.Drawing.Point(131, 45)
    Me.CheckBox_SAVE_手動.Name = "CheckBox_SAVE_手動"
    Me.CheckBox_SAVE_手動.Size = New System.Drawing.Size(48, 16)
    Me.CheckBox_SAVE_手動.TabIndex = 41
    Me.CheckBox_SAVE_手動.Text = "保存"
    Me.CheckBox_SAVE_手動.UseVisualStyleBackColor = True
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(6, 20)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(66, 12)
    Me.Label11.TabIndex = 1
    Me.Label11.Text = "タイプ/サイズ"
    '
    'ComboBox_手動_RAMサイズ
    '
    Me.ComboBox_手動_RAMサイズ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBox_手動_RAMサイズ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ComboBox_手動_RAMサイズ.FormattingEnabled = True
    Me.ComboBox_手動_RAMサイズ.Location = New System.Drawing.Point(78, 17)
    Me.ComboBox_手動_RAMサイズ.Name = "ComboBox_手動_RAMサイズ"
    Me.ComboBox_手動_RAMサイズ.Size = New System.Drawing.Size(153, 20)
    Me.ComboBox_手動_RAMサイズ.TabIndex = 2
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(15, 98)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(41, 12)
    Me.Label13.TabIndex = 40
    Me.Label13.Text = "CRC32:"
    '
    'Button_セーブ読込_手動
    '
    Me.Button_セーブ読込_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_セーブ読込_手動.Location = New System.Drawing.Point(121, 64)
    Me.Button_セーブ読込_手動.Name = "Button_セーブ読込_手動"
    Me.Button_セーブ読込_手動.Size = New System.Drawing.Size(110, 23)
    Me.Button_セーブ読込_手動.TabIndex = 3
    Me.Button_セーブ読込_手動.Text = "読込"
    Me.Button_セーブ読込_手動.UseVisualStyleBackColor = True
    '
    'Label_W_CRC_手動
    '
    Me.Label_W_CRC_手動.AutoSize = True
    Me.Label_W_CRC_手動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_W_CRC_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_W_CRC_手動.Location = New System.Drawing.Point(62, 98)
    Me.Label_W_CRC_手動.Name = "Label_W_CRC_手動"
    Me.Label_W_CRC_手動.Size = New System.Drawing.Size(53, 12)
    Me.Label_W_CRC_手動.TabIndex = 40
    Me.Label_W_CRC_手動.Text = "--------"
    '
    'Button_セーブ書込_手動
    '
    Me.Button_セーブ書込_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Button_セーブ書込_手動.Location = New System.Drawing.Point(121, 93)
    Me.Button_セーブ書込_手動.Name = "Button_セーブ書込_手動"
    Me.Button_セーブ書込_手動.Size = New System.Drawing.Size(110, 23)
    Me.Button_セーブ書込_手動.TabIndex = 3
    Me.Button_セーブ書込_手動.Text = "書込"
    Me.Button_セーブ書込_手動.UseVisualStyleBackColor = True
    '
    'Label_R_CRC_手動
    '
    Me.Label_R_CRC_手動.AutoSize = True
    Me.Label_R_CRC_手動.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label_R_CRC_手動.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label_R_CRC_手動.Location = New System.Drawing.Point(62, 69)
    Me.Label_R_CRC_手動.Name = "Label_R_CRC_手動"
    Me.Label_R_CRC_手動.Size = New System.Drawing.Size(53, 12)
    Me.Label_R_CRC_手動.TabIndex = 40
    Me.Label_R_CRC_手動.Text = "--------"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label12.Location = New System.Drawing.Point(15, 69)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(41, 12)
    Me.Label12.TabIndex = 40
    Me.Label12.Text = "CRC32:"
    '
    'ProgressBar1
    '
    Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ProgressBar1.Location = New System.Drawing.Point(12, 441)
    Me.ProgressBar1.Name = "ProgressBar1"
    Me.ProgressBar1.Size = New System.Drawing.Size(510, 12)
    Me.ProgressBar1.TabIndex = 33
    '
    'ListView1
    '
    Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
    Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
    Me.ListView1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.ListView1.Location = New System.Drawing.Point(12, 271)
    Me.ListView1.Name = "ListView1"
    Me.ListView1.Size = New System.Drawing.Size(510, 164)
    Me.ListView1.TabIndex = 32
    Me.ListView1.UseCompatibleStateImageBehavior = False
    Me.ListView1.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "ログ (クリア：右クリック)"
    Me.ColumnHeader1.Width = 470
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ログクリアToolStripMenuItem1})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(119, 26)
    '
    'ログクリアToolStripMenuItem1
    '
    Me.ログクリアToolStripMenuItem1.Name = "ログクリアToolStripMenuItem1"
    Me.ログクリアToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
    Me.ログクリアToolStripMenuItem1.Text = "ログクリア"
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(534, 461)
    Me.Controls.Add(Me.TabControl1)
    Me.Controls.Add(Me.ProgressBar1)
    Me.Controls.Add(Me.ListView1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MaximumSize = New System.Drawing.Size(550, 1000)
    Me.MinimumSize = New System.Drawing.Size(550, 380)
    Me.Name = "Form1"
    Me.Text = "MD吸い出し2  for PIC32 [V1.02]"
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    Me.GroupBox_自動.ResumeLayout(False)
    Me.GroupBox_ROM情報.ResumeLayout(False)
    Me.GroupBox_ROM情報.PerformLayout()
    Me.GroupBox_RAM_自動.ResumeLayout(False)
    Me.GroupBox_RAM_自動.PerformLayout()
    Me.GroupBox_ROM_自動.ResumeLayout(False)
    Me.GroupBox_ROM_自動.PerformLayout()
    Me.TabPage3.ResumeLayout(False)
    Me.GroupBox_手動.ResumeLayout(False)
    Me.GroupBox_ROM_手動.ResumeLayout(False)
    Me.GroupBox_ROM_手動.PerformLayout()
    Me.GroupBox_RAM_手動.ResumeLayout(False)
    Me.GroupBox_RAM_手動.PerformLayout()
    Me.ContextMenuStrip1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub

#End Region

End Class
