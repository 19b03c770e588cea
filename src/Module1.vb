''' <summary>
''' 吸い出し機(PIC32 カメレオン)とカートリッジのバス、ROM形式、ログ、ファイルの共通処理。
''' Form1、EEPROM読書、SMSデバッグ、SMDデバッグから呼ばれる。
''' </summary>
Module Module1

    ' 各処理が読み込む / 書き込むバッファ
    Public ReadData() As Byte
    ''' <summary>
    ''' ファイルを開く fills this buffer; the write routines read from it, and Button_WRITE_Click resizes
    ''' it first.
    ''' </summary>
    Public WriteData() As Byte
    ' ログ(Form1.ListView1)とメイン画面。Form1_Load で設定
    Public LIST1 As ListView
    Public メイン_HDL As Form1
    ' 1: 吸い出し機を使用中
    Public オープンＳＷ As Integer
    ''' <summary>
    ''' This handle is passed to every DLL_USB_WRITE and DLL_USB_READ call.
    ''' </summary>
    Public CUSB_HANDLE As Integer
    Public メッセージ As String
    ' 1: カートリッジへ書込中 (Form1_FormClosing が終了を断る)
    Public 書込中SW As Integer

    ''' <summary>
    ''' Both tables are indexed by byte value. The two 初期設定 routines below must fill them before
    ''' ダンプ表示2 is used.
    ''' </summary>
    Dim 表示１６進文字列(255) As String
    Dim 表示文字列(255) As String
    ''' <summary>
    ''' The stopwatch starts out stopped, so the first プログレスバー設定2 call always refreshes the screen.
    ''' </summary>
    Dim 表示時刻 As New Diagnostics.Stopwatch

#Region "ログ・プログレスバー・ダンプ"
    Public Sub LIST_MSG(ByVal MSG As String)
        LIST1.Items.Add(MSG)
        LIST1.Items(LIST1.Items.Count - 1).EnsureVisible()
    End Sub

    ''' <summary>最後の行の色を変える。</summary>
    Public Sub LIST_COLOR(ByVal COL As Color)
        ' This needs at least one line in the list; every caller calls it right after LIST_MSG.
        LIST1.Items(LIST1.Items.Count - 1).ForeColor = COL
    End Sub

    ''' <summary>
    ''' Value is reset to MIN, so each new operation starts with an empty bar.
    ''' </summary>
    Public Sub プログレスバー設定1(ByVal MIN As Integer, ByVal MAX As Integer)
        メイン_HDL.ProgressBar1.Minimum = MIN
        メイン_HDL.ProgressBar1.Maximum = MAX
        メイン_HDL.ProgressBar1.Value = MIN
    End Sub

    ''' <summary>
    ''' The clamp keeps Value at or below Maximum. Setting Value past Maximum throws, and callers
    ''' such as バス書込 can step past the end.
    ''' </summary>
    Public Sub プログレスバー設定2(ByVal STP As Integer)
        メイン_HDL.ProgressBar1.Value = Math.Min(メイン_HDL.ProgressBar1.Value + STP, メイン_HDL.ProgressBar1.Maximum)
        ' 画面の更新は 50 ms ごと (呼ぶたびに更新すると Mono では1回 15 ms ほどかかる)
        If 表示時刻.IsRunning AndAlso 表示時刻.ElapsedMilliseconds < 50 Then Exit Sub
        Application.DoEvents()
        表示時刻.Restart()
    End Sub

    ''' <summary>
    ''' This fills the bar even when the steps did not add up exactly to Maximum.
    ''' </summary>
    Public Sub プログレスバー設定3()
        メイン_HDL.ProgressBar1.Value = メイン_HDL.ProgressBar1.Maximum
    End Sub

    ''' <summary>
    ''' Example: 10 becomes "0A".
    ''' </summary>
    Public Sub 表示１６進文字列テーブル初期設定()
        For I As Integer = 0 To 255
            表示１６進文字列(I) = Hex(I).PadLeft(2, "0"c)
        Next
    End Sub

    ''' <summary>
    ''' Only &amp;H20 to &amp;H7E are printed as characters.
    ''' </summary>
    Public Sub 表示文字列テーブル初期設定()
        For I As Integer = 0 To 255
            ' 表示できる ASCII 文字以外は "."
            If I >= &H20 AndAlso I < &H7F Then 表示文字列(I) = Chr(I) Else 表示文字列(I) = "."
        Next
    End Sub

    ''' <summary>ReadData(0 ~ SIZE-1) を1行16バイトでログに出す。アドレスは START から数える。</summary>
    Public Sub ダンプ表示2(ByVal START As Integer, ByVal SIZE As Integer)
        Dim LINES As New List(Of ListViewItem)
        For I As Integer = 0 To SIZE - 1 Step 16
            Dim HEX_STR As String = ""
            Dim CHR_STR As String = ""
            ' The last line may be short. Example: SIZE = 40 gives lines at 0, 16 and 32, and the
            ' last one covers bytes 32 to 39.
            For J As Integer = I To Math.Min(I + 15, SIZE - 1)
                HEX_STR &= 表示１６進文字列(ReadData(J)) & " "
                CHR_STR &= 表示文字列(ReadData(J))
            Next
            ' Example: START = 0 and I = 16 give the line prefix "00000010 : ".
            LINES.Add(New ListViewItem(Hex(START + I).PadLeft(8, "0"c) & " : " & HEX_STR & ": " & CHR_STR))
        Next
        ' まとめて追加する (1行ずつ表示させると長いダンプが遅い)
        LIST1.Items.AddRange(LINES.ToArray())
        ' The list scrolls to the last dump line once, after all lines have been added.
        LIST1.Items(LIST1.Items.Count - 1).EnsureVisible()
    End Sub
