' Main window that drives a USB-connected cartridge reader through DLL calls. Loading the form
' refuses a second running copy, runs two table setup routines, publishes the form and its log
' list through shared variables, and fills the manual-read combo boxes. Connecting opens the
' device handle and enables the read groups. Disconnecting, closing the form and application exit
' each close the handle, and the shared flag オープンＳＷ keeps that close from running twice. The ROM
' information button reads the start of the cartridge, checks its header bytes, picks a hardware
' label and hands off to one of two info routines.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim 初期設定完了 As Integer
    Dim DB_TITLE1 As String
    Dim DB_TITLE2 As String
    Dim DB_ROM_SIZE As Integer
    Dim DB_SAVE_SIZE As Integer
    Dim DB_SAVE_TYPE As Integer
    ''' <summary>
    ''' Set only by Button_ROM情報_Click, to one of five labels or "?".
    ''' </summary>
    Dim GAME_HARD As String
    Dim CART_TYPE As Byte
    Dim EEPROM_ERR As Boolean
    Dim DB_SUM As Integer
    Dim ロックオン As Boolean

    Dim SUM_NG As Boolean
    ''' <summary>
    ''' A 5 by 2 string array, indexes 0 to 4 and 0 to 1.
    ''' </summary>
    Dim D_TITLE(4, 1) As String
    Dim H_SUM As String

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents デバッグ_SMSバンク As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ログクリアToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EEPROM24LC0124C0102読書 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EEPROM書き込み設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_タイトル1 As System.Windows.Forms.Label
    Friend WithEvents Label_タイトル2 As System.Windows.Forms.Label
    Friend WithEvents Label_ハード As System.Windows.Forms.Label
    Friend WithEvents Label_ROMSIZE As System.Windows.Forms.Label
    Friend WithEvents Label_RAMTYPE As System.Windows.Forms.Label
    Friend WithEvents Label_RAMSIZE As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_自動 As GroupBox
    Friend WithEvents GroupBox_手動 As GroupBox

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "  Form1_Load"
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Counts every running process of this executable, the current one included, so a
            ' result above 1 means another copy is already running.
            If 同名プロセス数() > 1 Then
                MessageBox.Show(Me, "多重起動はできません。", "ＲＡＭツール", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
                Exit Sub
            End If
            メイン_HDL = Me
            表示１６進文字列テーブル初期設定()
            表示文字列テーブル初期設定()
            LIST1 = ListView1
            初期設定完了 = 1
            ComboBox_手動_読み込み方法.Items.Add("ノーマル")
            ComboBox_手動_読み込み方法.Items.Add("特殊2[A20:H D00:H CLK:L->H]")
            ComboBox_手動_読み込み方法.Items.Add("特殊3[A20:H D00:L CLK:L->H]")
            ComboBox_手動_読み込み方法.Items.Add("特殊6[SVP]")
            ComboBox_手動_読み込み方法.SelectedIndex = 0
            ' There are 19 sizes, in 128 Kbyte steps up to 768 Kbyte and then in 256 Kbyte steps.
            ' Each Mbit figure is Kbyte × 8 / 1024, so 1024 Kbyte gives 8 Mbit. Index 0 selects
            ' the smallest size.
            ComboBox_手動_ROMサイズ.Items.Add(" 128 Kbyte ( 1 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add(" 256 Kbyte ( 2 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add(" 384 Kbyte ( 3 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add(" 512 Kbyte ( 4 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add(" 640 Kbyte ( 5 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add(" 768 Kbyte ( 6 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("1024 Kbyte ( 8 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("1280 Kbyte (10 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("1536 Kbyte (12 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("1792 Kbyte (14 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("2048 Kbyte (16 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("2304 Kbyte (18 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("2560 Kbyte (20 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("2816 Kbyte (22 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("3072 Kbyte (24 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("3328 Kbyte (26 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("3584 Kbyte (28 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("3840 Kbyte (30 Mbit)")
            ComboBox_手動_ROMサイズ.Items.Add("4096 Kbyte (32 Mbit)")
            ComboBox_手動_ROMサイズ.SelectedIndex = 0
            ' The six save-memory choices start at index 0.
            ComboBox_手動_RAMサイズ.Items.Add("MD  SRAM      8 Kbyte")
            ComboBox_手動_RAMサイズ.Items.Add("MD  SRAM     32 Kbyte")
            ComboBox_手動_RAMサイズ.Items.Add("MD  FRAM    512  byte")
            ComboBox_手動_RAMサイズ.Items.Add("32X FRAM    512  byte")
            ComboBox_手動_RAMサイズ.Items.Add("MD  EEPROM　128  byte")
            ComboBox_手動_RAMサイズ.Items.Add("BACKUP RAM　　1  Mbit")
            ComboBox_手動_RAMサイズ.SelectedIndex = 0
        Catch ex As Exception
            ' After any failure during setup, the form stays open but the exit handler below is
            ' never registered.
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Registered only after setup succeeds. The duplicate-instance path returns earlier, so it
        ' skips this too.
        AddHandler Application.ApplicationExit, AddressOf Application_ApplicationExit
    End Sub
#End Region
#Region "  Application_ApplicationExit"
    Private Sub Application_ApplicationExit(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '終了処理（フォーム遷移を除く）を記述。
        If オープンＳＷ = 1 Then
            DLL_USB_CLOSE(CUSB_HANDLE)
            オープンＳＷ = 0
        End If
        ' Unhooks itself so the static ApplicationExit event keeps no reference to this form.
        RemoveHandler Application.ApplicationExit, AddressOf Application_ApplicationExit
    End Sub
#End Region
#Region " PIC32接続ToolStripMenu"
    Private Sub PIC32接続ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PIC32接続ToolStripMenuItem.Click
        ' Declares 17 bytes, indexes 0 to 16, which start at zero. Only the first five are written
        ' below.
        Dim USB_LANGID(16) As Byte
        Dim STR_DATE1 As String
        ' The "mmss" format gives the current minutes and seconds as four digits. For example,
        ' 12:34:56 gives "3456".
        STR_DATE1 = Format(Now(), "mmss")
        If オープンＳＷ = 1 Then
            System.Media.SystemSounds.Beep.Play()
            ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を既に使用中です"))
            Exit Sub
        End If
        ' Each digit character becomes a byte value from 0 to 9. With "3456" the bytes are 3, 4,
        ' 5, 6, and the terminating 0 follows.
        USB_LANGID(0) = CByte(Mid(STR_DATE1, 1, 1))
        USB_LANGID(1) = CByte(Mid(STR_DATE1, 2, 1))
        USB_LANGID(2) = CByte(Mid(STR_DATE1, 3, 1))
        USB_LANGID(3) = CByte(Mid(STR_DATE1, 4, 1))
        USB_LANGID(4) = 0
        CUSB_HANDLE = 0
        ' A return of 0 means the device opened. The handle is passed by reference and is reset to
        ' 0 just before the call.
        If DLL_USB_INIT(CUSB_HANDLE, fw_bin_DEF.fw_bin_HEX, USB_LANGID) = 0 Then
            メッセージ = "ＰＩＣ３２ＵＳＢ装置使用出来ます"
            オープンＳＷ = 1
            ' The read groups are enabled only after a successful open, and disconnect disables
            ' them again.
            PIC32接続ToolStripMenuItem.Enabled = False
            PIC32切断ToolStripMenuItem.Enabled = True
            オプションToolStripMenuItem.Enabled = True
            GroupBox_自動.Enabled = True
            GroupBox_手動.Enabled = True
        Else
            System.Media.SystemSounds.Beep.Play()
            ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置を使用できません"))
            ' Returns before the device setup calls, because there is no open handle to use.
            Exit Sub
        End If
        カメレオン初期設定()
        カメレオン入出力ポート設定(&HF1)
        LIST_MSG(メッセージ)
        LIST_MSG("")
    End Sub
#End Region
#Region " PIC32切断ToolStripMenu"
    Private Sub PIC32切断ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PIC32切断ToolStripMenuItem.Click
        If オープンＳＷ = 0 Then
            ListView1.Items.Add(New ListViewItem("ＰＩＣ３２ＵＳＢ装置は使用中ではありません"))
            System.Media.SystemSounds.Beep.Play()
            Exit Sub
        End If
        ' On failure the flag stays 1 and the controls stay enabled, so the user can try again.
        If DLL_USB_CLOSE(CUSB_HANDLE) = 0 Then
            メッセージ = "ＰＩＣ３２ＵＳＢ装置使用を終了しました"
            オープンＳＷ = 0
            PIC32接続ToolStripMenuItem.Enabled = True
            PIC32切断ToolStripMenuItem.Enabled = False
            GroupBox_自動.Enabled = False
            GroupBox_手動.Enabled = False
        Else
            メッセージ = "ＰＩＣ３２ＵＳＢ装置を使用を終了出来ません"
            System.Media.SystemSounds.Beep.Play()
        End If
        LIST_MSG(メッセージ)
        LIST_MSG("")
    End Sub
#End Region
#Region "  Form1_FormClosing"
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' While writing is in progress, the close is cancelled unless the user confirms a forced
        ' exit.
        If 書込中SW = 1 Then
            MsgBox("現在書き込み中なので終了できません。" & vbCrLf &
             "書込み中止ボタンを押して書き込みが終了してから終了させてください")
            If MessageBox.Show("現在書き込み中なので終了できません。" & vbCr &
                               "強制終了しますか?",
                               "書込み中止",
               MessageBoxButtons.YesNo) = DialogResult.Yes Then
                MsgBox("強制終了しますので、吸出し機本体はＵＳＢケーブルから抜いて、起動後再接続して下さい。")
                ' Environment.Exit ends the process at once, so the handle close in the Else
                ' branch never runs. The message tells the user to reconnect the unit.
                Environment.Exit(10)
            End If
            ' Reached only when the user answers No.
            e.Cancel = True ' 終了処理をキャンセルする
        Else
            ' Closes the handle here and clears the flag, so Application_ApplicationExit skips a
            ' second close.
            If オープンＳＷ = 1 Then
                DLL_USB_CLOSE(CUSB_HANDLE)
                オープンＳＷ = 0
            End If
        End If
    End Sub
#End Region
#Region "  EEPROM書き込み設定ToolStripMenuItem_Click"
    Private Sub EEPROM書き込み設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EEPROM書き込み設定ToolStripMenuItem.Click
        Dim EEPROM書き込み設定1 As EEPROM書き込み設定
        EEPROM書き込み設定1 = New EEPROM書き込み設定()
        ' Opened modally with this form as owner. Execution resumes after the dialog is dismissed.
        EEPROM書き込み設定1.ShowDialog(Me)
    End Sub
#End Region
#Region "  デバッグ_SMDROM読込_Click"
    Private Sub デバッグ_SMDROM読込_Click(sender As Object, e As EventArgs) Handles デバッグ_SMDROM読込.Click
        My.Forms.SMDデバッグ.Show()
    End Sub
#End Region
#Region "  デバッグ_SMSバンク_Click"
    Private Sub デバッグ_SMSバンク_Click(sender As Object, e As EventArgs) Handles デバッグ_SMSバンク.Click
        My.Forms.SMSデバッグ.Show()
    End Sub
#End Region
#Region "  EEPROM24LC0124C0102読書_Click"
    Private Sub EEPROM24LC0124C0102読書_Click(sender As Object, e As EventArgs) Handles EEPROM24LC0124C0102読書.Click
        My.Forms.EEPROM読書.Show()
    End Sub
#End Region
#Region "  スイッチ操作方法ToolStripMenuItem_Click"
    Private Sub スイッチ操作方法ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles スイッチ操作方法ToolStripMenuItem.Click
        My.Forms.操作手順.Show()
    End Sub
#End Region
#Region "  ログクリアToolStripMenuItem1_Click"
    Private Sub ログクリアToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ログクリアToolStripMenuItem1.Click
        ListView1.Items.Clear()
    End Sub
#End Region
#Region "  Button_ROM情報_Click"
    Private Sub Button_ROM情報_Click(sender As Object, e As EventArgs) Handles Button_ROM情報.Click
        カメレオン入出力ポート設定(&HDE)
        カメレオン制御ポート設定(&HF9)
        ' Reads 16384 bytes starting at address 0 into ReadData. SMD_BIN runs before the header
        ' bytes are inspected.
        MD_ROM_READ_SMD_4000(0, 16384, False)
        SMD_BIN()
        ' AndAlso binds tighter than OrElse, so this is true when the four ASCII bytes are found
        ' at offset 256 or at offset 257. That tolerates a one-byte shift in the header.
        If ReadData(256) = &H53 AndAlso ReadData(257) = &H45 AndAlso ReadData(258) = &H47 AndAlso ReadData(259) = &H41 _
        OrElse ReadData(257) = &H53 AndAlso ReadData(258) = &H45 AndAlso ReadData(259) = &H47 AndAlso ReadData(260) = &H41 Then
            ' The three-byte hardware tag is checked at offset 261, or at 262 for the shifted
            ' layout. A tag that matches none of the three cases gives "?".
            If ReadData(261) = &H4D AndAlso ReadData(262) = &H45 AndAlso ReadData(263) = &H47 _
            OrElse ReadData(262) = &H4D AndAlso ReadData(263) = &H45 AndAlso ReadData(264) = &H47 Then
                GAME_HARD = "MEGA DRIVE"
            ElseIf ReadData(261) = &H47 AndAlso ReadData(262) = &H45 AndAlso ReadData(263) = &H4E _
            OrElse ReadData(262) = &H47 AndAlso ReadData(263) = &H45 AndAlso ReadData(264) = &H4E Then
                GAME_HARD = "GENESIS"
            ElseIf ReadData(261) = &H33 AndAlso ReadData(262) = &H32 AndAlso ReadData(263) = &H58 _
            OrElse ReadData(262) = &H33 AndAlso ReadData(263) = &H32 AndAlso ReadData(264) = &H58 Then
                GAME_HARD = "32X"
            Else
                GAME_HARD = "?"
            End If
            SMD_ROM_INFO()
        Else
            ' The branch for when the header text is absent. It re-reads the start of the ROM with
            ' another routine and decides by the first title string.
            MD_VR_READ_BIN(&H0, &H200)
            Dim タイトル1 As String() = SMD_TITLE()
            ' Only this exact title is treated as a standard header. Every other title goes to
            ' PHANTSY_STAR_INFO.
            If タイトル1(0) = "バーチャレーシング" Then
                GAME_HARD = "MEGA DRIVE"
                SMD_ROM_INFO()
            Else
                GAME_HARD = "MEGA DRIVE (MARK3)"
                PHANTSY_STAR_INFO()
            End If
        End If
    End Sub
#End Region
End Class
