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

    ''' <summary>Searches the test's folder in the library with the extensions ticked, and returns the form.</summary>
    Private Function Search(dialogs As Dialogs, library As String, ParamArray extensions() As String) As Form
        SetCommandLine(GetType(メインメニュー))
        File.WriteAllText(Path.Combine(data, "ライブラリ管理_フォルダ名指定_" & library & ".txt"), dir & vbTab & "1" & vbCrLf, sjis)
        Dim menu As New メインメニュー
        menu.Show()
        Dim libraries = Dialogs.Find(Of ListView)(menu, "ListView1")
        libraries.Items.Cast(Of ListViewItem).First(Function(r) r.Text = library).Selected = True
        Dialogs.Find(Of Button)(menu, "ライブラリ作成ボタン").PerformClick()
        Dim make = Application.OpenForms.OfType(Of ライブラリ管理.ライブラリ作成).Single()
        Dialogs.Find(Of RadioButton)(make, "フォルダ指定チェックボタン").Checked = True
        For Each row As ListViewItem In Dialogs.Find(Of ListView)(make, "ListView2").Items
            row.Checked = extensions.Contains(row.Text)
        Next
        dialogs.Answers.Enqueue(DialogResult.Yes)
        Dialogs.Find(Of Button)(make, "ドライブ検索").PerformClick()
        Return make
    End Function

    Private Shared Function Found(make As Form) As Dictionary(Of String, String)
        Return Dialogs.Find(Of ListView)(make, "ListView3").Items.Cast(Of ListViewItem).ToDictionary(Function(r) Path.GetFileName(r.SubItems(1).Text), Function(r) r.SubItems(3).Text)
    End Function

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
End Class
