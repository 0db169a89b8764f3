Imports System.IO
Imports System.Text
Imports メイン = お気に入り実行.メイン

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Exercises the favourites launcher form in a desktop session. The constructor rebuilds a
''' temporary folder of files and shell scripts, writes the shared INI, the favourites file for each
''' library and a text/plain default application. Every test then opens a new メイン through Start and
''' works its controls through Dialogs. It checks the windows, the files the form writes back, and
''' the lines the scripts append to launched.txt. Parallel runs are off for the assembly because all
''' tests share these folders, the INI and the Module1 fields.
''' </summary>
Public Class メインTests
    Private ReadOnly exeDir As String = Path.GetDirectoryName(GetType(メイン).Assembly.Location)
    Private ReadOnly data As String = Path.Combine(exeDir, "データ")
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "001test")
    Private ReadOnly record As String = Path.Combine(dir, "launched.txt")
    ''' <summary>
    ''' Code page 932 is Shift-JIS, the encoding used to write and read the favourites and history
    ''' files.
    ''' </summary>
    Private ReadOnly sjis As Encoding = Encoding.GetEncoding(932)
    ''' <summary>
    ''' Module1 is looked up by name and its fields are read and set by name through reflection.
    ''' </summary>
    Private ReadOnly module1 As Type = GetType(メイン).Assembly.GetType("お気に入り実行.Module1")

    ''' <summary>
    ''' Two libraries; ゲームＲＯＭ runs NES with EXE 1 (the emulator script) and TXT by association,
    ''' and lists a ROM, a zipped ROM (*NES) and a missing file as favourites.
    ''' </summary>
    Public Sub New()
        SetCommandLine(GetType(メイン))
        ' Both folders are wiped because launched.txt is only ever appended to. Lines left over
        ' from an earlier test would make Launched return too soon and with extra lines.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        If Directory.Exists(data) Then Directory.Delete(data, True)
        Directory.CreateDirectory(data)
        ' The script's path becomes EXE 1 of the NES entry in the INI below, so launching a NES
        ' row appends "emulator <path>".
        Dim emulator = Script("emulator")
        ' 最後のライブラリ名 names ゲームＲＯＭ, which is why a newly opened form starts on that library, as the
        ' first test asserts.
        File.WriteAllText(Path.Combine(exeDir, "ライブラリー管理.ini"),
            "[ライブラリ]" & vbCrLf & "登録リスト=ゲームＲＯＭ" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "動画" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbCrLf &
            "[拡張子リスト]" & vbCrLf & "ゲームＲＯＭ=NES,ファミコン,1," & emulator & ",,,0,0,0,0,TXT,テキスト,0,,,,0,0,0,2" & vbCrLf &
            "[お気に入り実行]" & vbCrLf & "最後のライブラリ名=ゲームＲＯＭ" & vbCrLf)
        ' Only three of the four favourites exist on disk. missing.nes is never created, so the
        ' form's list holds three rows, not four.
        File.WriteAllText(Path.Combine(dir, "game.nes"), "rom")
        File.WriteAllText(Path.Combine(dir, "game.zip"), "zip")
        File.WriteAllText(Path.Combine(dir, "note.txt"), "text")
        Favourites("ゲームＲＯＭ", Path.Combine(dir, "game.nes") & vbTab & "NES", Path.Combine(dir, "game.zip") & vbTab & "*NES",
                   Path.Combine(dir, "missing.nes") & vbTab & "NES", Path.Combine(dir, "note.txt") & vbTab & "TXT")
        ' 動画's own list holds only note.txt, so switching to that library leaves one row.
        Favourites("動画", Path.Combine(dir, "note.txt") & vbTab & "TXT")
        ' The desktop's program for text files is another recording script.
        Dim apps = Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".local", "share", "applications")).FullName
        ' The desktop entry runs the viewer script with the file as %f. xdg-mime then makes it the
        ' default for text/plain, so opening note.txt by association appends "viewer <path>".
        File.WriteAllText(Path.Combine(apps, "test001.desktop"), "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=t" & vbLf & "Exec=" & Script("viewer") & " %f" & vbLf & "MimeType=text/plain;" & vbLf)
        Process.Start("xdg-mime", "default test001.desktop text/plain").WaitForExit()
    End Sub

    Private Function Script(name As String) As String
        Dim file = Path.Combine(dir, name)
        ' The script appends its own name and first argument. Run as Script("emulator") on
        ' /tmp/001test/game.nes, it adds the line "emulator /tmp/001test/game.nes". chmod is
        ' needed before Process.Start can run it directly.
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo """ & name & " $1"" >> " & record & vbLf)
        Process.Start("chmod", "+x " & file).WaitForExit()
        Return file
    End Function

    Private Sub Favourites(library As String, ParamArray rows() As String)
        ' Each row gets a title and three empty fields. For example, "path<TAB>NES" is written as
        ' "path<TAB>NES<TAB>title<TAB><TAB><TAB>".
        File.WriteAllLines(Path.Combine(data, "ライブラリ管理_お気に入り_" & library & ".txt"), rows.Select(Function(r) r & vbTab & "title" & vbTab & vbTab & vbTab), sjis)
    End Sub

    ''' <summary>
    ''' The scripts run as separate processes, so this polls up to 50 times at 100 ms (about 5 s)
    ''' until the record has at least count lines. After that it returns whatever is there, or an
    ''' empty array, so the assertion shows the actual lines instead of hanging.
    ''' </summary>
    Private Function Launched(count As Integer) As String()
        For i = 1 To 50
            If File.Exists(record) AndAlso File.ReadAllLines(record).Length >= count Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(record), File.ReadAllLines(record), {})
    End Function

    Private Function Start() As メイン
        Dim form As New メイン
        ' Show is called so that the form's load handlers run before the test inspects its
        ' controls.
        form.Show()
        Return form
    End Function

    Private Shared Function Rows(form As Form) As ListView
        ' Any form with a ListView1 works here; the history test uses it on the 履歴表示 window.
        Return Dialogs.Find(Of ListView)(form, "ListView1")
    End Function

    Private Shared Sub ClickRow(form As Form, index As Integer)
        ' Clearing first leaves only the given row selected. The click handler is then raised
        ' directly, since no mouse event occurs.
        Rows(form).SelectedItems.Clear()
        Rows(form).Items(index).Selected = True
        Dialogs.Raise(form, "ListView1_Click", Rows(form), EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub StartShowsTheLibrariesAndTheFavouritesThatExist()
        Using form = Start()
            Assert.Equal({"ゲームＲＯＭ", "動画"}, Dialogs.Find(Of TreeView)(form, "TreeView1").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.Equal("ゲームＲＯＭ", Dialogs.Find(Of Label)(form, "ライブラリ名表示").Text)
            Assert.Equal({"game.nes", "game.zip", "note.txt"}, Rows(form).Items.Cast(Of ListViewItem).Select(Function(r) Path.GetFileName(r.SubItems(1).Text)))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingALibrarySavesTheFavouritesAndLoadsItsOwn()
        Using dialogs As New Dialogs, form = Start()
            Rows(form).Items(0).Selected = True
            ' The first row, game.nes, is deleted before switching. The four rows written minus
            ' the missing file minus this one leave the 2 lines asserted after the form is
            ' disposed.
            Dialogs.Member(Of ToolStripMenuItem)(form, "行の削除ToolStripMenuItem").PerformClick()
            Dim tree = Dialogs.Find(Of TreeView)(form, "TreeView1")
            tree.SelectedNode = tree.Nodes(1)
            Assert.Equal({"note.txt"}, Rows(form).Items.Cast(Of ListViewItem).Select(Function(r) Path.GetFileName(r.SubItems(1).Text)))
        End Using
        Assert.Equal(2, File.ReadAllLines(Path.Combine(data, "ライブラリ管理_お気に入り_ゲームＲＯＭ.txt"), sjis).Length)
    End Sub

    <Fact>
    Public Sub ClickingAFavouriteLaunchesItsEmulatorOrAssociatedProgramAndRecordsIt()
        Using form = Start()
            ' Row 0 is game.nes and runs through the emulator script. Row 2 is note.txt and runs
            ' through the text/plain default. Two launches give two lines and a history count of
            ' 2.
            ClickRow(form, 0)
            ClickRow(form, 2)
            Dim lines = Launched(2)
            Assert.Equal({"emulator " & Path.Combine(dir, "game.nes"), "viewer " & Path.Combine(dir, "note.txt")}, lines)
            Assert.Equal(2, module1.GetField("履歴表示レコード数").GetValue(Nothing))
            ' The INI keeps the last launch as library, path and extension separated by tabs, so
            ' here it is note.txt, not game.nes.
            Assert.Contains("最後に選んだファイル=ゲームＲＯＭ" & vbTab & Path.Combine(dir, "note.txt") & vbTab & "TXT", File.ReadAllText(Path.Combine(exeDir, "ライブラリー管理.ini")))
            Dialogs.Find(Of Button)(form, "最後に選んだファイル実行ボタン").PerformClick()
            ' The button relaunches that saved entry, adding a third line.
            Assert.Equal(3, Launched(3).Length)
        End Using
    End Sub

    <Fact>
    Public Sub AZippedRomGoesToTheEmulator()
        Using form = Start()
            ' Row 1 has the extension *NES, and the test expects it to be passed unopened to the
            ' NES emulator script.
            ClickRow(form, 1)
            Assert.Equal({"emulator " & Path.Combine(dir, "game.zip")}, Launched(1))
        End Using
    End Sub

    <Fact>
    Public Sub TheHistoryWindowLaunchesItsRows()
        Using form = Start()
            ClickRow(form, 0)
            Dialogs.Find(Of Button)(form, "履歴表示ボタン").PerformClick()
            Dim history = Application.OpenForms.OfType(Of お気に入り実行.履歴表示).Single()
            Rows(history).Items(0).Selected = True
            ' 行クリック is called with the history list itself, after its first row is selected. That
            ' row is the game.nes launch, so the record reaches 2 lines.
            history.行クリック(Rows(history))
            Assert.Equal(2, Launched(2).Length)
            history.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheTwoHundredAndFirstLaunchKeepsTheHistoryFull()
        Using form = Start()
            ' Arrays are reference types, so this is the field's own array: the writes below are
            ' seen by the form, and its later change is seen here.
            Dim names As String() = module1.GetField("履歴表示ファイル名").GetValue(Nothing)
            For i = 0 To 199 : names(i) = "/old/" & i : Next
            module1.GetField("履歴表示レコード数").SetValue(Nothing, 200)
            ' With 200 entries already stored, one more launch must keep the count at 200 and put
            ' the new path last, at index 199.
            ClickRow(form, 0)
            Assert.Equal(200, module1.GetField("履歴表示レコード数").GetValue(Nothing))
            Assert.Equal(Path.Combine(dir, "game.nes"), names(199))
        End Using
    End Sub

    <Fact>
    Public Sub DroppedFilesAreAddedOnlyWhenDropped()
        Using form = Start()
            Dim files As New DataObject(DataFormats.FileDrop, {Path.Combine(dir, "note.txt")})
            Dim e As New DragEventArgs(files, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
            ' DragEnter only sets Effect to Copy; the row count stays at 3 until DragDrop adds
            ' note.txt as a fourth row.
            Dialogs.Raise(form, "ListView1_DragEnter", Rows(form), e)
            Assert.Equal(DragDropEffects.Copy, e.Effect)
            Assert.Equal(3, Rows(form).Items.Count)
            Dialogs.Raise(form, "ListView1_DragDrop", Rows(form), e)
            Assert.Equal(4, Rows(form).Items.Count)
            ' A file with no extension is listed with an empty one.
            Dialogs.Raise(form, "ListView1_DragDrop", Rows(form), New DragEventArgs(New DataObject(DataFormats.FileDrop, {Path.Combine(dir, "emulator")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None))
            Assert.Equal("", Rows(form).Items(4).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheContextMenuRenamesAndDeletesAndRewritesTheFile()
        Dim file = Path.Combine(data, "ライブラリ管理_お気に入り_ゲームＲＯＭ.txt")
        Using dialogs As New Dialogs, form = Start()
            Rows(form).Items(0).Selected = True
            ' The queued answer becomes the new title, which the form must write into the
            ' favourites file at once.
            dialogs.Answers.Enqueue("新しい名前")
            Dialogs.Member(Of ToolStripMenuItem)(form, "タイトル名の変更ToolStripMenuItem").PerformClick()
            Assert.Contains(vbTab & "新しい名前" & vbTab, IO.File.ReadAllText(file, sjis))
            ' Deleting row 0 leaves 2 of the 3 listed rows, and the rewritten file has 2 lines.
            Dialogs.Member(Of ToolStripMenuItem)(form, "行の削除ToolStripMenuItem").PerformClick()
            Assert.Equal(2, Rows(form).Items.Count)
            Assert.Equal(2, IO.File.ReadAllLines(file, sjis).Length)
        End Using
    End Sub

    <Fact>
    Public Sub AColumnHeaderSortsUpThenDown()
        Using form = Start()
            Dim rows = メインTests.Rows(form)
            ' Column 2 holds the extensions NES, *NES and TXT. Sorting up puts *NES first, since
            ' '*' comes before letters; the second click sorts down and TXT comes first.
            Dialogs.Raise(form, "ListView1_ColumnClick", rows, New ColumnClickEventArgs(2))
            Assert.EndsWith("▲", rows.Columns(2).Text)
            Assert.Equal("*NES", rows.Items(0).SubItems(2).Text)
            Dialogs.Raise(form, "ListView1_ColumnClick", rows, New ColumnClickEventArgs(2))
            Assert.EndsWith("▼", rows.Columns(2).Text)
            Assert.Equal("TXT", rows.Items(0).SubItems(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheShortcutPointsAtTheExe()
        ' The desktop folder is created because it may not exist in the test session.
        Dim desktop = Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).FullName
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of Button)(form, "ショートカットの登録ボタン").PerformClick()
        End Using
        Dim link = File.ReadAllBytes(Path.Combine(desktop, "お気に入り実行.lnk"))
        ' 0x4C is the first byte of a shell link file, the size of its header.
        Assert.Equal(&H4C, link(0))
        ' The target path is looked for as UTF-16 bytes with a backslash before the exe name. Both
        ' sides are turned into hex text so that Contains can search for a byte sequence.
        Assert.Contains(BitConverter.ToString(Encoding.Unicode.GetBytes(exeDir & "\お気に入り実行.exe")), BitConverter.ToString(link))
    End Sub

    <Fact>
    Public Sub ライブラリ管理IsReportedMissing()
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of Button)(form, "ライブラリ管理実行ボタン").PerformClick()
            ' No ライブラリ管理.exe is placed beside the assembly, so the button must report it missing
            ' instead of starting it.
            Assert.Equal({"[「" & exeDir & "」に　「ライブラリ管理.exe」がありません"}, dialogs.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub AChangedFavouritesFileIsReloaded()
        Using form = Start()
            ' Overwriting the favourites file while the form is open should make it reload.
            ' DoEvents lets the reload run on this thread within about 5 s.
            Favourites("ゲームＲＯＭ", Path.Combine(dir, "note.txt") & vbTab & "TXT")
            For i = 1 To 50
                Application.DoEvents()
                If Rows(form).Items.Count = 1 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Equal(1, Rows(form).Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub TheChosenLibraryStaysWhenALaunchRewritesTheIni()
        Using form = Start()
            Dim tree = Dialogs.Find(Of TreeView)(form, "TreeView1")
            Dim first = tree.Nodes(0)
            ' The first node is kept so the loop below can tell when it has been replaced.
            tree.SelectedNode = first
            ClickRow(form, 0)
            ' The launch writes the INI; the watcher reloads the libraries as new nodes.
            For i = 1 To 50
                Application.DoEvents()
                ' The wait ends once node 0 is a different object, which shows the libraries were
                ' reloaded.
                If tree.Nodes(0) IsNot first Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotSame(first, tree.Nodes(0))
            ' After the reload, the chosen library and its three rows must still be shown.
            Assert.Equal("ゲームＲＯＭ", Dialogs.Find(Of Label)(form, "ライブラリ名表示").Text)
            Assert.Equal({"game.nes", "game.zip", "note.txt"}, Rows(form).Items.Cast(Of ListViewItem).Select(Function(r) Path.GetFileName(r.SubItems(1).Text)))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesTheLibraryHistoryAndFavourites()
        Using form = Start()
            Dim tree = Dialogs.Find(Of TreeView)(form, "TreeView1")
            ' Switching to 動画 and launching its note.txt gives both the last library and a history
            ' entry to save when the form closes.
            tree.SelectedNode = tree.Nodes(1)
            ClickRow(form, 0)
            form.Close()
        End Using
        Assert.Contains("最後のライブラリ名=動画", File.ReadAllText(Path.Combine(exeDir, "ライブラリー管理.ini")))
        Assert.Contains(Path.Combine(dir, "note.txt"), File.ReadAllText(Path.Combine(data, "お気に入り実行_履歴表示.txt"), sjis))
    End Sub

    <Fact>
    Public Sub WithNoLibraryItSaysSoAndCloses()
        ' With the INI gone there is no library, so the form must show one message and not stay
        ' visible.
        File.Delete(Path.Combine(exeDir, "ライブラリー管理.ini"))
        Using dialogs As New Dialogs, form = Start()
            ' Only the text before the first line break is compared.
            Assert.Equal("ライブラリが作成されていません", dialogs.Texts.Single().Split(ChrW(13), ChrW(10))(0))
            Assert.False(form.Visible)
        End Using
    End Sub
End Class
