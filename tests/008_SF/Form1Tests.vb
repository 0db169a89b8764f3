Imports System.IO
Imports System.Text
Imports Form1 = SFメモリカセット書換.Form1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>008 against the board and cassette stand-in, which keeps its chips in a folder of the test's.</summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The cassette folder sits inside dir, so the constructor's recursive delete also clears the
    ''' chips left by an earlier test.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "008test")
    Private ReadOnly cassette As String = Path.Combine(Path.GetTempPath(), "008test", "cassette")
    ''' <summary>
    ''' Each test gets its own Dialogs instance; Dispose releases it.
    ''' </summary>
    Private ReadOnly dialogs As New Dialogs

    Public Sub New()
        ' Forms left by an earlier test are disposed so the Application.OpenForms...Single()
        ' lookups below find only this test's forms.
        For Each f In Application.OpenForms.Cast(Of Form).ToArray() : f.Dispose() : Next
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("SFMEMORY_DIR", cassette)
        Environment.SetEnvironmentVariable("SFMEMORY_WORN", Nothing)
    End Sub

    ''' <summary>A LoROM image: the title at $7FC0, map mode $20, the ROM size code and the SRAM size code.</summary>
    Private Function Rom(name As String, title As String, size As Integer, Optional sram As Byte = 1) As String
        ' Every 997th byte is set to i Mod 251, so the image isn't all zeros.
        Dim image(size - 1) As Byte
        For i = 0 To size - 1 Step 997 : image(i) = CByte(i Mod 251) : Next
        ' The title is padded to 21 characters, which is why the title labels show trailing
        ' spaces.
        Encoding.ASCII.GetBytes(title.PadRight(21)).CopyTo(image, &H7FC0)
        ' The ROM size code is log2 of the size in KB: &H80000 is 512 KB, giving 9, and &H100000
        ' gives 10; the Double from Math.Log is rounded by CByte.
        image(&H7FD5) = &H20 : image(&H7FD7) = CByte(Math.Log(size \ 1024, 2)) : image(&H7FD8) = sram
        Dim file = Path.Combine(dir, name)
        IO.File.WriteAllBytes(file, image)
        Return file
    End Function

    Private Function Start() As Form1
        Dim now = Date.Now
        ' The argument is "10" followed by the second, minute and hour, each plus 10 and in three
        ' digits: at 14:05:30 it is "10040015024".
        SetCommandLine(GetType(Form1), String.Format("10{0:000}{1:000}{2:000}", now.Second + 10, now.Minute + 10, now.Hour + 10))
        ' The other forms reach Form1 through its default instance, as the program does.
        Dim forms = GetType(Form1).Assembly.GetType("SFメモリカセット書換.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        ' My.Forms.Form1 gives the default instance that the other forms use.
        Dim form = CType(forms.GetType().GetProperty("Form1").GetValue(forms), Form1)
        form.Show()
        ' Mono repaints the bar each time its Step is set; hidden, a write takes seconds, not minutes.
        Dialogs.Find(Of ProgressBar)(form, "ProgressBar1").Visible = False
        Return form
    End Function

    Private Shared Sub Drop(form As Form, handler As String, file As String)
        ' A FileDrop data object holding one path, passed straight to the named handler with a
        ' Nothing sender, so no real drag happens.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Dialogs.Raise(form, handler, Nothing, e)
    End Sub

    Private Shared Function Log(form As Form) As String()
        ' The log is the text of each row in ListView1.
        Return Dialogs.Find(Of ListView)(form, "ListView1").Items.Cast(Of ListViewItem).Select(Function(r) r.Text).ToArray()
    End Function

    Private Shared Function Text(form As Form, name As String) As String
        Return Dialogs.Find(Of Control)(form, name).Text
    End Function

    <Fact>
    Public Sub ConnectsAndDisconnectsTheBoard()
        Dim form = Start()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        Assert.Contains("ＰＩＣ３２ＵＳＢ吸い出し機を使用出来ます", Log(form))
        ' The write button is enabled only once the board is connected.
        Assert.True(Dialogs.Find(Of Button)(form, "Button_書換").Enabled)
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ切断").PerformClick()
        Assert.Contains("ＰＩＣ３２ＵＳＢ吸い出し機の使用を終了しました", Log(form))
        ' Button1 empties the log.
        Dialogs.Find(Of Button)(form, "Button1").PerformClick()
        Assert.Empty(Log(form))
    End Sub

    <Fact>
    Public Sub AFailedConnectSaysSo()
        ' A board folder that can't be created makes the connect fail; the next test's constructor
        ' sets the variable again.
        Environment.SetEnvironmentVariable("SFMEMORY_DIR", "/proc/no/board")
        Dim form = Start()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        Assert.Equal({"ＰＩＣ３２ＵＳＢ吸い出し機を使用出来ません"}, Log(form))
        Assert.False(Dialogs.Find(Of Button)(form, "Button_書換").Enabled)
    End Sub

    <Fact>
    Public Sub LoadsGamesIntoTheSlotsWithinTheirLimits()
        Dim form = Start()
        ' Slot 1 is refused while slot 0 lacks the menu, and the message names the menu file it
        ' wants.
        Drop(form, "TextBox_DragDrop1", Rom("early.sfc", "TOO EARLY", &H80000))
        Assert.Contains("「menu / 1」にROMタイトル「MENU PROGRAM」のsmcファイルをセットして下さい。", String.Join("", dialogs.Texts))
        Drop(form, "TextBox_DragDrop0", Rom("menu.sfc", "MENU PROGRAM", &H80000))
        Drop(form, "TextBox_DragDrop1", Rom("game.smc", "TEST GAME", &H100000, 3))
        Assert.Equal({"MENU PROGRAM         ", "TEST GAME            "}, {Text(form, "Label_TITLE0"), Text(form, "Label_TITLE1")})
        Assert.Equal({"2 (8Mbit)", "4 (64Kbit)"}, {Text(form, "Label_ROMSIZE1"), Text(form, "Label_SRAMSIZE1")})
        ' Blocks are 512 KB each: the menu is 1 and the 1 MB game is 2, giving 3 of 8.
        Assert.Equal("3/8", Text(form, "Label_ROMTOTAL"))
        ' The bitmap name defaults to the game's file name without its extension.
        Assert.Equal("game", Text(form, "TextBox_bitmap1"))
        ' The ↑ beside the next slot gives slot 1 back for another file; one too big for the 8 blocks empties it.
        Dialogs.Find(Of Button)(form, "Button_クリア2").PerformClick()
        Assert.False(Dialogs.Find(Of TextBox)(form, "TextBox_index2").Enabled)
        ' 4 MB is 8 blocks on its own, so with the menu it goes past 8; the refusal empties slot 1
        ' and the total falls back to 1/8.
        Drop(form, "TextBox_DragDrop1", Rom("huge.sfc", "TOO BIG", &H400000))
        Assert.Contains("Fブロックの合計が8ブロック以上は書込みできません。", String.Join("", dialogs.Texts))
        Assert.Equal({"", "----------------", "1/8"}, {Text(form, "TextBox_index1"), Text(form, "Label_TITLE1"), Text(form, "Label_ROMTOTAL")})
        ' An all-zero 512 KB file has no header that passes, so it is rejected as not being an SMC
        ' file.
        File.WriteAllBytes(Path.Combine(dir, "plain.sfc"), New Byte(&H7FFFF) {})
        Drop(form, "TextBox_DragDrop1", Path.Combine(dir, "plain.sfc"))
        Assert.Contains("SMCファイルではありません。", String.Join("", dialogs.Texts))
    End Sub

    <Fact>
    Public Sub ChecksATitleBitmap()
        Dim form = Start()
        Dim bmp = Path.Combine(dir, "title.bmp")
        ' The bitmap comes from the program's own Module1.BMP文字変換, so a good one raises no message
        ' and plain text does.
        File.WriteAllBytes(bmp, CType(GetType(Form1).Assembly.GetType("SFメモリカセット書換.Module1").GetMethod("BMP文字変換").Invoke(Nothing, {"タイトル"}), Byte()))
        Drop(form, "TextBox_DragDrop11", bmp)
        Assert.Empty(dialogs.Texts)
        File.WriteAllText(bmp, "not a picture")
        Drop(form, "TextBox_DragDrop11", bmp)
        Assert.Contains("ビットマップファイルではありません。", String.Join("", dialogs.Texts))
    End Sub

    <Fact>
    Public Sub WritesTheCassetteAndTheSaveFormListsTheGames()
        Dim form = Start()
        Drop(form, "TextBox_DragDrop0", Rom("menu.sfc", "MENU PROGRAM", &H80000))
        Drop(form, "TextBox_DragDrop1", Rom("game.sfc", "TEST GAME", &H80000))
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        Dialogs.Find(Of Button)(form, "Button_書換").PerformClick()
        Dim written = String.Join(vbLf, Log(form))
        Assert.Contains("C00000エリア : ブートセクター書込完了 [CRC32一致]", written)
        Assert.Contains("C00000エリア : 書込完了 [CRC32一致]", written)
        Assert.Contains("セーブデータ : クリア完了 [CRC32一致]", written)
        Dialogs.Member(Of ToolStripMenuItem)(form, "セーブ読み書きToolStripMenuItem").PerformClick()
        Dim saves = Application.OpenForms.OfType(Of SFメモリカセット書換.セーブ読書).Single()
        Dialogs.Find(Of Button)(saves, "Button_ROM読込").PerformClick()
        ' Names are cut at the first null and trimmed; the menu row shows as メニュー.
        Dim games = Dialogs.Find(Of ListView)(saves, "ListView_SFM_MENU").Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text.Split(Chr(0))(0).TrimEnd()).ToArray()
        Assert.Equal({"メニュー", "TEST GAME"}, games)
        Dialogs.Find(Of ListView)(saves, "ListView_SFM_MENU").Items(1).Selected = True
        ' Row 1, the game, is selected, so the round trip uses that game's save.
        Dim save = SaveRoundTrip(form, saves, "Button_書込", "Button2_読込", &H800)
        ' The write and read CRC labels must both equal the CRC of the save bytes.
        Assert.Equal({form.CRC計算(save, 0, &H7FF), form.CRC計算(save, 0, &H7FF)}, {Text(saves, "Label_W_CRC"), Text(saves, "Label_R_CRC")})
        saves.Close()
        Dim menu = Path.Combine(dir, "menu.bin")
        ' The three save dialogs take their answers in order: menu sectors, then the C00000 and
        ' E00000 hidden sectors.
        dialogs.Answers.Enqueue(menu) : dialogs.Answers.Enqueue(Path.Combine(dir, "c0.bin")) : dialogs.Answers.Enqueue(Path.Combine(dir, "e0.bin"))
        Item(form, "メニューセクター保存ToolStripMenuItem").PerformClick()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ切断").PerformClick()
        ' The menu sector file holds the first &H100000 bytes of the C00000 chip.
        Assert.Equal(File.ReadAllBytes(menu), Chips("chip_c00000.bin").Take(&H100000).ToArray())
        Assert.Equal(File.ReadAllBytes(Path.Combine(dir, "c0.bin")), Chips("hidden_c00000.bin"))
        ' The game follows the 512 KB menu, so its title lands at &H80000 + &H7FC0.
        Assert.Equal(&H80000 + &H7FC0, Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(cassette, "chip_c00000.bin"))).IndexOf("TEST GAME", &H80000))
    End Sub

    ''' <summary>Writes a .srm of that size through the save form's write button, reads it back to a .srm through its read button.</summary>
    Private Function SaveRoundTrip(form As Form1, saves As Form, write As String, read As String, size As Integer) As Byte()
        Dim save(size - 1) As Byte
        ' Byte i is (i * 7) Mod 256, so byte 40 is 280 - 256 = 24.
        For i = 0 To size - 1 : save(i) = CByte((i * 7) Mod 256) : Next
        File.WriteAllBytes(Path.Combine(dir, "in.srm"), save)
        ' Yes answers the confirmation and the path answers the file dialog, in the order the
        ' write asks.
        dialogs.Answers.Enqueue(DialogResult.Yes) : dialogs.Answers.Enqueue(Path.Combine(dir, "in.srm"))
        Dialogs.Find(Of Button)(saves, write).PerformClick()
        ' Spaces are stripped because the log pads its completion lines.
        Assert.Contains(Log(form), Function(line) line.Replace(" ", "").Contains("書込完了[CRC32一致]"))
        dialogs.Answers.Enqueue(Path.Combine(dir, "out.srm"))
        Dialogs.Find(Of Button)(saves, read).PerformClick()
        Assert.Equal(save, File.ReadAllBytes(Path.Combine(dir, "out.srm")))
        Return save
    End Function

    ''' <summary>Opens スーファミターボ読書 on an adapter whose side A (bank $20) and, if given, side B (bank $40) hold cassettes with these save-RAM bytes.</summary>
    Private Sub OnTurbo(test As Action(Of Form1, Form), sideA As Integer, Optional sideB As Integer = -1)
        ' A 4 MB bus image: the base cassette title at $7FC0, and each side's header at bank *
        ' &H8000, so side A is at &H100000 and side B at &H200000.
        Dim bus(&H3FFFFF) As Byte
        Encoding.ASCII.GetBytes("ADD-ON BASE CASSETE  ").CopyTo(bus, &H7FC0)
        ' A side with a negative value is left blank, so the default sideB of -1 shows as having
        ' no cassette.
        For Each side In {(&H20, sideA), (&H40, sideB)}.Where(Function(s) s.Item2 >= 0)
            Encoding.ASCII.GetBytes("BANDAI SFC-ADX  POYO POYO     ").CopyTo(bus, side.Item1 * &H8000)
            ' Offset &H36 is set to 1 and offset &H37 holds the given save-RAM byte.
            bus(side.Item1 * &H8000 + &H36) = 1 : bus(side.Item1 * &H8000 + &H37) = CByte(side.Item2)
        Next
        Directory.CreateDirectory(cassette)
        File.WriteAllBytes(Path.Combine(cassette, "turbo.bin"), bus)
        ' Cleared in Finally so later tests never see the adapter, even if the test fails.
        Environment.SetEnvironmentVariable("SFMEMORY_TURBO", "1")
        Try
            Dim form = Start()
            Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
            Dialogs.Member(Of ToolStripMenuItem)(form, "スーファミToolStripMenuItem").PerformClick()
            Dim turbo = Application.OpenForms.OfType(Of SFメモリカセット書換.スーファミターボ読書).Single()
            Dialogs.Find(Of Button)(turbo, "Button_情報取得").PerformClick()
            ' Runs after Button_情報取得 has read both sides.
            test(form, turbo)
        Finally
            Environment.SetEnvironmentVariable("SFMEMORY_TURBO", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub ReadsAndWritesATurboCassettesSave()
        OnTurbo(Sub(form, turbo)
                    Dim rows = Dialogs.Find(Of ListView)(turbo, "ListView1").Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(1).Text.TrimEnd()).ToArray()
                    Assert.Equal({"POYO POYO", "(カセットなし)"}, rows)
                    ' A &H1000-byte save written to and read back from side A, whose save-RAM byte
                    ' is 2.
                    SaveRoundTrip(form, turbo, "Button_書込", "Button_読込", &H1000)
                End Sub, 2)
    End Sub

    <Fact>
    Public Sub RefusesATurboSideWithoutSaveRam()
        ' Side B has a save-RAM byte of 0, so reading and writing are both refused; the write asks
        ' for confirmation first, and the form stays open.
        OnTurbo(Sub(form, turbo)
                    Dialogs.Find(Of ListView)(turbo, "ListView1").Items(1).Selected = True
                    Dialogs.Find(Of Button)(turbo, "Button_読込").PerformClick()
                    dialogs.Answers.Enqueue(DialogResult.Yes)
                    Dialogs.Find(Of Button)(turbo, "Button_書込").PerformClick()
                    Assert.Equal({"セーブがありません。(SRAM=0)", "書込を開始しますか？", "セーブがありません。(SRAM=0)"}, dialogs.Texts)
                    Assert.True(turbo.Visible)
                End Sub, 2, 0)
    End Sub

    Private Shared Function Item(form As Form, name As String) As ToolStripMenuItem
        Return Dialogs.Member(Of ToolStripMenuItem)(form, name)
    End Function

    ''' <summary>
    ''' Joins the named chip files in the order given.
    ''' </summary>
    Private Function Chips(ParamArray names() As String) As Byte()
        Return names.SelectMany(Function(n) File.ReadAllBytes(Path.Combine(cassette, n))).ToArray()
    End Function

    <Fact>
    Public Sub BacksUpDumpsTheMenuAndRestoresABlankCassette()
        ' 4 MB of flash plus 512 hidden-sector bytes, split into two 2 MB chips and two 256-byte
        ' sector files.
        Dim flash(&H3FFFFF) As Byte, sectors(&H1FF) As Byte
        For i = 0 To flash.Length - 1 Step 331 : flash(i) = CByte(i Mod 253) : Next
        For i = 0 To sectors.Length - 1 : sectors(i) = CByte((i * 3) Mod 256) : Next
        Directory.CreateDirectory(cassette)
        File.WriteAllBytes(Path.Combine(cassette, "chip_c00000.bin"), flash.Take(&H200000).ToArray())
        File.WriteAllBytes(Path.Combine(cassette, "chip_e00000.bin"), flash.Skip(&H200000).ToArray())
        File.WriteAllBytes(Path.Combine(cassette, "hidden_c00000.bin"), sectors.Take(256).ToArray())
        File.WriteAllBytes(Path.Combine(cassette, "hidden_e00000.bin"), sectors.Skip(256).ToArray())
        Dim form = Start(), backup = Path.Combine(dir, "backup.bin"), menu = Path.Combine(dir, "menu.sfc")
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        dialogs.Answers.Enqueue(backup)
        Item(form, "バックアップToolStripMenuItem").PerformClick()
        ' The backup is both chips followed by both sector files.
        Assert.Equal(flash.Concat(sectors).ToArray(), File.ReadAllBytes(backup))
        dialogs.Answers.Enqueue(menu)
        Item(form, "メニュー吸い出しToolStripMenuItem").PerformClick()
        ' The menu dump is the first 512 KB of the C00000 chip.
        Assert.Equal(flash.Take(&H80000).ToArray(), File.ReadAllBytes(menu))
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ切断").PerformClick()
        ' Every chip file is removed while disconnected, so the restore must create all four
        ' again.
        For Each f In Directory.GetFiles(cassette) : File.Delete(f) : Next
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        dialogs.Answers.Enqueue(backup)
        Item(form, "SFメモリ復元ToolStripMenuItem").PerformClick()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ切断").PerformClick()
        ' The restored files, joined in backup order, must match the backup exactly.
        Assert.Equal(File.ReadAllBytes(backup), Chips("chip_c00000.bin", "chip_e00000.bin", "hidden_c00000.bin", "hidden_e00000.bin"))
    End Sub

    <Fact>
    Public Sub ReadsAndWritesASatelliteCassettesSave()
        ' A 2 MB chip with a 16-character title and two header bytes, and a blank hidden sector;
        ' the ツクール item opens the save form.
        Dim chip(&H1FFFFF) As Byte
        Encoding.ASCII.GetBytes("SATELLITE GAME  ").CopyTo(chip, &H7FC0)
        chip(&H7FD8) = &H20 : chip(&H7FDA) = &H33
        Directory.CreateDirectory(cassette)
        File.WriteAllBytes(Path.Combine(cassette, "chip_c00000.bin"), chip)
        File.WriteAllBytes(Path.Combine(cassette, "hidden_c00000.bin"), New Byte(255) {})
        Dim form = Start()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        Item(form, "ツクール読込書込ToolStripMenuItem").PerformClick()
        Dim saves = Application.OpenForms.OfType(Of SFメモリカセット書換.セーブ読書).Single()
        Dialogs.Find(Of Button)(saves, "Button_ROM読込").PerformClick()
        Assert.Equal("SATELLITE GAME  ", Dialogs.Find(Of ListView)(saves, "ListView_SFM_MENU").Items(0).SubItems(1).Text)
        SaveRoundTrip(form, saves, "Button_書込", "Button2_読込", &H800)
    End Sub

    <Fact>
    Public Sub DebugItemsReadAndWriteTheChipThatTheyName()
        Dim form = Start(), sector = Path.Combine(dir, "sector.bin"), image = Path.Combine(dir, "image.bin"), data = Path.Combine(dir, "data.bin")
        ' The sector bytes count down from 255, and the image bytes are i Mod 199.
        File.WriteAllBytes(sector, Enumerable.Range(0, 256).Select(Function(i) CByte(255 - i)).ToArray())
        File.WriteAllBytes(image, Enumerable.Range(0, &H8000).Select(Function(i) CByte(i Mod 199)).ToArray())
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        ' The same menu items, numbered 2 to 5, are run for each chip.
        For Each chip In {"1C00000", "2E00000"}
            Item(form, "チップ" & chip & "ToolStripMenuItem2").PerformClick()
            Assert.StartsWith("000000 C2 00 F3", Log(form).Last())
            dialogs.Answers.Enqueue(sector) : Item(form, "チップ" & chip & "ToolStripMenuItem4").PerformClick()
            dialogs.Answers.Enqueue(image) : Item(form, "チップ" & chip & "ToolStripMenuItem5").PerformClick()
            Item(form, "チップ" & chip & "ToolStripMenuItem3").PerformClick()
            ' The sector file's byte at &HF0 is 255 - 240 = &H0F, so this line shows the written
            ' sector read back.
            Assert.StartsWith("0000F0 0F 0E", Log(form).Last())
        Next
        Item(form, "チップ2E00000ToolStripMenuItem").PerformClick()
        Assert.Contains("E00000 セクター解除　開始", Log(form))
        Item(form, "IO24002407読込ToolStripMenuItem1").PerformClick()
        Assert.Contains("ADDR 00 01 02 03 04 05 06 07", Log(form))
        Item(form, "INDEXバンク設定ToolStripMenuItem").PerformClick()
        Dialogs.Find(Of Button)(Application.OpenForms.OfType(Of SFメモリカセット書換.バンク設定).Single(), "Button_設定").PerformClick()
        Item(form, "リニアモード設定ToolStripMenuItem1").PerformClick()
        Item(form, "ROM情報読込ToolStripMenuItem1").PerformClick()
        Assert.StartsWith("00FFF0 ", Log(form).Last())
        Item(form, "ROM読込ToolStripMenuItem1").PerformClick()
        dialogs.Answers.Enqueue(data) : Item(form, "データ保存ToolStripMenuItem1").PerformClick()
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ切断").PerformClick()
        Assert.Equal(Chips("chip_c00000.bin", "chip_e00000.bin"), File.ReadAllBytes(data))
        ' The data file holds the C00000 chip and then the E00000 chip, which starts at &H200000,
        ' and each begins with the image.
        Assert.Equal({File.ReadAllBytes(image), File.ReadAllBytes(image)}, {File.ReadAllBytes(data).Take(&H8000).ToArray(), File.ReadAllBytes(data).Skip(&H200000).Take(&H8000).ToArray()})
        Assert.Equal(Chips("hidden_c00000.bin"), File.ReadAllBytes(sector))
        Assert.Equal(Chips("hidden_e00000.bin"), File.ReadAllBytes(sector))
    End Sub

    <Fact>
    Public Sub AChipThatNoLongerErasesFailsTheCrc()
        Directory.CreateDirectory(cassette)
        ' A blank 2 MB chip; with SFMEMORY_WORN set, the written data doesn't read back, so the
        ' CRC check reports an error.
        File.WriteAllBytes(Path.Combine(cassette, "chip_c00000.bin"), New Byte(&H1FFFFF) {})
        Environment.SetEnvironmentVariable("SFMEMORY_WORN", "1")
        Dim form = Start()
        Drop(form, "TextBox_DragDrop0", Rom("game.sfc", "TEST GAME", &H80000))
        Dialogs.Find(Of Button)(form, "カメレオンＵＳＢ接続").PerformClick()
        Dialogs.Find(Of Button)(form, "Button_書換").PerformClick()
        Assert.Contains("C00000エリア : 書込ファイルとCRC32が一致しません。[エラー]", Log(form))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Open forms are closed here, and the next test's constructor disposes any that remain.
        For Each f In Application.OpenForms.Cast(Of Form).ToArray() : f.Close() : Next
        dialogs.Dispose()
    End Sub
End Class
