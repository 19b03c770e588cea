''' <summary>The rules the jobs rest on: header decoding, checksums, CRC-32, special titles, I2C.</summary>
Public Class RuleTests

    ' ra2 < 0: no "RA" entry.
    <Theory>
    <InlineData("SEGA MEGA DRIVE", "ぷよぷよ", "PUYO PUYO", &H60000, -1, 0, 0, 0, "ぷよぷよ|PUYO PUYO|MEGA DRIVE|384 Kbyte (3 Mbit)|-|-")>
    <InlineData("SEGA GENESIS", "", "ONLY OVERSEAS", &H20000, &HE0, &H20, &H200000, &H20FFFF, "ONLY OVERSEAS|ONLY OVERSEAS|GENESIS|128 Kbyte (1 Mbit)|SRAM|64 Kbyte")>
    <InlineData("SEGA 32X", "ＦＲＡＭゲーム", "FRAM GAME", &H20000, &HF8, &H20, &H200001, &H2003FF, "ＦＲＡＭゲーム|FRAM GAME|32X|128 Kbyte (1 Mbit)|FRAM|512 byte")>
    <InlineData("SEGA MEGA DRIVE", "EEPROM GAME", "EEPROM GAME", &H100000, &HE8, &H40, &H200001, &H200001, "EEPROM GAME|EEPROM GAME|MEGA DRIVE|1024 Kbyte (8 Mbit)|EEPROM|128 byte")>
    Public Sub Header_TitlesHardwareRomSizeSaveTypeAndSize(hard As String, t1 As String, t2 As String, size As Integer,
                                                          ra2 As Integer, ra3 As Integer, ra4 As Integer, ra8 As Integer, expected As String)
        ' Each case builds a BIN-order image with Md, reads the ROM info and compares the six
        ' labels joined by "|", then checks which extension the auto tab offers.
        Ui.Run(Sub()
                   ' A negative ra2 passes Nothing, so Md writes no "RA" entry and the save labels
                   ' stay "-"; otherwise {type, kind, start, end} goes to 0x1B0.
                   Ui.Cart(cart:=Md(size, t1, t2, hard, If(ra2 < 0, Nothing, {ra2, ra3, ra4, ra8})))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   ' Label order is title, second title, hardware, ROM size, save type, save size;
                   ' e.g. &H60000 = 393216 bytes = 384 Kbyte, and 384 × 8 / 1024 = 3 Mbit.
                   Assert.Equal(expected, String.Join("|", JobTests.Labels(f)))
                   ' The extension text is "32x" only for the "SEGA 32X" hardware name; every
                   ' other case expects "bin".
                   Assert.Equal(If(hard = "SEGA 32X", "32x", "bin"), f.RadioButton_自動_拡張子BIN.Text)
                   f.Close()
               End Sub)
    End Sub

    ' A damaged image in BIN and SMD order: サムNG in red, asked before saving; No saves nothing, Yes saves.
    <Theory>
    <InlineData(False, "No")>
    <InlineData(True, "Yes")>
    Public Sub Checksum_DamagedImage_SumNGAndAsked(smd As Boolean, answer As String)
        Ui.Run(Sub()
                   Dim img = Md(&H20000, "BAD SUM")
                   ' Md has already stored this sum at 0x18E, and Sum starts at 0x200, so head is
                   ' the header checksum the program will read.
                   Dim head = Sum(img)
                   ' The flipped byte lies inside the summed range, so the computed sum no longer
                   ' matches head.
                   img(&H10001) = CByte(img(&H10001) Xor &HFF)
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   RomInfo(f)
                   f.RadioButton_自動_拡張子SMD.Checked = smd
                   ' Answers are taken in order: first the choice for the サムNG question, then,
                   ' only on "Yes", the save path.
                   Answers.Enqueue(answer)
                   If answer = "Yes" Then Answers.Enqueue(Tmp("bad.smd"))
                   f.Button_ROM_READ.PerformClick()
                   Dim ng = "ROM：吸い出し状況 [サムNG CL-SUM:" & Sum(img).ToString("X4") & " / HD-SUM:" & head.ToString("X4") & "]"
                   Assert.Contains(ng, Log(f))
                   Assert.Equal(Drawing.Color.Red, LogColor(f, ng))
                   Assert.Equal("サムNGです。" & vbCrLf & "保存しますか？", Seen(0))
                   If answer = "Yes" Then
                       ' The saved file here is in SMD order and is 512 bytes longer than the
                       ' image.
                       Assert.Equal(512 + img.Length, File.ReadAllBytes(Tmp("bad.smd")).Length)
                   Else
                       ' On "No" the question is the only dialog, so no file dialog followed.
                       Assert.Equal(1, Seen.Count)
                   End If
                   f.Close()
               End Sub)
    End Sub

    ' The Phantasy Star reprint (Mark III): ROM info, its 512 KB dump summed without 0x7FF0–0x7FFF
    ' against DD09, and (good image) its 8 KB RAM through the mapper.
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub MarkIII_ReprintChecksumLeavesOutTheHeader(good As Boolean)
        Ui.Run(Sub()
                   Dim img = Mark3(&H80000)
                   ' These bytes sit inside 0x7FF0–0x7FFF, which the expected sum leaves out, so
                   ' setting them to FF leaves the target unchanged.
                   For i = &H7FF8 To &H7FFF : img(i) = &HFF : Next
                   Array.Clear(img, &H40000, &H1000)
                   ' need is what the filler must add for the sum outside 0x7FF0–0x7FFF to reach
                   ' DD09; "And &HFFFF" wraps a negative difference, e.g. a current sum of 0xDE00
                   ' gives 0xFF09.
                   Dim need = (&HDD09 - Enumerable.Range(0, img.Length).Where(Function(i) i < &H7FF0 OrElse i > &H7FFF).Sum(Function(i) CInt(img(i)))) And &HFFFF
                   For i = &H40000 To &H40FFF
                       ' Each filler byte takes at most 255 of need, so 0xFFFF needs at most 258
                       ' of the 4096 cleared bytes and the rest stay zero.
                       img(i) = CByte(Math.Min(255, need)) : need -= img(i)
                   Next
                   ' One more at 0x50000 raises the computed sum by one, from DD09 to DD0A, as the
                   ' failure branch expects.
                   If Not good Then img(&H50000) = CByte(img(&H50000) + 1)
                   Dim ram = Pattern(&H2000, 13)
                   Ui.Cart(cart:=img, save:=ram)
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal("ファンタシースター復刻版|Phantasy Star Reprint|MEGA DRIVE (MARK3)|512 Kbyte (4M bit)|SRAM|8 Kbyte", String.Join("|", JobTests.Labels(f)))
                   Assert.Equal("sms", f.RadioButton_自動_拡張子BIN.Text)
                   Assert.False(f.RadioButton_自動_拡張子SMD.Enabled)
                   ' The good image goes straight to the save dialog; the damaged one first meets
                   ' the サムNG question, answered "No".
                   Answers.Enqueue(If(good, Tmp("ps.sms"), "No"))
                   f.Button_ROM_READ.PerformClick()
                   If good Then
                       ' The expected line shows "----" for HD-SUM while CL-SUM and DB-SUM both
                       ' read DD09.
                       Assert.Contains("ROM：サムOK [CL-SUM:DD09 / HD-SUM:---- / DB-SUM:DD09]", Log(f))
                       Assert.Contains("Save As|SMSファイル|ファンタシースター復刻版", Seen)
                       Assert.Equal(img, File.ReadAllBytes(Tmp("ps.sms")))
                       ' The next answer is for the save dialog opened by the RAM read, which must
                       ' write the 8 KB unchanged.
                       Answers.Enqueue(Tmp("ps.srm"))
                       f.Button_RAM読み込み_自動.PerformClick()
                       Assert.Equal(Crc(ram), f.Label_R_CRC_自動.Text)
                       Assert.Equal(ram, File.ReadAllBytes(Tmp("ps.srm")))
                   Else
                       Assert.Contains(Log(f), Function(l) l.StartsWith("ROM：サムNG [CL-SUM:DD0A "))
                       ' Single() proves the question was the only dialog, so nothing was saved.
                       Assert.Equal("サムNGです。" & vbCrLf & "保存しますか？", Seen.Single())
                   End If
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Crc32_KnownValueOverTheRangeGiven()
        ' CBF43926 is the well-known CRC-32 check value for "123456789"; the range 0 to 8 covers
        ' all nine bytes.
        Assert.Equal("CBF43926", CRC計算(Text.Encoding.ASCII.GetBytes("123456789"), 0, 8))
        ' Indexes 2 to 10 pick out the same nine digits, so the end argument is inclusive.
        Assert.Equal("CBF43926", CRC計算(Text.Encoding.ASCII.GetBytes("ab123456789cd"), 2, 10))
    End Sub

    <Fact>
    Public Sub SpecialTitle_SonicAndKnucklesWithSonic3LockedOn()
        Ui.Run(Sub()
                   ' The lock-on image is given separately from the cartridge, yet the labels
                   ' expect the combined title and 4096 Kbyte.
                   Ui.Cart(cart:=Md(&H20000, "SONIC & KNUCKLES"), lockon:=Md(&H20000, "SONIC THE             HEDGEHOG 3"))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal("ソニック３＆ナックルズ|SONIC 3 & KNUCKLES|MEGA DRIVE|4096 Kbyte (32 Mbit)|FRAM|512 byte", String.Join("|", JobTests.Labels(f)))
                   ' The adapter-switch prompt is the only dialog this read shows.
                   Assert.Equal("MDアダプターのスイッチを「ON」にしてください。" & vbCrLf & "SONIC & KNUCKLES", Seen.Single())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SpecialTitle_VirtuaRacingWithoutSegaMark()
        Ui.Run(Sub()
                   ' The hardware field lacks the usual name, yet the labels still expect MEGA
                   ' DRIVE; &H40000 is 256 Kbyte, 2 Mbit.
                   Ui.Cart(cart:=Md(&H40000, "バーチャレーシング", "VIRTUA RACING", hard:="NOT A MARK"))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal("バーチャレーシング|VIRTUA RACING|MEGA DRIVE|256 Kbyte (2 Mbit)|-|-", String.Join("|", JobTests.Labels(f)))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub RomInfo_NoCartridge_RedErrorSteps()
        Ui.Run(Sub()
                   ' With no arguments every variable is cleared, so no cartridge image is
                   ' offered.
                   Ui.Cart()
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal(Drawing.Color.Red, LogColor(f, "ROM情報取得エラー"))
                   Assert.Contains("⑤MDアダプターの電源スイッチを「ＯＮ」にしてください。", Log(f))
                   ' Every label falls back to the ten-dash placeholder, and the auto group is
                   ' disabled.
                   Assert.All(JobTests.Labels(f), Sub(t) Assert.Equal("----------", t))
                   Assert.False(f.GroupBox_ROM_自動.Enabled)
                   f.Close()
               End Sub)
    End Sub

    ' SSF2: banks 0–7 as they are, then banks 8 and 9 through window 7 into 0x400000–0x4FFFFF.
    <Fact>
    Public Sub SpecialTitle_SuperStreetFighter2_ReadsBanks8And9()
        Ui.Run(Sub()
                   ' &H500000 = 5242880 bytes = 5120 Kbyte = 40 Mbit, which is ten 512 KB banks.
                   Dim img = Md(&H500000, "SUPER STREET FIGHTER2 The New Challengers")
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal("5120 Kbyte (40 Mbit)", f.Label_ROMSIZE.Text)
                   Answers.Enqueue(Tmp("ssf2.bin"))
                   f.Button_ROM_READ.PerformClick()
                   Assert.Contains(Log(f), Function(l) l.StartsWith("ROM：吸い出し状況 [サムOK"))
                   ' A byte-for-byte match means banks 8 and 9 came back in place after banks 0–7.
                   Assert.True(img.SequenceEqual(File.ReadAllBytes(Tmp("ssf2.bin"))))
                   f.Close()
               End Sub)
    End Sub

    ' The cartridge EEPROM: the 1010 device-code protocol for 256 bytes (NBA JAM), read and
    ' written through the auto tab; with no EEPROM there, the missing ACK.
    <Fact>
    Public Sub I2C_NbaJam24C_ReadWrite_AndMissingAck()
        Ui.Run(Sub()
                   Dim cart = Md(&H20000, "NBA JAM TOURNAMENT EDITION")
                   ' Different seeds make the chip's contents and the file to write distinct, so
                   ' each CRC and comparison tells them apart.
                   Dim chip = Pattern(256, 7), neu = Pattern(256, 9)
                   File.WriteAllBytes(Tmp("w.srm"), neu)
                   Ui.Cart(cart:=cart, save:=chip, kind:="eeprom")
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal("EEPROM|256 byte", f.Label_RAMTYPE.Text & "|" & f.Label_RAMSIZE.Text)
                   Answers.Enqueue(Tmp("r.srm"))
                   f.Button_RAM読み込み_自動.PerformClick()
                   Assert.Equal(Crc(chip), f.Label_R_CRC_自動.Text)
                   Assert.Equal(chip, File.ReadAllBytes(Tmp("r.srm")))
                   Answers.Enqueue(Tmp("w.srm"))
                   f.Button_RAM書き込み_自動.PerformClick()
                   Assert.Contains("セーブデータ：書込状況 [書込OK CRC32一致]", Log(f))
                   ' After disconnecting, the file named by MD2_SAVE must hold neu, showing the
                   ' write reached the chip's backing file.
                   f.PIC32切断ToolStripMenuItem.PerformClick()
                   Assert.Equal(neu, File.ReadAllBytes(Environment.GetEnvironmentVariable("MD2_SAVE")))

                   ' Only the cartridge is given, which clears MD2_SAVE and the kind, so no EEPROM
                   ' answers.
                   Ui.Cart(cart:=cart)
                   ' Reconnecting makes the new variables take effect before the cartridge swap
                   ' and a fresh ROM info read.
                   f.PIC32接続ToolStripMenuItem.PerformClick()
                   f.Button_カートリッジ交換_自動.PerformClick()
                   RomInfo(f)
                   f.Button_RAM読み込み_自動.PerformClick()
                   Assert.Equal(Drawing.Color.Red, LogColor(f, "EEPROM：ACKエラー"))
                   Assert.Equal("--------", f.Label_R_CRC_自動.Text)
                   ' The two dialogs are the earlier read and write file dialogs; the failed read
                   ' opens none.
                   Assert.Equal(2, Seen.Count)
                   f.Close()
               End Sub)
    End Sub
End Class
