<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test body on an STA thread that owns the program's forms, answers the program's own
''' dialogs from a queue, and makes the stand-in's image files in a temp folder.
''' </summary>
Friend Module Ui
    ''' <summary>Next answers: "Yes"/"No" for a message box with a choice, a path for a file dialog ("" = Cancel), "RadioButton_X" for EEPROM書き込み設定.</summary>
    Friend Answers As New Queue(Of String)
    ''' <summary>What the dialogs showed: message box texts; "title|type|name" of file dialogs; "EEP:checked radio".</summary>
    Friend Seen As New List(Of String)
    Friend Dir As String
    Private answered As New HashSet(Of Form)
    Private busy As Boolean

    Sub Run(body As Action, Optional seconds As Integer = 240)
        Answers.Clear() : Seen.Clear() : answered.Clear()
        Dir = Path.Combine(Path.GetTempPath(), "md2t-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        Dim err As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim tm As New Timer With {.Interval = 40}
                AddHandler tm.Tick, AddressOf Answer
                tm.Start()
                Try
                    body()
                Catch ex As Exception
                    err = ex
                End Try
                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                    f.Close()
                Next
                tm.Dispose()
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Try
            If Not t.Join(TimeSpan.FromSeconds(seconds)) Then
                ' Stops the body and frees the board for the next test.
                t.Abort()
                t.Join(5000)
                オープンＳＷ = 0 : 書込中SW = 0
                Throw New TimeoutException("not done in " & seconds & " s; dialogs: " & String.Join(" / ", Seen))
            End If
            If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
            Assert.True(Answers.Count = 0, "dialogs that never came: " & String.Join(", ", Answers))
            Assert.False(Seen.Any(Function(x) x = "UNEXPECTED" OrElse x.StartsWith("ERROR ")), "dialogs: " & String.Join(" / ", Seen))
        Finally
            Try : Directory.Delete(Dir, True) : Catch : End Try
        End Try
    End Sub

    ' The next answer, if it is one of those this dialog takes; otherwise the safe one, noted in Seen.
    Private Function NextAnswer(fits As Func(Of String, Boolean), safe As String) As String
        If Answers.Count > 0 AndAlso fits(Answers.Peek()) Then Return Answers.Dequeue()
        Seen.Add("UNEXPECTED")
        Return safe
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        If busy Then Return
        busy = True
        Try
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not answered.Contains(x)).ToList()
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim Press = Sub(text As String) buttons.First(Function(b) b.Text = text).PerformClick()
                If f.GetType().Name = "MessageBoxForm" Then
                    answered.Add(f)
                    Seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                    Press(If(buttons.Count = 1, buttons(0).Text, NextAnswer(Function(a) buttons.Any(Function(b) b.Text = a), "No")))
                ElseIf f.GetType().Name = "DialogForm" Then
                    answered.Add(f)
                    Dim boxes = f.Controls.OfType(Of ComboBox)().ToList()
                    Dim name = boxes.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                    Seen.Add(f.Text & "|" & boxes.First(Function(c) c IsNot name).Text & "|" & name.Text)
                    Dim a = NextAnswer(Function(x) x = "" OrElse x.Contains("/"), "")
                    If a = "" Then
                        Press("Cancel")
                    Else
                        name.Text = a
                        Press(If(f.Text = "Open", "Open", "Save"))
                    End If
                ElseIf TypeOf f Is EEPROM書き込み設定 Then
                    answered.Add(f)
                    Dim d = DirectCast(f, EEPROM書き込み設定)
                    Seen.Add("EEP:" & {d.RadioButton_L, d.RadioButton_M, d.RadioButton_H}.First(Function(r) r.Checked).Name)
                    DirectCast(d.Controls.Find(NextAnswer(Function(a) a.StartsWith("RadioButton_"), "RadioButton_M"), True)(0), RadioButton).Checked = True
                    d.Close()
                End If
            Next
        Catch ex As Exception
            Seen.Add("ERROR " & ex.Message)
        Finally
            busy = False
        End Try
    End Sub

    ''' <summary>Sets the stand-in's variables (read at PIC32接続); each image given is written to the temp folder.</summary>
    Sub Cart(Optional cart As Byte() = Nothing, Optional save As Byte() = Nothing, Optional kind As String = Nothing,
             Optional lockon As Byte() = Nothing, Optional eeprom As Byte() = Nothing, Optional chip As String = Nothing)
        SetFile("MD2_CART", cart) : SetFile("MD2_SAVE", save) : SetFile("MD2_LOCKON", lockon) : SetFile("MD2_EEPROM", eeprom)
        Environment.SetEnvironmentVariable("MD2_SAVE_KIND", kind)
        Environment.SetEnvironmentVariable("MD2_EEPROM_CHIP", chip)
    End Sub

    Private Sub SetFile(name As String, data As Byte())
        Dim p As String = Nothing
        If data IsNot Nothing Then p = Tmp(name) : File.WriteAllBytes(p, data)
        Environment.SetEnvironmentVariable(name, p)
    End Sub

    Function Tmp(name As String) As String
        Return Path.Combine(Dir, name)
    End Function

    ''' <summary>The default Form1 shown (Form1_Load runs) and PIC32接続 clicked.</summary>
    Function Open() As Form1
        Dim f = MD吸い出し2.My.MyProject.Forms.Form1
        f.Show()
        f.PIC32接続ToolStripMenuItem.PerformClick()
        Return f
    End Function

    Function Log(f As Form1) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Function LogColor(f As Form1, text As String) As Drawing.Color
        Return f.ListView1.Items.Cast(Of ListViewItem)().Last(Function(i) i.Text = text).ForeColor
    End Function

    Sub RomInfo(f As Form1)
        f.TabControl1.SelectedTab = f.TabPage2
        f.Button_ROM情報.PerformClick()
    End Sub

    ' ---- Images ----

    ''' <summary>
    ''' A Mega Drive ROM in BIN order: hardware name at 0x100, titles (code page 932) at 0x120 and
    ''' 0x150, ROM end at 0x1A4, "RA" entry {type 0x1B2, kind 0x1B3, start, end} at 0x1B0 when given,
    ''' checksum at 0x18E.
    ''' </summary>
    Function Md(size As Integer, title As String, Optional title2 As String = "OVERSEAS",
                Optional hard As String = "SEGA MEGA DRIVE", Optional ra As Integer() = Nothing) As Byte()
        Dim d(size - 1) As Byte
        For i = &H200 To size - 1
            d(i) = Mix(i)
        Next
        Put(d, &H100, hard, 16) : Put(d, &H120, title, 48) : Put(d, &H150, title2, 48)
        Be(d, &H1A4, size - 1)
        If ra IsNot Nothing Then
            d(&H1B0) = &H52 : d(&H1B1) = &H41 : d(&H1B2) = CByte(ra(0)) : d(&H1B3) = CByte(ra(1))
            Be(d, &H1B4, ra(2)) : Be(d, &H1B8, ra(3))
        End If
        SetSum(d)
        Return d
    End Function

    Sub SetSum(d As Byte())
        Dim s = Sum(d)
        d(&H18E) = CByte(s >> 8) : d(&H18F) = CByte(s And &HFF)
    End Sub

    ''' <summary>16-bit sum of the big-endian words from 0x200.</summary>
    Function Sum(d As Byte()) As Integer
        Dim s = 0
        For i = &H200 To d.Length - 2 Step 2
            s = (s + d(i) * 256 + d(i + 1)) And &HFFFF
        Next
        Return s
    End Function

    Sub Put(d As Byte(), at As Integer, s As String, n As Integer)
        Dim b = System.Text.Encoding.GetEncoding(932).GetBytes(s.PadRight(n))
        Array.Copy(b, 0, d, at, n)
    End Sub

    Private Sub Be(d As Byte(), at As Integer, v As Integer)
        d(at) = CByte(v >> 24) : d(at + 1) = CByte((v >> 16) And &HFF) : d(at + 2) = CByte((v >> 8) And &HFF) : d(at + 3) = CByte(v And &HFF)
    End Sub

    ''' <summary>A Mark III ROM: "TMR SEGA" at 0x7FF0; every 16 KB bank starts with its number.</summary>
    Function Mark3(size As Integer) As Byte()
        Dim d(size - 1) As Byte
        For i = 0 To size - 1
            d(i) = CByte((i * 13 + (i >> 14) * 5) And &HFF)
        Next
        For b = 0 To size - 1 Step &H4000
            d(b) = CByte(b >> 14)
        Next
        Put(d, &H7FF0, "TMR SEGA", 8)
        Return d
    End Function

    Function Pattern(n As Integer, seed As Integer) As Byte()
        Return Enumerable.Range(0, n).Select(Function(i) Mix(i + seed * 7919)).ToArray()
    End Function

    ' A byte that repeats at no distance a bank or a block apart.
    Private Function Mix(i As Integer) As Byte
        Return CByte((CLng(i) * 2654435761L >> 16) And &HFF)
    End Function

    ''' <summary>BIN order to SMD order: each 16 KB block's odd bytes, then its even bytes.</summary>
    Function ToSmd(bin As Byte()) As Byte()
        Dim o(bin.Length - 1) As Byte
        For b = 0 To bin.Length - 1 Step &H4000
            Dim half = Math.Min(&H4000, bin.Length - b) \ 2
            For i = 0 To half - 1
                o(b + i) = bin(b + 2 * i + 1)
                o(b + half + i) = bin(b + 2 * i)
            Next
        Next
        Return o
    End Function

    ''' <summary>Each byte as the odd byte of a word, as the .srm files hold MD save memory.</summary>
    Function Words(d As Byte()) As Byte()
        Dim o(d.Length * 2 - 1) As Byte
        For i = 0 To d.Length - 1
            o(2 * i + 1) = d(i)
        Next
        Return o
    End Function

    Function Crc(d As Byte()) As String
        Dim c = &HFFFFFFFFUI
        For Each b In d
            c = c Xor b
            For k = 1 To 8
                c = If((c And 1UI) = 1UI, (c >> 1) Xor &HEDB88320UI, c >> 1)
            Next
        Next
        Return (c Xor &HFFFFFFFFUI).ToString("X8")
    End Function
End Module
