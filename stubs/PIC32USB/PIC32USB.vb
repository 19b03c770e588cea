' PIC32USB: a plain stand-in for the USB dumper's DLL and for all the hardware behind it: the
' PIC32 board, the MD adapter on it, the MD or Mark III cartridge in the adapter, and the EEPROM
' adapter that can sit in the cartridge's place. None of the real pieces is here.
'
' It models the board's lines (data latch, address lines, control lines, I/O setting) and what
' sits on them, with no timing and no firmware: the firmware handed to DLL_USB_INIT is not looked
' at, and every answer is computed from the image files named by these environment variables,
' read at DLL_USB_INIT:
'   MD2_CART         the cartridge's ROM image, BIN order (unset: no cartridge)
'   MD2_LOCKON       the image of a cartridge locked on top, read from byte address 0x200000
'   MD2_SAVE         the cartridge's save memory; written back to its file at DLL_USB_CLOSE
'   MD2_SAVE_KIND    sram (the default), eeprom (a 24C01/24C02) or 24lc01 (a 24LC01/X24C01)
'   MD2_EEPROM       the EEPROM adapter's chip (used with no MD2_CART); written back at DLL_USB_CLOSE
'   MD2_EEPROM_CHIP  24C (the default, a 24C01/24C02) or 24lc01
' A missing save file starts as FF bytes: 0x20000 of them for SRAM, 128 for an EEPROM.

