''' <summary>
''' Reads a hex byte from the text box and passes it to Form1's command routine, stopping early with
''' a message if the text is not hex. It then writes an 8-byte command, reads 16 bytes into
''' Form1.データ１ and adds them to Form1's list view as one hex row followed by a blank row.
''' </summary>
Public Class バンク設定

    Private Sub Button_設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_設定.Click
        ' Only the first eight of these 65 bytes are filled and passed to カメレオンコマンド書込.
        Dim 読込データバッファ(0 To 64) As Byte

        Dim SFM_DATA As Integer
        ' The text box allows two upper-case characters, read as hex to 0–255, e.g.
        ' "80" gives 128. Empty or non-hex text shows a message and nothing is sent.
        If Not Integer.TryParse(TextBox_SFM_DATA.Text, System.Globalization.NumberStyles.HexNumber, System.Globalization.CultureInfo.InvariantCulture, SFM_DATA) Then
            MsgBox("データを16進数で入力してください。")
            Exit Sub
        End If

        'データ出力
        Form1.IO基本設定()
        ' Form1.IO基本設定 runs before the parsed value is passed with the fixed values 9216, 15 and
        ' 7.
        Form1.One_Command(9216, SFM_DATA, 15, 7)


        ' Each click replaces Form1.データ１ with a new 17-element array, and only indexes 0 to 15 are
        ' shown.
        Form1.データ１ = New Byte(0 To 16) {}

        Dim データバッファ_２(0 To 0) As String
        Dim データバッファ_３(0 To 0) As String


        Dim LPTポート変数 As Integer
        ' The port setting is &HFE and the control value 9 for the command and read, then &HFF and
        ' &HF afterwards.
        LPTポート変数 = &HFE
        カメレオン入出力ポート設定(LPTポート変数)
        カメレオン制御ポート設定(9)
        アドレス設定(&H8000)
        読込データバッファ(0) = &H60
        読込データバッファ(1) = &H10
        読込データバッファ(2) = &H0
        読込データバッファ(3) = &H0
        読込データバッファ(4) = &H80
        読込データバッファ(5) = &H0
        読込データバッファ(6) = &H9
        読込データバッファ(7) = &H0
        カメレオンコマンド書込(読込データバッファ, 8)
        カメレオンデータ読取(Form1.データ１, 16)

        'データ取り出し
        LPTポート変数 = &HFF
        カメレオン入出力ポート設定(LPTポート変数)
        カメレオン制御ポート設定(&HF)
        データバッファ_２(0) = Hex(Form1.データ１(0)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(1)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(2)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(3)).PadLeft(2, "0"c) & " " & _
                          Hex(Form1.データ１(4)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(5)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(6)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(7)).PadLeft(2, "0"c) & " " & _
                          Hex(Form1.データ１(8)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(9)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(10)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(11)).PadLeft(2, "0"c) & " " & _
                          Hex(Form1.データ１(12)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(13)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(14)).PadLeft(2, "0"c) & " " & Hex(Form1.データ１(15)).PadLeft(2, "0"c)

        ' Each byte becomes two upper-case hex digits joined by spaces, e.g. 10 gives "0A", all in
        ' one column.
        Form1.ListView1.Items.Add(New ListViewItem(データバッファ_２))
        データバッファ_３(0) = ""
        ' A blank row follows each result.
        Form1.ListView1.Items.Add(New ListViewItem(データバッファ_３))
        ' Scrolls so the newest row is visible.
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
    End Sub
End Class
