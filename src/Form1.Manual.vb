' Drives a cartridge reader by building command byte buffers for カメレオンコマンド書込 and reading replies
' with カメレオンデータ読取, both for bit-level two-wire EEPROM transfers and for manual ROM dumps and
' save-data reads and writes. The button handlers map combo box indexes into the shared fields
' DB_ROM_SIZE, DB_SAVE_SIZE and DB_SAVE_TYPE, then call transfer routines that work on the shared
' ReadData and WriteData arrays. Results are checked with CRC計算: each save read is done twice and
' compared, and each write is read back and compared. Each transfer is bracketed by イネーブル(False)
' and イネーブル(True), and DoEvents lets the log list repaint. The cartridge-swap handler and the
' set-OK handlers move the buttons between a swap state and a ready state.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'Visual Studio フォーム デザイナーで必要です。

    Public Function ACK(ByVal TTIME As Integer) As Boolean
        ' TF stays False unless bit 0 of the byte read back is 1; by the notes below, that is the
        ' SDA High case.
        Dim TF As Boolean = False
        ' BUF holds 65 bytes, but only the first 14 are filled and sent, so the count passed to
        ' カメレオンコマンド書込 must match the last index used plus one.
        Dim BUF(64) As Byte
        Dim A(0) As Byte

        '0 X X X | X X SDA SCL
        SDA_H_SCL_L()
        '入出力ポート設定(00~FF)
        BUF(0) = &H3F
        ' Bytes go in as command/value pairs at even/odd indexes, and the single byte at index 13
        ' ends the sequence.
        BUF(1) = &HFE
        'SDA出力 Highレベル
        BUF(2) = &H31
        BUF(3) = 0
        '信号セット ＳＣＬ Ｌ
        BUF(4) = &H32
        BUF(5) = 0
        '入出力ポート設定(00~FF)
        BUF(6) = &H34
        BUF(7) = &H10  '[b4]=1 SDAポートを入力モードに設定
        'ポートの状態を取得
        BUF(8) = &H87
        '0(LhL ACK0) 0(0.05us) 0(LhL ACK1) 0(0.05us) 1(0.05us) 8(us)=0.9
        '1 1 1 1 1 000
        BUF(9) = &H33
        BUF(10) = &HE1  '1 1 1 1 0 001 = 1
        BUF(11) = &H33
        BUF(12) = &HE9  '1 1 1 1 0 100 = 4
        BUF(13) = &H40
        カメレオンコマンド書込(BUF, 14)


        ' TTIME is a millisecond delay through Thread.Sleep, so the UI thread is blocked for that
        ' long before the reply is read.
        Threading.Thread.Sleep(TTIME) '100以上必要？

        'SDA=Highの時 ACKを返さない
        'SDA=Lowの時 ACKを返す
        カメレオンデータ読取(A, 1)
        ' Only bit 0 of the reply is tested, and the other bits are ignored.
        If (A(0) And &H1) = 1 Then TF = True

        ' Puts the lines back in the SDA High / SCL Low state so the next bit operation starts
        ' from a known state.
        SDA_H_SCL_L()

        Return TF
    End Function

    ''' <summary>
    ''' Builds one byte from eight calls to SCL_L_SDA_READ, most significant bit first; each call
    ''' returns 0 or 1.
    ''' </summary>
    Public Function EEP_BYTE_READ() As Byte
        Dim A(0) As Byte
        Dim AA As Byte = 0
        Dim I As Integer

        'AAに1byte分のデータを受信(入力)
        For I = 0 To &H7
            SDA_H_SCL_L()

            A(0) = SCL_L_SDA_READ()

            AA += (A(0) And &H1) << (7 - I)

            ' Raises the clock only after the bit has been sampled, which ends that bit's cycle.
            SDA_H_SCL_H()

        Next

        EEP_BYTE_READ = AA

    End Function

    ''' <summary>
    ''' Uses the same command sequence as ACK, but with values &amp;HF1 and &amp;HF9 at indexes 10
    ''' and 12 and with no delay before the read.
    ''' </summary>
    Public Function SCL_L_SDA_READ() As Byte
        Dim BUF(64) As Byte
        Dim A(0) As Byte

        '0 X X X | X X SDA SCL

        '入出力ポート設定(00~FF)
        BUF(0) = &H3F
        BUF(1) = &HFE
        'SDA出力 Highレベル
        BUF(2) = &H31
        BUF(3) = 0
        '信号セット ＳＣＬ Ｌ
        BUF(4) = &H32
        BUF(5) = 0
        '入出力ポート設定(00~FF)
        BUF(6) = &H34
        BUF(7) = &H10     '[b4]=1 SDAポートを入力モードに設定
        'ポートの状態を取得
        BUF(8) = &H87
        '0(LhL 1回目) 0(0.05us) 0(LhL 2回目) 0(05us) 1(0.05us) 8(us)=0.9
        '1 1 1 1 1 000 = 8
        BUF(9) = &H33
        BUF(10) = &HF1   '1 1 1 1 0 001 = 1
        '0(Hb 2回目) 0(8us=0.9) 1 1 1 1 1 100 = C
        BUF(11) = &H33
        BUF(12) = &HF9   '1 1 1 1 0 100 = 4
        '0(HLH 2回目) 0(0.05us) 1 1 1 1 001 =  9
        BUF(13) = &H40
        カメレオンコマンド書込(BUF, 14)

        カメレオンデータ読取(A, 1)

        ' Masks to bit 0, so callers such as EEP_BYTE_READ get only 0 or 1.
        SCL_L_SDA_READ = A(0) And &H1

    End Function

    ''' <summary>
    ''' ADDR is an index into WriteData, not a device address; the byte at that index is sent most
    ''' significant bit first.
    ''' </summary>
    Public Sub EEP_BYTE_WRITE(ByVal ADDR As Integer)
        Dim I As Integer

        For I = 0 To &H7

            ' (7-I) And 7 keeps the shift between 7 and 0. Example: WriteData(ADDR)=&H5A sends
            ' 0,1,0,1,1,0,1,0, and each 0 takes the SDA_L path.
            If ((WriteData(ADDR) >> ((7 - I) And &H7)) And &H1) = &H0 Then
                'SDA=L HLh
                SDA_L_SCL_LHL()
            Else
                'SDA=H HLh
                SDA_H_SCL_LHL()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles both the automatic and the manual swap buttons, so both tabs go into the same
    ''' waiting state.
    ''' </summary>
    Private Sub Button_カセット交換_Click(sender As Object, e As EventArgs) Handles Button_カートリッジ交換_自動.Click, Button_カートリッジ交換_手動.Click
        ' When ロックオン is set, SW_OFF_MSG runs before the swap steps are listed.
        If ロックオン Then SW_OFF_MSG("SONIC & KNUCKLES")

        LIST_MSG("カートリッジ交換")
        LIST_COLOR(Color.Blue)
        LIST_MSG("1 MDアダプターの「電源スイッチをOFF」にします。")
        LIST_MSG("2 MDアダプターからカートリッジを抜き取ります。")
        LIST_MSG("3 接点復活剤で交換するカートリッジの端子を綺麗にします。")
        LIST_MSG("4 MDアダプターに交換するカートリッジをセットします。")
        LIST_MSG("5 MDアダプターの「電源スイッチをON」にします。")
        LIST_MSG("")

        クリア()

        ' Every transfer group and both swap buttons are disabled, and only ROM info and set-OK
        ' stay enabled. This forces the user to confirm the new cartridge before any read or
        ' write; 取得OK_セットOK_イネーブル or the set-OK click undoes it.
        GroupBox_ROM_自動.Enabled = False
        GroupBox_RAM_自動.Enabled = False
        Button_ROM情報.Enabled = True
        Button_カートリッジ交換_自動.Enabled = False
        GroupBox_ROM_手動.Enabled = False
        GroupBox_RAM_手動.Enabled = False
        Button_カートリッジセットOK.Enabled = True
        Button_カートリッジ交換_手動.Enabled = False
    End Sub


    ''' <summary>
    ''' Resets the title and size labels and the extension options to their defaults after a
    ''' cartridge is removed.
    ''' </summary>
    Public Sub クリア()
        Label_タイトル1.Text = "----------"
        Label_タイトル2.Text = "----------"
        Label_ROMSIZE.Text = "----------"
        Label_RAMSIZE.Text = "----------"
        Label_RAMTYPE.Text = "----------"
        Label_ハード.Text = "----------"

        ' Puts the automatic BIN option text back to "bin" and re-enables SMD, undoing any change
        ' made for an earlier cartridge.
        RadioButton_自動_拡張子BIN.Text = "bin"
        RadioButton_自動_拡張子SMD.Enabled = True

        ' 99 sets CART_TYPE apart from the value 2 that BUCKUP_RAM assigns.
        CART_TYPE = 99
    End Sub

    ''' <summary>
    ''' Sets every control to the opposite of the state set by the swap handler, enabling both the
    ''' automatic and manual groups.
    ''' </summary>
    Public Sub 取得OK_セットOK_イネーブル()
        GroupBox_ROM_自動.Enabled = True
        GroupBox_RAM_自動.Enabled = True
        Button_ROM情報.Enabled = False
        Button_カートリッジ交換_自動.Enabled = True
        GroupBox_ROM_手動.Enabled = True
        GroupBox_RAM_手動.Enabled = True
        Button_カートリッジセットOK.Enabled = False
        Button_カートリッジ交換_手動.Enabled = True
    End Sub

    ''' <summary>
    ''' Called with False before each long transfer and with True afterwards, so the menu and both
    ''' groups can't start a second operation mid-transfer.
    ''' </summary>
    Public Sub イネーブル(ByVal TF As Boolean)

        オプションToolStripMenuItem.Enabled = TF
        GroupBox_自動.Enabled = TF
        GroupBox_手動.Enabled = TF

    End Sub

    Private Sub Button_ROM吸い出し手動_Click(sender As Object, e As EventArgs) Handles Button_ROM吸い出し_手動.Click
        イネーブル(False)

        ' Maps the index to a ROM size in bytes. Indexes 0–5 go up in &H20000 steps (index 0 =
        ' 131072 bytes), index 6 is &H100000, and later indexes add &H40000 up to &H400000 at
        ' index 18. With no selection, DB_ROM_SIZE keeps its previous value.
        If ComboBox_手動_ROMサイズ.SelectedIndex = 0 Then
            DB_ROM_SIZE = &H20000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 1 Then
            DB_ROM_SIZE = &H40000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 2 Then
            DB_ROM_SIZE = &H60000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 3 Then
            DB_ROM_SIZE = &H80000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 4 Then
            DB_ROM_SIZE = &HA0000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 5 Then
            DB_ROM_SIZE = &HC0000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 6 Then
            DB_ROM_SIZE = &H100000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 7 Then
            DB_ROM_SIZE = &H140000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 8 Then
            DB_ROM_SIZE = &H180000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 9 Then
            DB_ROM_SIZE = &H1C0000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 10 Then
            DB_ROM_SIZE = &H200000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 11 Then
            DB_ROM_SIZE = &H240000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 12 Then
            DB_ROM_SIZE = &H280000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 13 Then
            DB_ROM_SIZE = &H2C0000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 14 Then
            DB_ROM_SIZE = &H300000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 15 Then
            DB_ROM_SIZE = &H340000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 16 Then
            DB_ROM_SIZE = &H380000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 17 Then
            DB_ROM_SIZE = &H3C0000
        ElseIf ComboBox_手動_ROMサイズ.SelectedIndex = 18 Then
            DB_ROM_SIZE = &H400000
        End If

        ' Marks the dump as manual, because no header title is read in this path.
        DB_TITLE1 = "手動"

        ' Picks the read routine. If no index matches, no read runs and ReadData keeps whatever it
        ' held before.
        If ComboBox_手動_読み込み方法.SelectedIndex = 0 Then
            MD_NOMAL()
        ElseIf ComboBox_手動_読み込み方法.SelectedIndex = 1 Then
            特殊2()
        ElseIf ComboBox_手動_読み込み方法.SelectedIndex = 2 Then
            特殊3()
        ElseIf ComboBox_手動_読み込み方法.SelectedIndex = 3 Then
            特殊6()
        End If

        ' SMD_BIN runs for every output choice except SMD.
        If RadioButton_手動_拡張子SMD.Checked = False Then
            SMD_BIN()
        End If

        LIST_MSG("ROM：吸い出し完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        Dim MFS As String = ""

        ' Builds the save dialog filter from the chosen extension; only the SMD choice also calls
        ' SMD_magicom_header before saving.
        If RadioButton_手動_拡張子BIN.Checked Then
            MFS = "BINファイル|*.bin"
        ElseIf RadioButton_手動_拡張子32X.Checked Then
            MFS = "32Xファイル|*.32x"
        ElseIf RadioButton_手動_拡張子SMD.Checked Then
            SMD_magicom_header()
            MFS = "SMDファイル|*.smd"
        End If

        ファイル保存(ReadData, "", MFS)

        イネーブル(True)
    End Sub

    ''' <summary>
    ''' Reads save memory twice with the routine chosen by the RAM combo box and compares the two
    ''' CRCs, then optionally writes the result to a .srm file.
    ''' </summary>
    Private Sub Button_セーブ読込_手動_Click(sender As Object, e As EventArgs) Handles Button_セーブ読込_手動.Click
        Dim CRC32SAVE As String = ""
        Dim CRC32SAVE2 As String = ""
        Dim COMP_SAVE As Boolean
        Dim MSG As Integer
        Dim I As Integer

        イネーブル(False)

        ' Cleared first so that only an EEPROM failure in this run stops the handler.
        EEPROM_ERR = False

        LIST_MSG("セーブデータ：読込開始")
        LIST_COLOR(Color.Blue)

        LIST_MSG("セーブデータ：読込中(1回目)")
        My.Application.DoEvents()

        ' Each index sets the type and size, then reads from &H200000 twice. The same index table
        ' appears in the write handler, so the two must be changed together.
        If ComboBox_手動_RAMサイズ.SelectedIndex = 0 Then
            DB_SAVE_TYPE = 3
            DB_SAVE_SIZE = &H2000
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            ' The CRC covers the whole of ReadData, so it depends on the read routine sizing
            ' ReadData to the requested length.
            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)

        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 1 Then
            DB_SAVE_TYPE = 3
            DB_SAVE_SIZE = &H8000
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)

        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 2 Then
            DB_SAVE_TYPE = 2
            DB_SAVE_SIZE = &H200
            MD_FRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            MD_FRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)

        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 3 Then
            DB_SAVE_TYPE = 2
            DB_SAVE_SIZE = &H200
            S32X_FRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            S32X_FRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)

        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 4 Then
            DB_SAVE_TYPE = 1
            DB_SAVE_SIZE = &H80

            MD_EEPROM_READ(DB_SAVE_SIZE)

            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)

            ' The second EEPROM read is skipped once the first has failed, leaving CRC32SAVE2
            ' empty.
            If EEPROM_ERR = False Then

                LIST_MSG("セーブデータ：読込中(2回目)")
                My.Application.DoEvents()

                MD_EEPROM_READ(DB_SAVE_SIZE)

                CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)
            End If

        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 5 Then
            DB_SAVE_TYPE = 1
            DB_SAVE_SIZE = &H20000
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)
        End If


        ' On EEPROM failure the CRC label shows dashes and the handler returns early after
        ' re-enabling the controls.
        If EEPROM_ERR Then
            Label_R_CRC_手動.Text = "--------"
            イネーブル(True)
            Exit Sub
        Else
            Label_R_CRC_手動.Text = CRC32SAVE2
        End If

        ' For types other than 1, each byte is moved to an odd offset in a buffer twice the size,
        ' and the even bytes stay 0. Example: size &H2000 gives a 16384-byte buffer, with
        ' ReadData(0) at index 1 and ReadData(1) at index 3. Both CRCs were taken before this
        ' step, so they describe the raw bytes.
        If DB_SAVE_TYPE <> 1 Then
            Dim backup(DB_SAVE_SIZE * 2 - 1) As Byte

            For I = 0 To DB_SAVE_SIZE - 1
                backup(I * 2 + 1) = ReadData(I)
            Next

            ReadData = backup
        End If


        ' The dump length follows the same rule, doubling for the expanded types.
        If CheckBox_ダンプ表示_手動.Checked Then
            If DB_SAVE_TYPE <> 1 Then
                ダンプ表示2(0, DB_SAVE_SIZE * 2)
            Else
                ダンプ表示2(0, DB_SAVE_SIZE)
            End If
        End If


        ' COMP_SAVE is True when the CRCs differ.
        If CRC32SAVE = CRC32SAVE2 Then
            LIST_MSG("セーブデータ：読込状況 [読込OK 1回目と2回目のCRC32一致]")
            COMP_SAVE = False
        Else
            LIST_MSG("セーブデータ：読込状況 [読込NG 1回目と2回目のCRC32不一致]")
            LIST_COLOR(Color.Red)
            COMP_SAVE = True
        End If

        LIST_MSG("セーブデータ：読込完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        If CheckBox_SAVE_手動.Checked Then

            ' Defaults to Yes, so matching reads are saved without a prompt; only a mismatch asks
            ' the user.
            MSG = vbYes

            If COMP_SAVE Then
                MSG = MsgBox("CRC32不一致です。" & vbNewLine & "保存しますか？", vbYesNo + vbCritical, "CRC32不一致")
            End If

            If MSG = vbYes Then
                ファイル保存(ReadData, "", "SRMファイル|*.srm")
            End If
        End If


        イネーブル(True)
    End Sub

    ''' <summary>
    ''' Loads a .srm file, converts it to the device layout, writes it, reads it back and compares
    ''' CRCs.
    ''' </summary>
    Private Sub Button_セーブ書込_手動_Click(sender As Object, e As EventArgs) Handles Button_セーブ書込_手動.Click
        Dim Address As Integer = &H200000
        Dim CRC32SAVE As String = ""
        Dim I As Integer

        ' Cleared here so that only an EEPROM failure in this run stops the handler.
        EEPROM_ERR = False

        If ComboBox_手動_RAMサイズ.SelectedIndex = 0 Then
            DB_SAVE_TYPE = 3
            DB_SAVE_SIZE = &H2000
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 1 Then
            DB_SAVE_TYPE = 3
            DB_SAVE_SIZE = &H8000
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 2 Then
            DB_SAVE_TYPE = 2
            DB_SAVE_SIZE = &H200
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 3 Then
            DB_SAVE_TYPE = 2
            DB_SAVE_SIZE = &H200
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 4 Then
            DB_SAVE_TYPE = 1
            DB_SAVE_SIZE = &H80
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 5 Then   '128KB BACKUP RAM
            DB_SAVE_TYPE = 1
            DB_SAVE_SIZE = &H20000
        End If

        ' Returns before イネーブル(False), so a cancelled dialog leaves the controls enabled.
        If ファイルを開く("SRMファイル|*.srm") = False Then Exit Sub

        ' Sets WriteData to the expected file length: a short file is padded with zeros and a long
        ' one is cut. Example: type 3 with &H2000 gives 16384 bytes.
        If DB_SAVE_TYPE <> 1 Then   '1BYTE MODE
            ReDim Preserve WriteData(DB_SAVE_SIZE * 2 - 1)
        Else     '2BYTE MODE
            ReDim Preserve WriteData(DB_SAVE_SIZE - 1)
        End If

        イネーブル(False)

        ' Reverses the read handler's expansion by keeping only the odd-offset bytes, so
        ' WriteData(0) comes from file offset 1.
        If DB_SAVE_TYPE = 2 OrElse DB_SAVE_TYPE = 3 Then '1BYTE → 2BYTE

            Dim backup(DB_SAVE_SIZE - 1) As Byte
            For I = 0 To DB_SAVE_SIZE - 1
                backup(I) = WriteData(I * 2 + 1)
            Next
            WriteData = backup

        End If

        ' Computed on the collapsed data, so it can be compared with the CRC of the unexpanded
        ' bytes that the read-back leaves in ReadData.
        CRC32SAVE = CRC計算(WriteData, 0, WriteData.Length - 1)

        Label_W_CRC_手動.Text = CRC32SAVE

        LIST_MSG("セーブデータ：書込開始")
        LIST_COLOR(Color.Blue)

        LIST_MSG("セーブデータ：書込中")
        My.Application.DoEvents()

        ' Each index writes, then reads back with the matching routine. Index 5 writes through
        ' MD_SRAM_WRITE_BACKUPRAM, which takes its bytes from WriteData directly.
        If ComboBox_手動_RAMサイズ.SelectedIndex = 0 Then
            MD_SRAM_WRITE(Address, DB_SAVE_SIZE)
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            MD_SRAM_READ(Address, DB_SAVE_SIZE)
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 1 Then
            MD_SRAM_WRITE(Address, DB_SAVE_SIZE)
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            MD_SRAM_READ(Address, DB_SAVE_SIZE)
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 2 Then
            MD_FRAM_WRITE(Address, DB_SAVE_SIZE)
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            MD_FRAM_READ(Address, DB_SAVE_SIZE)
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 3 Then
            S32X_FRAM_WRITE(Address, DB_SAVE_SIZE)
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            S32X_FRAM_READ(Address, DB_SAVE_SIZE)
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 4 Then
            MD_EEPROM_WRITE(DB_SAVE_SIZE)
            If EEPROM_ERR = False Then
                LIST_MSG("セーブデータ：書込確認中")
                My.Application.DoEvents()
                MD_EEPROM_READ(DB_SAVE_SIZE)
            End If
        ElseIf ComboBox_手動_RAMサイズ.SelectedIndex = 5 Then   'バックアップRAM
            MD_SRAM_WRITE_BACKUPRAM()
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            MD_SRAM_READ(Address, DB_SAVE_SIZE)
        End If

        ' An EEPROM write or read-back failure skips the CRC check.
        If EEPROM_ERR Then
            イネーブル(True)
            Exit Sub
        End If

        ' Compares the read-back CRC with the CRC of the data that was written.
        If CRC計算(ReadData, 0, ReadData.Length - 1) = CRC32SAVE Then
            LIST_MSG("セーブデータ：書込状況 [書込OK CRC32一致]")
        Else
            LIST_MSG("セーブデータ：書込状況 [書込NG CRC32不一致]")
            LIST_COLOR(Color.Red)
        End If

        LIST_MSG("セーブデータ：書込完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        イネーブル(True)
    End Sub

    ''' <summary>
    ''' Writes &amp;H20000 bytes of WriteData, two bytes per 56-byte command buffer. WriteData must
    ''' hold at least that many bytes; the write handler's ReDim for index 5 ensures this.
    ''' </summary>
    Public Sub MD_SRAM_WRITE_BACKUPRAM()
        Dim BUF(64) As Byte

        Dim I, J As Integer

        書込中SW = 1
        プログレスバー設定1(0, &H1FFFF)

        ' ADD starts at 0 and goes up once per 28-byte block, so it ends at &H20000 after 65536
        ' outer passes.
        Dim ADD As Integer

        ' Steps by 2 because each pass writes the two bytes ADD and ADD+1. The progress bar range
        ' 0..&H1FFFF grows by 2 per pass to match.
        For I = 0 To &H1FFFF Step 2
            ' J is 0 and then 28, filling two identical 28-byte command blocks in one buffer.
            For J = 0 To 55 Step 28
                BUF(0 + J) = &H3F
                BUF(1 + J) = &HFF
                BUF(2 + J) = &H31
                BUF(3 + J) = 0
                BUF(4 + J) = &H32
                BUF(5 + J) = 0
                BUF(6 + J) = &H34
                BUF(7 + J) = &H18
                BUF(8 + J) = &H87

                BUF(9 + J) = &H30
                BUF(10 + J) = &H1  '000000(SRAM)01 SC↑

                '0(LhL 1回目) 00(10us) 0(LhL 2回目) 00(10us) 1(0.05us) 0E(18us) = .35
                '1 1 1 1 1 110 = BE
                BUF(11 + J) = &H33
                BUF(12 + J) = &HF1   '1 1 1 1 0 001 = 1

                '0(LhL 3回目) 00(10us) 0(LhL 4回目) 00(10us) 1(0.05us) 08(us) = 0.35
                '1 1 1 1 1 000 = F8
                BUF(13 + J) = &H33
                BUF(14 + J) = &HF9

                BUF(15 + J) = &H33
                BUF(16 + J) = &HF1

                '1 1 1 | ADDRESS   F0~FF
                BUF(17 + J) = &H31
                ' The target address is &H100000 + ADD, split into low, middle and high bytes.
                ' Example: ADD=&H1234 gives &H101234, which becomes &H34, &H12 and &H10.
                BUF(18 + J) = (&H100000 + ADD) And &HFF
                BUF(19 + J) = &H32
                BUF(20 + J) = ((&H100000 + ADD) >> 8) And &HFF
                BUF(21 + J) = &H34
                BUF(22 + J) = ((&H100000 + ADD) >> 16) And &HFF

                '1 1 1 1 1 0 1 0 = FA
                BUF(23 + J) = &H87
                BUF(24 + J) = &H30
                BUF(25 + J) = WriteData(ADD)

                '1 1 1 1 1 0 0 1 = F9
                BUF(26 + J) = &H33
                BUF(27 + J) = &HF9

                ADD += 1
            Next
            カメレオンコマンド書込(BUF, 56)

            プログレスバー設定2(2)

        Next

        プログレスバー設定3()

        カメレオン入出力ポート設定(&HDE)
        書込中SW = 0
    End Sub

    ''' <summary>
    ''' Reads &amp;H8000 bytes from &amp;H230000 and checks two text fields near the end to label
    ''' the cartridge formatted or unformatted. It then sets the shared fields and controls for a
    ''' 128 KB RAM-only cartridge.
    ''' </summary>
    Public Sub BUCKUP_RAM()
        Dim S As String
        Dim B1(), B2() As Byte
        Dim STR2() As String

        カメレオン入出力ポート設定(&HDE)
        カメレオン制御ポート設定(&HF9)

        ' BUCKUP_RAM can only read this range after the two port settings above have been applied.
        MD_SRAM_READ(&H230000, &H8000) 'SD

        ' B1 holds 11 bytes (&H7FE0..&H7FEA) and B2 holds 16 bytes (&H7FF0..&H7FFF), matching the
        ' lengths of the two strings compared below.
        ReDim B1(10), B2(15)
        For I As Integer = &H7FE0 To &H7FEA
            B1(I - &H7FE0) = ReadData(I)
        Next
        For I As Integer = &H7FF0 To &H7FFF
            B2(I - &H7FF0) = ReadData(I)
        Next

        ReDim STR2(1)
        ' Code page 932 is Shift-JIS. On .NET Core this needs the code pages encoding provider to
        ' be registered.
        STR2(0) = System.Text.Encoding.GetEncoding(932).GetString(B1)
        STR2(1) = System.Text.Encoding.GetEncoding(932).GetString(B2)

        ' Both fields must match exactly, or the cartridge is reported as unformatted.
        If STR2(0) = "SEGA_CD_ROM" AndAlso STR2(1) = "RAM_CARTRIDGE___" Then
            S = "(フォーマット済)"
        Else
            S = "(未フォーマット)"
        End If

        DB_TITLE1 = "バックアップRAMカートリッジ"
        ' Size 0 because there is no ROM; the ROM groups are disabled below for the same reason.
        DB_ROM_SIZE = 0
        DB_SAVE_SIZE = &H20000
        DB_SAVE_TYPE = 3

        Label_タイトル1.Text = "バックアップRAMカートリッジ"
        Label_タイトル2.Text = "Backup RAM Cartridge"
        Label_ROMSIZE.Text = "0 Kbyte (0M bit)"
        Label_RAMSIZE.Text = "128 Kbyte"
        Label_RAMTYPE.Text = "SRAM " & S
        Label_ハード.Text = GAME_HARD

        GroupBox_ROM_自動.Enabled = False
        GroupBox_RAM_自動.Enabled = True
        Button_ROM情報.Enabled = False
        Button_カートリッジ交換_自動.Enabled = True
        GroupBox_ROM_手動.Enabled = False
        GroupBox_RAM_手動.Enabled = True
        Button_カートリッジセットOK.Enabled = False
        Button_カートリッジ交換_手動.Enabled = True

        ' CART_TYPE 2 replaces the 99 set by クリア.
        CART_TYPE = 2

        LIST_MSG("ROM情報取得OK")
        LIST_MSG("")
    End Sub


    ''' <summary>
    ''' Unlike 取得OK_セットOK_イネーブル, enables only the manual groups and the swap buttons, leaving the
    ''' automatic groups and ROM info disabled.
    ''' </summary>
    Private Sub Button_カートリッジセットOK_Click(sender As Object, e As EventArgs) Handles Button_カートリッジセットOK.Click
        GroupBox_ROM_自動.Enabled = False
        GroupBox_RAM_自動.Enabled = False
        Button_ROM情報.Enabled = False
        Button_カートリッジ交換_自動.Enabled = True
        GroupBox_ROM_手動.Enabled = True
        GroupBox_RAM_手動.Enabled = True
        Button_カートリッジセットOK.Enabled = False
        Button_カートリッジ交換_手動.Enabled = True
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose runs even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