Public Module USB_DLL

    ' What the files give.
    Private rom As Byte()               ' MD2_CART; Nothing: no cartridge
    Private lockOn As Byte()            ' MD2_LOCKON; Nothing: none
    Private markIII As Boolean          ' "TMR SEGA" at 0x7FF0 of MD2_CART
    Private savePath As String
    Private save As Byte()              ' MD2_SAVE; Nothing: no save memory
    Private saveIsEeprom As Boolean     ' the MD cartridge's save memory is an I2C EEPROM
    Private eepromPath As String
    Private eeprom As Byte()            ' MD2_EEPROM
    Private adapter As Boolean          ' the EEPROM adapter sits in place of a cartridge

    ' The board.
    Private latch As Integer            ' 30 v: D0-D7 as the board drives them
    Private address As Integer          ' 31 v, 32 v, 34 v: A0-A23
    Private control As Integer          ' 33 v: bit 3 /WR, bit 4 /RES, bit 5 /TIME, bit 0 adapter SCL
    Private ioSetting As Integer        ' 3F v: bit 0 drives D0, bit 5 = 1 makes 40 read 8 bits
    Private ReadOnly answers As New Queue(Of Byte)

    ' The cartridge's registers.
    Private ReadOnly banks(7) As Integer  ' MD: the 512 KB bank shown in each window
    Private saveOn As Boolean           ' MD: A130F1 bit 0
    Private ReadOnly mapper(3) As Integer ' Mark III: FFFC, FFFD, FFFE, FFFF

    ' The I2C bus and the chip on it (the cartridge's EEPROM or the adapter's). 1 = high.
    Private chip As Byte()              ' the chip's contents; Nothing: no chip
    Private chipSeven As Boolean        ' 24LC01/X24C01: the first byte is a 7-bit address + R/W
    Private cartScl As Integer          ' set by a write at word address 0x100000: D0
    Private cartSda As Integer          ' the same write: D1
    Private scl As Integer              ' the SCL line
    Private boardSda As Integer         ' SDA as the board side drives it
    Private chipSda As Integer          ' SDA as the chip drives it
    Private chipState As Integer        ' Idle, Receiving, Sending
    Private chipBits As Integer         ' clocks of the current byte so far, 9th included
    Private chipByte As Integer         ' the byte being shifted in or out
    Private chipNext As Integer         ' what the byte being received is for
    Private chipHigh As Integer         ' 24C: the xxx bits of the control byte
    Private chipAddr As Integer         ' the chip's current address

    Private Const Idle As Integer = 0
    Private Const Receiving As Integer = 1
    Private Const Sending As Integer = 2
    Private Const ForControl As Integer = 0
    Private Const ForWordAddress As Integer = 1
    Private Const ForData As Integer = 2
    Private Const ForRead As Integer = 3

    Public Function DLL_USB_INIT(ByRef handle As Integer, firmware As Byte(), langid As Byte()) As Integer
        rom = ReadImage(Env("MD2_CART"))
        lockOn = ReadImage(Env("MD2_LOCKON"))
        markIII = rom IsNot Nothing AndAlso rom.Length >= &H7FF8 AndAlso
                  Encoding.ASCII.GetString(rom, &H7FF0, 8) = "TMR SEGA"
        Dim kind As String = Env("MD2_SAVE_KIND").ToLowerInvariant()
        savePath = Env("MD2_SAVE")
        saveIsEeprom = savePath <> "" AndAlso rom IsNot Nothing AndAlso Not markIII AndAlso
                       (kind = "eeprom" OrElse kind = "24lc01")
        save = ReadSave(savePath, If(saveIsEeprom, 128, &H20000))
        eepromPath = Env("MD2_EEPROM")
        eeprom = ReadSave(eepromPath, 128)
        adapter = rom Is Nothing AndAlso eeprom IsNot Nothing

        chip = Nothing
        If saveIsEeprom Then
            chip = save
            chipSeven = kind = "24lc01"
        ElseIf adapter Then
            chip = eeprom
            chipSeven = Env("MD2_EEPROM_CHIP").ToLowerInvariant() = "24lc01"
        End If

        ' Power-on.
        latch = &HFF
        address = 0
        control = &HFF
        ioSetting = &HFF
        answers.Clear()
        ResetRegisters()
        cartScl = 1
        cartSda = 1
        scl = 1
        boardSda = 1
        chipSda = 1
        chipState = Idle

        handle = 1
        Return 0
    End Function

    Public Function DLL_USB_CLOSE(handle As Integer) As Integer
        If save IsNot Nothing Then File.WriteAllBytes(savePath, save)
        If eeprom IsNot Nothing Then File.WriteAllBytes(eepromPath, eeprom)
        Return 0
    End Function

    Public Function DLL_USB_WRITE(handle As Integer, buf As Byte(), length As Integer) As Integer
        Dim i As Integer = 0
        Do While i < length
            Dim op As Integer = buf(i)
            Select Case op
                Case &H30, &H31, &H32, &H33, &H34, &H3F
                    If i + 1 >= length Then Exit Do
                    i += 1
                    Dim v As Integer = buf(i)
                    Select Case op
                        Case &H30 : latch = v
                        Case &H31 : address = (address And &HFFFF00) Or v
                        Case &H32 : address = (address And &HFF00FF) Or (v << 8)
                        Case &H34 : address = (address And &HFFFF) Or (v << 16)
                        Case &H33 : SetControl(v)
                        Case &H3F : ioSetting = v
                    End Select
                Case &H40
                    ReadLines()
            End Select
            ' 87 and anything else: no effect.
            UpdateLines()
            i += 1
        Loop
        Return 0
    End Function

    Public Function DLL_USB_READ(handle As Integer, buf As Byte(), length As Integer) As Integer
        Dim n As Integer = 0
        Do While n < length AndAlso answers.Count > 0
            buf(n) = answers.Dequeue()
            n += 1
        Loop
        Return If(n < length, 1, 0)
    End Function

    Private Function Env(name As String) As String
        Dim v As String = Environment.GetEnvironmentVariable(name)
        If v Is Nothing Then Return ""
        Return v
    End Function

    Private Function ReadImage(path As String) As Byte()
        If path = "" Then Return Nothing
        Return File.ReadAllBytes(path)
    End Function

    ' A save file that does not exist yet starts as newSize FF bytes.
    Private Function ReadSave(path As String, newSize As Integer) As Byte()
        If path = "" Then Return Nothing
        If File.Exists(path) Then Return File.ReadAllBytes(path)
        Dim data(newSize - 1) As Byte
        For i As Integer = 0 To newSize - 1
            data(i) = &HFF
        Next
        Return data
    End Function

    ' ---- The cartridge ----

    Private Sub ResetRegisters()
        For n As Integer = 0 To 7
            banks(n) = n
        Next
        saveOn = False
        mapper(0) = 0
        mapper(1) = 0
        mapper(2) = 1
        mapper(3) = 2
    End Sub

    Private Sub SetControl(v As Integer)
        Dim old As Integer = control
        control = v
        If (old And &H10) = 0 AndAlso (v And &H10) <> 0 Then ResetRegisters()
        If (old And 8) = 0 AndAlso (v And 8) <> 0 Then
            If (old And &H20) = 0 Then
                WriteRegister()
            Else
                WriteOrdinary()
            End If
        End If
    End Sub

    ' D0 as the board leaves it: driven from the latch, or released (pulled up).
    Private Function D0() As Integer
        If (ioSetting And 1) = 1 Then Return latch And 1
        Return 1
    End Function

    ' A /WR rising edge with /TIME low before it: register A130xx, xx = address bits 0-7.
    Private Sub WriteRegister()
        If adapter OrElse markIII Then Return
        Dim r As Integer = address And &HFF
        If r = &HF1 Then
            saveOn = (latch And 1) = 1
        ElseIf r >= &HF3 AndAlso (r And 1) = 1 Then
            banks((r - &HF1) \ 2) = latch
        End If
    End Sub

    ' A /WR rising edge with /TIME high before it: the latch is written at the address.
    Private Sub WriteOrdinary()
        If adapter Then Return
        If markIII Then
            If address >= &HFFFC AndAlso address <= &HFFFF Then
                mapper(address - &HFFFC) = latch
            ElseIf address >= &H8000 AndAlso address < &HC000 AndAlso MarkIIIRamOn() Then
                Dim i As Integer = address And &H1FFF
                If i < save.Length Then save(i) = CByte(latch)
            End If
        ElseIf saveIsEeprom AndAlso address = &H100000 Then
            cartScl = D0()
            cartSda = (latch >> 1) And 1
        ElseIf SramAt(address) Then
            save(address - &H100000) = CByte(latch)
        End If
    End Sub

    ' Command 40: D15-D8 (16-bit reads only), then D7-D0.
    Private Sub ReadLines()
        Dim hi As Integer = &HFF
        Dim lo As Integer
        If adapter Then
            lo = &HFE Or SdaLine()
        ElseIf markIII Then
            lo = MarkIIIByte(address)
        ElseIf saveIsEeprom AndAlso address = &H100000 Then
            lo = &HFE Or SdaLine()
        ElseIf SramAt(address) Then
            lo = save(address - &H100000)
        Else
            hi = RomByte(address * 2)
            lo = RomByte(address * 2 + 1)
        End If
        If (ioSetting And &H20) = 0 Then answers.Enqueue(CByte(hi))
        answers.Enqueue(CByte(lo))
    End Sub

    ' MD SRAM: word address 0x100000 + i holds save byte i.
    Private Function SramAt(word As Integer) As Boolean
        If save Is Nothing OrElse saveIsEeprom OrElse markIII Then Return False
        If word < &H100000 OrElse word >= &H100000 + save.Length Then Return False
        Return saveOn OrElse ((rom Is Nothing OrElse rom.Length <= &H200000) AndAlso lockOn Is Nothing)
    End Function

    ' MD ROM byte at byte address a: the lock-on image from 0x200000, else the banked ROM.
    Private Function RomByte(a As Integer) As Integer
        If rom Is Nothing Then Return &HFF
        If lockOn IsNot Nothing AndAlso a >= &H200000 Then Return ImageByte(lockOn, a - &H200000)
        If a < &H400000 Then a = banks(a >> 19) * &H80000 + (a And &H7FFFF)
        Return ImageByte(rom, a)
    End Function

    Private Function ImageByte(image As Byte(), a As Integer) As Integer
        If a >= image.Length Then Return &HFF
        Return image(a)
    End Function

    Private Function MarkIIIRamOn() As Boolean
        Return save IsNot Nothing AndAlso (mapper(0) And 8) <> 0
    End Function

    ' Mark III byte at address a: its first 1 KB always bank 0, then the three 16 KB slots.
    Private Function MarkIIIByte(a As Integer) As Integer
        If a < &H400 Then Return ImageByte(rom, a)
        If a < &H4000 Then Return ImageByte(rom, mapper(1) * &H4000 + a)
        If a < &H8000 Then Return ImageByte(rom, mapper(2) * &H4000 + (a - &H4000))
        If a < &HC000 Then
            If MarkIIIRamOn() Then
                Dim i As Integer = a And &H1FFF
                If i < save.Length Then Return save(i)
                Return &HFF
            End If
            Return ImageByte(rom, mapper(3) * &H4000 + (a - &H8000))
        End If
        Return &HFF
    End Function

    ' ---- The I2C bus ----

    Private Function SdaLine() As Integer
        Return boardSda And chipSda
    End Function

    ' After every command: bring the lines to what the board side now drives. A falling SCL
    ' comes before the SDA change, a rising SCL after it.
    Private Sub UpdateLines()
        If chip Is Nothing Then Return
        Dim newScl As Integer
        Dim newSda As Integer
        If adapter Then
            newScl = control And 1
            newSda = D0()
        Else
            newScl = cartScl
            newSda = cartSda
        End If

        If scl = 1 AndAlso newScl = 0 Then
            scl = 0
            ChipFall()
        End If

        Dim before As Integer = SdaLine()
        boardSda = newSda
        Dim after As Integer = SdaLine()
        If scl = 1 AndAlso before = 1 AndAlso after = 0 Then
            ' START: the chip waits for its first byte.
            chipState = Receiving
            chipNext = ForControl
            chipBits = 0
            chipByte = 0
            chipSda = 1
        ElseIf scl = 1 AndAlso before = 0 AndAlso after = 1 Then
            ' STOP
            chipState = Idle
            chipSda = 1
        End If

        If scl = 0 AndAlso newScl = 1 Then
            scl = 1
            ChipRise()
        End If
    End Sub

    ' SCL rising: the chip takes a bit, or sees the master's ACK after a byte it sent.
    Private Sub ChipRise()
        If chipState = Receiving Then
            If chipBits < 8 Then
                chipByte = (chipByte << 1) Or SdaLine()
                chipBits += 1
                If chipBits = 8 Then TakeByte()
            Else
                chipBits = 9
            End If
        ElseIf chipState = Sending Then
            If chipBits < 8 Then
                chipBits += 1
            ElseIf SdaLine() = 0 Then
                chipBits = 9            ' ACK: the next byte follows
            Else
                chipState = Idle        ' NACK
            End If
        End If
    End Sub

    ' SCL falling: the only time the chip changes what it drives on SDA.
    Private Sub ChipFall()
        If chipState = Receiving Then
            If chipBits = 8 Then
                chipSda = 0                 ' its ACK
            ElseIf chipBits = 9 Then
                chipSda = 1
                chipBits = 0
                chipByte = 0
                If chipNext = ForRead Then
                    chipState = Sending
                    LoadByte()
                End If
            End If
        ElseIf chipState = Sending Then
            If chipBits < 8 Then
                chipSda = (chipByte >> (7 - chipBits)) And 1
            ElseIf chipBits = 8 Then
                chipSda = 1                 ' the master's ACK slot
            Else
                LoadByte()
            End If
        End If
    End Sub

    Private Sub LoadByte()
        chipByte = chip(chipAddr)
        chipAddr = (chipAddr + 1) Mod chip.Length
        chipBits = 0
        chipSda = (chipByte >> 7) And 1
    End Sub

    ' A whole byte received: acknowledge it and act on it, or drop off the bus.
    Private Sub TakeByte()
        Dim b As Integer = chipByte
        If chipNext = ForControl Then
            If chipSeven Then
                chipAddr = (b >> 1) Mod chip.Length
                chipNext = If((b And 1) = 1, ForRead, ForData)
            ElseIf (b >> 4) = &HA Then
                chipHigh = (b >> 1) And 7
                chipNext = If((b And 1) = 1, ForRead, ForWordAddress)
            Else
                chipState = Idle            ' not for this chip: no ACK
            End If
        ElseIf chipNext = ForWordAddress Then
            chipAddr = ((chipHigh << 8) Or b) Mod chip.Length
            chipNext = ForData
        Else
            chip(chipAddr) = CByte(b)
            chipAddr = (chipAddr + 1) Mod chip.Length
        End If
    End Sub

End Module
