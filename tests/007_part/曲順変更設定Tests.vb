Imports System.IO
Imports System.Reflection
Imports 曲順変更設定 = ＮＳＦ曲番変更設定.曲順変更設定

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test builds its NSF in the shared 007test temp folder and reuses the names in.nsf and
''' out.nsf, so the assembly attribute above runs the tests one at a time to keep them from clashing
''' over those files.
''' </summary>
Public Class 曲順変更設定Tests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs once per test; CreateDirectory
    ''' returns the existing folder when it is already there.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "007test")).FullName

    ''' <summary>An NSF of 5 songs: load $8000, init $8000, play $8003; banked puts banks 0-7 in 112-119.</summary>
    Private Function MakeNsf(name As String, Optional banked As Boolean = False, Optional init As Integer = &H8000) As String
        ' 128-byte NSF header; every byte not set below stays zero, so the text fields come out
        ' null-padded.
        Dim h(127) As Byte
        Text.Encoding.ASCII.GetBytes("NESM" & Chr(26)).CopyTo(h, 0)
        ' Version 1, a song count of 5 and a starting song of 1, which the written file is later
        ' checked against (song count 3 and starting song 1 after "3,5,1").
        h(5) = 1 : h(6) = 5 : h(7) = 1
        ' Addresses are little-endian: init &H9000 gives h(10)=&H00 and h(11)=&H90, and play is
        ' $8003.
        h(8) = 0 : h(9) = &H80 : h(10) = init And 255 : h(11) = init >> 8 : h(12) = 3 : h(13) = &H80
        Text.Encoding.ASCII.GetBytes("Title").CopyTo(h, 14)
        Text.Encoding.ASCII.GetBytes("Artist").CopyTo(h, 46)
        Text.Encoding.ASCII.GetBytes("Copy").CopyTo(h, 78)
        If banked Then
            ' Nonzero bank slots make the file banked, with bank b in slot 112+b, so init $9000
            ' sits in slot 113, which holds bank 1, at data offset 4096.
            For b = 0 To 7 : h(112 + b) = b : Next
        End If
        ' Banked files get 8192 bytes of data (banks 0 and 1); plain ones get 16, so a stub
        ' appended to a plain file starts at $8010.
        Dim data(If(banked, 8191, 15)) As Byte
        Dim file = Path.Combine(dir, name)
        IO.File.WriteAllBytes(file, h.Concat(data).ToArray())
        Return file
    End Function

    Private Function Start(nsf As String) As 曲順変更設定
        ' Set before the form is built so that it opens with this path as its input NSF, which
        ' StartShowsTheNsfFields checks.
        SetCommandLine(GetType(曲順変更設定), nsf)
        Dim form As New 曲順変更設定
        ' Showing the form raises its Load event, so the fields are filled before the caller looks
        ' at them.
        form.Show()
        Return form
    End Function

    Private Function Rows(form As Form) As ListView
        Return Dialogs.Find(Of ListView)(form, "ListView1")
    End Function

    ''' <summary>
    ''' Runs the whole write path: bulk-set the order, choose the stub position, name the output and
    ''' click create, then return the bytes written.
    ''' </summary>
    Private Function Write(form As Form, order As String, Optional position As Integer = 1) As Byte()
        Dim output = Path.Combine(dir, "out.nsf")
        ' Deleting first means a stale out.nsf from another test can't pass; File.Delete does
        ' nothing if the file is missing.
        File.Delete(output)
        Dialogs.Find(Of TextBox)(form, "曲順設定入力").Text = order
        Dialogs.Find(Of Button)(form, "一括設定ボタン").PerformClick()
        ' StrConv Wide turns "1" into the full-width "１" used in the radio button names.
        Dialogs.Find(Of RadioButton)(form, "設定位置ボタン" & StrConv(CStr(position), VbStrConv.Wide)).Checked = True
        Dialogs.Find(Of TextBox)(form, "出力NSFファイル名").Text = output
        Dialogs.Find(Of Button)(form, "出力NSFファイル名作成ボタン").PerformClick()
        Return File.ReadAllBytes(output)
    End Function

    <Fact>
    Public Sub StartShowsTheNsfFields()
        Using form = Start(MakeNsf("in.nsf"))
            Assert.Equal(Path.Combine(dir, "in.nsf"), Dialogs.Find(Of Control)(form, "入力NSFファイル名").Text)
            Assert.StartsWith("Title", Dialogs.Find(Of TextBox)(form, "曲名表示入力").Text)
            Assert.StartsWith("Artist", Dialogs.Find(Of TextBox)(form, "アーティスト表示入力").Text)
            Assert.StartsWith("Copy", Dialogs.Find(Of TextBox)(form, "コピーライト表示入力").Text)
            ' One row per possible new song number, matching the limit of 33 in the error message.
            Assert.Equal(33, Rows(form).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithAMissingFileSaysSo()
        ' dialogs.Texts collects the messages the form shows, so a missing input gives exactly one
        ' message naming the path.
        Using dialogs As New Dialogs, form = Start(Path.Combine(dir, "none.nsf"))
            Assert.Equal({"指定したＮＳＦファイルが見つかりません「" & Path.Combine(dir, "none.nsf") & "」"}, dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingARowAsksForTheSongAndCancelBlanksIt()
        Using dialogs As New Dialogs, form = Start(MakeNsf("in.nsf"))
            ' ListView1_Click is not public, so the test invokes it by reflection; each click
            ' takes its reply from the Answers queue.
            Dim click = GetType(曲順変更設定).GetMethod("ListView1_Click", BindingFlags.Instance Or BindingFlags.NonPublic)
            dialogs.Answers.Enqueue("4")
            click.Invoke(form, {Rows(form), EventArgs.Empty})
            Assert.Equal("4", Rows(form).Items(0).SubItems(1).Text)
            ' A Cancel reply blanks the row instead of leaving the earlier "4".
            dialogs.Answers.Enqueue(DialogResult.Cancel)
            click.Invoke(form, {Rows(form), EventArgs.Empty})
            Assert.Equal("", Rows(form).Items(0).SubItems(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub WritesAPlainNsfWithTheStubAtTheEnd()
        Using dialogs As New Dialogs, form = Start(MakeNsf("in.nsf"))
            Dialogs.Find(Of TextBox)(form, "曲名表示入力").Text = "New"
            Dim nsf = Write(form, "3,5,1")
            ' Rows after the given order stay blank.
            Assert.Equal({"3", "5", "1", ""}, Rows(form).Items.Cast(Of ListViewItem).Take(4).Select(Function(r) r.SubItems(1).Text))
            Assert.Equal(3, nsf(6))
            Assert.Equal(1, nsf(7))
            Assert.Equal("New", Text.Encoding.ASCII.GetString(nsf, 14, 4).TrimEnd(Chr(0)))
            ' Init moves to $8010, just past the 16 data bytes loaded at $8000, where the stub is
            ' appended.
            Assert.Equal({&H10, &H80}, {nsf(10), nsf(11)})
            ' TAX; LDA $8018,X; JMP $8000; then the 0-based table.
            Assert.Equal(New Byte() {&HAA, &HBD, &H18, &H80, &H4C, &H0, &H80, &HFF, 2, 4, 0}, nsf.Skip(128 + 16).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Position 1 gives &amp;HFF5, so the 11 bytes of stub and table end at &amp;H1000, the last
    ''' byte of the 4 KB init bank; positions 2 to 4 use fixed offsets.
    ''' </summary>
    <Theory>
    <InlineData(1, &HFF5)>
    <InlineData(2, &H800)>
    <InlineData(3, &HC00)>
    <InlineData(4, &H400)>
    Public Sub WritesABankedNsfIntoTheInitBankAtTheChosenPlace(position As Integer, offset As Integer)
        Using dialogs As New Dialogs, form = Start(MakeNsf("banked.nsf", banked:=True, init:=&H9000))
            Dim nsf = Write(form, "2,1,5", position)
            ' Position 2, for example, gives init $9000 + &H800 = $9800.
            Dim init = &H9000 + offset
            Assert.Equal({CByte(init And 255), CByte(init >> 8)}, {nsf(10), nsf(11)})
            ' The length stays 128 + 8192, so the stub overwrites bytes inside the init bank
            ' instead of growing the file.
            Assert.Equal(128 + 8192, nsf.Length)
            ' The table starts 8 bytes past the new init, the jump goes back to the old init
            ' $9000, and order 2,1,5 is stored 0-based as 1,0,4.
            Assert.Equal(New Byte() {&HAA, &HBD, CByte((init + 8) And 255), CByte((init + 8) >> 8), &H4C, &H0, &H90, &HFF, 1, 0, 4},
                         nsf.Skip(128 + 4096 + offset).Take(11).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ABlankRowEndsTheTableAndASongPastTheCountIsKept()
        Using dialogs As New Dialogs, form = Start(MakeNsf("in.nsf"))
            ' Song 9 is past the header's count of 5 but is still accepted.
            Dialogs.Find(Of TextBox)(form, "曲順設定入力").Text = "2,9,3"
            Dialogs.Find(Of Button)(form, "一括設定ボタン").PerformClick()
            ' Blanking row 3 after the bulk set leaves only two rows filled.
            Rows(form).Items(2).SubItems(1).Text = ""
            Dim output = Path.Combine(dir, "out.nsf")
            File.Delete(output)
            Dialogs.Find(Of TextBox)(form, "出力NSFファイル名").Text = output
            Dialogs.Find(Of Button)(form, "出力NSFファイル名作成ボタン").PerformClick()
            Dim nsf = File.ReadAllBytes(output)
            Assert.Equal(2, nsf(6))
            ' The table is just {1,8}, songs 2 and 9 less one, and the file ends there, so the
            ' blank row ended the table and the count became 2.
            Assert.Equal(New Byte() {1, 8}, nsf.Skip(128 + 16 + 8).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ARowThatIsNoSongNumberAndTooManyNumbersAreRefused()
        Using dialogs As New Dialogs, form = Start(MakeNsf("in.nsf"))
            ' 34 entries, one more than the 33 rows.
            Dialogs.Find(Of TextBox)(form, "曲順設定入力").Text = String.Join(",", Enumerable.Repeat("1", 34))
            Dialogs.Find(Of Button)(form, "一括設定ボタン").PerformClick()
            Rows(form).Items(0).SubItems(1).Text = "x"
            Dim output = Path.Combine(dir, "out.nsf")
            File.Delete(output)
            Dialogs.Find(Of TextBox)(form, "出力NSFファイル名").Text = output
            Dialogs.Find(Of Button)(form, "出力NSFファイル名作成ボタン").PerformClick()
            ' Both faults are reported, the count first and then the bad row, and no file is
            ' written.
            Assert.Equal({"曲番の数が多すぎます(最大33)", "新曲番「1」の元曲番が正しくありません"}, dialogs.Texts)
            Assert.False(File.Exists(output))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsComeBackAfterSaving()
        ' My.MySettings.Default is reached by reflection; clearing the value and then calling
        ' Reload must bring back what Save stored.
        Dim settings = CType(GetType(曲順変更設定).Assembly.GetType("ＮＳＦ曲番変更設定.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("入力NSFファイル名") = "/music/保存.nsf"
        settings.Save()
        settings("入力NSFファイル名") = ""
        settings.Reload()
        Assert.Equal("/music/保存.nsf", settings("入力NSFファイル名"))
    End Sub
End Class
