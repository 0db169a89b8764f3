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
        File.Delete(Path.Combine(exeDir, "ライブラリー管理.ini"))
        If Directory.Exists(data) Then Directory.Delete(data, True)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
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
        Application.OpenForms.OfType(Of メインメニュー).Single().Close()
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
            Application.OpenForms.OfType(Of メインメニュー).Single().Close()
        End Using
        Dim list = File.ReadAllText(Path.Combine(data, "ライブラリ管理_ミュージック_ディフォルト.txt"), sjis)
        Assert.Contains("three.WAV" & vbTab & "WAV" & vbTab & "00:00:03", list)
    End Sub

    <Fact>
    Public Sub AFileThatIsNotMediaGetsNoLength()
        File.WriteAllText(Path.Combine(dir, "noise.MP3"), "not a sound")
        Using dialogs As New Dialogs
            Assert.Equal("00:00:00", Found(Search(dialogs, "ミュージック", "MP3"))("noise.MP3"))
            Application.OpenForms.OfType(Of メインメニュー).Single().Close()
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
End Class
