' Builds a settings grid that pairs each console with a ROM file extension and an emulator
' executable path. The paths are stored in an INI file beside the program, under section "emu",
' with one key per extension. Form load creates four columns of controls and fills the path boxes
' from the INI. Drag-drop and the browse buttons change a box, and the save button checks the rows
' and writes them back. The handlers find their row from the two-digit suffix of the control's
' name.
Imports System.IO
Public Class Form1

    Private iniファイル名 As String
    Private 実行フォルダ名 As String
    Private ファイル名 As String
    Private ゲーム機名() As Label
    Private 拡張子名() As Label
    Private エミュレータＥＸＥ名() As TextBox
    Private 参照ボタン() As Button
    ''' <summary>
    ''' Indexed in step with ゲーム機リスト; some extensions repeat (SMS, SG, ROM), so several rows read
    ''' and write the same INI key.
    ''' </summary>
    Private 拡張子リスト() As String = {"SMC", "GB", "GBC", "GBA", "GG", "SMD", _
    "32X", "SMS", "SMS", "SG", "SMS", "SG", "PCE", "ROM", "ROM", "NGC", "WS", "VB", "v64", "NDS"}
    Private ゲーム機リスト() As String = {"スーファミ", "ゲームボーイ", "ゲームボーイカラー", _
    "ゲームボーイアドバンス", "ゲームギア", "メガドライブ", "スーパー３２X", _
    "マスターシステム", "ＭＡＲＫⅢ", "SC-3000/SG-1000", "ＭＹ ＣＡＲＤ ＭＡＲＫⅢ", "ＭＹ ＣＡＲＤ", _
    "ＰＣエンジン", "ＭＳＸ 標準タイプ", "ＭＳＸ/ＭＳＸ２ メガＲＯＭ", "ネオジオポケット", _
    "ワンダースワン", "バーチャルボーイ", "ニンテンドウ64"}

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        'ＩＮＩファイルの場所を取得する
        実行フォルダ名 = Application.StartupPath
        ' Built from the startup folder on each load, so the settings file is read from and
        ' written next to the executable.
        iniファイル名 = 実行フォルダ名 & "\ゲーム・エミュレータ設定.ini"

        ReDim ゲーム機名(19)
        Dim posx As Integer = 10
        Dim posy As Integer = 0
        ' Rows are spaced 24 pixels apart from a top of 20, so row i sits at 20 + 24 * i, for
        ' example row 3 at 92; the other three columns repeat this with x at 170, 220 and 620.
        For i = 0 To 18
            ゲーム機名(i) = New Label
            ゲーム機名(i).Name = "パレットNO" & Format(i, "_00")
            ゲーム機名(i).Left = 0 + posx
            ゲーム機名(i).Top = 20 + posy
            ゲーム機名(i).Width = 150
            ゲーム機名(i).Height = 20
            ゲーム機名(i).AutoSize = False
            ゲーム機名(i).BorderStyle = BorderStyle.FixedSingle
            ゲーム機名(i).BackColor = Color.Khaki
            ゲーム機名(i).Font = New Font("Arial", 9.0!, FontStyle.Bold)
            ゲーム機名(i).Text = ゲーム機リスト(i)
            ゲーム機名(i).TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(ゲーム機名(i))
            ' Adding the control to Panel1 moves it out of the form's collection, so it ends up
            ' parented and positioned inside the panel.
            Panel1.Controls.Add(ゲーム機名(i))
            posy = posy + 24
        Next i

        ReDim 拡張子名(19)
        posx = 170
        posy = 0
        For i = 0 To 18
            拡張子名(i) = New Label
            拡張子名(i).Name = "パレットNO" & Format(i, "_00")
            拡張子名(i).Left = 0 + posx
            拡張子名(i).Top = 20 + posy
            拡張子名(i).Width = 40
            拡張子名(i).Height = 20
            拡張子名(i).AutoSize = False
            拡張子名(i).BorderStyle = BorderStyle.FixedSingle
            拡張子名(i).BackColor = Color.Khaki
            拡張子名(i).Font = New Font("Arial", 9.0!, FontStyle.Bold)
            拡張子名(i).Text = 拡張子リスト(i)
            拡張子名(i).TextAlign = ContentAlignment.MiddleLeft
            Me.Controls.Add(拡張子名(i))
            Panel1.Controls.Add(拡張子名(i))
            posy = posy + 24
        Next i

        ReDim エミュレータＥＸＥ名(19)
        posx = 220
        posy = 0
        ' Each box starts with the INI value for its extension, or empty when the key is missing,
        ' and keeps that value in Tag so saving can tell which rows were edited.
        For i = 0 To 18
            エミュレータＥＸＥ名(i) = New TextBox
            エミュレータＥＸＥ名(i).Name = "パレットNO" & Format(i, "_00")
            エミュレータＥＸＥ名(i).Left = 0 + posx
            エミュレータＥＸＥ名(i).Top = 20 + posy
            エミュレータＥＸＥ名(i).Width = 400
            エミュレータＥＸＥ名(i).Height = 20
            エミュレータＥＸＥ名(i).AutoSize = False
            エミュレータＥＸＥ名(i).BorderStyle = BorderStyle.FixedSingle
            エミュレータＥＸＥ名(i).BackColor = Color.Khaki
            エミュレータＥＸＥ名(i).Font = New Font("Arial", 9.0!, FontStyle.Bold)
            ファイル名 = GetIni("emu", 拡張子リスト(i), "", iniファイル名)

            エミュレータＥＸＥ名(i).Text = ファイル名
            エミュレータＥＸＥ名(i).Tag = ファイル名
            エミュレータＥＸＥ名(i).TextAlign = HorizontalAlignment.Left
            エミュレータＥＸＥ名(i).AllowDrop = True
            Me.Controls.Add(エミュレータＥＸＥ名(i))
            Panel1.Controls.Add(エミュレータＥＸＥ名(i))
            ' Every path box accepts drops, and the enter handler lets a drop through only when
            ' the data is a file list.
            AddHandler エミュレータＥＸＥ名(i).DragEnter, AddressOf エミュレータＥＸＥ名_DragEnter
            AddHandler エミュレータＥＸＥ名(i).DragDrop, AddressOf エミュレータＥＸＥ名_Dragdrop
            posy = posy + 24
        Next i


        ReDim 参照ボタン(19)
        posx = 620
        posy = 0
        For i = 0 To 18
            参照ボタン(i) = New Button
            参照ボタン(i).Name = "パレットNO" & Format(i, "_00")
            参照ボタン(i).Left = 0 + posx
            参照ボタン(i).Top = 20 + posy
            参照ボタン(i).Width = 60
            参照ボタン(i).Height = 20
            参照ボタン(i).AutoSize = False
            Me.参照ボタン(i).BackColor = Color.Khaki
            Me.参照ボタン(i).Font = New Font("Arial", 8.0!, FontStyle.Bold)
            参照ボタン(i).Text = "参照"
            参照ボタン(i).TextAlign = ContentAlignment.MiddleCenter
            Me.Controls.Add(参照ボタン(i))
            Panel1.Controls.Add(参照ボタン(i))
            AddHandler 参照ボタン(i).Click, AddressOf 参照ボタン_Click
            posy = posy + 24
        Next i
    End Sub


    Private Sub エミュレータＥＸＥ名_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)


        Dim 組み込むファイル名無 As String = ""

        '値の取得
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without this the effect stays None, so DragDrop is not raised for text or other
            ' data.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub エミュレータＥＸＥ名_Dragdrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '渡されるファイル名、１ファイルとは限らない
        '１ファイルならＤａｔａは１次元配列になる
        Dim i As Integer
        Dim 組み込むファイル名無 As String = ""

        Dim 組み込むファイル名複 As Object = e.Data.GetData(DataFormats.FileDrop)
        組み込むファイル名無 = 組み込むファイル名複(0)
        ' Only the first dropped path is used, and a dropped folder also fails File.Exists and
        ' gets the message.
        If File.Exists(組み込むファイル名無) = False Then
            MsgBox("ファイルを選んでください")
        Else
            ' Mid$ from length - 1 takes the last two characters, so "パレットNO_07" yields 7 and the
            ' path goes into that row's box.
            i = Integer.Parse(Microsoft.VisualBasic.Mid$(sender.name, sender.name.length - 1, 2))
            エミュレータＥＸＥ名(i).Text = 組み込むファイル名無
        End If

    End Sub

    Private Sub 参照ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '受け取った番号はコントロール個別に必要
        Dim i As Integer
        Dim fd As New OpenFileDialog()
        fd.FileName = "default.exe"
        fd.Filter = "実行ファイル(*.exe;*.exe)|*.exe;*.exe"
        fd.FilterIndex = 1
        fd.Title = "開くファイルを選択してください"
        fd.RestoreDirectory = True
        ' Together with CheckPathExists this makes the dialog refuse a typed name that does not
        ' exist, so OK returns an existing file.
        fd.CheckFileExists = True
        fd.CheckPathExists = True

        If fd.ShowDialog() = DialogResult.OK Then
            i = Integer.Parse(Microsoft.VisualBasic.Mid$(sender.name, sender.name.length - 1, 2))
            エミュレータＥＸＥ名(i).Text = fd.FileName
        End If
        ' Each click builds a new dialog, which is disposed whether the user chose OK or
        ' cancelled.
        fd.Dispose()

    End Sub

    Private Sub 保存ボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ボタン.Click
        Dim cnt As Integer = 0
        Dim エラー As Integer
        ' An empty box skips the existence check; it is written as an empty value only if it
        ' differs from what was loaded.
        For i = 0 To 18
            ファイル名 = エミュレータＥＸＥ名(i).Text
            If ファイル名 = "" Then
            Else
                If (File.Exists(ファイル名) = False) Then
                    ' A missing file clears the box and sets エラー, which only chooses the closing
                    ' message; the row is then handled below as an empty entry.
                    MsgBox("「" & ファイル名 & "」のファイルが見つかりません")
                    ファイル名 = ""
                    エミュレータＥＸＥ名(i).Text = ""
                    エラー = 1
                End If
            End If
            ' Every row is written, even after an error, but a row left as it was loaded does not
            ' undo a change that an earlier row sharing its key (SMS, SG, ROM) has just written.
            If ファイル名 <> エミュレータＥＸＥ名(i).Tag Or GetIni("emu", 拡張子リスト(i), "", iniファイル名) = エミュレータＥＸＥ名(i).Tag Then
                ' For example, rows 7 and 8 both loaded "a" for SMS and row 7 now holds "b". Row 7
                ' writes "b". Row 8 is unchanged, and the INI no longer matches its Tag, so row 8
                ' is skipped and "b" stays.
                PutIni("emu", 拡張子リスト(i), ファイル名, iniファイル名)
                エミュレータＥＸＥ名(i).Tag = ファイル名
            End If
        Next i
        If エラー = 0 Then
            MsgBox("ゲーム・エミュレータの設定が完了しました")
        Else
            MsgBox("エラーの為に保存できません")
        End If
    End Sub


End Class
