''' <summary>
''' Writes one bank register ($FFFC to $FFFF) on the cartridge, then dumps the 16 KB window that
''' register maps.
''' </summary>
Public Class SMSデバッグ

    Private Sub Button_SMS_BANK_Click(sender As Object, e As EventArgs) Handles Button_SMS_BANK.Click

        ' SMS用（$FFFC ~ $FFFF レジスタ設定）------ サブロジック

        If (CheckBox_クリア.Checked) Then
            Form1.ListView1.Items.Clear()
        End If
        '-----------------------------------------

        '------ 未設定を 0 に強制設定


        ' $FFFC ~ $FFFF
        If TextBox_FFFD_DATA.Text = "" Then TextBox_FFFD_DATA.Text = "0"
        ' An empty box becomes "0" because "&H" alone cannot be converted to an Integer.
        If TextBox_FFFE_DATA.Text = "" Then TextBox_FFFE_DATA.Text = "0"
        If TextBox_FFFF_DATA.Text = "" Then TextBox_FFFF_DATA.Text = "0"

        ' 値更新
        Dim wk_fffd As Integer
        Dim wk_fffe As Integer
        Dim wk_ffff As Integer

        ' Each box takes at most two hex digits, so values run 00 to FF; non-hex text is refused.
        Try
            wk_fffd = CType("&H" + TextBox_FFFD_DATA.Text, Integer)
            wk_fffe = CType("&H" + TextBox_FFFE_DATA.Text, Integer)
            wk_ffff = CType("&H" + TextBox_FFFF_DATA.Text, Integer)
        Catch ex As InvalidCastException
            LIST_MSG("SMS：16進数で入力してください")
            LIST_COLOR(Color.Red)
            Exit Sub
        End Try

        ' $FFFC ~ $FFFF
        Dim set_Bank As Integer
        Dim set_Dump_Addr As Integer
        Dim set_Bank_Data As Integer
        Dim set_Receive_Data As Byte()

        Dim wk_RAM_On As String
        Dim wk_RAM_Bank As String

        If RadioButton_SMS_FFFD.Checked = True Then
            set_Bank = &HFFFD
            set_Dump_Addr = &H0
            set_Bank_Data = wk_fffd

        ElseIf RadioButton_SMS_FFFE.Checked = True Then
            set_Bank = &HFFFE
            set_Dump_Addr = &H4000
            set_Bank_Data = wk_fffe

        ElseIf RadioButton_SMS_FFFF.Checked = True Then
            set_Bank = &HFFFF
            set_Dump_Addr = &H8000
            set_Bank_Data = wk_ffff

        ElseIf RadioButton_SMS_FFFC.Checked = True Then

            ' ================================================
            '   01  固定/マッピングRAM     0=ゲームディスク
            '   0   Null bit               （常に0）
            '   0   BIOS/カートリッジ選択  0=カートリッジ
            '   01  下位4Mbitの選択        0=下位4Mbit/8kByteを選択
            ' ================================================
            If RadioButton_RAM1.Checked = True Then
                wk_RAM_On = "1" ' 上位
                wk_RAM_Bank = "0" ' 下位
            ElseIf RadioButton_RAM2.Checked = True Then
                wk_RAM_On = "1" ' 上位
                wk_RAM_Bank = "1" ' 下位
            Else
                wk_RAM_On = "0" ' 上位
                wk_RAM_Bank = "0" ' 下位
            End If

            ' RAM & endBANK No 計算
            Dim wk_y As Integer
            ' Bits 3 and 2 choose the RAM mode: RAM01 gives "00001000" = &H08, RAM02 gives
            ' "00001100" = &H0C, ROM gives 0.
            wk_y = System.Convert.ToInt32("0000" + wk_RAM_On + wk_RAM_Bank + "00", 2)

            set_Bank = &HFFFC
            ' $FFFC has no window of its own, so the dump reads $8000-$BFFF.
            set_Dump_Addr = &H8000
            set_Bank_Data = wk_y

        End If

        ' ROM 動作に設定
        カメレオン入出力ポート設定(&HFE)    ' 後続の入力データI/O設定値
        カメレオン制御ポート設定(&HF9)      ' ROM 動作

        ' DUMMY 受信(1 データ)
        set_Receive_Data = New Byte(0) {}                   ' 受信データクリア
        データ読取1byte(set_Receive_Data, &H8000)           ' 1 byte 読み込み（実質ダミー）

        ' バンクレジスタ データ転送
        カメレオン入出力ポート設定(&HFF)        ' 後続の出力データI/O設定値
        カメレオン制御ポート設定(&HFF)          ' RAM & endBANK 動作
        One_Command(set_Bank, set_Bank_Data, &HF1, &HF9)

        ' ダンプリスト
        カメレオン入出力ポート設定(&HFE)        ' 後続の入力データI/O設定値
        カメレオン制御ポート設定(&HF9)          ' ROM 動作

        ' Always &H4000 bytes, one 16 KB bank starting at the window base.
        SMS_ROM_READ(set_Dump_Addr, &H4000)

        ダンプ表示2(set_Dump_Addr, &H4000)

        ' ROM 動作に設定
        カメレオン入出力ポート設定(&HDE)        ' 後続の入力データI/O設定値
    End Sub
End Class