#End Region

#Region "多重起動"
    ''' <summary>
    ''' この実行ファイルで動いているプロセスの数。Mono では他のプロセスの名前が "mono-sgen" などになるので、
    ''' そのコマンドラインにこの実行ファイルがあるものも数える。
    ''' </summary>
    Public Function 同名プロセス数() As Integer
        ' The count includes the current process itself.
        Dim NAME As String = Diagnostics.Process.GetCurrentProcess.ProcessName
        Dim N As Integer = 0
        For Each P As Diagnostics.Process In Diagnostics.Process.GetProcesses()
            If P.ProcessName = NAME Then
                N += 1
            ElseIf P.ProcessName.StartsWith("mono") AndAlso IO.File.Exists("/proc/" & P.Id & "/cmdline") Then
                ' This is a substring test, so any process whose command line contains NAME &
                ' ".exe" is counted.
                If IO.File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains(NAME & ".exe") Then N += 1
            End If
        Next
        Return N
    End Function
#End Region

#Region "CRC・ファイル・スイッチ"
    ''' <summary>DATA(FIRST ~ LAST) の CRC-32 を16進8桁で返す。</summary>
    Public Function CRC計算(ByVal DATA() As Byte, ByVal FIRST As Integer, ByVal LAST As Integer) As String
        ' This is the reflected CRC-32 with polynomial EDB88320, all-ones start and a final XOR.
        ' An empty range (LAST < FIRST) returns "00000000".
        Dim CRC As UInteger = &HFFFFFFFFUI
        For I As Integer = FIRST To LAST
            CRC = CRC Xor DATA(I)
            For J As Integer = 0 To 7
                ' Each byte is processed low bit first, shifting right once per bit.
                If (CRC And 1UI) = 1UI Then CRC = (CRC >> 1) Xor &HEDB88320UI Else CRC = CRC >> 1
            Next
        Next
        ' Hex gives upper-case digits, padded to 8 characters.
        Return Hex(CRC Xor &HFFFFFFFFUI).PadLeft(8, "0"c)
    End Function

    ''' <summary>保存ダイアログで DATA を保存する。FILTER が "" なら全てのファイル。キャンセルなら何もしない。</summary>
    Public Sub ファイル保存(ByVal DATA() As Byte, ByVal NAME As String, ByVal FILTER As String)
        Dim SFD As New SaveFileDialog()
        SFD.FileName = NAME
        SFD.Filter = FILTER
        ' Cancelling writes nothing; an existing file with the chosen name is overwritten.
        If SFD.ShowDialog() = DialogResult.OK Then IO.File.WriteAllBytes(SFD.FileName, DATA)
    End Sub

    ''' <summary>開くダイアログで選んだファイルを WriteData に読み込む。キャンセルなら False。</summary>
    Public Function ファイルを開く(ByVal FILTER As String) As Boolean
        Dim OFD As New OpenFileDialog()
        OFD.Filter = FILTER
        If OFD.ShowDialog() <> DialogResult.OK Then Return False
        ' The whole file is read at any length; callers resize WriteData to the save size.
        WriteData = IO.File.ReadAllBytes(OFD.FileName)
        Return True
    End Function

    Public Sub SW_ON_MSG(ByVal TITLE As String)
        MsgBox("MDアダプターのスイッチを「ON」にしてください。" & vbCrLf & TITLE, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "スイッチ ON")
    End Sub

    Public Sub SW_OFF_MSG(ByVal TITLE As String)
        MsgBox("MDアダプターのスイッチを「OFF」にしてください。" & vbCrLf & TITLE, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "スイッチ OFF")
    End Sub
#End Region

#Region "カメレオン(吸い出し機)"
    Public Sub カメレオンコマンド書込(ByVal BUF() As Byte, ByVal LENGTH As Integer)
        DLL_USB_WRITE(CUSB_HANDLE, BUF, LENGTH)
    End Sub

    Public Sub カメレオンデータ読取(ByVal BUF() As Byte, ByVal LENGTH As Integer)
        DLL_USB_READ(CUSB_HANDLE, BUF, LENGTH)
    End Sub

    ''' <summary>3F: D0 の出力/入力、読込幅 (bit5 = 0: 16ビット)</summary>
    Public Sub カメレオン入出力ポート設定(ByVal V As Integer)
        カメレオンコマンド書込(New Byte() {&H3F, V}, 2)
    End Sub

    ''' <summary>33: 制御線 (/WR bit3, /RES bit4, /TIME bit5)</summary>
    Public Sub カメレオン制御ポート設定(ByVal V As Integer)
        カメレオンコマンド書込(New Byte() {&H33, V}, 2)
    End Sub

    ''' <summary>線を待機状態にする: アドレス・データ 0、制御線は全て H。</summary>
    Public Sub カメレオン初期設定()
        アドレス設定(0)
        カメレオンコマンド書込(New Byte() {&H30, 0, &H33, &HFF}, 4)
    End Sub

    ''' <summary>
    ''' The address is split into low, middle and high bytes. Example: &amp;H100000 sends 00, 00,
    ''' 10; bits above 23 are dropped.
    ''' </summary>
    Public Sub アドレス設定(ByVal ADDR As Integer)
        カメレオンコマンド書込(New Byte() {&H31, ADDR And &HFF, &H32, (ADDR >> 8) And &HFF, &H34, (ADDR >> 16) And &HFF}, 6)
    End Sub

    ''' <summary>書込1回: アドレスはそのまま、データ、制御線 C1 → C2。</summary>
    Public Sub One_Command(ByVal ADDR As Integer, ByVal DATA As Integer, ByVal C1 As Integer, ByVal C2 As Integer)
        アドレス設定(ADDR)
        カメレオンコマンド書込(New Byte() {&H30, DATA And &HFF, &H33, C1, &H33, C2}, 6)
    End Sub

    ''' <summary>COUNT 回読む: K 回目はアドレス START + K、答えは BYTES バイト(16ビット 2 / 8ビット 1)。</summary>
    Private Function バス読取(ByVal START As Integer, ByVal COUNT As Integer, ByVal BYTES As Integer, ByVal バー As Boolean) As Byte()
        Dim DATA(COUNT * BYTES - 1) As Byte
        ' The 56-byte buffer holds 8 addresses × 7 command bytes, and the 16-byte reply buffer
        ' holds 8 × 2 bytes, so each batch is capped at 8 reads.
        Dim BUF(55) As Byte
        Dim ANS(15) As Byte
        If バー Then プログレスバー設定1(0, COUNT)
        ' Example: COUNT = 20 runs K = 0, 8 and 16, and the last batch has N = 4.
        For K As Integer = 0 To COUNT - 1 Step 8
            Dim N As Integer = Math.Min(8, COUNT - K)
            For J As Integer = 0 To N - 1
                Dim ADDR As Integer = START + K + J
                BUF(J * 7) = &H31
                BUF(J * 7 + 1) = ADDR And &HFF
                BUF(J * 7 + 2) = &H32
                BUF(J * 7 + 3) = (ADDR >> 8) And &HFF
                BUF(J * 7 + 4) = &H34
                BUF(J * 7 + 5) = (ADDR >> 16) And &HFF
                ' Every 7-byte group ends with &H40, and the reply is read as N × BYTES bytes, so
                ' each address yields BYTES bytes.
                BUF(J * 7 + 6) = &H40
            Next
            カメレオンコマンド書込(BUF, N * 7)
            カメレオンデータ読取(ANS, N * BYTES)
            Array.Copy(ANS, 0, DATA, K * BYTES, N * BYTES)
            ' This is true when K + 8 is a multiple of 8192, which advances the bar by &H2000
            ' every 1024 batches. A leftover part is filled by プログレスバー設定3.
            If バー AndAlso ((K + 8) And &H1FFF) = 0 Then プログレスバー設定2(&H2000)
        Next
        If バー Then プログレスバー設定3()
        Return DATA
    End Function

    ''' <summary>COUNT 回の書込: K 回目はアドレス START + K に DATA(K)。</summary>
    Public Sub バス書込(ByVal START As Integer, ByVal DATA() As Byte, ByVal COUNT As Integer)
        ' The 60-byte buffer holds 5 writes × 12 command bytes.
        Dim BUF(59) As Byte
        カメレオン入出力ポート設定(&HFF)
        プログレスバー設定1(0, COUNT)
        For K As Integer = 0 To COUNT - 1 Step 5
            Dim N As Integer = Math.Min(5, COUNT - K)
            For J As Integer = 0 To N - 1
                Dim ADDR As Integer = START + K + J
                ' Each group sets the address, loads DATA(K + J), then clears and sets /WR (F1,
                ' F9).
                Dim CO() As Byte = {&H31, ADDR And &HFF, &H32, (ADDR >> 8) And &HFF, &H34, (ADDR >> 16) And &HFF, &H30, DATA(K + J), &H33, &HF1, &H33, &HF9}
                CO.CopyTo(BUF, J * 12)
            Next
            カメレオンコマンド書込(BUF, N * 12)
            ' With a step of 5, K Mod 1000 = 0 happens every 200 batches. It also happens at K =
            ' 0, before anything is written; the clamp in プログレスバー設定2 absorbs the overshoot.
            If K Mod 1000 = 0 Then プログレスバー設定2(1000)
        Next
        プログレスバー設定3()
    End Sub

    ''' <summary>8ビットで1バイト読む (マーク３)。</summary>
    Public Sub データ読取1byte(ByVal BUF() As Byte, ByVal ADDR As Integer)
        カメレオン入出力ポート設定(&HFE)
        ' One 8-bit read with no progress bar; its single byte goes to BUF(0).
        BUF(0) = バス読取(ADDR, 1, 1, False)(0)
    End Sub
