' Identifies the inserted cartridge, dumps its ROM through the hardware port routines, checks the
' dump's checksum and offers to save it to a file. SMD_ROM_INFO or PHANTSY_STAR_INFO must run
' first, because they set the shared fields DB_TITLE1, DB_ROM_SIZE, DB_SAVE_SIZE, DB_SAVE_TYPE,
' ロックオン, SUM_NG, DB_SUM and CART_TYPE. Button_ROM_READ_Click then picks a read routine by
' DB_TITLE1. That routine leaves the dump in ReadData, and the handler checksums and saves it. The
' RAM button chooses its reader from CART_TYPE.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the title, ROM size and save labels from the header title. A special branch handles
    ''' the cartridge title that accepts a second cartridge on top. ロックオン is reset first so a
    ''' lock-on found by an earlier call does not carry over. The method ends by setting CART_TYPE
    ''' to 0, which routes the RAM button to RAM_READ_SMD.
    ''' </summary>
    Public Sub SMD_ROM_INFO()

        ロックオン = False
        Dim SMD_TITLE As String() = Module1.SMD_TITLE()
        Dim ROM_HST As Integer
        Dim S_TYPE As String

        ' Only this exact header string enters the probe. Every other title, including near
        ' matches, takes the header-driven branch below.
        If SMD_TITLE(0) = "SONIC & KNUCKLES" Then

            ロックオン = True
            SW_ON_MSG("SONIC & KNUCKLES")
            カメレオン入出力ポート設定(&HFF)
            ' The buffer holds 0x41 bytes (indices 0 to &H40), but the count passed is 2, so only
            ' the first two bytes are sent.
            Dim コマンド(&H40) As Byte
            アドレス設定(&H100000)
            コマンド(0) = &H30
            コマンド(1) = &H0
            カメレオンコマンド書込(コマンド, 2)
            カメレオン制御ポート設定(&HD9)
            カメレオン制御ポート設定(&HF9)
            カメレオン入出力ポート設定(&HDE)
            ' ReadData is overwritten by the read at 0x200000 and by SMD_BIN, so its contents on
            ' entry are copied here and put back after the title checks; the checksum step after
            ' the If then works on the buffer as it was before the probe.
            Dim TEMP As Byte() = ReadData.Clone
            ' 0x200000 is the end of the base cartridge's own ROM (the size used below when no
            ' title matches), so the title read from here belongs to whatever cartridge is
            ' attached on top.
            MD_ROM_READ_SMD_4000(&H200000, &H4000, False)
            SMD_BIN()
            Dim SMD_TITLE_2 As String() = Module1.SMD_TITLE()

            ' The comparisons include the embedded runs of spaces exactly. A header with different
            ' padding falls to the Else case and is treated as the base cartridge alone.
            If SMD_TITLE_2(0) = "SONIC THE               HEDGEHOG" Then
                DB_TITLE1 = "ソニック＆ナックルズ ＋ ソニック１"
                DB_TITLE2 = "SONIC & KNUCKLES + SONIC 1"
                ' 0x280000 bytes is 2560 Kbyte, or 20 Mbit on the label. This is the size
                ' SONIC_KNUCKLES_SONIC1 reads.
                DB_ROM_SIZE = &H280000
                DB_SAVE_SIZE = &H0
                DB_SAVE_TYPE = &H0

            ElseIf SMD_TITLE_2(0) = "SONIC THE             HEDGEHOG 2" Then
                DB_TITLE1 = "ナックルズ・ザ・エキドゥナ・イン・ソニック２"
                DB_TITLE2 = "KNUCKLES THE ECHIDNA IN SONIC 2"
                ' 0x340000 is 3328 Kbyte (26 Mbit). SONIC_KNUCKLES_SONIC2 sets this same size
                ' again before reading.
                DB_ROM_SIZE = &H340000
                DB_SAVE_SIZE = &H0
                DB_SAVE_TYPE = &H0

            ElseIf SMD_TITLE_2(0) = "SONIC THE             HEDGEHOG 3" Then
                DB_TITLE1 = "ソニック３＆ナックルズ"
                DB_TITLE2 = "SONIC 3 & KNUCKLES"
                DB_ROM_SIZE = &H400000
                ' 0x200 is 512, which is below 1024, so the RAM label shows "512 byte".
                DB_SAVE_SIZE = &H200
                DB_SAVE_TYPE = &H2

            Else
                DB_TITLE1 = "SONIC & KNUCKLES"
                DB_TITLE2 = "SONIC & KNUCKLES"
                DB_ROM_SIZE = &H200000
                DB_SAVE_SIZE = &H0
                DB_SAVE_TYPE = &H0
            End If

            ReadData = TEMP

        Else
            ' SMD_RAM_TYPE_SIZE returns the type in element 0 and the size in element 1, as the
            ' assignments below use them.
            ROM_HST = SMD_ROM_SIZE()
            Dim SMD_RAM_SIZE As Integer() = SMD_RAM_TYPE_SIZE()

            ' These titles get a fixed save size and type instead of the values from the header.
            ' The type codes are 1 EEPROM, 2 FRAM and 3 SRAM, as SMD_RAM_TYPE_SIZE decodes them.
            If SMD_TITLE(0) = "SUPER HYDLIDE" Then
                DB_SAVE_SIZE = &H2000
                DB_SAVE_TYPE = 3

            ElseIf SMD_TITLE(0) = "NBA JAM TOURNAMENT EDITION" Then
                DB_SAVE_SIZE = &H100
                DB_SAVE_TYPE = 1

            Else
                DB_SAVE_SIZE = SMD_RAM_SIZE(1)
                DB_SAVE_TYPE = SMD_RAM_SIZE(0)
            End If

            ' When the first title is empty, the second title fills both fields. DB_TITLE1 is then
            ' never empty, as long as element 1 is not.
            If SMD_TITLE(0) = "" Then
                DB_TITLE1 = SMD_TITLE(1)
                DB_TITLE2 = SMD_TITLE(1)
            Else
                DB_TITLE1 = SMD_TITLE(0)
                DB_TITLE2 = SMD_TITLE(1)
            End If

            ' 0x500000 is 5120 Kbyte (40 Mbit). It equals the 0x400000 bytes plus the two 0x80000
            ' banks that SUPER_STREET_FIGHTER2 assembles.
            If SMD_TITLE(0) = "SUPER STREET FIGHTER2 The New Challengers" Then
                DB_ROM_SIZE = &H500000
            Else
                DB_ROM_SIZE = ROM_HST
            End If
        End If

        Dim HEAD_SUM As Integer

        ' MD_SUM_NG looks up the title together with the header checksum. It sets SUM_NG when it
        ' finds a match. The handler later compares against the DB_SUM it returns instead of
        ' against the header.
        HEAD_SUM = SMD_HEAD_SUM(True)
        DB_SUM = MD_SUM_NG(DB_TITLE1, HEAD_SUM)
        Label_タイトル1.Text = DB_TITLE1
        Label_タイトル2.Text = DB_TITLE2
        ' The / operator gives a Double. For example, &H200000 shows "2048 Kbyte (16 Mbit)", and a
        ' size that is not a multiple of 128 Kbyte shows a fraction.
        Label_ROMSIZE.Text = (DB_ROM_SIZE / 1024) & " Kbyte (" & (DB_ROM_SIZE / (128 * 1024)) & " Mbit)"

        ' A type of 0 shows "-" whatever DB_SAVE_SIZE holds.
        If DB_SAVE_TYPE = 0 Then
            Label_RAMSIZE.Text = "-"

        ElseIf DB_SAVE_SIZE >= 1024 Then
            Label_RAMSIZE.Text = (DB_SAVE_SIZE / 1024) & " Kbyte"

        Else
            Label_RAMSIZE.Text = DB_SAVE_SIZE & " byte"
        End If

        ' A type code outside 0 to 3 leaves S_TYPE empty, so the type label goes blank.
        S_TYPE = ""

        If DB_SAVE_TYPE = 0 Then
            S_TYPE = "-"

        ElseIf DB_SAVE_TYPE = 1 Then
            S_TYPE = "EEPROM"

        ElseIf DB_SAVE_TYPE = 2 Then
            S_TYPE = "FRAM"

        ElseIf DB_SAVE_TYPE = 3 Then
            S_TYPE = "SRAM"
        End If

        Label_RAMTYPE.Text = S_TYPE
        Label_ハード.Text = GAME_HARD

        If GAME_HARD = "32X" Then
            RadioButton_自動_拡張子BIN.Text = "32x"

        Else
            RadioButton_自動_拡張子BIN.Text = "bin"
        End If

        取得OK_セットOK_イネーブル()
        CART_TYPE = &H0
        LIST_MSG("ROM情報取得OK")
        LIST_MSG("")
    End Sub

    ''' <summary>
    ''' Scans a tab-separated resource table for a row whose column 2 equals the title and whose
    ''' column 5, read as hex, equals HEAD_SUM. It returns column 6 as hex from the first such row
    ''' and sets SUM_NG. With no match, it returns 0 and SUM_NG stays False.
    ''' </summary>
    Public Function MD_SUM_NG(ByVal ROM_TITLE As String, ByVal HEAD_SUM As Integer) As Integer

        SUM_NG = False
        Dim ERROR_SUM As Integer = 0
        Dim reader As StringReader
        reader = New StringReader(My.Resources.メガドラ_SUM_NG_TAB)

        Dim Line As String
        Line = reader.ReadLine()
        ' The first line is read and discarded before the loop, so row one of the table is never
        ' compared.
        Line = reader.ReadLine()

        Do Until IsNothing(Line)
            Dim MD_ROM() As String = Line.Split(vbTab)
            Dim DB_TITLE As String = MD_ROM(2)
            Dim BIN_SUM As String = MD_ROM(5)
            Dim HD_SUM As String = MD_ROM(6)
            ' A "?" or empty column 5 counts as 0. Such rows match only a header checksum of 0.
            If BIN_SUM = "?" OrElse BIN_SUM = "" Then BIN_SUM = "0"
            Dim BIN_AdL As Integer = Convert.ToInt32(BIN_SUM, 16)

            If ROM_TITLE = DB_TITLE AndAlso HEAD_SUM = BIN_AdL Then
                SUM_NG = True
                ERROR_SUM = Convert.ToInt32(HD_SUM, 16)
                reader.Close()
                Return ERROR_SUM
            End If

            Line = reader.ReadLine()
        Loop
        reader.Close()

        Return ERROR_SUM
    End Function

    ''' <summary>
    ''' Reads one page from the cartridge at 0x4000. It accepts the cartridge only when bytes 0x3FF0
    ''' to 0x3FF7 of that page decode to "TMR SEGA", with trailing spaces ignored. On success it
    ''' loads fixed details for the one title this path supports.
    ''' </summary>
    Public Sub PHANTSY_STAR_INFO()

        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&HF9)
        ' ReadData shrinks to a single byte to serve as the target of the one-byte read. Any
        ' earlier dump in it is discarded.
        ReDim ReadData(0)
        データ読取1byte(ReadData, &H4000)
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HFF)
        One_Command(&HFFFE, &H1, &HF7, &HFF)
        カメレオン入出力ポート設定(&HFE)
        カメレオン制御ポート設定(&HF9)
        SMS_ROM_READ(&H4000, &H4000)
        Dim ERROR_CHK(7) As Byte

        For I As Integer = &H3FF0 To &H3FF7
            ERROR_CHK(I - &H3FF0) = ReadData(I)
        Next

        ' Code page 932 decodes the eight bytes. The check is an exact, case-sensitive match after
        ' RTrim.
        Dim STR As String = System.Text.Encoding.GetEncoding(932).GetString(ERROR_CHK)

        If RTrim(STR) <> "TMR SEGA" Then
            LIST_MSG("ROM情報取得エラー")
            LIST_COLOR(Color.Red)
            LIST_MSG("①MDアダプターの電源スイッチを「ＯＦＦ」にしてください。")
            LIST_MSG("②MDアダプターからカートリッジを抜いてください。")
            LIST_MSG("③接点復活剤で端子を綺麗にしてください。")
            LIST_MSG("④MDアダプターにカートリッジを差し込んでください。")
            LIST_MSG("⑤MDアダプターの電源スイッチを「ＯＮ」にしてください。")
            LIST_MSG("")
            クリア()
            ' On failure the labels are cleared and CART_TYPE keeps its earlier value.
            Exit Sub
        End If

        ' The fixed sizes agree with the label text: 0x80000 is 512 Kbyte and 0x2000 is 8 Kbyte.
        DB_TITLE1 = "ファンタシースター復刻版"
        DB_ROM_SIZE = &H80000
        DB_SAVE_SIZE = &H2000
        DB_SAVE_TYPE = 3
        Label_タイトル1.Text = "ファンタシースター復刻版"
        Label_タイトル2.Text = "Phantasy Star Reprint"
        Label_ROMSIZE.Text = "512 Kbyte (4M bit)"
        Label_RAMSIZE.Text = "8 Kbyte"
        Label_RAMTYPE.Text = "SRAM"
        Label_ハード.Text = GAME_HARD
        ' This format is saved only as .sms, so the BIN choice is forced on and SMD is disabled.
        RadioButton_自動_拡張子BIN.Text = "sms"
        RadioButton_自動_拡張子BIN.Checked = True
        RadioButton_自動_拡張子SMD.Enabled = False
        取得OK_セットOK_イネーブル()
        ' CART_TYPE 1 makes the RAM button use RAM_READ_FANTSY_STAR; any value other than 0 or 1 makes
        ' that button do nothing.
        CART_TYPE = &H1
        LIST_MSG("ROM情報取得OK")
        LIST_MSG("")
    End Sub

    ''' <summary>
    ''' Refills D_TITLE on every call, then searches its five rows in order for an exact title
    ''' match. It returns {code, title} for the match, or {"0", ""} when there is none.
    ''' </summary>
    Public Function DIODE_TITLE_SEEK(ByVal TITLE As String) As String()

        DIODE_TITLE()
        Dim BD(1) As String
        BD(0) = "0"
        BD(1) = ""

        For I As Integer = 0 To 4
            If D_TITLE(I, 0) = TITLE Then
                BD(0) = D_TITLE(I, 1)
                BD(1) = D_TITLE(I, 0)
                Return BD
            End If
        Next

        Return BD
    End Function

    ''' <summary>
    ''' D_TITLE must have at least five rows and two columns. Column 1 holds the code string that
    ''' the read handler tests.
    ''' </summary>
    Public Sub DIODE_TITLE()

        D_TITLE(0, 0) = "SUPER STREET FIGHTER2 The New Challengers"
        D_TITLE(0, 1) = "1"
        D_TITLE(1, 0) = "ナックルズ・ザ・エキドゥナ・イン・ソニック２"
        D_TITLE(1, 1) = "1"
        D_TITLE(2, 0) = "ソニック３＆ナックルズ"
        D_TITLE(2, 1) = "7"
        D_TITLE(3, 0) = "PHANTASY STAR The end of the millennium"
        D_TITLE(3, 1) = "9"
        D_TITLE(4, 0) = "THE STORY OF THOR"
        D_TITLE(4, 1) = "9"
    End Sub

    ''' <summary>
    ''' Runs the read routine chosen by DB_TITLE1. It then checksums ReadData, asks before saving a
    ''' dump whose sum fails, and saves in the format of the checked radio button. Controls stay
    ''' disabled until the end.
    ''' </summary>
    Private Sub Button_ROM_READ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ROM_READ.Click

        イネーブル(False)
        Dim DIO As String() = DIODE_TITLE_SEEK(DB_TITLE1)

        If ロックオン = False Then

            ' Of the codes in the table, only "1" and "7" are in this set. The "9" rows and
            ' unmatched titles ("0") get no switch prompt. Lock-on reads skip the prompt too.
            If DIO(0) = "1" OrElse DIO(0) = "4" OrElse DIO(0) = "5" OrElse DIO(0) = "7" OrElse DIO(0) = "8" Then
                SW_ON_MSG(DIO(1))
            End If
        End If

        If DB_TITLE1 = "ソニック＆ナックルズ ＋ ソニック１" Then
            SONIC_KNUCKLES_SONIC1()

        ElseIf DB_TITLE1 = "ナックルズ・ザ・エキドゥナ・イン・ソニック２" Then
            SONIC_KNUCKLES_SONIC2()

        ElseIf DB_TITLE1 = "ソニック３＆ナックルズ" Then
            SONIC_KNUCKLES_SONIC3()

        ElseIf DB_TITLE1 = "SUPER STREET FIGHTER2 The New Challengers" Then
            SUPER_STREET_FIGHTER2()

        ElseIf DB_TITLE1 = "バーチャレーシング" Then
            VIRTUA_RACING()

        ElseIf DB_TITLE1 = "ファンタシースター復刻版" Then
            ' The Phantasy Star routine does its own checksum and save, so the common steps below
            ' are skipped. The controls are re-enabled here before leaving.
            PHANTASY_STAR_FUKKOKU()
            イネーブル(True)
            Exit Sub

        Else
            MD_NOMAL()
        End If

        If RadioButton_自動_拡張子BIN.Checked = True Then
            SMD_BIN()
        End If

        Dim SUM As Integer = SMD_CLC_SUM(RadioButton_自動_拡張子BIN.Checked)
        Dim SUM2 As Integer = SMD_HEAD_SUM(RadioButton_自動_拡張子BIN.Checked)
        Dim ER_CHK As Boolean

        ' When the table matched in SMD_ROM_INFO, the computed sum is judged against DB_SUM, and
        ' the header sum is shown only for reference.
        If SUM_NG = False Then

            If SUM = SUM2 Then
                ' PadLeft pads short values to four hex digits. A larger value shows all its
                ' digits.
                LIST_MSG("ROM：吸い出し状況 [サムOK CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(SUM2).PadLeft(4, "0"c) & "]")
                ER_CHK = False

            Else
                LIST_MSG("ROM：吸い出し状況 [サムNG CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(SUM2).PadLeft(4, "0"c) & "]")
                LIST_COLOR(Color.Red)
                ER_CHK = True
            End If

        Else

            If SUM = DB_SUM Then
                LIST_MSG("ROM：吸い出し状況 [サムOK CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(SUM2).PadLeft(4, "0"c) & " / DB-SUM：" & Hex(DB_SUM).PadLeft(4, "0"c) & "]")
                ER_CHK = False

            Else
                LIST_MSG("ROM：吸い出し状況 [サムNG CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(SUM2).PadLeft(4, "0"c) & " / DB-SUM：" & Hex(DB_SUM).PadLeft(4, "0"c) & "]")
                LIST_COLOR(Color.Red)
                ER_CHK = True
            End If
        End If

        LIST_MSG("ROM：吸い出し完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")
        ' MBO defaults to Yes, so a good dump is saved without asking. Answering No skips the save
        ' but still shows the off prompt and re-enables the controls.
        Dim MBO As Integer = MsgBoxResult.Yes

        If ER_CHK = True Then
            MBO = MsgBox("サムNGです。" & vbCrLf & "保存しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "サムNG")
        End If

        If MBO = MsgBoxResult.Yes Then
            Dim F_TYPE As String = ""

            ' If neither radio button is checked, F_TYPE stays empty when it is passed to the
            ' save.
            If RadioButton_自動_拡張子BIN.Checked = True Then

                If GAME_HARD = "32X" Then
                    F_TYPE = "32Xファイル|*.32x"

                Else
                    F_TYPE = "BINファイル|*.bin"
                End If

            ElseIf RadioButton_自動_拡張子SMD.Checked = True Then
                SMD_magicom_header()
                F_TYPE = "SMDファイル|*.smd"
            End If

            ファイル保存(ReadData, DB_TITLE1, F_TYPE)
        End If

        If ロックオン = False Then

            If DIO(0) = "1" OrElse DIO(0) = "4" OrElse DIO(0) = "5" OrElse DIO(0) = "7" OrElse DIO(0) = "8" Then
                SW_OFF_MSG(DIO(1))
            End If
        End If

        イネーブル(True)
    End Sub

    ''' <summary>
    ''' Sends the two-byte command and the sequence of control values, then reads DB_ROM_SIZE bytes
    ''' from address 0. The size is whatever SMD_ROM_INFO last set.
    ''' </summary>
    Public Sub MD_NOMAL()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：" & DB_TITLE1)
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        Dim CO(&H40) As Byte
        CO(0) = &H30
        CO(1) = &H0
        カメレオンコマンド書込(CO, 2)
        カメレオン制御ポート設定(&HFF)
        カメレオン制御ポート設定(&HEF)
        カメレオン制御ポート設定(&HFF)
        カメレオン制御ポート設定(&HFF)
        カメレオン制御ポート設定(&HDF)
        カメレオン制御ポート設定(&HFF)
        カメレオン制御ポート設定(&HFB)
        カメレオン入出力ポート設定(&HDE)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H0, DB_ROM_SIZE, False)
    End Sub

    Public Sub SONIC_KNUCKLES_SONIC1()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：ソニック＆ナックルズ ＋ ソニック１")
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HF9)
        ' The size is fixed in code and matches the DB_ROM_SIZE set in the lock-on branch.
        MD_ROM_READ_SMD_4000(&H0, &H280000, False)
    End Sub

    Public Sub SONIC_KNUCKLES_SONIC2()

        ' The title and size are set again here so 特殊2 reads 0x340000 bytes whatever the fields
        ' held before.
        DB_TITLE1 = "ナックルズ・ザ・エキドゥナ・イン・ソニック２"
        DB_ROM_SIZE = &H340000
        特殊2()
    End Sub

    Public Sub 特殊2()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：" & DB_TITLE1)
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        アドレス設定(&H100000)
        Dim CO(&H40) As Byte
        CO(0) = &H30
        ' This second command byte, 1, is the only difference from 特殊3, which sends 0.
        CO(1) = &H1
        カメレオンコマンド書込(CO, 2)
        カメレオン制御ポート設定(&HD9)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H0, DB_ROM_SIZE, False)
    End Sub

    Public Sub SONIC_KNUCKLES_SONIC3()

        ' The fields are reset as in SONIC_KNUCKLES_SONIC2, giving a 0x400000-byte read.
        DB_TITLE1 = "ソニック３＆ナックルズ"
        DB_ROM_SIZE = &H400000
        特殊3()
    End Sub

    Public Sub 特殊3()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：" & DB_TITLE1)
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        アドレス設定(&H100000)
        Dim CO(&H40) As Byte
        CO(0) = &H30
        CO(1) = &H0
        カメレオンコマンド書込(CO, 2)
        カメレオン制御ポート設定(&HD9)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H0, DB_ROM_SIZE, False)
    End Sub

    ''' <summary>
    ''' Builds a 0x500000-byte image. The first 0x400000 bytes are read directly. Each extra
    ''' 0x80000-byte bank is selected by writing 8 or 9 through One_Command at 0xA130FF, then read
    ''' from 0x380000 and appended. ReadData is replaced by the combined buffer at the end.
    ''' </summary>
    Public Sub SUPER_STREET_FIGHTER2()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：SUPER STREET FIGHTER2 The New Challengers")
        LIST_MSG("ROM：吸い出し中 [バンク0-7]")
        Application.DoEvents()
        ' Indices 0 to &H4FFFFF give 0x500000 bytes, the same as DB_ROM_SIZE for this title.
        Dim SSF2(&H4FFFFF) As Byte
        カメレオン入出力ポート設定(&HFF)
        カメレオン制御ポート設定(&HE9)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H0, &H400000, False)
        Array.Copy(ReadData, 0, SSF2, 0, &H400000)
        LIST_MSG("ROM：吸い出し中 [バンク8]")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        One_Command(&HA130FF, 8, &HD7, &HFF)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H380000, &H80000, False)
        ' Bank 8 lands at 0x400000 and bank 9 at 0x480000, so the two banks fill the buffer
        ' exactly.
        Array.Copy(ReadData, 0, SSF2, &H400000, &H80000)
        LIST_MSG("ROM：吸い出し中 [バンク9]")
        Application.DoEvents()
        カメレオン入出力ポート設定(&HFF)
        One_Command(&HA130FF, 9, &HD7, &HFF)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(&H380000, &H80000, False)
        Array.Copy(ReadData, 0, SSF2, &H480000, &H80000)
        ReadData = SSF2
    End Sub

    ''' <summary>
    ''' Reads 0x20 pages of 0x4000 bytes (0x80000 in total). Before each page it does two dummy
    ''' one-byte reads at 0x4000 and 0x8000, then writes the page number through One_Command at
    ''' 0xFFFE. It checks the result against a fixed checksum and saves it itself.
    ''' </summary>
    Public Sub PHANTASY_STAR_FUKKOKU()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：ファンタシースター復刻版")
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        ' H_SUM is a shared field, and サム確認_SMD未使用 also compares against it. Setting it here
        ' changes what that method compares with later.
        H_SUM = &HDD09
        Dim PHAN(&H7FFFF) As Byte
        プログレスバー設定1(&H0, &H7FFFF)
        Dim PSC As Integer = 0

        Do
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(&HF9)
            Dim DUMY(0) As Byte
            データ読取1byte(DUMY, &H4000)
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(&HF9)
            データ読取1byte(DUMY, &H8000)
            カメレオン入出力ポート設定(&HFF)
            カメレオン制御ポート設定(&HFF)
            One_Command(&HFFFE, PSC, &HF1, &HF9)
            カメレオン入出力ポート設定(&HFE)
            カメレオン制御ポート設定(&HF9)
            SMS_ROM_READ(&H4000, &H4000)
            ' Page PSC goes to offset PSC × 0x4000. For example, page 3 lands at 0xC000 and the
            ' last page, 0x1F, at 0x7C000.
            Array.Copy(ReadData, 0, PHAN, PSC * &H4000, &H4000)
            プログレスバー設定2(&H4000)
            PSC = PSC + 1
        Loop Until PSC = &H20

        プログレスバー設定3()
        ReadData = PHAN
        Dim SUM As Integer = SMS_CLC_SUM()
        Dim サムチェックスキップ As Boolean

        ' The format has no header checksum, so only the fixed value is compared, and "----"
        ' stands in the header column of the message.
        If SUM = H_SUM Then
            LIST_MSG("ROM：サムOK [CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:---- / DB-SUM:" & Hex(H_SUM).PadLeft(4, "0"c) & "]")
            サムチェックスキップ = False

        Else
            LIST_MSG("ROM：サムNG [CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:---- / DB-SUM:" & Hex(H_SUM).PadLeft(4, "0"c) & "]")
            LIST_COLOR(Color.Red)
            サムチェックスキップ = True
        End If

        LIST_MSG("ROM：吸い出し完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")
        Application.DoEvents()
        Dim MBO As Integer = MsgBoxResult.Yes

        If サムチェックスキップ = True Then
            MBO = MsgBox("サムNGです。" & vbCrLf & "保存しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "サムNG")
        End If

        If MBO = MsgBoxResult.Yes Then
            ファイル保存(ReadData, "ファンタシースター復刻版", "SMSファイル|*.sms")
        End If

        カメレオン入出力ポート設定(&HDE)
    End Sub

    Public Sub VIRTUA_RACING()

        DB_TITLE1 = "バーチャレーシング"
        DB_ROM_SIZE = &H200000
        特殊6()
    End Sub

    ''' <summary>
    ''' Reads with MD_VR_READ_BIN2 and then calls SMD_SMD on the result. The click handler
    ''' afterwards calls SMD_BIN if the BIN button is checked.
    ''' </summary>
    Public Sub 特殊6()

        LIST_MSG("ROM：吸い出し開始")
        LIST_COLOR(Color.Blue)
        LIST_MSG("ROM：" & DB_TITLE1)
        LIST_MSG("ROM：吸い出し中")
        Application.DoEvents()
        MD_VR_READ_BIN2(&H0, DB_ROM_SIZE)
        SMD_SMD()
    End Sub

    ''' <summary>
    ''' Compares the computed sum with whatever H_SUM last held. PHANTASY_STAR_FUKKOKU sets it to
    ''' 0xDD09.
    ''' </summary>
    Public Sub サム確認_SMD未使用()

        Dim SUM As Integer = SMD_CLC_SUM(RadioButton_自動_拡張子BIN.Checked)

        If SUM = H_SUM Then
            LIST_MSG("ROM：サムOK [CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(H_SUM).PadLeft(4, "0"c) & "]")

        Else
            LIST_MSG("ROM：サムNG [CL-SUM:" & Hex(SUM).PadLeft(4, "0"c) & " / HD-SUM:" & Hex(H_SUM).PadLeft(4, "0"c) & "]")
            LIST_COLOR(Color.Red)
        End If

        LIST_MSG("ROM：吸い出し完了")
        LIST_COLOR(Color.Blue)
        LIST_MSG("")
    End Sub

    Public Sub サム確認_SMS()


    End Sub

    ''' <summary>
    ''' CART_TYPE 0 comes from SMD_ROM_INFO and 1 from PHANTSY_STAR_INFO. A failed Phantasy Star
    ''' check leaves the earlier value in place.
    ''' </summary>
    Private Sub Button_READ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RAM読み込み_自動.Click

        If CART_TYPE = &H0 Then
            RAM_READ_SMD()

        ElseIf CART_TYPE = &H1 Then
            RAM_READ_FANTSY_STAR()
        End If
    End Sub

End Class
