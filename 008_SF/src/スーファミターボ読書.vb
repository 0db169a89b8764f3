''' <summary>
''' Handles a cassette adapter that holds two cartridges, labelled A and B, through three buttons.
''' Button_情報取得 must be clicked first. It checks the base cassette header, then reads a header from
''' each slot and fills ListView1 with one row per slot. It also fills SUFAMI_TURBO with each slot's
''' size bytes and enables the read and write buttons. Button_読込 and Button_書込 turn the selected
''' row's index into a save size and address. They then move data through Form1.データ１ and
''' Form1.WriteData, logging progress to Form1.ListView1.
''' </summary>
Public Class スーファミターボ読書
    ''' <summary>
    ''' Row 0 is slot A and row 1 is slot B. Column 0 holds the header byte at &amp;H36 and column 1
    ''' the byte at &amp;H37; both are set to 255 when a slot has no recognised header.
    ''' </summary>
    Dim SUFAMI_TURBO(1, 1) As Integer

    Private Sub Button_情報取得_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_情報取得.Click
        ' Reads 256 bytes from &HFF00 and compares the title text at offset &HC0 with the base
        ' cassette name; on a mismatch nothing is listed and the user is asked to retry.
        Form1.ROM_SRAM読込(0, &HFF00, 256, 9)
        If (セーブ読書.SAV_ROM_TITLE(Form1.データ１, &HC0, 20) <> "ADD-ON BASE CASSETE  ") Then
            MsgBox("スーファミターボのカセットをセットしてください。" & Chr(13) & Chr(10) & _
                   "再度、「ゲーム情報取得」ボタンをクリックしてください。", MsgBoxStyle.Exclamation, "カセット認識エラー")
            Exit Sub
        End If

        'SIDE A
        Form1.ROM_SRAM読込(0, &H208000, 256, 9)
        Dim STA As String
        Dim STB As String
        Dim ROM As String
        Dim ST_ID As String
        Dim ST_INDEX As String
        Dim ST_SRAM As String
        ' Slot A's header is read from &H208000 and counts as present only when its first bytes
        ' spell the maker's tag; the game title follows at offset &H10.
        If (セーブ読書.SAV_ROM_TITLE(Form1.データ１, 0, 13) = "BANDAI SFC-ADX") Then
            STA = "A"
            STB = セーブ読書.SAV_ROM_TITLE(Form1.データ１, &H10, 13)
            ' Each of the three ID bytes becomes two hex digits, so bytes 0A, 12, 03 give
            ' "0A1203".
            ST_ID = Hex(Form1.データ１(&H30)).PadLeft(2, "0"c) + Hex(Form1.データ１(&H31)).PadLeft(2, "0"c) + Hex(Form1.データ１(&H32)).PadLeft(2, "0"c)
            ST_INDEX = Form1.データ１(&H33)
            ROM = Form1.データ１(&H36) & "M"
            ' The SRAM byte is scaled by 16 for display, so a value of 2 shows as "32K".
            ST_SRAM = Form1.データ１(&H37) * &H10 & "K"
            SUFAMI_TURBO(0, 0) = Form1.データ１(&H36)
            SUFAMI_TURBO(0, 1) = Form1.データ１(&H37)
        Else
            STA = "A"
            STB = "(カセットなし)"
            ST_ID = "------"
            ST_INDEX = "-"
            ROM = "-M"
            ST_SRAM = "-K"
            ' 255 marks an empty slot, and the read and write handlers treat it as having no save.
            SUFAMI_TURBO(0, 0) = 255
            SUFAMI_TURBO(0, 1) = 255
        End If

        'タイトル一覧に表示
        Dim STR_ADD() As String = {STA, STB, ST_ID, ST_INDEX, ROM, ST_SRAM}
        ' Slot A is added before slot B, so a list index equals the matching SUFAMI_TURBO row.
        ListView1.Items.Add(New ListViewItem(STR_ADD))

        'SIDE B
        Form1.ROM_SRAM読込(0, &H408000, 256, 9)
        ' Slot B's header comes from &H408000 and is parsed exactly like slot A's.
        If (セーブ読書.SAV_ROM_TITLE(Form1.データ１, 0, 13) = "BANDAI SFC-ADX") Then
            STA = "B"
            STB = セーブ読書.SAV_ROM_TITLE(Form1.データ１, &H10, 13)
            ST_ID = Hex(Form1.データ１(&H30)).PadLeft(2, "0"c) + Hex(Form1.データ１(&H31)).PadLeft(2, "0"c) + Hex(Form1.データ１(&H32)).PadLeft(2, "0"c)
            ST_INDEX = Form1.データ１(&H33)
            ROM = Form1.データ１(&H36) & "M"
            ST_SRAM = Form1.データ１(&H37) * &H10 & "K"
            SUFAMI_TURBO(1, 0) = Form1.データ１(&H36)
            SUFAMI_TURBO(1, 1) = Form1.データ１(&H37)
        Else
            STA = "B"
            STB = "(カセットなし)"
            ST_ID = "------"
            ST_INDEX = "-"
            ROM = "-M"
            ST_SRAM = "-K"
            SUFAMI_TURBO(1, 0) = 255
            SUFAMI_TURBO(1, 1) = 255
        End If

        'タイトル一覧に表示
        Dim STR_ADD2() As String = {STA, STB, ST_ID, ST_INDEX, ROM, ST_SRAM}
        ListView1.Items.Add(New ListViewItem(STR_ADD2))

        ' Disabling this button keeps the list at two rows, which keeps list indexes in step with
        ' the two SUFAMI_TURBO rows.
        Button_情報取得.Enabled = False
        Button_読込.Enabled = True
        Button_書込.Enabled = True

        ListView1.Items(0).Selected = True
        ListView1.Select()

    End Sub

    Private Sub Button_読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_読込.Click
        Dim Index As Integer
        Dim SAV_TITLE As String
        Dim SRAM As Integer
        Dim SIDE As Integer
        Dim ADDRES As Integer

        '選択されたタイトルの取得
        If (ListView1.SelectedItems.Count = 0) Then
            MsgBox("タイトルを選択してください。", MsgBoxStyle.Exclamation, "選択エラー")
            Exit Sub
        End If
        Index = ListView1.SelectedItems(0).Index
        SAV_TITLE = ListView1.Items(Index).SubItems(1).Text

        ' Both an empty slot (255) and a cartridge whose SRAM byte is 0 are rejected before any
        ' transfer.
        If (SUFAMI_TURBO(Index, 1) = 255) Or (SUFAMI_TURBO(Index, 1) = 0) Then
            MsgBox("セーブがありません。(SRAM=0)", MsgBoxStyle.Exclamation, "セーブエラー")
            Exit Sub
        End If

        Label_ST_R_CRC.Text = "読込中"
        ' The save size is the SRAM byte times &H800 bytes, so a byte of 2 reads 4096 bytes.
        SRAM = SUFAMI_TURBO(Index, 1) * &H800

        ' SIDE is 1 for both slots; only the start address tells slot A (&H608000) from slot B
        ' (&H708000).
        If (Index = 0) Then
            SIDE = 1
            ADDRES = &H608000
        Else
            SIDE = 1
            ADDRES = &H708000
        End If

        Dim STR_ADD2() As String = {"セーブデータ : " & "読込中"}
        Form1.ListView1.Items.Add(New ListViewItem(STR_ADD2))
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
        ' Lets the log row paint before the blocking read starts.
        My.Application.DoEvents()

        'データの読込
        Form1.ROM_SRAM読込(SIDE, ADDRES, SRAM, 9)
        Form1.ダンプ表示2(0, SRAM)

        ' The CRC covers the whole of Form1.データ１ as filled by the read just above.
        Label_ST_R_CRC.Text = Form1.CRC計算(Form1.データ１, 0, Form1.データ１.Length - 1)

        If (CheckBox_保存.Checked = True) Then
            Dim STR_ADD4() As String = {"セーブデータ : " & "保存するファイル名を入力して下さい"}
            Form1.ListView1.Items.Add(New ListViewItem(STR_ADD4))
            Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
            ' The slot's game title from the list is passed as the file name; the log records
            ' whether the dialog was completed or cancelled.
            If (Form1.ファイル保存(Form1.データ１, SAV_TITLE, "srmファイル|*.srm") = True) Then
                Dim STR_ADD3() As String = {"セーブデータ : " & "保存完了"}
                Form1.ListView1.Items.Add(New ListViewItem(STR_ADD3))
            Else
                Dim STR_ADD3() As String = {"セーブデータ : " & "保存キャンセル"}
                Form1.ListView1.Items.Add(New ListViewItem(STR_ADD3))
            End If
        Else
            Dim STR_ADD3() As String = {"セーブデータ : " & "読込完了"}
            Form1.ListView1.Items.Add(New ListViewItem(STR_ADD3))
        End If

        Dim STR_ADD5() As String = {""}
        Form1.ListView1.Items.Add(New ListViewItem(STR_ADD5))
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)

        ' Called at the end of each transfer handler with the same value, 224.
        Call カメレオン入出力ポート設定(224)
    End Sub

    Private Sub Button_書込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_書込.Click
        Dim name() As Byte = New Byte(64) {}
        Dim SRAM As Integer
        Dim SIDE As Integer
        Dim ADDRES As Integer

        ' The confirmation comes before the selection check, so the user may confirm and then
        ' still get the selection error.
        If (MsgBox("書込を開始しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "書込み開始") = MsgBoxResult.No) Then
            Exit Sub
        End If

        '選択されたタイトルの取得
        If (ListView1.SelectedItems.Count = 0) Then
            MsgBox("タイトルを選択してください。", MsgBoxStyle.Exclamation, "選択エラー")
            Exit Sub
        End If

        Dim Index As Integer = ListView1.SelectedItems(0).Index

        If (SUFAMI_TURBO(Index, 1) = 255) Or (SUFAMI_TURBO(Index, 1) = 0) Then
            MsgBox("セーブがありません。(SRAM=0)", MsgBoxStyle.Exclamation, "セーブエラー")
            Exit Sub
        End If


        SRAM = SUFAMI_TURBO(Index, 1) * &H800

        '書込ファイルの指定
        Form1.書き込むファイル("srmファイル|*.srm")
        If (Form1.ファイルデータ = False) Then
            Exit Sub
        End If
        ' Resizes the loaded file to exactly the save size: a longer file is cut off, and a
        ' shorter one is padded with zero bytes.
        ReDim Preserve Form1.WriteData(SRAM - 1)

        Label_ST_W_CRC.Text = Form1.CRC計算(Form1.WriteData, 0, Form1.WriteData.Length - 1)

        Dim STR_ADD2() As String = {"セーブデータ：書込中"}
        Form1.ListView1.Items.Add(New ListViewItem(STR_ADD2))
        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)
        My.Application.DoEvents()

        Form1.ProgressBar1.Value = 0
        Form1.ProgressBar1.Minimum = 0
        ' The bar spans the byte range of the resized write buffer.
        Form1.ProgressBar1.Maximum = Form1.WriteData.Length - 1

        If (Index = 0) Then
            SIDE = 1
            ADDRES = &H608000
        Else
            SIDE = 1
            ADDRES = &H708000
        End If

        'データの書込
        '***************************************************************************************
        Call セーブ読書.SRAM_WRITE2(SIDE, ADDRES, SRAM, 1, 9)
        ' Reads the same range back into Form1.データ１ so the two buffers can be compared. For
        ' example, a 4096-byte save is compared over all 4096 bytes.
        Form1.ROM_SRAM読込(SIDE, ADDRES, SRAM, 9)
        Dim CRC1 As String = Form1.CRC計算(Form1.WriteData, 0, Form1.WriteData.Length - 1)

        ' The write counts as verified only when the read-back CRC equals the CRC of the resized
        ' write buffer; otherwise the user is told to write again.
        Dim CRC2 As String = Form1.CRC計算(Form1.データ１, 0, Form1.データ１.Length - 1)
        '***************************************************************************************

        If (CRC1 = CRC2) Then
            Dim STR_ADD3() As String = {"セーブデータ：書込完了" & " [CRC32一致]"}
            Form1.ListView1.Items.Add(New ListViewItem(STR_ADD3))
        Else
            Dim STR_ADD3() As String = {"セーブデータ：書込ファイルとCRC32が一致しません。"}
            Form1.ListView1.Items.Add(New ListViewItem(STR_ADD3))
            Dim STR_ADD4() As String = {"再度、書込みしてください。"}
            Form1.ListView1.Items.Add(New ListViewItem(STR_ADD4))
        End If

        Dim STR_ADD5() As String = {""}
        Form1.ListView1.Items.Add(New ListViewItem(STR_ADD5))

        Form1.ListView1.EnsureVisible(Form1.ListView1.Items.Count - 1)

        ' Resets the bar so the next transfer starts from empty.
        Form1.ProgressBar1.Value = 0

        Call カメレオン入出力ポート設定(224)
    End Sub
End Class
