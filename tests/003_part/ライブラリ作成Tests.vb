Imports System.IO
Imports System.Text
Imports メインメニュー = ライブラリ管理.メインメニュー

''' <summary>ライブラリ作成 run from the main menu, on folders of small files that the test makes.</summary>
Public Class ライブラリ作成Tests
    Private ReadOnly exeDir As String = Path.GetDirectoryName(GetType(メインメニュー).Assembly.Location)
    Private ReadOnly data As String = Path.Combine(exeDir, "データ")
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "003make")
    Private ReadOnly sjis As Encoding = Encoding.GetEncoding(932)

    Public Sub New()
        CloseAll()
        File.Delete(Path.Combine(exeDir, "ライブラリー管理.ini"))
        If Directory.Exists(data) Then Directory.Delete(data, True)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        If Directory.Exists(dir & "out") Then Directory.Delete(dir & "out", True)
        Directory.CreateDirectory(data)
        Directory.CreateDirectory(dir)
    End Sub

    Private Shared Sub MakeWav(file As String, seconds As Integer)
        Dim rate = 8000
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write(Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + rate * seconds) : w.Write(Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(rate) : w.Write(rate) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write(Encoding.ASCII.GetBytes("data")) : w.Write(rate * seconds) : w.Write(New Byte(rate * seconds - 1) {})
        End Using
    End Sub

    Private nesCrc As Byte() = {}

    ''' <summary>Searches the test's folder in the library with the extensions ticked, and returns the form.</summary>
    Private Function Search(dialogs As Dialogs, library As String, ParamArray extensions() As String) As Form
        SetCommandLine(GetType(メインメニュー))
        File.WriteAllText(Path.Combine(data, "ライブラリ管理_フォルダ名指定_" & library & ".txt"), dir & vbTab & "1" & vbCrLf, sjis)
        Dim menu As New メインメニュー
        menu.Show()
        GetType(メインメニュー).Assembly.GetType("ライブラリ管理.NES_CRC_TBLX").GetField("nes_crc_tbl").SetValue(Nothing, nesCrc)
        Dim libraries = Dialogs.Find(Of ListView)(menu, "ListView1")
        libraries.Items.Cast(Of ListViewItem).First(Function(r) r.Text = library).Selected = True
        Dialogs.Find(Of Button)(menu, "ライブラリ作成ボタン").PerformClick()
        Dim make = Application.OpenForms.OfType(Of ライブラリ管理.ライブラリ作成).Single()
        Dialogs.Find(Of RadioButton)(make, "フォルダ指定チェックボタン").Checked = True
        For Each row As ListViewItem In Dialogs.Find(Of ListView)(make, "ListView2").Items
            row.Checked = extensions.Contains(row.Text)
        Next
        Dialogs.Find(Of CheckBox)(make, "ZIPチェック").Checked = extensions.Contains("ZIP")
        Dialogs.Find(Of CheckBox)(make, "LZHチェック").Checked = extensions.Contains("LZH")
        dialogs.Answers.Enqueue(DialogResult.Yes)
        Dialogs.Find(Of Button)(make, "ドライブ検索").PerformClick()
        Return make
    End Function

    Private Shared Function Found(make As Form) As Dictionary(Of String, String)
        Return Rows(make).ToDictionary(Function(r) Path.GetFileName(r.SubItems(1).Text), Function(r) r.SubItems(3).Text)
    End Function

    Private Shared Function Rows(make As Form) As ListViewItem()
        Return Dialogs.Find(Of ListView)(make, "ListView3").Items.Cast(Of ListViewItem).ToArray()
    End Function

    Private Shared Function Row(make As Form, name As String) As String()
        Return Rows(make).Single(Function(r) Path.GetFileName(r.SubItems(1).Text) = name).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text).ToArray()
    End Function

    Private Shared Sub CloseAll()
        For Each menu In Application.OpenForms.OfType(Of メインメニュー).ToArray()
            menu.Close()
        Next
    End Sub

    ''' <summary>A 32 KB Game Boy ROM titled TESTGB, with its global checksum.</summary>
    Private Shared Function GbRom() As Byte()
        Dim rom(32767) As Byte
        Encoding.ASCII.GetBytes("TESTGB").CopyTo(rom, &H134)
        rom(&H200) = 7
        Dim sum = rom.Sum(Function(b) CInt(b)) And &HFFFF
        rom(&H14E) = sum >> 8 : rom(&H14F) = sum And 255
        Return rom
    End Function

    ''' <summary>An iNES ROM (16 KB PRG, 8 KB CHR) and its CRC as 4 big-endian bytes.</summary>
    Private Shared Function NesRom(ByRef crc As Byte()) As Byte()
        Dim rom(16 + 24575) As Byte
        Encoding.ASCII.GetBytes("NES" & Chr(26)).CopyTo(rom, 0)
        rom(4) = 1 : rom(5) = 1 : rom(100) = 9
        Dim body = rom.Skip(16).ToArray()
        Dim value = ライブラリ管理.CRC32.Compute(UInt32.MaxValue, body, body.Length)
        crc = {CByte(value >> 24), CByte((value >> 16) And 255), CByte((value >> 8) And 255), CByte(value And 255)}
        Return rom
    End Function

    Private Shared Sub Zip(file As String, name As String, data As Byte())
        Using archive = IO.Compression.ZipFile.Open(file, IO.Compression.ZipArchiveMode.Create), s = archive.CreateEntry(name).Open()
            s.Write(data, 0, data.Length)
        End Using
    End Sub

    ''' <summary>An LHA archive holding one stored (-lh0-) member, level 0 header.</summary>
    Private Shared Sub Lzh(file As String, name As String, data As Byte())
        Dim crc As Integer = 0
        For Each b In data
            crc = crc Xor b
            For k = 1 To 8
                crc = If((crc And 1) <> 0, (crc >> 1) Xor &HA001, crc >> 1)
            Next
        Next
        Dim header As New List(Of Byte)(Encoding.ASCII.GetBytes("-lh0-"))
        header.AddRange(BitConverter.GetBytes(data.Length)) : header.AddRange(BitConverter.GetBytes(data.Length))
        header.AddRange({0, 0, &H21, &H50, &H20, 0, CByte(name.Length)}) : header.AddRange(Encoding.ASCII.GetBytes(name))
        header.AddRange({CByte(crc And 255), CByte(crc >> 8)})
        Dim sum = CByte(header.Sum(Function(b) CInt(b)) And 255)
        IO.File.WriteAllBytes(file, {CByte(header.Count), sum}.Concat(header).Concat(data).Concat({CByte(0)}).ToArray())
    End Sub

    <Fact>
    Public Sub MediaFilesGetTheirPlayLengthAndTheListKeepsIt()
        MakeWav(Path.Combine(dir, "three.WAV"), 3)
        MakeWav(Path.Combine(dir, "five.WAV"), 65)
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ミュージック", "WAV")
            Dim lengths = Found(make)
            Assert.Equal("00:00:03", lengths("three.WAV"))
            Assert.Equal("00:01:05", lengths("five.WAV"))
            Dialogs.Find(Of Button)(make, "ライブラリ作成ボタン").PerformClick()
            CloseAll()
        End Using
        Dim list = File.ReadAllText(Path.Combine(data, "ライブラリ管理_ミュージック_ディフォルト.txt"), sjis)
        Assert.Contains("three.WAV" & vbTab & "WAV" & vbTab & "00:00:03", list)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotMediaGetsNoLength()
        File.WriteAllText(Path.Combine(dir, "noise.MP3"), "not a sound")
        Using dialogs As New Dialogs
            Assert.Equal("00:00:00", Found(Search(dialogs, "ミュージック", "MP3"))("noise.MP3"))
            CloseAll()
        End Using
    End Sub

    <Fact>
    Public Sub TitlesAndChecksFollowTheType()
        Dim snes(32767) As Byte
        Encoding.ASCII.GetBytes("TESTSNES").CopyTo(snes, &H7FC0)
        snes(&H7FD5) = &H20 : snes(&H7FD7) = 5 : snes(&H7FDC) = &HFF : snes(&H7FDD) = &HFF : snes(100) = 3
        Dim sum = snes.Sum(Function(b) CInt(b)) And &HFFFF
        snes(&H7FDE) = sum And 255 : snes(&H7FDF) = sum >> 8 : snes(&H7FDC) = Not sum And 255 : snes(&H7FDD) = (Not sum >> 8) And 255
        File.WriteAllBytes(Path.Combine(dir, "s.SMC"), snes)
        File.WriteAllBytes(Path.Combine(dir, "g.GB"), GbRom())
        File.WriteAllBytes(Path.Combine(dir, "n.NES"), NesRom(nesCrc))
        Dim nsf(127) As Byte
        Encoding.ASCII.GetBytes("NESM" & Chr(26) & "ソング").CopyTo(nsf, 0)
        Encoding.GetEncoding(932).GetBytes("ソング").CopyTo(nsf, 14)
        File.WriteAllBytes(Path.Combine(dir, "m.NSF"), nsf)
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "SMC", "GB", "NES", "NSF")
            Assert.Equal({"SMC", "TESTSNES", "OK"}, Row(make, "s.SMC").Skip(2).Take(2).Concat({Row(make, "s.SMC")(6)}))
            Assert.Equal({"GB", "TESTGB", "OK"}, Row(make, "g.GB").Skip(2).Take(2).Concat({Row(make, "g.GB")(6)}))
            Assert.Equal("OK", Row(make, "n.NES")(6))
            Assert.StartsWith("ソング", Row(make, "m.NSF")(3))
            CloseAll()
        End Using
    End Sub

    <Fact>
    Public Sub ArchivesShowTheRomInside()
        Zip(Path.Combine(dir, "g.ZIP"), "inside.gb", GbRom())
        Lzh(Path.Combine(dir, "g.LZH"), "inside.gb", GbRom())
        Zip(Path.Combine(dir, "n.ZIP"), "inside.nes", NesRom(nesCrc))
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB", "NES", "ZIP", "LZH")
            Assert.Equal({"*GB", "TESTGB"}, Row(make, "g.ZIP").Skip(2).Take(2))
            Assert.Equal({"*GB", "TESTGB"}, Row(make, "g.LZH").Skip(2).Take(2))
            Assert.Equal({"*NES", "OK"}, {Row(make, "n.ZIP")(2), Row(make, "n.ZIP")(6)})
            CloseAll()
        End Using
    End Sub

    Private Function GbFiles(ParamArray names() As String) As String()
        For Each name In names
            File.WriteAllBytes(Path.Combine(dir, name), GbRom())
        Next
        Return names
    End Function

    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    <Fact>
    Public Sub TheListIsWrittenReadBackAndItsOptionsKept()
        GbFiles("a.GB", "b.GB")
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            Dialogs.Find(Of Button)(make, "ライブラリ作成ボタン").PerformClick()
            Dialogs.Find(Of ListView)(make, "ListView3").Items.Clear()
            Dialogs.Find(Of Button)(make, "ライブラリ読込ボタン").PerformClick()
            Assert.Equal(2, Rows(make).Length)
            Assert.Equal("2", Dialogs.Find(Of ListView)(make, "ListView2").Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "GB").SubItems(1).Text)
            Dialogs.Find(Of CheckBox)(make, "終了音").Checked = False
            CloseAll()
        End Using
        Assert.Contains("終了音=0", File.ReadAllText(Path.Combine(exeDir, "ライブラリー管理.ini")))
    End Sub

    <Fact>
    Public Sub CheckedRowsAreRemovedOrAddedToTheFavourites()
        GbFiles("a.GB", "b.GB")
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            Rows(make)(0).Checked = True
            dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Find(Of Button)(make, "チェック分をリストから削除").PerformClick()
            Assert.Single(Rows(make))
            Rows(make)(0).Selected = True
            Dialogs.Member(Of ToolStripMenuItem)(make, "お気に入りに追加ToolStripMenuItem").PerformClick()
            CloseAll()
        End Using
        Assert.Contains(dir, File.ReadAllText(Path.Combine(data, "ライブラリ管理_お気に入り_ゲームＲＯＭ.txt"), sjis))
    End Sub

    <Theory>
    <InlineData("処理をスキップする", "スキップ", "スキップ", "")>
    <InlineData("無条件に上書きする", "上書完了", "上書完了", "")>
    <InlineData("ファイルの内容が同じならばスキップする", "スキップ", "別名割当", "-000")>
    <InlineData("別名に替えて処理する", "別名割当", "別名割当", "-000")>
    Public Sub CopyingSettlesANameClashAsChosen(choice As String, same As String, other As String, renamed As String)
        GbFiles("same.GB", "other.GB", "new.GB")
        Dim output = Directory.CreateDirectory(dir & "out").FullName
        File.WriteAllBytes(Path.Combine(output, "same.GB"), GbRom())
        File.WriteAllText(Path.Combine(output, "other.GB"), "old")
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            For Each r In Rows(make) : r.Checked = True : Next
            Dialogs.Find(Of Button)(make, "チェック分を指定フォルダにコピー").PerformClick()
            Dim copy = Opened(Of ライブラリ管理.コピー_移動)()
            Dialogs.Find(Of TextBox)(copy, "コピー_移動フォルダー名入力").Text = output
            Dialogs.Find(Of RadioButton)(copy, choice).Checked = True
            dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Find(Of Button)(copy, "コピー_移動開始ボタン").PerformClick()
            Dim result = Dialogs.Find(Of ListView)(copy, "ListView1").Items.Cast(Of ListViewItem).ToDictionary(Function(r) Path.GetFileName(r.SubItems(2).Text), Function(r) r.SubItems(1).Text)
            Assert.Equal({same, other, "コピー完了"}, {result("same.GB"), result("other.GB"), result("new.GB")})
            CloseAll()
        End Using
        Assert.Equal(renamed <> "", File.Exists(Path.Combine(output, "other" & renamed & ".GB")) And renamed <> "")
        Assert.True(File.Exists(Path.Combine(dir, "new.GB")))
    End Sub

    <Fact>
    Public Sub MovingTakesTheFileAway()
        GbFiles("a.GB")
        Dim output = Directory.CreateDirectory(dir & "out").FullName
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            Rows(make)(0).Checked = True
            Dialogs.Find(Of Button)(make, "チェック分を指定フォルダに移動").PerformClick()
            Dim move = Opened(Of ライブラリ管理.コピー_移動)()
            Dialogs.Find(Of TextBox)(move, "コピー_移動フォルダー名入力").Text = output
            dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Find(Of Button)(move, "コピー_移動開始ボタン").PerformClick()
            CloseAll()
        End Using
        Assert.False(File.Exists(Path.Combine(dir, "a.GB")))
        Assert.True(File.Exists(Path.Combine(output, "a.GB")))
    End Sub

    <Fact>
    Public Sub DuplicatesAreGroupedAndTheCheckedOnesDeleted()
        ' Three different files of one size, then the two same files of the largest size.
        For Each name In {"a", "b", "c"} : File.WriteAllText(Path.Combine(dir, name & ".GB"), name) : Next
        GbFiles("one.GB", "two.GB")
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            Dialogs.Find(Of Button)(make, "重複ファイルチェックボタン").PerformClick()
            Dim duplicates = Opened(Of ライブラリ管理.重複チェック)()
            Dialogs.Find(Of Button)(duplicates, "重複チェック開始ボタン").PerformClick()
            Dialogs.Find(Of Button)(duplicates, "重複チェック開始ボタン").PerformClick()
            Dim found = Dialogs.Find(Of ListView)(duplicates, "ListView1").Items.Cast(Of ListViewItem).ToArray()
            Assert.Equal({"one.GB", "two.GB"}, found.Select(Function(r) Path.GetFileName(r.SubItems(1).Text)).OrderBy(Function(n) n))
            found.First(Function(r) r.SubItems(1).Text.EndsWith("two.GB")).Checked = True
            dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Find(Of Button)(duplicates, "チェックマーク分のファイルを全て削除する").PerformClick()
            CloseAll()
        End Using
        Assert.False(File.Exists(Path.Combine(dir, "two.GB")))
        Assert.True(File.Exists(Path.Combine(dir, "one.GB")))
    End Sub

    <Fact>
    Public Sub FoldersAreComparedBySizeAndContent()
        Dim left = Directory.CreateDirectory(Path.Combine(dir, "left")).FullName, right = Directory.CreateDirectory(Path.Combine(dir, "right")).FullName
        File.WriteAllText(Path.Combine(left, "same"), "x") : File.WriteAllText(Path.Combine(right, "same"), "x")
        File.WriteAllText(Path.Combine(left, "size"), "x") : File.WriteAllText(Path.Combine(right, "size"), "xx")
        File.WriteAllText(Path.Combine(left, "data"), "x") : File.WriteAllText(Path.Combine(right, "data"), "y")
        File.WriteAllText(Path.Combine(left, "only"), "x")
        Using compare As New ライブラリ管理.フォルダ間比較
            compare.Show()
            Dialogs.Find(Of TextBox)(compare, "フォルダ１入力").Text = left
            Dialogs.Find(Of TextBox)(compare, "フォルダ２入力").Text = right
            Dialogs.Find(Of Button)(compare, "比較ボタン").PerformClick()
            Assert.Equal({"data 内容が違います", "only フォルダ１のみ", "size サイズが違います"},
                         Dialogs.Find(Of ListView)(compare, "ListView1").Items.Cast(Of ListViewItem).Select(Function(r) r.Text & " " & r.SubItems(1).Text))
        End Using
    End Sub

    <Fact>
    Public Sub PurposesAndFoldersAreEditedAndKept()
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ")
            Dialogs.Find(Of Button)(make, "用途名編集ボタン").PerformClick()
            Dim purposes = Opened(Of ライブラリ管理.用途名編集)()
            Dialogs.Find(Of TextBox)(purposes, "用途名入力").Text = "携帯機"
            Dialogs.Find(Of Button)(purposes, "登録ボタン").PerformClick()
            Assert.Contains("携帯機", Dialogs.Find(Of ComboBox)(make, "用途名表示").Items.Cast(Of Object).Select(Function(i) i.ToString()))
            File.WriteAllText(Path.Combine(data, "ライブラリ管理_ゲームＲＯＭ_携帯機.txt"), "list")
            Dialogs.Find(Of ListView)(purposes, "ListView1").Items.Cast(Of ListViewItem).Single(Function(r) r.SubItems(1).Text = "携帯機").Selected = True
            For Each name In {"ディフォルト", "据置機"}
                dialogs.Answers.Enqueue(name)
                Dialogs.Member(Of ToolStripMenuItem)(purposes, "用途名変更ToolStripMenuItem").PerformClick()
            Next
            Assert.Contains("既に同じ用途名で登録されています", dialogs.Texts)
            Assert.Equal({"ディフォルト", "据置機"}, Dialogs.Find(Of ComboBox)(make, "用途名表示").Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Equal({"ライブラリ管理_ゲームＲＯＭ_据置機.txt"}, Directory.GetFiles(data, "*機.txt").Select(Function(f) Path.GetFileName(f)))
            purposes.Close()
            Dialogs.Find(Of Button)(make, "フォルダー名指定ボタン").PerformClick()
            Dim folders = Opened(Of ライブラリ管理.フォルダ名指定)()
            Dialogs.Find(Of TextBox)(folders, "フォルダ名入力").Text = Path.GetTempPath().TrimEnd("/"c)
            Dialogs.Find(Of Button)(folders, "登録ボタン").PerformClick()
            folders.Close()
            CloseAll()
        End Using
        Assert.Contains("据置機", File.ReadAllText(Path.Combine(exeDir, "ライブラリー管理.ini")))
        Assert.Contains(Path.GetTempPath().TrimEnd("/"c) & vbTab, File.ReadAllText(Path.Combine(data, "ライブラリ管理_フォルダ名指定_ゲームＲＯＭ.txt"), sjis))
    End Sub

    <Fact>
    Public Sub TheSearchFindsListedFilesByName()
        GbFiles("mario.GB", "zelda.GB")
        Using dialogs As New Dialogs
            Dim make = Search(dialogs, "ゲームＲＯＭ", "GB")
            Dialogs.Find(Of Button)(make, "ライブラリ作成ボタン").PerformClick()
            Dim menu = Application.OpenForms.OfType(Of メインメニュー).Single()
            Dialogs.Find(Of Button)(menu, "ライブラリ検索ボタン").PerformClick()
            Dim finder = Opened(Of ライブラリ管理.ライブラリ検索)()
            Dialogs.Find(Of Button)(finder, "ライブラリ読込ボタン").PerformClick()
            Dialogs.Find(Of ListView)(finder, "ListView1").Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "GB").Checked = True
            Dialogs.Find(Of TextBox)(finder, "検索キー入力").Text = "zel"
            Dialogs.Find(Of RadioButton)(finder, "ファイル名が検索キー").Checked = True
            Dialogs.Find(Of Button)(finder, "ライブラリ検索ボタン").PerformClick()
            Assert.Equal({"zelda.GB"}, Dialogs.Find(Of ListView)(finder, "ListView2").Items.Cast(Of ListViewItem).Select(Function(r) Path.GetFileName(r.SubItems(1).Text)))
            CloseAll()
        End Using
    End Sub
End Class