#End Region

#Region "ROM 読込"
    ''' <summary>MD の ROM をバイトアドレス ADDR から SIZE バイト、SMD 順で ReadData に読む。FLAG は使わない。</summary>
    Public Sub MD_ROM_READ_SMD_4000(ByVal ADDR As Integer, ByVal SIZE As Integer, ByVal FLAG As Boolean)
        ' This reads in BIN order with a progress bar, then rearranges ReadData into SMD order.
        MD_VR_READ_BIN2(ADDR, SIZE)
        SMD_SMD()
    End Sub

    ''' <summary>MD の ROM を BIN 順で ReadData に読む。</summary>
    Public Sub MD_VR_READ_BIN(ByVal ADDR As Integer, ByVal SIZE As Integer)
        カメレオン入出力ポート設定(&HDE)
        ' Byte address and size are halved into word reads of 2 bytes. An odd SIZE drops its last
        ' byte. Example: SIZE = &H100000 makes &H80000 reads.
        ReadData = バス読取(ADDR \ 2, SIZE \ 2, 2, False)
    End Sub

    ''' <summary>MD_VR_READ_BIN と同じ、プログレスバー付き。</summary>
    Public Sub MD_VR_READ_BIN2(ByVal ADDR As Integer, ByVal SIZE As Integer)
        カメレオン入出力ポート設定(&HDE)
        ReadData = バス読取(ADDR \ 2, SIZE \ 2, 2, True)
    End Sub

    ''' <summary>マーク３の ROM を8ビットで ADDR から SIZE バイト読む。</summary>
    Public Sub SMS_ROM_READ(ByVal ADDR As Integer, ByVal SIZE As Integer)
        カメレオン入出力ポート設定(&HFE)
        ' Mark III reads are one byte per address, so ADDR and SIZE are used as they are.
        ReadData = バス読取(ADDR, SIZE, 1, True)
    End Sub
