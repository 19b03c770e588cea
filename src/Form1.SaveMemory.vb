Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "カートリッジの EEPROM"
    ''' <summary>
    ''' EEPROM の線を変える: ワードアドレス $100000 への書込1回、データ bit1 = SDA、bit0 = SCL。
    ''' </summary>
    Private Sub EEP_LINE(ByVal SDA_SCL As Byte)
        ' The bytes follow the same command pattern as One_Command: 3F FF sets the port, 31/32/34
        ' put address bytes 00, 00 and 10 (address $100000), and 30 loads SDA_SCL as data. Then 33
        ' F1 and 33 F9 clear and set control bit3 (/WR), which gives one write strobe. For
        ' example, SDA_SCL = 2 drives SDA high and SCL low.
        Dim BUF() As Byte = {&H3F, &HFF, &H31, 0, &H32, 0, &H34, &H10, &H30, SDA_SCL, &H33, &HF1, &H33, &HF9}
        カメレオンコマンド書込(BUF, 14)
    End Sub

    ''' <summary>
    ''' SCL stays low here, so SDA can be changed without the EEPROM reading the change as a start
    ''' or stop condition.
    ''' </summary>
    Public Sub SDA_H_SCL_L()
        EEP_LINE(2)
    End Sub

    Public Sub SDA_H_SCL_H()
        EEP_LINE(3)
    End Sub

    ''' <summary>
    ''' Clocks out one 0 bit: SDA is held low while SCL goes low, high, low. MD_EEPROM_READ also
    ''' uses this to acknowledge a received byte.
    ''' </summary>
    Public Sub SDA_L_SCL_LHL()
        EEP_LINE(0)
        EEP_LINE(1)
        EEP_LINE(0)
    End Sub

    ''' <summary>
    ''' Clocks out one 1 bit: SDA is held high for one SCL pulse. MD_EEPROM_READ uses this on the
    ''' last byte so the device stops sending.
    ''' </summary>
    Public Sub SDA_H_SCL_LHL()
        EEP_LINE(2)
        EEP_LINE(3)
        EEP_LINE(2)
    End Sub

    ''' <summary>スタートコンディション: SCL が H の間に SDA を L に。</summary>
    Private Sub EEP_START()
        ' Both lines go high, then value 1 pulls SDA low while SCL is still high. Value 0 then
        ' drops SCL so the first bit can be placed.
        SDA_H_SCL_L()
        SDA_H_SCL_H()
        EEP_LINE(1)
        EEP_LINE(0)
    End Sub

    ''' <summary>ストップコンディション: SCL が H の間に SDA を H に。</summary>
    Private Sub EEP_STOP()
        ' SDA goes low first while SCL is low. SCL rises with SDA still low, and only then does
        ' SDA rise. This leaves both lines high, which is the idle state.
        EEP_LINE(0)
        EEP_LINE(1)
        SDA_H_SCL_H()
    End Sub

    ''' <summary>1バイト送信 (MSB から)。</summary>
    Private Sub EEP_SEND(ByVal DATA As Integer)
        ' Only bits 7 to 0 are sent, high bit first. For example, &HA1 goes out as
        ' 1,0,1,0,0,0,0,1.
        For I As Integer = 7 To 0 Step -1
            If ((DATA >> I) And 1) = 0 Then SDA_L_SCL_LHL() Else SDA_H_SCL_LHL()
        Next
    End Sub

    ''' <summary>ACK が無ければ赤でログに出し、EEPROM_ERR を立て、ストップして True。</summary>
    Private Function EEP_ACK_NG(ByVal TTIME As Integer) As Boolean
        ' When ACK(TTIME) returns False, nothing is logged and False is returned. Only a True
        ' result logs the error, sets the flag and stops the bus.
        If ACK(TTIME) = False Then Return False
        LIST_MSG("EEPROM：ACKエラー")
        LIST_COLOR(Color.Red)
        ' The flag is only cleared by セーブ自動読込 and Button_WRITE_Click at their start. Those methods
        ' check it to skip the second read or the verify read.
        EEPROM_ERR = True
        ' The stop condition is issued before the caller aborts, so the next transfer starts from
        ' an idle bus.
        EEP_STOP()
        プログレスバー設定3()
        Return True
    End Function

    ''' <summary>
    ''' SIZE バイトを ReadData に読む。128 バイトは 7ビットアドレス方式(24LC01)、それより大きいものは
    ''' デバイスコード 1010 方式(24C01/02 ~)。
    ''' </summary>
    Public Sub MD_EEPROM_READ(ByVal SIZE As Integer)
        ' ReadData is replaced before any transfer. If an ACK error aborts the read, it still
        ' holds SIZE bytes (zeros for the bytes not yet read), and the caller runs its CRC over
        ' that.
        ReadData = New Byte(SIZE - 1) {}
        プログレスバー設定1(0, SIZE)
        EEP_START()
        ' The 128-byte mode sends one control byte, address 0 shifted left with read bit 1 (&H01).
        ' Larger parts take a dummy write of word address 0, then a repeated start with &HA1.
        If SIZE <= &H80 Then
            EEP_SEND(&H1)                       'アドレス 0 + Read(1)
            If EEP_ACK_NG(1) Then Exit Sub
        Else
            EEP_SEND(&HA0)                      '1010 000 + Write(0)
            If EEP_ACK_NG(1) Then Exit Sub
            EEP_SEND(&H0)                       'ワードアドレス 0
            If EEP_ACK_NG(1) Then Exit Sub
            ' A repeated start with no stop switches the device to reading while it keeps word
            ' address 0, which was just set.
            EEP_START()
            EEP_SEND(&HA1)                      '1010 000 + Read(1)
            If EEP_ACK_NG(1) Then Exit Sub
        End If
        ' All SIZE bytes come in one sequential transaction, so the device must advance its own
        ' address after each byte.
        For I As Integer = 0 To SIZE - 1
            ReadData(I) = EEP_BYTE_READ()
            ' 最後のバイト以外は ACK を返して続けて読む
            If I < SIZE - 1 Then SDA_L_SCL_LHL() Else SDA_H_SCL_LHL()
            プログレスバー設定2(1)
        Next
        EEP_STOP()
        プログレスバー設定3()
    End Sub

    ''' <summary>
    ''' WriteData(0 ~ SIZE-1) を1バイトずつ書く。ACK の待ち時間は EEPROM書き込み設定 (低速は長く、高速は短く)。
    ''' </summary>
    Public Sub MD_EEPROM_WRITE(ByVal SIZE As Integer)
        ' The default wait is 10. EEP_L gives 30 and EEP_H gives 3; EEP_L is tested first, so it
        ' wins if both are set.
        Dim TTIME As Integer = 10
        If My.Settings.EEP_L Then
            TTIME = 30
        ElseIf My.Settings.EEP_H Then
            TTIME = 3
        End If
        書込中SW = 1
        プログレスバー設定1(0, SIZE)
        ' Each byte is a complete transaction of start, address, data and stop. There are no
        ' multi-byte page writes.
        For I As Integer = 0 To SIZE - 1
            EEP_START()
            If SIZE <= &H80 Then
                ' Example: I = 5 sends &H0A, which is address 5 shifted left with write bit 0.
                EEP_SEND(I << 1)                                '7ビットアドレス + Write(0)
            Else
                EEP_SEND(&HA0 Or ((I >> 7) And &HE))            '1010 + アドレス上位3ビット + Write(0)
                ' Exit For still runs the progress bar fill and the reset of 書込中SW below;
                ' EEP_ACK_NG has already sent the stop condition.
                If EEP_ACK_NG(TTIME) Then Exit For
                EEP_SEND(I And &HFF)                            'ワードアドレス
            End If
            If EEP_ACK_NG(TTIME) Then Exit For
            EEP_BYTE_WRITE(I)
            If EEP_ACK_NG(TTIME) Then Exit For
            EEP_STOP()
            プログレスバー設定2(1)
        Next
        プログレスバー設定3()
        書込中SW = 0
    End Sub
