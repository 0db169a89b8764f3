''' <summary>
''' Edits the MP3 output settings: on load, four drop-down menus are filled from fixed tables and
''' set to positions held in shared variables such as mp3_out_rate, and a checkbox shows the VBR
''' switch. OK checks the minimum and maximum rates, copies the chosen positions back into those
''' variables, writes each to pasofami.ini in the executable's folder through PutIni, and closes.
''' Cancel closes without changing anything. The stored settings are list positions, not bit rates.
''' </summary>
Public Class ＭＰ３設定
#Region "定数定義"
    ''' <summary>
    ''' The main rate setting is a position in this table; for example, index 4 is 128.
    ''' </summary>
    Private ReadOnly ＭＰ３出力レートテーブル() As Integer = {64, 80, 96, 112, 128, 160, 192, 224, 256, 320}
    ''' <summary>
    ''' The minimum and maximum menus share this ascending table, so their indexes can be compared
    ''' directly.
    ''' </summary>
    Private ReadOnly ＭＰ３出力ビットレートテーブル() As Integer = {32, 40, 48, 56, 64, 80, _
                                                                   96, 112, 128, 160, 192, 224, _
                                                                   256, 320}
    ''' <summary>
    ''' The saved quality is a position in this list, where index 0 gives the highest quality.
    ''' </summary>
    Private ReadOnly ＭＰ３ＶＢＲクオリティテーブル() As String = {"音質最大 /圧縮最低", _
                                                    "音質ﾚﾍﾞﾙ8/圧縮ﾚﾍﾞﾙ1", _
                                                    "音質ﾚﾍﾞﾙ7/圧縮ﾚﾍﾞﾙ2", _
                                                    "音質ﾚﾍﾞﾙ6/圧縮ﾚﾍﾞﾙ3", _
                                                    "音質ﾚﾍﾞﾙ5/圧縮ﾚﾍﾞﾙ4", _
                                                    "音質ﾚﾍﾞﾙ4/圧縮ﾚﾍﾞﾙ5", _
                                                    "音質ﾚﾍﾞﾙ3/圧縮ﾚﾍﾞﾙ6", _
                                                    "音質ﾚﾍﾞﾙ2/圧縮ﾚﾍﾞﾙ7", _
                                                    "音質ﾚﾍﾞﾙ1/圧縮ﾚﾍﾞﾙ8", _
                                                    "音質最低 /圧縮最大"}
#End Region

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Each menu is filled before its SelectedIndex is set, because a stored index outside the
    ''' filled list throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub MP3設定_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォーム上コントロールの初期化
        CheckBox1.Checked = CBool(mp3_out_vbr_sw) '出力VBRチェックボックス
        For i As Integer = 0 To (ＭＰ３出力レートテーブル.Length - 1)  '出力ビットレート
            出力ビットレートメニュー.Items.Add(CType(ＭＰ３出力レートテーブル(i), String) + " ビット/秒")
        Next
        出力ビットレートメニュー.SelectedIndex = mp3_out_rate
        For i As Integer = 0 To (ＭＰ３出力ビットレートテーブル.Length - 1)  '出力最小ビットレート
            出力最小ビットレートメニュー.Items.Add(CType(ＭＰ３出力ビットレートテーブル(i), String) + " ビット/秒")
        Next
        出力最小ビットレートメニュー.SelectedIndex = mp3_out_min_rate
        For i As Integer = 0 To (ＭＰ３出力ビットレートテーブル.Length - 1)  '出力最大ビットレート
            出力最大ビットレートメニュー.Items.Add(CType(ＭＰ３出力ビットレートテーブル(i), String) + " ビット/秒")
        Next
        出力最大ビットレートメニュー.SelectedIndex = mp3_out_max_rate
        For i As Integer = 0 To (ＭＰ３ＶＢＲクオリティテーブル.Length - 1)  'VBRクオリティ
            VBRクオリティメニュー.Items.Add(ＭＰ３ＶＢＲクオリティテーブル(i))
        Next
        VBRクオリティメニュー.SelectedIndex = mp3_out_quality
    End Sub


    Private Sub ＯＫボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＯＫボタン.Click
        ' The check runs only when VBR is on. For example, a minimum of index 8 (128) against a
        ' maximum of index 5 (80) shows the message, and the dialog stays open with nothing saved.
        If CheckBox1.Checked And 出力最小ビットレートメニュー.SelectedIndex > 出力最大ビットレートメニュー.SelectedIndex Then
            MsgBox("最低ビットレートが最大ビットレートより大きいので変更下さい")
            Exit Sub
        End If

        mp3_out_rate = 出力ビットレートメニュー.SelectedIndex
        mp3_out_min_rate = 出力最小ビットレートメニュー.SelectedIndex
        mp3_out_max_rate = 出力最大ビットレートメニュー.SelectedIndex
        mp3_out_quality = VBRクオリティメニュー.SelectedIndex
        If CheckBox1.Checked = True Then
            mp3_out_vbr_sw = 1
        Else
            mp3_out_vbr_sw = 0
        End If
        ' The values are written only after the shared variables are updated, each as a string key
        ' in the pasofami_win section.
        PutIni("pasofami_win", "mp3_out_rate", CStr(mp3_out_rate), 実行パス名 & "\pasofami.ini")
        PutIni("pasofami_win", "mp3_out_min_rate", CStr(mp3_out_min_rate), 実行パス名 & "\pasofami.ini")
        PutIni("pasofami_win", "mp3_out_max_rate", CStr(mp3_out_max_rate), 実行パス名 & "\pasofami.ini")
        PutIni("pasofami_win", "mp3_out_quality", CStr(mp3_out_quality), 実行パス名 & "\pasofami.ini")
        PutIni("pasofami_win", "mp3_out_vbr_sw", CStr(mp3_out_vbr_sw), 実行パス名 & "\pasofami.ini")
        Close()
    End Sub

    ''' <summary>
    ''' The shared variables and the ini file stay untouched.
    ''' </summary>
    Private Sub キャンセルボタン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles キャンセルボタン.Click
        Close()
    End Sub
End Class