#End Region

#Region "SMD / BIN"
    ''' <summary>
    ''' BIN 順の位置 P が SMD 順で来る位置。SMD は 0x4000 バイトのブロックごとに奇数バイト、続いて偶数バイト。
    ''' </summary>
    Private Function SMD位置(ByVal P As Integer, ByVal LENGTH As Integer) As Integer
        ' B is the start of the block. Odd bytes fill the first half of the block, even bytes the
        ' second half, and a short last block uses its own length. Examples: &H4003 maps to
        ' &H4001, and &H4002 in a full block maps to &H6001.
        Dim B As Integer = P And Not &H3FFF
        If (P And 1) = 1 Then Return B + ((P - B) >> 1)
        Return B + (Math.Min(&H4000, LENGTH - B) >> 1) + ((P - B) >> 1)
    End Function

    Public Sub SMD_BIN()
        Dim BIN(ReadData.Length - 1) As Byte
        For I As Integer = 0 To ReadData.Length - 1
            ' BIN(I) is gathered from its SMD position, turning SMD order into BIN order.
            BIN(I) = ReadData(SMD位置(I, ReadData.Length))
        Next
        ReadData = BIN
    End Sub

    Public Sub SMD_SMD()
        Dim SMD(ReadData.Length - 1) As Byte
        For I As Integer = 0 To ReadData.Length - 1
            ' Each BIN byte is scattered to its SMD position; this is the reverse of SMD_BIN.
            SMD(SMD位置(I, ReadData.Length)) = ReadData(I)
        Next
        ReadData = SMD
    End Sub

    ''' <summary>ReadData の前に 512 バイトの SMD ヘッダーを付ける。</summary>
    Public Sub SMD_magicom_header()
        Dim SMD(ReadData.Length + 511) As Byte
        ' Byte 0 is the count of &H4000-byte blocks, kept to 8 bits; a 1 MB image gives &H40.
        ' Bytes 1, 8, 9 and 10 get fixed values, and the rest of the 512 stay zero.
        SMD(0) = (ReadData.Length \ &H4000) And &HFF
        SMD(1) = 3
        SMD(8) = &HAA
        SMD(9) = &HBB
        SMD(10) = 6
        ReadData.CopyTo(SMD, 512)
        ReadData = SMD
    End Sub
