''' <summary>
''' MD ROM を指定アドレスから 0x4000 バイト読み、ログにダンプする。
''' </summary>
Public Class SMDデバッグ

    Private Sub Button_SMD_READ_Click(sender As Object, e As EventArgs) Handles Button_SMD_READ.Click
        If (CheckBox_クリア.Checked) Then
            Form1.ListView1.Items.Clear()
        End If
        ' 空欄は "&H" だけになり変換できないので 0 にする
        If TextBox_ADDR.Text = "" Then TextBox_ADDR.Text = "0"
        Dim ADDR As Integer
        Try
            ' With "&H" in front, the text converts as hex, so "4000" gives 0x4000. Text such as
            ' "40G0" throws InvalidCastException, and the handler returns after the red log line,
            ' before any port is set or read.
            ADDR = CType("&H" + TextBox_ADDR.Text, Integer)
        Catch ex As InvalidCastException
            LIST_MSG("SMD：16進数で入力してください")
            LIST_COLOR(Color.Red)
            Exit Sub
        End Try

        カメレオン入出力ポート設定(&HDE)
        カメレオン制御ポート設定(&HF9)
        MD_ROM_READ_SMD_4000(ADDR, &H4000, False)
        SMD_BIN()
        ダンプ表示2(ADDR, &H4000)
    End Sub
End Class