#End Region

#Region "自動: セーブデータ"
    ''' <summary>ROM情報で分かったセーブメモリを1回読む (CART_TYPE 1: ファンタシースター復刻版の RAM)。</summary>
    Private Sub セーブ読込()
        ' CART_TYPE 1 is tested before DB_SAVE_TYPE. RAM is mapped in with &H8, read 8 bits wide
        ' at $8000, then unmapped with &H0.
        If CART_TYPE = 1 Then
            MARK3_RAM切替(&H8)
            SMS_ROM_READ(&H8000, DB_SAVE_SIZE)
            MARK3_RAM切替(&H0)
        ElseIf DB_SAVE_TYPE = 1 Then
            MD_EEPROM_READ(DB_SAVE_SIZE)
        ElseIf DB_SAVE_TYPE = 2 AndAlso GAME_HARD = "32X" Then
            ' $200000 is a byte address; the read routines halve it to word address $100000.
            S32X_FRAM_READ(&H200000, DB_SAVE_SIZE)
        ElseIf DB_SAVE_TYPE = 2 Then
            MD_FRAM_READ(&H200000, DB_SAVE_SIZE)
        Else
            MD_SRAM_READ(&H200000, DB_SAVE_SIZE)
        End If
    End Sub

    ''' <summary>
    ''' This follows セーブ読込 branch for branch. WriteData must already hold DB_SAVE_SIZE bytes in
    ''' device layout, which Button_WRITE_Click prepares.
    ''' </summary>
    Private Sub セーブ書込()
        If CART_TYPE = 1 Then
            書込中SW = 1
            MARK3_RAM切替(&H8)
            バス書込(&H8000, WriteData, DB_SAVE_SIZE)
            MARK3_RAM切替(&H0)
            書込中SW = 0
        ElseIf DB_SAVE_TYPE = 1 Then
            MD_EEPROM_WRITE(DB_SAVE_SIZE)
        ElseIf DB_SAVE_TYPE = 2 AndAlso GAME_HARD = "32X" Then
            S32X_FRAM_WRITE(&H200000, DB_SAVE_SIZE)
        ElseIf DB_SAVE_TYPE = 2 Then
            MD_FRAM_WRITE(&H200000, DB_SAVE_SIZE)
        Else
            MD_SRAM_WRITE(&H200000, DB_SAVE_SIZE)
        End If
    End Sub

    ''' <summary>マーク３ の $FFFC: bit3 = 1 で RAM を $8000-$BFFF に出す。</summary>
    Private Sub MARK3_RAM切替(ByVal DATA As Integer)
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&HF9)
        ' Before the bank write, one 8-bit read at $8000 is made and its byte is thrown away.
        Dim DUMY(0) As Byte
        データ読取1byte(DUMY, &H8000)
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HFF)
        ' DATA is written to $FFFC with one /WR pulse. &H8 sets bit3, which maps the RAM; &H0
        ' clears it.
        One_Command(&HFFFC, DATA, &HF1, &HF9)
        カメレオン入出力ポート設定(&HFE)
    End Sub

    ''' <summary>MD のセーブメモリは1ワード1バイト(奇数バイト)で .srm にする。EEPROM とマーク３ はそのまま。</summary>
    Private Function セーブ2バイト() As Boolean
        ' This is True only for MD cartridges (CART_TYPE 0) whose save is not EEPROM. Their .srm
        ' files hold each saved byte at an odd offset, with a zero byte in front.
        Return CART_TYPE = 0 AndAlso DB_SAVE_TYPE <> 1
    End Function

    Private Function セーブ無し() As Boolean
        ' A CART_TYPE 1 cartridge never counts as having no save here, which is why
        ' RAM_READ_FANTSY_STAR skips this check.
        If CART_TYPE = 0 AndAlso DB_SAVE_TYPE = 0 Then
            LIST_MSG("セーブデータ：このカートリッジにはセーブデータがありません")
            LIST_MSG("")
            Return True
        End If
        Return False
    End Function

    Public Sub RAM_READ_SMD()
        If セーブ無し() Then Exit Sub
        セーブ自動読込()
    End Sub

    Public Sub RAM_READ_FANTSY_STAR()
        セーブ自動読込()
    End Sub

    ''' <summary>手動の読込と同じく2回読み、CRC32 を比べる。</summary>
    Private Sub セーブ自動読込()
        ' MSG starts at vbYes, so a matching CRC saves without a prompt. CRC32SAVE2 is only left
        ' empty when EEPROM_ERR leads to the early exit below.
        Dim CRC32SAVE As String
        Dim CRC32SAVE2 As String = ""
        Dim MSG As Integer = vbYes

        イネーブル(False)
        EEPROM_ERR = False
        LIST_MSG("セーブデータ：読込開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("セーブデータ：読込中(1回目)")
        My.Application.DoEvents()
        セーブ読込()
        ' The CRC covers the raw device bytes, before the expansion to two bytes per byte further
        ' down.
        CRC32SAVE = CRC計算(ReadData, 0, ReadData.Length - 1)
        If EEPROM_ERR = False Then
            LIST_MSG("セーブデータ：読込中(2回目)")
            My.Application.DoEvents()
            セーブ読込()
            CRC32SAVE2 = CRC計算(ReadData, 0, ReadData.Length - 1)
        End If
        ' An ACK error on either read shows dashes and returns without saving.
        If EEPROM_ERR Then
            Label_R_CRC_自動.Text = "--------"
            イネーブル(True)
            Exit Sub
        End If
        ' The label shows the CRC of the second read.
        Label_R_CRC_自動.Text = CRC32SAVE2

        ' Each byte goes to the odd index and the even indexes stay zero. Example: DB_SAVE_SIZE =
        ' &H2000 gives a 16384-byte file, with ReadData(0) at index 1.
        If セーブ2バイト() Then
            Dim backup(DB_SAVE_SIZE * 2 - 1) As Byte
            For I As Integer = 0 To DB_SAVE_SIZE - 1
                backup(I * 2 + 1) = ReadData(I)
            Next
            ReadData = backup
        End If
        ' The dump runs after expansion, so it shows the file layout rather than the device bytes.
        If CheckBox_ダンプ表示_自動.Checked Then ダンプ表示2(0, ReadData.Length)

        If CRC32SAVE = CRC32SAVE2 Then
            LIST_MSG("セーブデータ：読込状況 [読込OK 1回目と2回目のCRC32一致]")
        Else
            LIST_MSG("セーブデータ：読込状況 [読込NG 1回目と2回目のCRC32不一致]")
            LIST_COLOR(Color.Red)
            ' The prompt only appears when auto-save is checked; answering No clears MSG, so the
            ' file is not saved.
            If CheckBox_保存_自動.Checked Then
                MSG = MsgBox("CRC32不一致です。" & vbNewLine & "保存しますか？", vbYesNo + vbCritical, "CRC32不一致")
            End If
        End If
        LIST_MSG("セーブデータ：読込完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")

        If CheckBox_保存_自動.Checked AndAlso MSG = vbYes Then ファイル保存(ReadData, DB_TITLE1, "SRMファイル|*.srm")
        イネーブル(True)
    End Sub

    ''' <summary>.srm を ROM情報で分かったセーブメモリに書き、読み直して CRC32 を比べる。</summary>
    Private Sub Button_WRITE_Click(sender As Object, e As EventArgs) Handles Button_RAM書き込み_自動.Click
        ' Cartridge types above 1 are ignored, and an MD cartridge without save memory gets logged
        ' and stops here.
        If CART_TYPE > 1 OrElse セーブ無し() Then Exit Sub
        If ファイルを開く("SRMファイル|*.srm") = False Then Exit Sub

        EEPROM_ERR = False
        ' The file is padded with zeros or cut to twice DB_SAVE_SIZE, and then only its odd bytes
        ' are kept. Example: with &H2000, file bytes 1, 3, 5… become WriteData(0), (1), (2)…
        If セーブ2バイト() Then
            ReDim Preserve WriteData(DB_SAVE_SIZE * 2 - 1)
            Dim backup(DB_SAVE_SIZE - 1) As Byte
            For I As Integer = 0 To DB_SAVE_SIZE - 1
                backup(I) = WriteData(I * 2 + 1)
            Next
            WriteData = backup
        Else
            ' EEPROM and Mark III data is padded with zeros or cut to exactly DB_SAVE_SIZE bytes.
            ReDim Preserve WriteData(DB_SAVE_SIZE - 1)
        End If

        イネーブル(False)
        Dim CRC32SAVE As String = CRC計算(WriteData, 0, WriteData.Length - 1)
        Label_W_CRC_自動.Text = CRC32SAVE
        LIST_MSG("セーブデータ：書込開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("セーブデータ：書込中")
        My.Application.DoEvents()
        セーブ書込()
        ' The verify read is skipped if the write already hit an ACK error.
        If EEPROM_ERR = False Then
            LIST_MSG("セーブデータ：書込確認中")
            My.Application.DoEvents()
            セーブ読込()
        End If
        If EEPROM_ERR Then
            イネーブル(True)
            Exit Sub
        End If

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
#End Region

End Class
