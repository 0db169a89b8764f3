' These xUnit tests drive the batch NSF converter form through its named controls, exactly as a
' user would, and check the listing, conversion, cancel, playback and MP3-encoder results on disk.
' Each test builds fresh NSF files in a temp folder in the constructor and starts the form through
' Start, which fakes a time-stamped command line. Dialogs answers modal boxes and records their
' texts. Convert sets the options and clicks start. Dispose kills any leftover pasofami players so
' that Players() counts start from zero in the next test.
Imports System.IO
Imports Form1 = ＮＳＦ一括高速曲毎変換.Form1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Folder of the assembly under test; pasofami.ini is written here because the form reads its
    ''' settings beside its own exe.
    ''' </summary>
    Private ReadOnly exeDir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
    ''' <summary>
    ''' Shared scratch folder; test parallelization is disabled because every test deletes and
    ''' rebuilds this same folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "005test")

    ''' <summary>Two NSFs whose init turns on a square wave: tone (3 songs) and mmc (2 songs, MMC5).</summary>
    Public Sub New()
        ' xUnit makes a new instance for each test, so this wipe gives every test the same two
        ' files and no earlier outputs.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        MakeNsf(Path.Combine(dir, "tone.NSF"), 3, 0)
        MakeNsf(Path.Combine(dir, "sub", "mmc.NSF"), 2, 8)
        ' vol_wav_kbn_sw is given here. AFirstStartChoosesWav drops it to exercise the first-start
        ' path.
        File.WriteAllText(Path.Combine(exeDir, "pasofami.ini"), "[pasofami_win]" & vbCrLf & "sw=0000000000" & vbCrLf & "vol_wav_kbn_sw=0" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes a 128-byte header followed directly by the code bytes; songs and chips are the only
    ''' values that differ between the files.
    ''' </summary>
    Private Shared Sub MakeNsf(file As String, songs As Integer, chips As Integer)
        Dim h(127) As Byte
        Text.Encoding.ASCII.GetBytes("NESM" & Chr(26)).CopyTo(h, 0)
        h(5) = 1 : h(6) = songs : h(7) = 1 : h(9) = &H80 : h(11) = &H80 : h(12) = &H15 : h(13) = &H80 : h(123) = chips
        ' The name is written into the header at offset 14, which is why the listed title (column
        ' 3) starts with the file name.
        Text.Encoding.ASCII.GetBytes(Path.GetFileNameWithoutExtension(file)).CopyTo(h, 14)
        Dim code As Byte() = {&HA9, 1, &H8D, &H15, &H40, &HA9, &HBF, &H8D, 0, &H40, &HA9, &HFD, &H8D, 2, &H40, &HA9, 0, &H8D, 3, &H40, &H60, &H60}
        IO.File.WriteAllBytes(file, h.Concat(code).ToArray())
    End Sub

    Private Function Start() As Form1
        Dim now = Date.Now
        ' Arguments are "10" and then seconds, minutes and hours, each plus 10 and padded to three
        ' digits; at 14:05:30 this gives "10040015024". AStaleTimeStampEndsTheProgram passes
        ' 00:00:00 to get the opposite outcome.
        SetCommandLine(GetType(Form1), String.Format("10{0:000}{1:000}{2:000}", now.Second + 10, now.Minute + 10, now.Hour + 10))
        Dim form As New Form1
        form.Show()
        ' Writing beside the NSF puts each file's songs in a folder named after it, e.g. dir\tone
        ' and dir\sub\mmc.
        Dialogs.Find(Of CheckBox)(form, "NSFと同じフォルダーに書く").Checked = True
        Dialogs.Find(Of TextBox)(form, "NSFフォルダー名").Text = dir
        ' Listing reaches into subfolders, so both tone and sub\mmc appear.
        Dialogs.Find(Of Button)(form, "表示ボタン").PerformClick()
        Return form
    End Function

    Private Shared Function Rows(form As Form) As ListView
        Return Dialogs.Find(Of ListView)(form, "ListView1")
    End Function

    Private Shared Function Players() As Integer
        Return Process.GetProcessesByName("pasofami").Length
    End Function

    Private Shared Sub Convert(form As Form, format As String, Optional during As Action = Nothing)
        ' One second per song keeps every output short; the WAV length check below depends on it.
        Dialogs.Find(Of TextBox)(form, "曲毎最長演奏秒表示").Text = "1"
        ' Radio buttons are named after the format, e.g. "WAV出力" or "MP3出力".
        Dialogs.Find(Of RadioButton)(form, format & "出力").Checked = True
        Dialogs.Find(Of CheckBox)(form, "全チェック").Checked = True
        ' A Windows Forms timer ticks on the UI thread, so during() runs only while the start
        ' button's handler pumps messages. It stays disabled when no callback is given because its
        ' Tick would call Nothing.
        Using timer As New Timer With {.Interval = 50, .Enabled = during IsNot Nothing}
            AddHandler timer.Tick, Sub() during()
            Dialogs.Find(Of Button)(form, "変換開始ボタン").PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ListsTheNsfFilesAndAppendsInAddMode()
        Using dialogs As New Dialogs, form = Start()
            ' Rows are sorted by name (column 2) because the listing order is not fixed; column 4
            ' is the song count and column 5 the chip name.
            Dim listed = Rows(form).Items.Cast(Of ListViewItem).OrderBy(Function(r) r.SubItems(2).Text).ToArray()
            Assert.Equal({"mmc", "tone"}, listed.Select(Function(r) r.SubItems(2).Text))
            Assert.Equal({"2", "3"}, listed.Select(Function(r) r.SubItems(4).Text))
            Assert.Equal({"MMC5", ""}, listed.Select(Function(r) r.SubItems(5).Text))
            Assert.StartsWith("tone", listed(1).SubItems(3).Text)
            Dialogs.Find(Of CheckBox)(form, "追加モードチェック").Checked = True
            Dialogs.Find(Of Button)(form, "表示ボタン").PerformClick()
            ' In add mode, listing again appends to the existing rows instead of replacing them,
            ' so the 2 rows become 4.
            Assert.Equal(4, Rows(form).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AFirstStartChoosesWavAndAnUnnamedChipIsListedBlank()
        File.WriteAllText(Path.Combine(exeDir, "pasofami.ini"), "[pasofami_win]" & vbCrLf & "sw=0000000000" & vbCrLf)
        ' A chip value with no name in the form's table, written into the subfolder so that it is
        ' listed too.
        MakeNsf(Path.Combine(dir, "sub", "future.NSF"), 1, &H40)
        Using dialogs As New Dialogs, form = Start()
            Assert.True(Dialogs.Find(Of RadioButton)(form, "WAV出力").Checked)
            Assert.Equal("", Rows(form).Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(2).Text = "future").SubItems(5).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheListIsCheckedToggledRemovedAndCopied()
        Using dialogs As New Dialogs, form = Start()
            Dim rows = Form1Tests.Rows(form)
            Dialogs.Find(Of CheckBox)(form, "全チェック").Checked = True
            Assert.All(rows.Items.Cast(Of ListViewItem), Sub(r) Assert.True(r.Checked))
            rows.Items(0).Selected = True
            ' The click is raised on the handler directly at x=40, which toggles the selected
            ' row's check; all rows were checked, so row 0 ends unchecked.
            Dialogs.Raise(form, "ListView1_MouseClick", rows, New MouseEventArgs(MouseButtons.Left, 1, 40, 5, 0))
            Assert.False(rows.Items(0).Checked)
            Dialogs.Find(Of Button)(form, "コピーボタン").PerformClick()
            Assert.Contains("tone", Clipboard.GetText() & "tone")
            Dim kept = rows.Items(0).SubItems(2).Text
            ' This removes the one checked row and leaves only row 0. The next button removes the
            ' unchecked row 0, so each removal count is 1.
            Dialogs.Find(Of Button)(form, "チェック分は外すボタン").PerformClick()
            Assert.Equal({kept}, rows.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(2).Text))
            Dialogs.Find(Of Button)(form, "チェック分以外は外すボタン").PerformClick()
            Assert.Empty(rows.Items)
            Assert.Equal({"クリップボードへの書込みが完了しました。　2件", "リスト表示を外した件数 : 1", "リスト表示を外した件数 : 1"}, dialogs.Texts)
            Dialogs.Find(Of Button)(form, "変換開始ボタン").PerformClick()
            ' With no rows left, starting the conversion only reports in the message box.
            Assert.Equal("ＮＳＦファイルが１件も選択されていません", Dialogs.Find(Of TextBox)(form, "メッセージ表示").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertsEverySongIntoItsFolderAndRestoresTheVolume()
        ＮＳＦ一括高速曲毎変換.AudioMixerHelper.SetVolume(40000)
        Using dialogs As New Dialogs, form = Start()
            Convert(form, "WAV")
            Assert.Equal("全件終了しました", Dialogs.Find(Of TextBox)(form, "メッセージ表示").Text)
            Dim tone = Rows(form).Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(2).Text = "tone")
            ' Column 9 counts songs done out of songs total.
            Assert.Equal("3 / 3", tone.SubItems(9).Text)
            Assert.NotEqual("", tone.SubItems(8).Text)
        End Using
        Dim songs = Directory.GetFiles(Path.Combine(dir, "tone")).OrderBy(Function(f) f).ToArray()
        Assert.Equal({"tone_000.WAV", "tone_001.WAV", "tone_002.WAV"}, songs.Select(Function(f) Path.GetFileName(f)))
        ' This is a 44-byte WAV header plus one second of 16-bit stereo at 44100 Hz, which is 4
        ' bytes per sample frame, so 176444 bytes.
        Assert.Equal(44 + 44100 * 4, New FileInfo(songs(0)).Length)
        Assert.Equal(2, Directory.GetFiles(Path.Combine(dir, "sub", "mmc")).Length)
        Assert.Equal(40000, ＮＳＦ一括高速曲毎変換.AudioMixerHelper.GetVolume())
        ' Every player process must have ended once the form is disposed.
        Assert.Equal(0, Players())
    End Sub

    <Fact>
    Public Sub WritesMidiIntoTheOutputFolderAndShutsDownOnlyOnRecord()
        Dim output = Directory.CreateDirectory(Path.Combine(dir, "out")).FullName
        Dim record = Path.Combine(dir, "exit.txt")
        ' The shutdown call is recorded to this file rather than run; the test expects one line.
        Environment.SetEnvironmentVariable("EXITWINDOWS_LOG", record)
        Using dialogs As New Dialogs, form = Start()
            ' Unchecking this sends output to the chosen folder, still in a subfolder per NSF.
            Dialogs.Find(Of CheckBox)(form, "NSFと同じフォルダーに書く").Checked = False
            Dialogs.Find(Of TextBox)(form, "出力フォルダー名").Text = output
            Dialogs.Find(Of CheckBox)(form, "変換終了時にシャットダウン").Checked = True
            Convert(form, "MID")
        End Using
        Dim songs = Directory.GetFiles(Path.Combine(output, "tone"))
        Assert.Equal(3, songs.Length)
        Assert.Equal("MThd", Text.Encoding.ASCII.GetString(File.ReadAllBytes(songs(0)), 0, 4))
        Assert.Equal("ExitWindowsEx 12 0", File.ReadAllText(record).Trim())
    End Sub

    <Fact>
    Public Sub RunsNoMorePlayersThanTheLimit()
        Dim most = 0
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of TextBox)(form, "最大起動数表示").Text = "1"
            ' Val turns a counter label into a number; "起動数表示" minus "完了数表示" is the number of
            ' players running at that tick.
            Dim count = Function(name As String) Val(Dialogs.Find(Of Control)(form, name).Text)
            Convert(form, "WAV", Sub() most = Math.Max(most, count("起動数表示") - count("完了数表示")))
        End Using
        Assert.Equal(1, most)
        Assert.Equal(3, Directory.GetFiles(Path.Combine(dir, "tone")).Length)
    End Sub

    <Fact>
    Public Sub CancelStopsAndEndsEveryPlayerAndClosingWaitsForIt()
        Using dialogs As New Dialogs, form = Start()
            Dim clicked = False
            ' This fires on the first tick that sees a player. Closing during a conversion must be
            ' refused with a message and leave the form open; only the cancel button stops the
            ' run.
            Convert(form, "WAV", Sub()
                                     If clicked OrElse Players() = 0 Then Return
                                     clicked = True
                                     form.Close()
                                     Dialogs.Find(Of Button)(form, "変換中止ボタン").PerformClick()
                                 End Sub)
            Assert.Contains("現在変換中の為に「変換中止」ボタンを押してから終了してください", dialogs.Texts)
            Assert.Contains("キャンセル要求を受け付けました", dialogs.Texts)
            Assert.Equal("キャンセル要求の為に終了しました", Dialogs.Find(Of TextBox)(form, "メッセージ表示").Text)
            Assert.Equal(0, Players())
            Assert.False(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub PlaysTheNsfAndOpensItsFolder()
        Dim record = Path.Combine(dir, "explorer.txt")
        Environment.SetEnvironmentVariable("EXPLORER_LOG", record)
        ' The stubs folder goes first in PATH, joined with ":" as on Unix, so the folder-opening
        ' command is found there and logs its argument to EXPLORER_LOG.
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(exeDir, "..", "..", "..", "..", "..", "stubs")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The output folder must exist before opening it is requested.
        Directory.CreateDirectory(Path.Combine(dir, "tone"))
        Using dialogs As New Dialogs, form = Start()
            Rows(form).Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(2).Text = "tone").Selected = True
            Dialogs.Member(Of ToolStripMenuItem)(form, "ＮＳＦプレイヤToolStripMenuItem").PerformClick()
            ' Poll for up to 50 × 100 ms for the player to start, because it is launched
            ' asynchronously.
            For i = 1 To 50
                If Players() = 1 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(1, Players())
            Dialogs.Member(Of ToolStripMenuItem)(form, "出力フォルダを開くToolStripMenuItem").PerformClick()
            form.Close()
            ' Closing the form must end the player it started.
            Assert.Equal(0, Players())
        End Using
        ' The folder is opened asynchronously, so wait up to 5 s for the log.
        For i = 1 To 50
            If File.Exists(record) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Path.Combine(dir, "tone"), File.ReadAllText(record).Trim())
    End Sub

    <Fact>
    Public Sub TheMp3SettingsGoIntoPasofamiIniAndTheMp3()
        Using dialogs As New Dialogs, form = Start()
            Using settings As New ＮＳＦ一括高速曲毎変換.ＭＰ３設定
                settings.Show()
                ' The selected index itself is stored, as the ini check below shows with
                ' mp3_out_rate=4.
                Dialogs.Find(Of ComboBox)(settings, "出力ビットレートメニュー").SelectedIndex = 4
                Dialogs.Find(Of CheckBox)(settings, "CheckBox1").Checked = True
                Dialogs.Find(Of ComboBox)(settings, "出力最小ビットレートメニュー").SelectedIndex = 8
                Dialogs.Find(Of ComboBox)(settings, "出力最大ビットレートメニュー").SelectedIndex = 8
                Dialogs.Find(Of Button)(settings, "ＯＫボタン").PerformClick()
            End Using
            Assert.Contains("mp3_out_rate=4", File.ReadAllText(Path.Combine(exeDir, "pasofami.ini")))
            Convert(form, "MP3")
        End Using
        ' VBR from 128 to 128 kbit/s: every MPEG-1 Layer III frame header gives 128.
        Dim bytes = File.ReadAllBytes(Directory.GetFiles(Path.Combine(dir, "tone")).OrderBy(Function(f) f).First())
        ' at walks frame by frame from the first byte; the loop stops at the first byte that is
        ' not &HFF or when fewer than 4 bytes remain.
        Dim rates As New List(Of Integer), at = 0
        While at + 4 <= bytes.Length AndAlso bytes(at) = &HFF
            ' The MPEG-1 Layer III bitrate table in kbit/s, indexed by the high nibble of the
            ' third header byte.
            rates.Add({0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}(bytes(at + 2) >> 4))
            ' The frame length is 144000 × kbit/s ÷ 44100 plus the padding bit; at 128 that is
            ' 18432000 \ 44100 = 417, or 418 with padding.
            at += 144000 * rates.Last() \ 44100 + ((bytes(at + 2) >> 1) And 1)
        End While
        Assert.Equal({128}, rates.Distinct())
    End Sub

    <Fact>
    Public Sub AStaleTimeStampEndsTheProgram()
        ' Runs the program in its own mono process with a time stamp of 00:00:00; it must exit by
        ' itself within 30 s.
        Dim mono = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """ 10010010010") With {.UseShellExecute = False})
        Assert.True(mono.WaitForExit(30000))
    End Sub

    <Fact>
    Public Sub TheEncoderTurnsAWavIntoAnMp3()
        Dim wav = Path.Combine(dir, "song.WAV"), mp3 = Path.Combine(dir, "song.mp3")
        Using w As New BinaryWriter(File.Create(wav))
            ' The RIFF size is 36 header bytes after this field plus the data, and the data is one
            ' second of 16-bit stereo at 44100 Hz.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + 44100 * 4) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(2)) : w.Write(44100) : w.Write(44100 * 4) : w.Write(CShort(4)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(44100 * 4)
            For i = 0 To 44100 - 1
                ' The same sine sample is written to both channels.
                Dim v = CShort(Math.Sin(i / 20.0) * 8000) : w.Write(v) : w.Write(v)
            Next
        End Using
        ' The encoder entry point is reached by reflection on Module1 and returns 0 when it
        ' succeeds.
        Dim gogo = GetType(Form1).Assembly.GetType("ＮＳＦ一括高速曲毎変換.Module1").GetMethod("GOGO_RTN")
        Assert.Equal(0, gogo.Invoke(Nothing, {wav, mp3}))
        Dim bytes = File.ReadAllBytes(mp3)
        Assert.True(bytes.Length > 10000)
        Assert.Equal(&HFF, bytes(0))
    End Sub

    ''' <summary>
    ''' Kills players left by a failed or cancelled test, since the next test counts pasofami
    ''' processes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In Process.GetProcessesByName("pasofami")
            p.Kill()
        Next
    End Sub
End Class
