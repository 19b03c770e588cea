''' <summary>One test for each job of JOBS.md, run through the windows as a user runs them.</summary>
Public Class JobTests

    ''' <summary>
    ''' Form1 is checked twice here. First it opens alone, to check the menus before any board is
    ''' connected. Then a new Form1 is started while another process of the same executable is
    ''' alive.
    ''' </summary>
    <Fact>
    Public Sub Job01_Start_MenusAndSecondCopyRefused()
        Ui.Run(Sub()
                   ' My.MyProject.Forms.Form1 is the default instance. Once f is closed and
                   ' disposed, the same property later hands back a new Form1, so g runs its
                   ' startup again.
                   Dim f = MD吸い出し2.My.MyProject.Forms.Form1
                   f.Show()
                   Assert.True(f.Visible)
                   Assert.False(f.オプションToolStripMenuItem.Enabled)
                   Assert.True(f.スイッチ操作方法ToolStripMenuItem.Enabled)
                   Assert.True(f.PIC32接続ToolStripMenuItem.Enabled)
                   Assert.False(f.PIC32切断ToolStripMenuItem.Enabled)
                   Assert.False(f.GroupBox_自動.Enabled)
                   f.Close()

                   ' A second copy of this executable, held before its Main by a debugger handshake never answered.
                   Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                   ' Port 0 lets the system pick a free loopback port, and the child is told to
                   ' connect to that port.
                   l.Start()
                   Dim port = DirectCast(l.LocalEndpoint, Net.IPEndPoint).Port
                   ' With server=n, the child's agent connects out to the listener, and suspend=y
                   ' keeps it waiting there. Element 0 of GetCommandLineArgs names the program
                   ' this process was started from.
                   Dim child = Diagnostics.Process.Start("mono", "--debugger-agent=transport=dt_socket,server=n,suspend=y,address=127.0.0.1:" & port &
                                                         " """ & Environment.GetCommandLineArgs()(0) & """")
                   Dim held = l.AcceptTcpClientAsync()
                   Try
                       ' The accepted connection shows that the child process exists. Up to 30 s
                       ' is allowed for mono to start it.
                       Assert.True(held.Wait(30000), "second copy did not start")
                       Dim g = MD吸い出し2.My.MyProject.Forms.Form1
                       g.Show()
                       Application.DoEvents()
                       ' The new Form1's startup must record the refusal text in Seen, and the
                       ' form must end disposed or hidden.
                       Assert.Contains("多重起動はできません。", Seen)
                       Assert.True(g.IsDisposed OrElse Not g.Visible)
                   Finally
                       ' This cleanup runs even after a failed assertion. The child is killed and
                       ' waited for, the client is closed only if the accept finished, and then
                       ' the listener stops.
                       If Not child.HasExited Then child.Kill()
                       child.WaitForExit()
                       If held.IsCompleted Then held.Result.Close()
                       l.Stop()
                   End Try
               End Sub)
    End Sub

    ''' <summary>
    ''' Closing Form1 must also run DLL_USB_CLOSE. The test sees this through the save file that
    ''' call writes.
    ''' </summary>
    <Fact>
    Public Sub Job02_ConnectDisconnect_AndClosingClosesTheBoard()
        Ui.Run(Sub()
                   Ui.Cart()
                   Dim f = Ui.Open()
                   Assert.Contains("ＰＩＣ３２ＵＳＢ装置使用出来ます", Log(f))
                   Assert.True(f.GroupBox_自動.Enabled AndAlso f.GroupBox_手動.Enabled AndAlso f.オプションToolStripMenuItem.Enabled)
                   Assert.False(f.PIC32接続ToolStripMenuItem.Enabled)
                   f.PIC32切断ToolStripMenuItem.PerformClick()
                   Assert.Contains("ＰＩＣ３２ＵＳＢ装置使用を終了しました", Log(f))
                   Assert.False(f.GroupBox_自動.Enabled OrElse f.GroupBox_手動.Enabled)
                   Assert.True(f.PIC32接続ToolStripMenuItem.Enabled)

                   ' The stand-in writes the save memory back when the board is closed.
                   Environment.SetEnvironmentVariable("MD2_SAVE", Tmp("new.sav"))
                   ' DLL_USB_INIT reads MD2_SAVE again on this reconnect. The file does not exist
                   ' yet, so the save starts in memory as 0x20000 FF bytes and nothing is written.
                   f.PIC32接続ToolStripMenuItem.PerformClick()
                   Assert.False(File.Exists(Tmp("new.sav")))
                   f.Close()
                   ' The file can only appear through f.Close, so closing the form must close the
                   ' board. Its length 0x20000 is the size given to a new SRAM save.
                   Assert.Equal(&H20000, File.ReadAllBytes(Tmp("new.sav")).Length)
                   ' オープンＳＷ is expected back at 0 once the form has closed.
                   Assert.Equal(0, オープンＳＷ)
               End Sub)
    End Sub

    <Fact>
    Public Sub Job03_RomInfo_LabelsFromTheHeader()
        Ui.Run(Sub()
                   ' The header's RAM range, odd bytes from 0x200001 to 0x203FFF, spans (0x203FFF
                   ' - 0x200001) / 2 + 1 = 0x2000 bytes, hence "8 Kbyte". The 0x40000-byte image
                   ' is 256 KB, which is 2 Mbit.
                   Ui.Cart(cart:=Md(&H40000, "テストゲーム", "TEST GAME", ra:={&HF8, &H20, &H200001, &H203FFF}))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Assert.Equal({"テストゲーム", "TEST GAME", "MEGA DRIVE", "256 Kbyte (2 Mbit)", "SRAM", "8 Kbyte"},
                                {f.Label_タイトル1.Text, f.Label_タイトル2.Text, f.Label_ハード.Text, f.Label_ROMSIZE.Text, f.Label_RAMTYPE.Text, f.Label_RAMSIZE.Text})
                   Assert.Contains("ROM情報取得OK", Log(f))
                   Assert.True(f.GroupBox_ROM_自動.Enabled AndAlso f.GroupBox_RAM_自動.Enabled)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job04_RomDump_BinAndSmdWithHeader()
        Ui.Run(Sub()
                   ' 0x26000 bytes: the last 16 KB block is a partial one.
                   Dim img = Md(&H26000, "NORMAL GAME")
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   RomInfo(f)
                   ' Answers supplies the answer for the next dialog, here the path the dump is
                   ' saved to.
                   Answers.Enqueue(Tmp("a.bin"))
                   f.Button_ROM_READ.PerformClick()
                   ' The checksum computed from the dumped data and the one read from the header
                   ' must both equal Sum(img), written as four hex digits.
                   Dim ok = "ROM：吸い出し状況 [サムOK CL-SUM:" & Sum(img).ToString("X4") & " / HD-SUM:" & Sum(img).ToString("X4") & "]"
                   Assert.Contains(ok, Log(f))
                   ' Seen records each dialog. The save dialog must offer the BIN filter, with the
                   ' first header title as the file name.
                   Assert.Contains("Save As|BINファイル|NORMAL GAME", Seen)
                   Assert.Equal(img, File.ReadAllBytes(Tmp("a.bin")))

                   f.RadioButton_自動_拡張子SMD.Checked = True
                   Answers.Enqueue(Tmp("a.smd"))
                   f.Button_ROM_READ.PerformClick()
                   ' The same OK line must now appear twice, once for each dump, so the log was
                   ' not cleared between them.
                   Assert.Equal(2, Log(f).Count(Function(l) l = ok))
                   Dim smd = File.ReadAllBytes(Tmp("a.smd"))
                   Dim head(511) As Byte
                   ' In the SMD header, byte 0 is the count of 16 KB blocks, byte 1 is 3, bytes 8
                   ' and 9 are AA and BB, and byte 10 is 6. The other 507 bytes stay 0.
                   head(0) = 9 : head(1) = 3 : head(8) = &HAA : head(9) = &HBB : head(10) = 6
                   Assert.Equal(head, smd.Take(512).ToArray())
                   ' After the 512-byte header, the body must equal ToSmd(img).
                   Assert.Equal(ToSmd(img), smd.Skip(512).ToArray())
                   f.Close()
               End Sub)
    End Sub

    ' 2 KB of SRAM on the odd bytes.
    Private Shared ReadOnly Sram2 As Integer() = {&HF8, &H20, &H200001, &H200FFF}

    <Fact>
    Public Sub Job05_SaveRead_Auto()
        Ui.Run(Sub()
                   ' 0x800 bytes match the 2 KB that Sram2's header range describes.
                   Dim sav = Pattern(&H800, 5)
                   Ui.Cart(cart:=Md(&H20000, "SAVE GAME", ra:=Sram2), save:=sav)
                   Dim f = Ui.Open()
                   RomInfo(f)
                   f.CheckBox_ダンプ表示_自動.Checked = True
                   Answers.Enqueue(Tmp("s.srm"))
                   f.Button_RAM読み込み_自動.PerformClick()
                   ' The CRC label is computed over the 0x800 save bytes themselves, while the
                   ' file and the dump hold Words(sav).
                   Assert.Equal(Crc(sav), f.Label_R_CRC_自動.Text)
                   Assert.Contains("セーブデータ：読込状況 [読込OK 1回目と2回目のCRC32一致]", Log(f))
                   Dim srm = Words(sav)
                   ' The dump must have 0x100 lines of 16 bytes, 00000000 to 00000FF0, which is
                   ' 0x1000 bytes: twice the 0x800 save bytes. Each ? in Like matches exactly one
                   ' character.
                   Assert.Equal(&H100, Log(f).Count(Function(l) l Like "0000???0 : *"))
                   Assert.Contains(Log(f), Function(l) l.StartsWith("00000010 : " & Hex16(srm, &H10)))
                   Assert.Contains("Save As|SRMファイル|SAVE GAME", Seen)
                   Assert.Equal(srm, File.ReadAllBytes(Tmp("s.srm")))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job06_SaveWrite_Auto()
        Ui.Run(Sub()
                   Dim neu = Pattern(&H800, 11)
                   Ui.Cart(cart:=Md(&H20000, "SAVE GAME", ra:=Sram2), save:=Pattern(&H800, 5))
                   File.WriteAllBytes(Tmp("w.srm"), Words(neu))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   Dim n = Log(f).Length
                   ' An empty answer stands for a cancelled dialog. The write must then log
                   ' nothing, which the unchanged log length checks.
                   Answers.Enqueue("")
                   f.Button_RAM書き込み_自動.PerformClick()
                   Assert.Equal(n, Log(f).Length)
                   Answers.Enqueue(Tmp("w.srm"))
                   f.Button_RAM書き込み_自動.PerformClick()
                   Assert.Equal(Crc(neu), f.Label_W_CRC_自動.Text)
                   Assert.Contains("セーブデータ：書込状況 [書込OK CRC32一致]", Log(f))
                   f.Close()
                   ' The MD2_SAVE file is written back when the board closes. It must hold neu as
                   ' raw bytes, even though w.srm held Words(neu).
                   Assert.Equal(neu, File.ReadAllBytes(Environment.GetEnvironmentVariable("MD2_SAVE")))
               End Sub)
    End Sub

    ''' <summary>
    ''' Returns the six header labels in the order Job03 checks them. Job07 expects every one of
    ''' them reset to "----------".
    ''' </summary>
    Friend Shared Function Labels(f As Form1) As String()
        Return {f.Label_タイトル1.Text, f.Label_タイトル2.Text, f.Label_ハード.Text, f.Label_ROMSIZE.Text, f.Label_RAMTYPE.Text, f.Label_RAMSIZE.Text}
    End Function

    <Fact>
    Public Sub Job07_CartridgeSwap()
        Ui.Run(Sub()
                   Ui.Cart(cart:=Md(&H20000, "SWAP GAME", ra:=Sram2))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   f.Button_カートリッジ交換_自動.PerformClick()
                   Dim l = Log(f)
                   ' LastIndexOf finds the last "カートリッジ交換" line, and the swap steps must be the
                   ' five log lines after it.
                   Dim i = Array.LastIndexOf(l, "カートリッジ交換")
                   Assert.Equal({"1 MDアダプターの「電源スイッチをOFF」にします。", "2 MDアダプターからカートリッジを抜き取ります。",
                                 "3 接点復活剤で交換するカートリッジの端子を綺麗にします。", "4 MDアダプターに交換するカートリッジをセットします。",
                                 "5 MDアダプターの「電源スイッチをON」にします。"}, l.Skip(i + 1).Take(5).ToArray())
                   ' After a swap, the header labels are blank and the auto groups are off, so the
                   ' ROM must be read again; the second RomInfo does that.
                   Assert.All(Labels(f), Sub(t) Assert.Equal("----------", t))
                   Assert.True(f.Button_ROM情報.Enabled AndAlso f.Button_カートリッジセットOK.Enabled)
                   Assert.False(f.GroupBox_ROM_自動.Enabled OrElse f.GroupBox_RAM_自動.Enabled)
                   RomInfo(f)
                   Assert.Equal("SWAP GAME", f.Label_タイトル1.Text)
                   f.Close()
               End Sub)
    End Sub

    ' ROM自動, RAM自動, ROM情報, 交換自動, ROM手動, RAM手動, セットOK, 交換手動; 1 = enabled.
    Private Shared Function States(f As Form1) As String
        Return String.Concat({f.GroupBox_ROM_自動, f.GroupBox_RAM_自動, f.Button_ROM情報, f.Button_カートリッジ交換_自動,
                              f.GroupBox_ROM_手動, f.GroupBox_RAM_手動, f.Button_カートリッジセットOK, f.Button_カートリッジ交換_手動}.Select(Function(c) If(c.Enabled, "1", "0")))
    End Function

    <Fact>
    Public Sub Job08_CartridgeSetOK_AndSwapStates()
        Ui.Run(Sub()
                   Ui.Cart(cart:=Md(&H20000, "SET GAME"))
                   Dim f = Ui.Open()
                   RomInfo(f)
                   ' 11011101 means everything except ROM情報 and セットOK is enabled after RomInfo.
                   Assert.Equal("11011101", States(f))
                   f.TabControl1.SelectedTab = f.TabPage3
                   f.Button_カートリッジ交換_手動.PerformClick()
                   ' 00100010 means that during a manual swap only ROM情報 and セットOK stay enabled.
                   Assert.Equal("00100010", States(f))
                   f.Button_カートリッジセットOK.PerformClick()
                   ' 00011101 means that after セットOK the manual groups and both swap buttons are
                   ' on, while the auto groups and ROM情報 are off.
                   Assert.Equal("00011101", States(f))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job09_ManualRomDump_SizeAndFormat()
        Ui.Run(Sub()
                   Dim img = Md(&H40000, "MANUAL GAME")
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   f.TabControl1.SelectedTab = f.TabPage3
                   f.Button_カートリッジセットOK.PerformClick()
                   ' Index 0 must dump 0x20000 bytes, the first half of the 0x40000-byte image.
                   f.ComboBox_手動_ROMサイズ.SelectedIndex = 0
                   Answers.Enqueue(Tmp("m.bin"))
                   f.Button_ROM吸い出し_手動.PerformClick()
                   Dim first = img.Take(&H20000).ToArray()
                   Assert.Equal(first, File.ReadAllBytes(Tmp("m.bin")))
                   f.RadioButton_手動_拡張子SMD.Checked = True
                   Answers.Enqueue(Tmp("m.smd"))
                   f.Button_ROM吸い出し_手動.PerformClick()
                   Dim smd = File.ReadAllBytes(Tmp("m.smd"))
                   ' Byte 0 is 8 here because 0x20000 \ 0x4000 = 8.
                   Assert.Equal({8, 3, &HAA, &HBB}, {smd(0), smd(1), smd(8), smd(9)}.Select(Function(b) CInt(b)))
                   Assert.Equal(ToSmd(first), smd.Skip(512).ToArray())
                   ' No ROM info is read in this test, so both save dialogs get an empty file
                   ' name. Seen must hold just these two dialogs.
                   Assert.Equal({"Save As|BINファイル|", "Save As|SMDファイル|"}, Seen)
                   f.Close()
               End Sub)
    End Sub

    ' The manual tab after カートリッジセットOK, its save type chosen (list index).
    Friend Shared Function ManualSave(index As Integer, kind As String, cart As Boolean, sav As Byte()) As Form1
        Ui.Cart(cart:=If(cart, Md(&H20000, "MANUAL"), Nothing), save:=sav, kind:=kind)
        Dim f = Ui.Open()
        f.TabControl1.SelectedTab = f.TabPage3
        f.Button_カートリッジセットOK.PerformClick()
        f.ComboBox_手動_RAMサイズ.SelectedIndex = index
        Return f
    End Function

    ' The six types: list index, save size, MD2_SAVE_KIND, a ROM cartridge there (else the backup RAM cartridge).
    Public Shared ReadOnly Property SaveTypes As Object()() = {
        New Object() {0, &H2000, Nothing, True}, New Object() {1, &H8000, Nothing, True},
        New Object() {2, &H200, Nothing, True}, New Object() {3, &H200, Nothing, True},
        New Object() {4, &H80, "24lc01", True}, New Object() {5, &H20000, Nothing, False}}

    ''' <summary>
    ''' Runs once for each row of SaveTypes. For type 5 there is no ROM, so USB_DLL's SramAt answers
    ''' at word 0x100000 without the A130F1 switch, because rom is Nothing and no lock-on is set.
    ''' </summary>
    <Theory>
    <MemberData(NameOf(SaveTypes))>
    Public Sub Job10_ManualSaveRead_EachType(index As Integer, size As Integer, kind As String, cart As Boolean)
        Ui.Run(Sub()
                   Dim sav = Pattern(size, 5)
                   Dim f = ManualSave(index, kind, cart, sav)
                   Answers.Enqueue(Tmp("r.srm"))
                   f.Button_セーブ読込_手動.PerformClick()
                   Assert.Equal(Crc(sav), f.Label_R_CRC_手動.Text)
                   Assert.Contains("セーブデータ：読込状況 [読込OK 1回目と2回目のCRC32一致]", Log(f))
                   ' Types 0 to 3 are saved as Words(sav). Types 4 and 5 are saved byte for byte.
                   Assert.Equal(If(index < 4, Words(sav), sav), File.ReadAllBytes(Tmp("r.srm")))
                   f.Close()
               End Sub)
    End Sub

    <Theory>
    <MemberData(NameOf(SaveTypes))>
    Public Sub Job11_ManualSaveWrite_EachType(index As Integer, size As Integer, kind As String, cart As Boolean)
        Ui.Run(Sub()
                   Dim neu = Pattern(size, 9)
                   ' The file to write is built the same way the read test expects its output:
                   ' Words for types 0 to 3, raw bytes otherwise.
                   File.WriteAllBytes(Tmp("w.srm"), If(index < 4, Words(neu), neu))
                   Dim f = ManualSave(index, kind, cart, Pattern(size, 5))
                   Answers.Enqueue(Tmp("w.srm"))
                   f.Button_セーブ書込_手動.PerformClick()
                   Assert.Equal(Crc(neu), f.Label_W_CRC_手動.Text)
                   Assert.Contains("セーブデータ：書込状況 [書込OK CRC32一致]", Log(f))
                   f.Close()
                   ' The chip's new contents reach the MD2_SAVE file only at DLL_USB_CLOSE, so
                   ' this check comes after f.Close.
                   Assert.Equal(neu, File.ReadAllBytes(Environment.GetEnvironmentVariable("MD2_SAVE")))
               End Sub, 60)
    End Sub

    <Fact>
    Public Sub Job12_EepromWriteSpeed_KeptAndSetsTheAckWait()
        Ui.Run(Sub()
                   File.WriteAllBytes(Tmp("w.srm"), Pattern(&H80, 9))
                   Dim f = ManualSave(4, "24lc01", True, Pattern(&H80, 5))
                   Dim s = MD吸い出し2.My.Settings
                   ' Write picks a speed in the settings dialog, with Answers giving it the radio
                   ' button name. It then times a full 128-byte write in milliseconds.
                   Dim Write = Function(speed As String) As Double
                                   Answers.Enqueue(speed)
                                   f.EEPROM書き込み設定ToolStripMenuItem.PerformClick()
                                   Answers.Enqueue(Tmp("w.srm"))
                                   Dim w = Diagnostics.Stopwatch.StartNew()
                                   f.Button_セーブ書込_手動.PerformClick()
                                   Assert.Contains("セーブデータ：書込状況 [書込OK CRC32一致]", Log(f))
                                   Return w.Elapsed.TotalMilliseconds
                               End Function
                   Try
                       ' 128 bytes, two ACKs each: 256 waits of 3 ms (fast) or 30 ms (slow), so the slow write takes 6.9 s longer.
                       Dim fast = Write("RadioButton_H")
                       ' Choosing H must leave EEP_H as the only one of the three settings that is
                       ' set.
                       Assert.True(s.EEP_H AndAlso Not s.EEP_M AndAlso Not s.EEP_L)
                       Dim slow = Write("RadioButton_L")
                       Assert.True(s.EEP_L AndAlso Not s.EEP_M AndAlso Not s.EEP_H)
                       Answers.Enqueue("RadioButton_M")
                       f.EEPROM書き込み設定ToolStripMenuItem.PerformClick()
                       ' Each opening shows the choice kept from the last.
                       Assert.Equal({"EEP:RadioButton_M", "EEP:RadioButton_H", "EEP:RadioButton_L"}, Seen.Where(Function(x) x.StartsWith("EEP:")))
                       ' The two speeds differ by 27 ms per wait, so 256 waits should add 6912 ms.
                       ' Multiplying by 0.9 lowers the bound to 6220.8 ms to allow for timing
                       ' noise.
                       Assert.True(slow - fast >= 256 * 27 * 0.9, "slow " & slow & " ms, fast " & fast & " ms")
                   Finally
                       ' The settings go back to M alone, the choice the first opening showed, so
                       ' later tests start from it.
                       s.EEP_L = False : s.EEP_M = True : s.EEP_H = False
                   End Try
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job13_SmdRomDebug_DumpsFromTheAddress()
        Ui.Run(Sub()
                   Dim img = Md(&H10000, "DEBUG")
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   Dim d = MD吸い出し2.My.MyProject.Forms.SMDデバッグ
                   d.Show()
                   d.TextBox_ADDR.Text = "4000"
                   d.Button_SMD_READ.PerformClick()
                   Dim l = Log(f)
                   ' 0x400 lines of 16 bytes cover the 0x4000 bytes read from 0x4000. The last
                   ' line, index 0x3FF, therefore starts at 0x4000 + 0x3FF0 = 0x7FF0.
                   Assert.Equal(&H400, l.Length)
                   Assert.StartsWith("00004000 : " & Hex16(img, &H4000), l(0))
                   Assert.StartsWith("00007FF0 : " & Hex16(img, &H7FF0), l(&H3FF))
                   ' An address that is not hex is refused in the log, and nothing is read or dumped.
                   d.TextBox_ADDR.Text = "40G0"
                   d.Button_SMD_READ.PerformClick()
                   ' Only the refusal remains, because in the handler the log clear comes before
                   ' the address is parsed, so the earlier dump is gone as well.
                   Assert.Equal({"SMD：16進数で入力してください"}, Log(f))
                   Assert.Equal(Drawing.Color.Red, LogColor(f, "SMD：16進数で入力してください"))
                   f.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Gives 16 bytes starting at at, as upper-case two-digit hex joined by spaces: the text after
    ''' "address : " in a dump line. It gives fewer bytes if the array ends first.
    ''' </summary>
    Friend Shared Function Hex16(d As Byte(), at As Integer) As String
        Return String.Join(" ", d.Skip(at).Take(16).Select(Function(b) b.ToString("X2")))
    End Function

    <Fact>
    Public Sub Job14_SmsBankDebug_WritesTheRegisterAndDumpsItsWindow()
        Ui.Run(Sub()
                   Dim img = Mark3(&H20000)
                   Ui.Cart(cart:=img)
                   Dim f = Ui.Open()
                   Dim d = MD吸い出し2.My.MyProject.Forms.SMSデバッグ
                   d.Show()
                   d.RadioButton_SMS_FFFF.Checked = True
                   d.TextBox_FFFF_DATA.Text = "5"
                   ' Bank 5 written to FFFF puts 5 × 0x4000 = 0x14000 in the 0x8000-0xBFFF window.
                   ' The dump therefore runs from image byte 0x14000 to 0x17FFF.
                   d.Button_SMS_BANK.PerformClick()
                   Dim l = Log(f)
                   Assert.Equal(&H400, l.Length)
                   Assert.StartsWith("00008000 : " & Hex16(img, &H14000), l(0))
                   Assert.StartsWith("0000BFF0 : " & Hex16(img, &H17FF0), l(&H3FF))
                   ' An empty bank box counts as bank 0.
                   d.RadioButton_SMS_FFFE.Checked = True
                   d.TextBox_FFFE_DATA.Text = ""
                   ' FFFE selects the 0x4000-0x7FFF window, and bank 0 there shows the image from
                   ' byte 0.
                   d.Button_SMS_BANK.PerformClick()
                   Assert.Equal("0", d.TextBox_FFFE_DATA.Text)
                   Assert.StartsWith("00004000 : " & Hex16(img, 0), Log(f)(0))
                   ' A bank box that is not hex is refused in the log, and nothing is dumped.
                   d.TextBox_FFFE_DATA.Text = "G"
                   d.Button_SMS_BANK.PerformClick()
                   Assert.Equal({"SMS：16進数で入力してください"}, Log(f))
                   Assert.Equal(Drawing.Color.Red, LogColor(f, "SMS：16進数で入力してください"))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job15_EepromAdapter_ReadAndWrite24C02()
        Ui.Run(Sub()
                   ' 256 bytes fill a 24C02. No cartridge image is given, so USB_DLL puts the
                   ' EEPROM adapter in the cartridge's place.
                   Dim chip = Pattern(256, 7), neu = Pattern(256, 3)
                   File.WriteAllBytes(Tmp("w.bin"), neu)
                   Ui.Cart(eeprom:=chip, chip:="24C")
                   Dim f = Ui.Open()
                   Dim e = MD吸い出し2.My.MyProject.Forms.EEPROM読書
                   e.Show()
                   e.ComboBox_デバイス.SelectedIndex = 1
                   e.ComboBox_SIZE.SelectedIndex = 1
                   Answers.Enqueue(Tmp("r.bin"))
                   e.Button_読込_1byte.PerformClick()
                   Assert.Equal(chip, File.ReadAllBytes(Tmp("r.bin")))
                   Assert.Equal(Crc(chip), e.Label_R_EEP_CRC.Text)
                   Assert.Contains("EEPROM：読込完了", Log(f))
                   ' The last dump line, 000000F0, must show the chip's final 16 bytes.
                   Assert.Contains(Log(f), Function(x) x.StartsWith("000000F0 : " & Hex16(chip, &HF0)))
                   Answers.Enqueue(Tmp("w.bin"))
                   e.Button_書込_1byte.PerformClick()
                   Assert.Equal(Crc(neu), e.Label_W_EEP_CRC.Text)
                   Assert.Contains("EEPROM：書込完了", Log(f))
                   f.Close()
                   ' The adapter's chip is written back to the MD2_EEPROM file at DLL_USB_CLOSE,
                   ' so the file is read only after f.Close.
                   Assert.Equal(neu, File.ReadAllBytes(Environment.GetEnvironmentVariable("MD2_EEPROM")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Job16_Help_OpensWithItsPictures()
        Ui.Run(Sub()
                   Dim f = MD吸い出し2.My.MyProject.Forms.Form1
                   f.Show()
                   f.スイッチ操作方法ToolStripMenuItem.PerformClick()
                   ' Single both finds the help form and requires that exactly one 操作手順 is open.
                   Dim h = Application.OpenForms.OfType(Of 操作手順)().Single()
                   Assert.True(h.Visible)
                   Dim pics = h.FlowLayoutPanel1.Controls.OfType(Of PictureBox)().ToList()
                   Assert.Equal(7, pics.Count)
                   Assert.All(pics, Sub(p) Assert.NotNull(p.Image))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Job17_LogClear_FromTheLogsMenu()
        Ui.Run(Sub()
                   Ui.Cart()
                   Dim f = Ui.Open()
                   Assert.NotEmpty(Log(f))
                   ' The clear item sits on the log list's context menu, so the test first checks
                   ' that this menu is attached to ListView1 and holds the item.
                   Assert.Same(f.ContextMenuStrip1, f.ListView1.ContextMenuStrip)
                   Assert.Contains(f.ログクリアToolStripMenuItem1, f.ContextMenuStrip1.Items.Cast(Of ToolStripItem)())
                   f.ログクリアToolStripMenuItem1.PerformClick()
                   Assert.Empty(Log(f))
                   f.Close()
               End Sub)
    End Sub
End Class