#End Region

#Region "ヘッダー・サム"
    Private Function ヘッダー32(ByVal P As Integer) As Integer
        ' The four bytes are read big-endian, starting at P.
        Return (CInt(ReadData(P)) << 24) Or (CInt(ReadData(P + 1)) << 16) Or (CInt(ReadData(P + 2)) << 8) Or ReadData(P + 3)
    End Function

    ''' <summary>{国内タイトル($120), 海外タイトル($150)}: 48 バイト、コードページ 932。</summary>
    Public Function SMD_TITLE() As String()
        Dim TITLE(1) As String
        ' Each title is 48 bytes decoded with code page 932, and Trim strips the surrounding
        ' spaces.
        TITLE(0) = Trim(System.Text.Encoding.GetEncoding(932).GetString(ReadData, &H120, 48))
        TITLE(1) = Trim(System.Text.Encoding.GetEncoding(932).GetString(ReadData, &H150, 48))
        Return TITLE
    End Function

    Public Function SMD_ROM_SIZE() As Integer
        ' The header holds the last ROM address, so one is added. Example: &HFFFFF gives &H100000.
        Return ヘッダー32(&H1A4) + 1
    End Function

    ''' <summary>
    ''' {タイプ, サイズ}: タイプ 0 なし、1 EEPROM、2 FRAM、3 SRAM。$1B0 の "RA" から。
    ''' $1B3 = $40 は EEPROM (128 バイト、手動タブと同じ)。$1B2 の bit4 は奇数/偶数バイトだけ。
    ''' 512 バイト以下は FRAM。
    ''' </summary>
    Public Function SMD_RAM_TYPE_SIZE() As Integer()
        Dim RAM(1) As Integer
        ' Without "RA" at $1B0, the result is {0, 0}, which means no save.
        If ReadData(&H1B0) <> &H52 OrElse ReadData(&H1B1) <> &H41 Then Return RAM
        If ReadData(&H1B3) = &H40 Then
            RAM(0) = 1
            RAM(1) = &H80
            Return RAM
        End If
        ' The size is end minus start; it is halved when bit4 of $1B2 is set, then one is added.
        ' Example: $200001 to $203FFF with bit4 set gives &H3FFE \ 2 + 1 = &H2000, which is type
        ' 3.
        RAM(1) = ヘッダー32(&H1B8) - ヘッダー32(&H1B4)
        If (ReadData(&H1B2) And &H10) <> 0 Then RAM(1) = RAM(1) \ 2
        RAM(1) += 1
        ' Exactly 512 bytes still counts as FRAM (type 2).
        If RAM(1) <= &H200 Then RAM(0) = 2 Else RAM(0) = 3
        Return RAM
    End Function

    ''' <summary>ヘッダーのサム ($18E)。IS_BIN が False なら ReadData は SMD 順。</summary>
    Public Function SMD_HEAD_SUM(ByVal IS_BIN As Boolean) As Integer
        Dim P1 As Integer = &H18E
        Dim P2 As Integer = &H18F
        If Not IS_BIN Then
            ' In SMD order the two sum bytes sit at their mapped positions, not at $18E and $18F.
            P1 = SMD位置(P1, ReadData.Length)
            P2 = SMD位置(P2, ReadData.Length)
        End If
        Return (CInt(ReadData(P1)) << 8) Or ReadData(P2)
    End Function

    ''' <summary>$200 から最後までのワード(ビッグエンディアン)の16ビット和。</summary>
    Public Function SMD_CLC_SUM(ByVal IS_BIN As Boolean) As Integer
        Dim SUM As Integer = 0
        Dim N As Integer = ReadData.Length
        ' Words run from $200 up to the last full pair; an odd final byte is ignored. The mask
        ' after each add keeps the sum in 16 bits.
        For P As Integer = &H200 To N - 2 Step 2
            If IS_BIN Then
                SUM += (CInt(ReadData(P)) << 8) Or ReadData(P + 1)
            Else
                SUM += (CInt(ReadData(SMD位置(P, N))) << 8) Or ReadData(SMD位置(P + 1, N))
            End If
            SUM = SUM And &HFFFF
        Next
        Return SUM
    End Function

    ''' <summary>マーク３ ROM のバイトの16ビット和。$7FF0 のヘッダー16バイトは除く。</summary>
    Public Function SMS_CLC_SUM() As Integer
        Dim SUM As Integer = 0
        For P As Integer = 0 To ReadData.Length - 1
            ' Only the 16 bytes from $7FF0 to $7FFF are skipped.
            If P < &H7FF0 OrElse P > &H7FFF Then SUM = (SUM + ReadData(P)) And &HFFFF
        Next
        Return SUM
    End Function
#End Region

#Region "セーブデータ"
    ''' <summary>セーブメモリ(A130F1 bit0)を ON / OFF。</summary>
    Private Sub セーブメモリ切替(ByVal ONOFF As Integer)
        カメレオン入出力ポート設定(&HFF)
        ' ONOFF is written to $A130F1 with control D7, then control is returned to FF.
        One_Command(&HA130F1, ONOFF, &HD7, &HFF)
    End Sub

    ''' <summary>バイトアドレス ADDR から SIZE バイト(1ワード1バイト、奇数バイト)を ReadData に読む。</summary>
    Public Sub MD_SRAM_READ(ByVal ADDR As Integer, ByVal SIZE As Integer)
        セーブメモリ切替(1)
        カメレオン入出力ポート設定(&HDE)
        ' SIZE words are read from word address ADDR \ 2, and only the second byte of each 2-byte
        ' reply is kept. Example: ADDR = $200000 starts at word $100000.
        Dim WORDS() As Byte = バス読取(ADDR \ 2, SIZE, 2, True)
        ReadData = New Byte(SIZE - 1) {}
        For I As Integer = 0 To SIZE - 1
            ReadData(I) = WORDS(I * 2 + 1)
        Next
        セーブメモリ切替(0)
        カメレオン入出力ポート設定(&HDE)
    End Sub

    ''' <summary>WriteData(0 ~ SIZE-1) をバイトアドレス ADDR から1ワード1バイトで書く。</summary>
    Public Sub MD_SRAM_WRITE(ByVal ADDR As Integer, ByVal SIZE As Integer)
        書込中SW = 1
        セーブメモリ切替(1)
        バス書込(ADDR \ 2, WriteData, SIZE)
        セーブメモリ切替(0)
        カメレオン入出力ポート設定(&HDE)
        書込中SW = 0
    End Sub

    ''' <summary>
    ''' The FRAM and 32X routines simply call the SRAM routines, so they share the same save-memory
    ''' switching and one-byte-per-word layout.
    ''' </summary>
    Public Sub MD_FRAM_READ(ByVal ADDR As Integer, ByVal SIZE As Integer)
        MD_SRAM_READ(ADDR, SIZE)
    End Sub

    Public Sub MD_FRAM_WRITE(ByVal ADDR As Integer, ByVal SIZE As Integer)
        MD_SRAM_WRITE(ADDR, SIZE)
    End Sub

    Public Sub S32X_FRAM_READ(ByVal ADDR As Integer, ByVal SIZE As Integer)
        MD_SRAM_READ(ADDR, SIZE)
    End Sub

    Public Sub S32X_FRAM_WRITE(ByVal ADDR As Integer, ByVal SIZE As Integer)
        MD_SRAM_WRITE(ADDR, SIZE)
    End Sub
#End Region

End Module
