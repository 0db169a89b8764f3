Imports System.IO
Imports System.Runtime.InteropServices
Imports メインメニュー = ライブラリ管理.メインメニュー

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the library manager's main menu. The constructor deletes the INI, the データ folder and a
''' temporary folder, so every test starts from the built-in defaults. Start sets the command line
''' before the form is built; an 8-digit hex parent handle there makes the form send WM_COMMAND
''' messages to a Parent window and obey messages posted back. Other tests register libraries and
''' extensions, open the search window, and launch files through a recording script. Pump runs
''' pending window messages while a test waits for asynchronous results.
''' </summary>
Public Class メインメニューTests
    Private ReadOnly exeDir As String = Path.GetDirectoryName(GetType(メインメニュー).Assembly.Location)
    Private ReadOnly ini As String = Path.Combine(exeDir, "ライブラリー管理.ini")
    Private ReadOnly data As String = Path.Combine(exeDir, "データ")
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "003test")

    <DllImport("libuser32.so")>
    Private Shared Function PostMessageA(hwnd As Integer, msg As Integer, wParam As Integer, lParam As Integer) As Integer
    End Function

    Public Sub New()
        File.Delete(ini)
        If Directory.Exists(data) Then Directory.Delete(data, True)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
    End Sub

    Private Function Start(ParamArray args() As String) As メインメニュー
        ' The arguments are set before the form is constructed, so the form starts with them.
        SetCommandLine(GetType(メインメニュー), args)
        Dim form As New メインメニュー
        form.Show()
        Return form
    End Function

    Private Shared Function Names(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(r) r.SubItems(0).Text).ToArray()
    End Function

    Private Shared Sub SelectLibrary(form As Form, name As String)
        Dim libraries = Dialogs.Find(Of ListView)(form, "ListView1")
        libraries.SelectedItems.Clear()
        ' First throws if no row has that name. Clearing the selection first leaves exactly one
        ' library selected.
        libraries.Items.Cast(Of ListViewItem).First(Function(r) r.Text = name).Selected = True
    End Sub

    ''' <summary>
    ''' Runs DoEvents up to 50 times at 50 ms, so posted messages and handlers run on the test
    ''' thread. It returns quietly on timeout and leaves the assertion to report.
    ''' </summary>
    Private Sub Pump(done As Func(Of Boolean))
        For i = 1 To 50
            Application.DoEvents()
            If done() Then Exit For
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ''' <summary>A script that records its first argument in the file.</summary>
    Private Function RecordingScript(record As String) As String
        Dim file = Path.Combine(dir, "emu")
        ' ">" overwrites the record, so it holds only the last launch. Every call writes the same
        ' file, dir/emu.
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo ""$1"" > " & record & vbLf)
        Process.Start("chmod", "+x " & file).WaitForExit()
        Return file
    End Function

    ''' <summary>Lists the file in ゲームＲＯＭ's default list and opens ライブラリ検索 on it.</summary>
    Private Function Search(form As Form, file As String, extension As String) As Form
        ' Each row has the fields file, extension, t, d, 0 and 0, in Shift-JIS with CRLF. The
        ' search window's read button loads them.
        IO.File.WriteAllText(Path.Combine(data, "ライブラリ管理_ゲームＲＯＭ_ディフォルト.txt"), file & vbTab & extension & vbTab & "t" & vbTab & "d" & vbTab & "0" & vbTab & "0" & vbCrLf, Text.Encoding.GetEncoding(932))
        Dialogs.Find(Of Button)(form, "ライブラリ検索ボタン").PerformClick()
        ' Single fails if no search window, or more than one, is open.
        Dim finder = Application.OpenForms.OfType(Of ライブラリ管理.ライブラリ検索).Single()
        Dialogs.Find(Of Button)(finder, "ライブラリ読込ボタン").PerformClick()
        Return finder
    End Function

    <Fact>
    Public Sub StartWithoutIniShowsTheDefaults()
        Using form = Start()
            Assert.True(Directory.Exists(data))
            Assert.Equal({"ゲームＲＯＭ", "ドキュメント", "ピクチャー", "ビデオ", "ミュージック"}, Names(Dialogs.Find(Of ListView)(form, "ListView1")))
            Assert.Contains("NES", Names(Dialogs.Find(Of ListView)(form, "ListView2")))
            Assert.True(Dialogs.Find(Of CheckBox)(form, "項目の説明表示チェック").Checked)
        End Using
    End Sub

    Private Class Parent
        Inherits Form
        Public ReadOnly Received As New List(Of Message)
        Protected Overrides Sub WndProc(ByRef m As Message)
            ' 273 is WM_COMMAND; only those messages are kept.
            If m.Msg = 273 Then Received.Add(m)
            MyBase.WndProc(m)
        End Sub
    End Class

    <Fact>
    Public Sub TellsItsParentAndObeysItsCommands()
        Using parent As New Parent
            parent.Show()
            ' The parent handle is passed as 8 hex digits; for example, handle 0x1A2B becomes
            ' "00001A2B".
            Using form = Start(CInt(parent.Handle).ToString("X8"))
                Pump(Function() parent.Received.Count > 0)
                ' On start the form must send exactly one message to the parent, with wParam 8887
                ' and its own handle as lParam.
                Assert.Equal(8887, CInt(parent.Received.Single().WParam))
                Assert.Equal(form.Handle, parent.Received.Single().LParam)
                ' A posted 8890 must store its lParam, 1234, in Module1's pasofami_play_hWnd. A
                ' posted 8889 must then close and dispose the form.
                PostMessageA(CInt(form.Handle), 273, 8890, 1234)
                Pump(Function() CInt(GetType(メインメニュー).Assembly.GetType("ライブラリ管理.Module1").GetField("pasofami_play_hWnd").GetValue(Nothing)) = 1234)
                Assert.Equal(1234, GetType(メインメニュー).Assembly.GetType("ライブラリ管理.Module1").GetField("pasofami_play_hWnd").GetValue(Nothing))
                PostMessageA(CInt(form.Handle), 273, 8889, 0)
                Pump(Function() form.IsDisposed)
                Assert.True(form.IsDisposed)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub AGameLaunchedFromTheSearchGoesToTheParent()
        Dim game = Path.Combine(dir, "ゲーム.nes")
        File.WriteAllText(game, "")
        Using dialogs As New Dialogs, parent As New Parent
            parent.Show()
            Using form = Start(CInt(parent.Handle).ToString("X8"))
                Dim finder = Search(form, game, "NES")
                Dialogs.Find(Of ListView)(finder, "ListView2").Items(0).Selected = True
                Dialogs.Raise(finder, "ListView2_DoubleClick", Dialogs.Find(Of ListView)(finder, "ListView2"), EventArgs.Empty)
                ' The wait ends when the last message has lParam zero, the 0 that follows the
                ' path.
                Pump(Function() parent.Received.Count > 1 AndAlso parent.Received.Last().LParam = IntPtr.Zero)
                ' WM_COMMAND 8888 carries the path's Shift-JIS bytes one by one, then a 0.
                Dim bytes = parent.Received.Where(Function(m) CInt(m.WParam) = 8888).Select(Function(m) CByte(m.LParam)).ToArray()
                ' Only the 8888 messages count. Each lParam is one byte, and the bytes decode back
                ' to the path plus Chr(0).
                Assert.Equal(game & Chr(0), Text.Encoding.GetEncoding(932).GetString(bytes))
                finder.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RegistersRenamesAndDeletesLibraries()
        File.WriteAllText(Path.Combine(dir, "x"), "")
        Using dialogs As New Dialogs, form = Start()
            Dim name = Dialogs.Find(Of TextBox)(form, "ライブラリー名入力")
            ' The first テスト is registered. The second is refused as a duplicate, and "a/b" is
            ' refused for an invalid character, giving the two messages asserted.
            For Each candidate In {"テスト", "テスト", "a/b"}
                name.Text = candidate
                Dialogs.Find(Of Button)(form, "ライブラリ名登録ボタン").PerformClick()
            Next
            Assert.Equal({"「テスト」は既に登録しています", "ライブラリー名に無効な文字が含まれています"}, dialogs.Texts)
            Assert.Contains("テスト", Names(Dialogs.Find(Of ListView)(form, "ListView1")))

            SelectLibrary(form, "テスト")
            File.WriteAllText(Path.Combine(data, "ライブラリ管理_テスト_全部.txt"), "list")
            dialogs.Answers.Enqueue("新名")
            ' Renaming must move the library's list files to the new name, so 全部 appears under 新名
            ' and is gone under テスト.
            Dialogs.Member(Of ToolStripMenuItem)(form, "リネームToolStripMenuItem").PerformClick()
            Assert.True(File.Exists(Path.Combine(data, "ライブラリ管理_新名_全部.txt")))
            Assert.False(File.Exists(Path.Combine(data, "ライブラリ管理_テスト_全部.txt")))

            SelectLibrary(form, "ゲームＲＯＭ")
            Dialogs.Member(Of ToolStripMenuItem)(form, "リネームToolStripMenuItem").PerformClick()
            ' ゲームＲＯＭ cannot be renamed, so no answer is queued and the refusal must be the last
            ' message.
            Assert.Equal("「ゲームＲＯＭ」のライブラリ名は変更できません", dialogs.Texts.Last())

            SelectLibrary(form, "新名")
            File.WriteAllText(Path.Combine(data, "ライブラリ管理_お気に入り_新名.txt"), "")
            dialogs.Answers.Enqueue(DialogResult.Yes)
            ' After Yes is confirmed, the library and every データ file whose name contains it must
            ' be gone. Its name must also be gone from 登録リスト once the form is disposed.
            Dialogs.Member(Of ToolStripMenuItem)(form, "削除ToolStripMenuItem1").PerformClick()
            Assert.DoesNotContain("新名", Names(Dialogs.Find(Of ListView)(form, "ListView1")))
            Assert.Empty(Directory.GetFiles(data, "*新名*"))
        End Using
        Assert.DoesNotContain("新名", File.ReadAllLines(ini).First(Function(l) l.StartsWith("登録リスト=")))
    End Sub

    <Fact>
    Public Sub SelectingALibrarySavesTheOldListAndLoadsTheNew()
        Using form = Start()
            ' Switching libraries must swap the extension list (DOC in, NES out) and save the
            ' previous list into the INI.
            SelectLibrary(form, "ドキュメント")
            Assert.Contains("DOC", Names(Dialogs.Find(Of ListView)(form, "ListView2")))
            Assert.DoesNotContain("NES", Names(Dialogs.Find(Of ListView)(form, "ListView2")))
        End Using
        Assert.Contains("ゲームＲＯＭ=NES", File.ReadAllText(ini))
    End Sub

    <Fact>
    Public Sub RegistersAnExtensionWhoseExesExistAndLaunchesThroughIt()
        Dim record = Path.Combine(dir, "launched.txt")
        Dim emulator = RecordingScript(record)
        File.WriteAllText(Path.Combine(dir, "game.abc"), "")
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of TextBox)(form, "拡張子入力").Text = "abc"
            Dialogs.Find(Of TextBox)(form, "拡張子説明入力").Text = "テスト"
            Dialogs.Find(Of TextBox)(form, "実行EXEファイル名入力１").Text = Path.Combine(dir, "none")
            ' The first try fails because EXE 1 names a file that does not exist; the only message
            ' names that path.
            Dialogs.Find(Of Button)(form, "拡張子名登録ボタン").PerformClick()
            Assert.Equal("実行EXEファイル名１番目指定の「" & Path.Combine(dir, "none") & "」が見つかりません", dialogs.Texts.Single())
            Dialogs.Find(Of TextBox)(form, "実行EXEファイル名入力１").Text = emulator
            Dialogs.Find(Of RadioButton)(form, "ＥＸＥ１チェック").Checked = True
            Dialogs.Find(Of Button)(form, "拡張子名登録ボタン").PerformClick()
            Dim row = Dialogs.Find(Of ListView)(form, "ListView2").Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "ABC")
            ' The extension is stored upper-cased, followed by its description, the chosen EXE
            ' number and the script path.
            Assert.Equal({"ABC", "テスト", "1", emulator}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))

            Dialogs.Find(Of Button)(form, "入力項目消去ボタン").PerformClick()
            Assert.Equal("", Dialogs.Find(Of TextBox)(form, "拡張子入力").Text)
            row.Selected = True
            ' After the inputs are cleared, clicking the row must refill them from it.
            Dialogs.Raise(form, "ListView2_Click", Nothing, EventArgs.Empty)
            Assert.Equal(emulator, Dialogs.Find(Of TextBox)(form, "実行EXEファイル名入力１").Text)

            ' ランチャ must run the file through the ABC entry's EXE 1; the script records the path.
            form.ランチャ(Path.Combine(dir, "game.abc"), "ABC")
            Pump(Function() File.Exists(record))
            Assert.Equal(Path.Combine(dir, "game.abc"), File.ReadAllText(record).Trim())
        End Using
        Assert.Contains(",ABC,テスト,1," & emulator & ",", File.ReadAllText(ini))
    End Sub

    <Fact>
    Public Sub TheSearchsExtensionGetsItsEmulatorAndItsRowsLaunchThroughIt()
        Dim record = Path.Combine(dir, "launched.txt")
        Dim emulator = RecordingScript(record)
        Dim game = Path.Combine(dir, "game.xyz")
        File.WriteAllText(game, "")
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of TextBox)(form, "拡張子入力").Text = "xyz"
            Dialogs.Find(Of RadioButton)(form, "ＥＸＥ１チェック").Checked = True
            ' The game file itself is given as EXE 1; it exists, so the registration is accepted.
            Dialogs.Find(Of TextBox)(form, "実行EXEファイル名入力１").Text = game
            Dialogs.Find(Of Button)(form, "拡張子名登録ボタン").PerformClick()
            Dim finder = Search(form, game, "XYZ")
            ' Registering it again, confirmed, leaves one XYZ row in the open search's list.
            dialogs.Answers.Enqueue(DialogResult.Yes)
            Dialogs.Find(Of Button)(form, "拡張子名登録ボタン").PerformClick()
            ' The menu is the extension list's: the XYZ row there gets the emulator.
            Dialogs.Find(Of ListView)(finder, "ListView1").Items.Cast(Of ListViewItem).Single(Function(r) r.Text = "XYZ").Selected = True
            dialogs.Answers.Enqueue(emulator)
            ' The queued answer is the emulator path given to the menu. The double-click
            ' afterwards must launch through it, and the INI must end up with XYZ, an empty
            ' description, 1 and the script.
            Dialogs.Member(Of ToolStripMenuItem)(finder, "エミュレータ名指定変更ToolStripMenuItem").PerformClick()
            Dim rows = Dialogs.Find(Of ListView)(finder, "ListView2")
            rows.Items(0).Selected = True
            Dialogs.Raise(finder, "ListView2_DoubleClick", rows, EventArgs.Empty)
            Pump(Function() File.Exists(record))
            Assert.Equal(game, File.ReadAllText(record).Trim())
            finder.Close()
            form.Close()
        End Using
        Assert.Contains(",XYZ,,1," & emulator & ",", File.ReadAllText(ini))
    End Sub

    <Fact>
    Public Sub ClosingKeepsTheTooltipSettingAndTheShortcutIsWritten()
        Dim desktop = Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)).FullName
        Using dialogs As New Dialogs, form = Start()
            Dialogs.Find(Of CheckBox)(form, "項目の説明表示チェック").Checked = False
            ' The checkbox is cleared before closing, so the INI must hold 項目の説明表示=0 and a restart
            ' must come up unchecked.
            Dialogs.Find(Of Button)(form, "ショットカット作成ボタン").PerformClick()
            form.Close()
        End Using
        Assert.Contains("項目の説明表示=0", File.ReadAllText(ini))
        Assert.Equal(&H4C, File.ReadAllBytes(Path.Combine(desktop, "ライブラリ管理.lnk"))(0))
        Using form = Start()
            Assert.False(Dialogs.Find(Of CheckBox)(form, "項目の説明表示チェック").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub StartsTheFavouritesLauncherBesideIt()
        Using form = Start()
            Dialogs.Find(Of Button)(form, "お気に入り表示ボタン").PerformClick()
        End Using
        Dim launcher As Process = Nothing
        For i = 1 To 100
            ' The launcher runs as its own process and is found by reading /proc/<pid>/cmdline for
            ' the exe path, trying up to 100 times at 100 ms.
            launcher = Process.GetProcesses().FirstOrDefault(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(Path.Combine(exeDir, "お気に入り実行.exe")))
            If launcher IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(launcher)
        ' After 2 s it must still be running; it is then killed so it does not outlive the test.
        Threading.Thread.Sleep(2000)
        Assert.False(launcher.HasExited)
        launcher.Kill()
    End Sub
End Class
