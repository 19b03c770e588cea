''' <summary>
''' Reads and writes small serial EEPROMs by bit-banging an I2C-style clock (SCL) and data (SDA)
''' line through the カメレオン port and command routines. Both button handlers turn the size combo into
''' a byte count in EEPROM_SIZE and then dispatch on the device combo. 24C01/24C02 send a 1010 000
''' control byte plus a separate address byte, while 24CL01 packs a 7-bit address into the first
''' byte. Every transfer is built from SCL_H, SCL_L, SDA_W_H and SDA_W_L, and ACK samples the ninth
''' clock so a missing acknowledge aborts with a stop condition. Reads fill ReadData, then dump it,
''' compute its CRC and save it; writes load WriteData from a file and send it one byte per
''' transaction.
''' </summary>
Public Class EEPROM読書
    ''' <summary>
    ''' Byte count copied by every read and write routine at entry, so a click handler must assign
    ''' it before those routines run.
    ''' </summary>
    Dim EEPROM_SIZE As Integer
    Private Sub EEPROM読書_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The click handlers dispatch on SelectedIndex 0, 1 and 2, so this add order decides which
        ' routine each name reaches; index 2 selects the 7-bit-address routines.
        ComboBox_デバイス.Items.Add("24C01")
        ComboBox_デバイス.Items.Add("24C02")
        ComboBox_デバイス.Items.Add("24CL01")
        ComboBox_デバイス.SelectedIndex = 0

        ' The click handlers map index 0 to 4 onto 128, 256, 512, 1024 and 2048 bytes; the
        ' bracketed hex is that count, e.g. $80 = 128.
        ComboBox_SIZE.Items.Add(" 128Kbyte[$ 80]")
        ComboBox_SIZE.Items.Add(" 256Kbyte[$100]")
        ComboBox_SIZE.Items.Add(" 512Kbyte[$200]")
        ComboBox_SIZE.Items.Add("1024Kbyte[$400]")
        ComboBox_SIZE.Items.Add("2048Kbyte[$800]")
        ComboBox_SIZE.SelectedIndex = 0
    End Sub
    Private Sub Button_EEPROM読込_Click(sender As Object, e As EventArgs) Handles Button_読込_1byte.Click
        ' If no branch matches (index -1), EEPROM_SIZE keeps the value from the previous click.
        If ComboBox_SIZE.SelectedIndex = 0 Then
            EEPROM_SIZE = 128
        ElseIf ComboBox_SIZE.SelectedIndex = 1 Then
            EEPROM_SIZE = 256
        ElseIf ComboBox_SIZE.SelectedIndex = 2 Then
            EEPROM_SIZE = 512
        ElseIf ComboBox_SIZE.SelectedIndex = 3 Then
            EEPROM_SIZE = 1024
        ElseIf ComboBox_SIZE.SelectedIndex = 4 Then
            EEPROM_SIZE = 2048
        End If

        ' 24C01 and 24C02 share one routine; the name is only logged.
        If ComboBox_デバイス.SelectedIndex = 0 Then
            EEP_READ_24C("24C01")
        ElseIf ComboBox_デバイス.SelectedIndex = 1 Then
            EEP_READ_24C("24C02")
        ElseIf ComboBox_デバイス.SelectedIndex = 2 Then
            EEP_READ_24LC()
        End If
    End Sub
    Public Sub EEP_READ_24C(device As String)
        Dim EEP_SIZE As Integer = EEPROM_SIZE
        ' ReDim without Preserve gives a fresh zeroed buffer of EEP_SIZE bytes; an abort below
        ' leaves it partly filled, and it is neither dumped nor saved.
        ReDim ReadData(EEP_SIZE - 1)
        '****************
        '*****表示開始*****
        LIST_MSG("EEPROM：読込中")
        LIST_MSG("EEPROM：デバイス " + device)
        ' Lets the message list repaint before the loop blocks the UI thread.
        My.Application.DoEvents()
        '******************
        'スタートコンディション
        SCL_L()     'クロックL
        ' Start condition: SDA falls while SCL is high.
        SDA_W_H()
        SCL_H()
        SDA_W_L()
        SCL_L()     'クロックL
        'デバイスコード 1010
        SDA_W_H()
        ' Each bit is put on SDA while SCL is low and clocked by one high pulse, MSB first, giving
        ' 1010 000 0 (write).
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_H()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        '予備 000
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        'Write(0)
        SDA_W_L()
        SCL_H()
        SCL_L()
        'ACK出力
        If ACK("EEPROM：[ACK1] 書込デバイスエラー") = True Then
            ' Stop condition, SDA rising while SCL is high, releases the bus before leaving.
            SCL_L()
            SDA_W_L()
            SCL_H()
            SDA_W_H()
            SCL_L()
            Exit Sub
        End If
        'スタートアドレス設定
        SDA_W_L()
        ' Eight zero bits set the word address to 0. No stop follows, so the loop's first start is
        ' a repeated start and the device pointer stays at 0.
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        SDA_W_L()
        SCL_H()
        SCL_L()
        'ACK出力
        If ACK("EEPROM：[ACK2] スタートアドレス設定エラー") = True Then
            SCL_L()
            SDA_W_L()
            SCL_H()
            SDA_W_H()
            SCL_L()
            Exit Sub
        End If
        'EEPROM読込
        プログレスバー設定1(0, EEP_SIZE - 1)
        ' Each pass reads one byte with no address, relying on the device's internal counter
        ' advancing after each read; for 128 bytes, addresses 0 to 127 are stored in order.
        For EEPROM_ADDR = 0 To EEP_SIZE - 1
            'スタートコンディション
            SCL_L()     'クロックL
            SDA_W_H()
            SCL_H()
            SDA_W_L()
            SCL_L()     'クロックL
            'デバイスコード 1010
            SDA_W_H()
            SCL_H()
            SCL_L()
            SDA_W_L()
            SCL_H()
            SCL_L()
            SDA_W_H()
            SCL_H()
            SCL_L()
            SDA_W_L()
            SCL_H()
            SCL_L()
            '予備 000
            SDA_W_L()
            SCL_H()
            SCL_L()
            SDA_W_L()
            SCL_H()
            SCL_L()
            SDA_W_L()
            SCL_H()
            SCL_L()
            'Read(1)
            SDA_W_H()
            ' With the read bit set, the device drives SDA for the next eight clocks.
            SCL_H()
            SCL_L()
            'ACK出力
            If ACK("EEPROM：[ACK3] 読込デバイスエラー") = True Then
                SCL_L()
                SDA_W_L()
                SCL_H()
                SDA_W_H()
                SCL_L()
                プログレスバー設定3()
                Exit Sub
            End If
            'データの読み込み
            ReadData(EEPROM_ADDR) = EEP_READ_byte()    'データの読み込み(8bit)
            'ノーアクノリッジビットを送信する
            SCL_H()
            プログレスバー設定2(1)
        Next
        'ストップコンディション
        SCL_L()     'クロックL
        ' The only stop of the read, sent after the last byte.
        SDA_W_L()
        SCL_H()
        SDA_W_H()
        SCL_L()     'クロックL
        'ダンプ表示
        ダンプ表示2(0, EEP_SIZE)
        プログレスバー設定3()
        '****************'
        Label_R_EEP_CRC.Text = CRC計算(ReadData, 0, ReadData.Length - 1)
        ' Reached only when every byte was read, so the dump, CRC and save cover the full EEP_SIZE
        ' buffer.
        LIST_MSG("EEPROM：読込完了")
        LIST_MSG("")
        'ファイルの書込み
        ファイル保存(ReadData, "", "")
    End Sub
    ''' <summary>
    ''' Sends no device code; each byte is a separate start, 7 address bits, read bit, ACK, data and
    ''' stop, so it does not depend on an internal counter.
    ''' </summary>
    Public Sub EEP_READ_24LC()
        Dim EEP_SIZE As Integer = EEPROM_SIZE
        ReDim ReadData(EEP_SIZE - 1)
        '****************
        '*****表示開始*****
        LIST_MSG("EEPROM：読込中")
        LIST_MSG("EEPROM：デバイス 24LC01")
        My.Application.DoEvents()
        '******************
        プログレスバー設定1(0, EEP_SIZE - 1)
        For EEPROM_ADDR = 0 To EEP_SIZE - 1
            'スタートコンディション
            SCL_L()     'クロックL
            SDA_W_H()
            SCL_H()
            SDA_W_L()
            SCL_L()     'クロックL
            'スタートアドレス設定
            For I = 0 To 6
                ' Sends address bits 6 down to 0; e.g. address 5 gives 0000101, and bit 7 and
                ' above are not sent.
                If ((EEPROM_ADDR >> (6 - I) And 1) = 0) Then
                    SDA_W_L()
                    SCL_H()
                    SCL_L()
                Else
                    SDA_W_H()
                    SCL_H()
                    SCL_L()
                End If
            Next
            'Read(1)
            SDA_W_H()
            SCL_H()
            SCL_L()
            'ACK出力
            If ACK("EEPROM：[ACK2] スタートアドレス設定エラー") = True Then
                ' A missing ACK here stops the bus and resets the progress bar before returning.
                SCL_L()
                SDA_W_L()
                SCL_H()
                SDA_W_H()
                SCL_L()
                プログレスバー設定3()
                Exit Sub
            End If
            'データの読み込み
            ReadData(EEPROM_ADDR) = EEP_READ_byte()    'データの読み込み(8bit)
            'ノーアクノリッジビットを送信する
            SCL_H()
            プログレスバー設定2(1)
            'ストップコンディション
            SCL_L()     'クロックL
            SDA_W_L()
            SCL_H()
            SDA_W_H()
            SCL_L()     'クロックL
        Next
        'ダンプ表示
        ダンプ表示2(0, EEP_SIZE)
        プログレスバー設定3()
        '****************'
        Label_R_EEP_CRC.Text = CRC計算(ReadData, 0, ReadData.Length - 1)
        LIST_MSG("EEPROM：読込完了")
        LIST_MSG("")
        'ファイルの書込み
        ファイル保存(ReadData, "", "")
    End Sub
    ''' <summary>
    ''' Same size and device mapping as the read handler.
    ''' </summary>
    Private Sub Button_書込_Click(sender As Object, e As EventArgs) Handles Button_書込_1byte.Click
        If ComboBox_SIZE.SelectedIndex = 0 Then
            EEPROM_SIZE = 128
        ElseIf ComboBox_SIZE.SelectedIndex = 1 Then
            EEPROM_SIZE = 256
        ElseIf ComboBox_SIZE.SelectedIndex = 2 Then
            EEPROM_SIZE = 512
        ElseIf ComboBox_SIZE.SelectedIndex = 3 Then
            EEPROM_SIZE = 1024
        ElseIf ComboBox_SIZE.SelectedIndex = 4 Then
            EEPROM_SIZE = 2048
        End If

        If ComboBox_デバイス.SelectedIndex = 0 Then
            EEP_WRITE_24C("24C01")
        ElseIf ComboBox_デバイス.SelectedIndex = 1 Then
            EEP_WRITE_24C("24C02")
        ElseIf ComboBox_デバイス.SelectedIndex = 2 Then
            EEP_WRITE_24LC()
        End If
    End Sub
    ''' <summary>
    ''' Writes one byte per full transaction (start, control byte, address, data, stop); an error
    ''' returns at once, and bytes already written stay in the device.
    ''' </summary>
    Public Sub EEP_WRITE_24C(device As String)
        Dim EEP_SIZE As Integer = EEPROM_SIZE
        '***************************************************
        'ファイルを開く
        If ファイルを開く("") = True Then
            ' Preserve pads a shorter file with zeros and drops bytes past EEP_SIZE, so the CRC on
            ' the next line covers exactly the bytes sent.
            ReDim Preserve WriteData(EEP_SIZE - 1)
            Label_W_EEP_CRC.Text = CRC計算(WriteData, 0, WriteData.Length - 1)
            '*****書込開始
            LIST_MSG("EEPROM：書込中")
            LIST_MSG("EEPROM：デバイス " + device)
            My.Application.DoEvents()
            '****************
            プログレスバー設定1(0, EEP_SIZE - 1)
            For EEPROM_ADDR = 0 To EEP_SIZE - 1
                'スタートコンディション
                SCL_L()     'クロックL
                SDA_W_H()
                SCL_H()
                SDA_W_L()
                SCL_L()     'クロックL
                'デバイスコード 1010
                SDA_W_H()
                SCL_H()
                SCL_L()
                SDA_W_L()
                SCL_H()
                SCL_L()
                SDA_W_H()
                SCL_H()
                SCL_L()
                SDA_W_L()
                SCL_H()
                SCL_L()
                '予備 000
                SDA_W_L()
                SCL_H()
                SCL_L()
                SDA_W_L()
                SCL_H()
                SCL_L()
                SDA_W_L()
                SCL_H()
                SCL_L()
                'Write(0)
                SDA_W_L()
                SCL_H()
                SCL_L()
                'ACK出力
                If ACK("EEPROM：[ACK1] 書込デバイスエラー") Then
                    SCL_L()
                    SDA_W_L()
                    SCL_H()
                    SDA_W_H()
                    SCL_L()
                    プログレスバー設定3()
                    Return
                End If
                'スタートアドレス設定
                For I = 0 To 7
                    ' Sends address bits 7 down to 0, MSB first; e.g. address &H5A gives 01011010,
                    ' and bits above 7 are not sent.
                    If ((EEPROM_ADDR >> (7 - I) And 1) = 0) Then
                        SDA_W_L()
                        SCL_H()
                        SCL_L()
                    Else
                        SDA_W_H()
                        SCL_H()
                        SCL_L()
                    End If
                Next
                'ACK出力
                If ACK("EEPROM：[ACK2] スタートアドレス設定エラー") Then
                    SCL_L()
                    SDA_W_L()
                    SCL_H()
                    SDA_W_H()
                    SCL_L()
                    プログレスバー設定3()
                    Return
                End If
                'データの書き込み
                EEP_WRITE(EEPROM_ADDR)
                'データ書き込みACK出力
                If ACK("EEPROM：[ACK3] 書込みエラー") Then
                    ' A third ACK failure means the data byte was refused; the bus is stopped and
                    ' the routine returns.
                    SCL_L()
                    SDA_W_L()
                    SCL_H()
                    SDA_W_H()
                    SCL_L()
                    プログレスバー設定3()
                    Return
                End If
                プログレスバー設定2(1)

                'ストップコンディション
                SCL_L()     'クロックL
                SDA_W_L()
                SCL_H()
                SDA_W_H()
                SCL_L()     'クロックL
            Next
            プログレスバー設定3()
            LIST_MSG("EEPROM：書込完了")
            LIST_MSG("")
        End If
    End Sub
    ''' <summary>
    ''' Like the 24C writer, but the first byte is the 7-bit address followed by write bit 0, with
    ''' no control byte.
    ''' </summary>
    Public Sub EEP_WRITE_24LC()
        Dim EEP_SIZE As Integer = EEPROM_SIZE
        '***************************************************
        'ファイルを開く
        If ファイルを開く("") = True Then
            ReDim Preserve WriteData(EEP_SIZE - 1)
            Label_W_EEP_CRC.Text = CRC計算(WriteData, 0, WriteData.Length - 1)
            '*****書込開始
            LIST_MSG("EEPROM：書込中")
            LIST_MSG("EEPROM：デバイス 24LC01")
            My.Application.DoEvents()
            '****************
            プログレスバー設定1(0, EEP_SIZE - 1)
            For EEPROM_ADDR = 0 To EEP_SIZE - 1
                'スタートコンディション
                SCL_L()     'クロックL
                SDA_W_H()
                SCL_H()
                SDA_W_L()
                SCL_L()     'クロックL
                'スタートアドレス設定
                For I = 0 To 6
                    If ((EEPROM_ADDR >> (6 - I) And 1) = 0) Then
                        SDA_W_L()
                        SCL_H()
                        SCL_L()
                    Else
                        SDA_W_H()
                        SCL_H()
                        SCL_L()
                    End If
                Next
                'Write(0)
                SDA_W_L()
                SCL_H()
                SCL_L()
                'ACK出力
                If ACK("EEPROM：[ACK2] スタートアドレス設定エラー") Then
                    SCL_L()
                    SDA_W_L()
                    SCL_H()
                    SDA_W_H()
                    SCL_L()
                    プログレスバー設定3()
                    Return
                End If
                'データの書き込み
                EEP_WRITE(EEPROM_ADDR)
                'データ書き込みACK出力
                If ACK("EEPROM：[ACK3] 書込みエラー") Then
                    SCL_L()
                    SDA_W_L()
                    SCL_H()
                    SDA_W_H()
                    SCL_L()
                    プログレスバー設定3()
                    Return
                End If
                'ストップコンディション
                SCL_L()
                SDA_W_L()
                SCL_H()
                SDA_W_H()
                SCL_L()   'クロックL
                プログレスバー設定2(1)
            Next
            プログレスバー設定3()
            LIST_MSG("EEPROM：書込完了")
            LIST_MSG("")
        End If
    End Sub
    ''' <summary>
    ''' SCL follows the control port value: 255 raises it and 0 lowers it; the I/O port is set to
    ''' 255 first on every call.
    ''' </summary>
    Sub SCL_H()
        カメレオン入出力ポート設定(255)         'SDA:入力 SCL:入力
        カメレオン制御ポート設定(255)           'SCL＝H
    End Sub
    Sub SCL_L()
        カメレオン入出力ポート設定(255)
        カメレオン制御ポート設定(0)             'SCL＝L
    End Sub
    ''' <summary>
    ''' SDA is driven not through the control port but by command &amp;H30, whose second byte (1 or
    ''' 0) selects the level; only 2 of the 65 buffer bytes are sent.
    ''' </summary>
    Sub SDA_W_H()
        Dim Temp(64) As Byte
        カメレオン入出力ポート設定(255)         'SDA:入力 SCL:入力
        Temp(0) = &H30                          'コマンド選択
        Temp(1) = 1                             'ESC制御用
        カメレオンコマンド書込(Temp, 2)         'ESC選択
    End Sub
    Sub SDA_W_L()
        Dim Temp(64) As Byte
        カメレオン入出力ポート設定(255)
        Temp(0) = &H30                          'コマンド選択
        Temp(1) = 0                             'ESC制御用
        カメレオンコマンド書込(Temp, 2)         'ESC選択
    End Sub
    ''' <summary>
    ''' Raises SCL with the I/O port at 254, issues read command &amp;H40 and returns bit 0 of the
    ''' single returned byte as the SDA level.
    ''' </summary>
    Function SCL_H_SDA_READ() As Byte
        Dim Temp(64) As Byte
        Dim Temp1(0) As Byte
        'SDAから入力
        カメレオン入出力ポート設定(254)
        カメレオン制御ポート設定(255)           'SCL＝H
        Temp(0) = &H40                          'データ読み込みコマンド
        カメレオンコマンド書込(Temp, 1)         'コマンド発行(SDAの値を読む)
        カメレオンデータ読取(Temp1, 1)
        Return Temp1(0) And 1
    End Function
    Function SCL_L_SDA_READ() As Byte
        Dim Temp(64) As Byte
        Dim Temp1(0) As Byte
        'SDAから入力
        カメレオン入出力ポート設定(254)
        カメレオン制御ポート設定(0)           'SCL＝L
        Temp(0) = &H40                          'データ読み込みコマンド
        カメレオンコマンド書込(Temp, 1)         'コマンド発行(SDAの値を読む)
        カメレオンデータ読取(Temp1, 1)
        Return Temp1(0) And 1
    End Function
    ''' <summary>
    ''' Returns True on failure: SDA read high at the ninth clock means no acknowledge, which logs
    ''' ST in red. It always leaves SCL low for the next bit.
    ''' </summary>
    Function ACK(ST As String) As Boolean
        ACK = False
        SCL_L()                 'クロックL

        'ACK出力
        If (SCL_H_SDA_READ() And 1) = 1 Then
            ACK = True
            LIST_MSG(ST)
            LIST_COLOR(Color.Red)
            LIST_MSG("")
        End If
        SCL_L()                 'クロックL
    End Function
    ''' <summary>
    ''' Samples SDA while SCL is low, then pulses SCL high, MSB first; the clock is left high after
    ''' the eighth bit.
    ''' </summary>
    Function EEP_READ_byte() As Byte
        Dim Temp1(0) As Byte
        Dim i As Integer
        Dim ReadByte As Byte
        ReadByte = 0
        For i = 0 To 7
            SCL_L()                         'クロックL
            Temp1(0) = SCL_L_SDA_READ()           'データの読み込み
            ' Each bit lands in a distinct position, so the additions never carry; e.g. bits
            ' 1,0,1,0,0,1,0,1 give 128+32+4+1 = 165 (&HA5).
            ReadByte += (Temp1(0) And 1) << (7 - i)
            SCL_H()                         'クロックH
        Next
        Return ReadByte
    End Function
    ''' <summary>
    ''' Sends WriteData(ADDR) MSB first; ADDR stays in range because callers resize WriteData to
    ''' EEP_SIZE and loop below it.
    ''' </summary>
    Sub EEP_WRITE(ADDR As Integer)
        Dim i As Integer
        For i = 0 To 7
            ' For example, &H3C is sent as 0,0,1,1,1,1,0,0.
            If ((WriteData(ADDR) >> ((7 - i) And 7)) And 1) = 0 Then
                SDA_W_L()
                SCL_H()
                SCL_L()
            Else
                SDA_W_H()
                SCL_H()
                SCL_L()
            End If
        Next
    End Sub

End Class
