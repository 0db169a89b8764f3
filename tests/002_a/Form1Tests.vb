Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks the emulator settings form against ゲーム・エミュレータ設定.ini beside the assembly. One test seeds
''' the [emu] section and reads the text boxes back; the other types paths, saves and reopens the
''' form. The assertions tie box 0 to SMC, box 1 to GB and box 7 to SMS.
''' </summary>
Public Class Form1Tests
    Private ReadOnly ini As String = Path.Combine(Path.GetDirectoryName(GetType(a.Form1).Assembly.Location), "ゲーム・エミュレータ設定.ini")

    Public Sub New()
        SetCommandLine(GetType(a.Form1))
    End Sub

    Private Function Boxes(form As Form) As TextBox()
        ' The boxes are indexed in the order Dialogs.Controls returns them, and every index in
        ' these tests depends on that order.
        Return Dialogs.Controls(form).OfType(Of TextBox).ToArray()
    End Function

    <Fact>
    Public Sub ShowsTheEmulatorsOfTheIni()
        ' The lowercase key smc must still fill box 0, while box 2 has no key and stays empty.
        File.WriteAllText(ini, "[emu]" & vbCrLf & "smc=/bin/スーファミ.exe" & vbCrLf & "GB=/bin/gb.exe" & vbCrLf)
        Using form As New a.Form1
            form.Show()
            Dim rows = Boxes(form)
            Assert.Equal(19, rows.Length)
            Assert.Equal("/bin/スーファミ.exe", rows(0).Text)
            Assert.Equal("/bin/gb.exe", rows(1).Text)
            Assert.Equal("", rows(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavingWritesEveryRowAndBlanksAMissingFile()
        ' The INI is deleted so that it afterwards holds only what the save button writes.
        File.Delete(ini)
        Dim exe = Path.Combine(Application.StartupPath, "エミュ.exe")
        File.WriteAllText(exe, "")
        Using form As New a.Form1, dialogs As New Dialogs
            form.Show()
            Boxes(form)(0).Text = exe
            ' A path that does not exist must produce both messages and blank box 1.
            Boxes(form)(1).Text = "/nowhere/gb.exe"
            ' Row 7 shares its SMS key with rows 8 and 10, which are left as they were.
            Boxes(form)(7).Text = exe
            Dialogs.Find(Of Button)(form, "保存ボタン").PerformClick()
            Assert.Equal({"「/nowhere/gb.exe」のファイルが見つかりません", "エラーの為に保存できません"}, dialogs.Texts)
            Assert.Equal("", Boxes(form)(1).Text)
        End Using
        Dim text = File.ReadAllText(ini)
        ' After the failed check, the file holds SMC with the real exe and an empty GB, with SMC
        ' now written in upper case.
        Assert.Contains("[emu]" & vbCrLf & "SMC=" & exe & vbCrLf & "GB=" & vbCrLf, text)
        Assert.Contains("SMS=" & exe & vbCrLf, text)
        ' Reopening shows the saved SMC path in box 0 again.
        Using form As New a.Form1
            form.Show()
            Assert.Equal(exe, Boxes(form)(0).Text)
        End Using
    End Sub
End Class
