''' <summary>
''' Declares the gogo_VB.dll encoder calls and the kernel32 INI calls, plus settings shared with
''' ListViewItemComparer and helper routines. GOGO_RTN runs one WAV to MP3 conversion in a fixed
''' order: initialize, set file names and options, detect the configuration, call processFrame until
''' it returns a non-zero code, then close and end the coder. When mp3_out_vbr_sw is -1, the
''' mp3_out_* globals override the default encoding settings. The remaining routines read and write
''' INI values, colour alternate ListView rows, append timestamped lines to a log, hand out slots
''' from 起動リスト, and test whether a file is locked.
''' </summary>
Module Module1
    Public Declare Function MPGE_initializeWork Lib "gogo_VB.dll" Alias "MPGE_initializeWorkVB" () As Integer
    Public Declare Function MPGE_getVersion Lib "gogo_VB.dll" Alias "MPGE_getVersionVB" (ByRef vercode As Long, ByVal verstring As String) As Integer
    Public Declare Function MPGE_setConfigureStrings Lib "gogo_VB.dll" Alias "MPGE_setConfigureVB" (ByVal mode As Integer, ByVal dwPara1 As Integer, ByVal dwPara2 As String) As Integer
    Public Declare Function MPGE_setConfigureInteger Lib "gogo_VB.dll" Alias "MPGE_setConfigureVB" (ByVal mode As Integer, ByVal dwPara1 As Integer, ByVal dwPara2 As Integer) As Integer

    Public Declare Function MPGE_getConfigure Lib "gogo_VB.dll" Alias "MPGE_getConfigureVB" (ByVal mode As Integer, ByRef dwParam As Integer) As Integer
    Public Declare Function MPGE_getConfigureStrings Lib "gogo_VB.dll" Alias "MPGE_getConfigureVB" (ByVal mode As Integer, ByVal dwParam As String) As Integer

    Public Declare Function MPGE_detectConfigure Lib "gogo_VB.dll" Alias "MPGE_detectConfigureVB" () As Integer
    Public Declare Function MPGE_processFrame Lib "gogo_VB.dll" Alias "MPGE_processFrameVB" () As Integer
    Public Declare Function MPGE_closeCoder Lib "gogo_VB.dll" Alias "MPGE_closeCoderVB" () As Integer
    Public Declare Function MPGE_endCoder Lib "gogo_VB.dll" Alias "MPGE_endCoderVB" () As Integer

    Public Declare Function MPGE_getUnitStates Lib "gogo_VB.dll" Alias "MPGE_getUnitStatesVB" (ByRef nUnitCode As Integer) As Integer

    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ' INIファイル読み込み用
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Read by ListViewItemComparer: 0 sorts ascending and any other value descending. For
    ''' テキストアライン, 0 means a plain text compare and any other value means length first.
    ''' </summary>
    Public 比較方法 As String
    Public テキストアライン As Integer
    Public 初期化完了スイッチ As Integer
    Public Const ME_NOERR = 0
    Public Const ME_EMPTYSTREAM = 1
    Public Const ME_HALTED = 2
    Public Const ME_INTERNALERROR = 10
    Public Const ME_PARAMERROR = 11
    Public Const ME_NOFPU = 12
    Public Const ME_INFILE_NOFOUND = 13
    Public Const ME_OUTFILE_NOFOUND = 14
    Public Const ME_FREQERROR = 15
    Public Const ME_BITRATEERROR = 16
    Public Const ME_WAVETYPE_ERR = 17
    Public Const ME_CANNOT_SEEK = 18
    Public Const ME_BITRATE_ERR = 19
    Public Const ME_BADMODEORLAYER = 20
    Public Const ME_NOMEMORY = 21
    Public Const ME_CANNOT_SET_SCOPE = 22
    Public Const ME_CANNOT_CREATE_THREAD = 23
    Public Const ME_WRITEERROR = 24
    Public Const MC_INPUTFILE = 1
    Public Const MC_INPDEV_FILE = 0
    Public Const MC_INPDEV_STDIO = 1
    Public Const MC_INPDEV_USERFUNC = 2
    Public Const MC_EMPHASIS = 17
    Public Const MC_EMP_5015MS = 1
    Public Const MC_VBRBITRATE = 30
    Public Const MC_OUTPUTFILE = 2
    Public Const MC_OUTDEV_FILE = 0
    Public Const MC_OUTDEV_STDOUT = 1
    Public Const MC_OUTDEV_USERFUNC = 2
    Public Const MC_OUTDEV_USERFUNC_WITHVBRTAG = 3
    Public Const MC_ENCODEMODE = 3
    Public Const MC_MODE_MONO = 0
    Public Const MC_MODE_STEREO = 1
    Public Const MC_MODE_JOINT = 2
    Public Const MC_MODE_MSSTEREO = 3
    Public Const MC_MODE_DUALCHANNEL = 4
    Public Const MC_BITRATE = 4
    Public Const MC_OUTFREQ = 6
    Public Const MG_COUNT_FRAME = 15
    Public Const MC_VBR = 18 'Variable bitrate
    Public Const MG_INPUTFILE = 1      'for MPGE_getConfigure
    Public Const MG_OUTPUTFILE = 2
    Public Const MG_ENCODEMODE = 3
    Public Const MG_BITRATE = 4
    ''' <summary>
    ''' While this is 0, the next ログ出力 call truncates the log file.
    ''' </summary>
    Public ログファイル初期ＳＷ As Integer
    ''' <summary>
    ''' Only 実行パス名 is a String; the mp3_out_* names are Integers, read by GOGO_RTN only when
    ''' mp3_out_vbr_sw is -1 (VB True).
    ''' </summary>
    Public 実行パス名 As String, mp3_out_vbr_sw, mp3_out_rate, mp3_out_min_rate, mp3_out_max_rate, mp3_out_quality As Integer
    ''' <summary>
    ''' The upper bound is 256, so the array holds 257 bytes; 起動リスト取得 scans indexes 0 to 255, and 1
    ''' marks a slot as taken.
    ''' </summary>
    Public 起動リスト(256) As Byte

    Public Function GetIni(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Try
            'INIファイルから文字列を取り込む際はGetPrivateProfileStringを使う。読み込み先は変数Paramだ
            Dim Param As String
            ' The API writes the value and a null terminator into this 255-space buffer. For the
            ' value "abc", InStr finds the null at position 4, so Left keeps 3 characters.
            Param = Space(255)
            GetPrivateProfileString(ApName, KeyName, Defaults, Param, Len(Param), Filename)
            GetIni = Left(Param, InStr(Param, ControlChars.NullChar) - 1)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Function

    Public Sub PutIni(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        Try
            'INIファイルに文字列を書き込む際はWritePrivateProfileStringを使う
            WritePrivateProfileString(ApName, KeyName, Param, Filename)
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Even-indexed rows set color1 on the item only. Odd rows, such as index 3, set color2 on the
    ''' item and on every subitem.
    ''' </summary>
    Public Sub リストビュー２色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)
        'ItemsコレクションからListViewItemを1つずつ取得する
        'リストビューの各行の背景色を設定する。
        '1行目の背景色を白にする
        '2行目の背景色を灰色にする
        '3行目の背景色を白にする
        '4行目の背景色を灰色にする
        Dim i As System.Windows.Forms.ListViewItem
        For Each i In lv.Items
            If (i.Index Mod 2 = 0) Then
                i.BackColor = color1
            Else
                i.BackColor = color2
                'また、SubItemsコレクションからListViewSubItemを1つずつ取得する
                Dim si As System.Windows.Forms.ListViewItem.ListViewSubItem
                For Each si In i.SubItems
                    'サブアイテムにも設定する
                    si.BackColor = i.BackColor
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same body as リストビュー２色設定.
    ''' </summary>
    Public Sub リストビュー１色設定(ByVal lv As ListView, ByVal color1 As Color, ByVal color2 As Color)
        'ItemsコレクションからListViewItemを1つずつ取得する
        Dim i As System.Windows.Forms.ListViewItem
        For Each i In lv.Items
            If (i.Index Mod 2 = 0) Then
                i.BackColor = color1
            Else
                i.BackColor = color2
                Dim si As System.Windows.Forms.ListViewItem.ListViewSubItem
                For Each si In i.SubItems
                    'サブアイテムにも設定する
                    si.BackColor = i.BackColor
                Next
            End If
        Next
    End Sub


    Public Sub ログ出力(ByVal メッセージ As String)
        ' The timestamp includes hundredths of a second, followed by a space before the message.
        Dim 日時 As String = Format(Now, "yyyy/MM/dd-HH:mm:ss:ff ")
        Dim fp As System.IO.StreamWriter     'ログファイルポインタ
        Dim ログファイル As String = System.Windows.Forms.Application.StartupPath & "\ログ.TXT"

        ' The first call in the process overwrites the log, and later calls append to it. The file
        ' is opened and closed on each call.
        If ログファイル初期ＳＷ = 0 Then
            fp = New System.IO.StreamWriter(ログファイル, False, System.Text.Encoding.Default)
            ログファイル初期ＳＷ = 1
        Else
            fp = New System.IO.StreamWriter(ログファイル, True, System.Text.Encoding.Default)
        End If
        ' An empty message writes a blank line without a timestamp.
        If メッセージ = "" Then
            fp.WriteLine()
        Else
            fp.WriteLine(日時 & メッセージ)
        End If
        fp.Close()
    End Sub

    ''' <summary>
    ''' Returns 0 on success or when the stream ends normally. It returns 1 if initialization or
    ''' configuration detection fails, and otherwise the last encoder code.
    ''' </summary>
    Public Function GOGO_RTN(ByVal wav_nam As String, ByVal mp3_nam As String) As Integer
        Dim rc As Integer
        Dim cnt, endc As Long
        Dim mnor2 As Long
        Dim endf As Long
        ' Space-filled buffers let the native calls write strings back into them.
        Dim wavn As String = Space(260)
        Dim mp3n As String = Space(260)
        Dim verstr As String = Space(260)
        ' With Resume Next, a failing call does not raise an error; execution continues at the
        ' next line, and rc keeps whatever value it already had.
        On Error Resume Next '例外を使わないため
        rc = MPGE_getVersion(mnor2, verstr)

        '一応変換の準備メソッド初期化を実行
        rc = ME_INTERNALERROR
        rc = MPGE_initializeWork()
        If rc <> ME_NOERR Then
            MsgBox(rc & "でJvtclameラッパーの初期化でエラー")
            GOGO_RTN = 1
            Exit Function
        End If

        ' The ByRef Integer parameter needs an Integer variable, so the Long value passes through
        ' this temporary.
        Dim オプション仮変数 As Integer : オプション仮変数 = endf
        rc = MPGE_getUnitStates(オプション仮変数)
        endf = オプション仮変数
        If rc <> ME_NOERR Then
            MsgBox(rc & "Jvtclameラッパーのオプション初期化でエラー")
        End If


        '一応今度は入力ファイル名をセットする。INIファイルがでてきたらそっちから抜き出す
        wavn = wav_nam
        mp3n = mp3_nam
        ' Modes 1 and 2 are the values of MC_INPUTFILE and MC_OUTPUTFILE.
        rc = MPGE_setConfigureStrings(1, 0, wavn)
        rc = MPGE_setConfigureStrings(2, 0, mp3n)

        '一応今度は出力サンプリングレートをセットする。
        rc = MPGE_setConfigureInteger(6, 44100, 0)
        rc = MPGE_setConfigureInteger(3, 0, 0)
        'LameのMinビットレートを動画用に高めに320にセットしてみる。
        rc = MPGE_setConfigureInteger(4, 320, 0)
        ' The value 1 equals MC_EMP_5015MS.
        rc = MPGE_setConfigureInteger(MC_EMPHASIS, 1, 0)
        If mp3_out_vbr_sw = -1 Then
            rc = MPGE_setConfigureInteger(MC_BITRATE, mp3_out_rate, 0)
            ' The minimum and maximum VBR bitrates are passed together as the two parameters.
            rc = MPGE_setConfigureInteger(MC_VBRBITRATE, mp3_out_min_rate, mp3_out_max_rate)
            rc = MPGE_setConfigureInteger(MC_VBR, mp3_out_quality, 0)
        End If


        '一応準備にとりかかる
        rc = MPGE_detectConfigure()
        If rc <> ME_NOERR Then
            MsgBox("解析エラーが発生しました エラーコード= " & CStr(rc) & "「" & wav_nam & "」", MsgBoxStyle.Exclamation)
            MPGE_closeCoder()
            MPGE_endCoder()
            GOGO_RTN = 1
            Exit Function
        End If

        ' Reads the resolved input and output names back into the buffers.
        rc = MPGE_getConfigureStrings(1, wavn)

        rc = MPGE_getConfigureStrings(2, mp3n)

        'ここでさあ変換だ！
        cnt = 0
        オプション仮変数 = endc
        ' The frame count goes into endc, while cnt counts every processFrame call, including the
        ' last one.
        MPGE_getConfigure(MG_COUNT_FRAME, オプション仮変数)
        endc = オプション仮変数
        ' Runs until the first non-zero code; ME_EMPTYSTREAM (1) means the whole input was
        ' consumed.
        Do
            ' Reset before each frame so that an error skipped by Resume Next stops the loop.
            rc = ME_INTERNALERROR
            rc = MPGE_processFrame()
            cnt = cnt + 1
        Loop While rc = ME_NOERR

        ' The coder is shut down in both cases, before the result code is examined.
        MPGE_closeCoder()
        MPGE_endCoder()

        If rc = ME_EMPTYSTREAM Then
            GOGO_RTN = 0
            Exit Function
        End If

        ' These two cases show a message and then still return the code, 13 or 14.
        If rc = ME_INFILE_NOFOUND Then
            MsgBox("入力ファイル「" & wav_nam & "」を開けませんでした", 48)
        End If

        If rc = ME_OUTFILE_NOFOUND Then
            MsgBox("出力ファイル「" & mp3_nam & "」　を開けませんでした", 48)
        End If


        ' Every other non-zero code is returned unchanged; for example, ME_WRITEERROR returns 24.
        If rc = ME_NOERR Then
            '成功
            GOGO_RTN = 0
        Else
            '失敗
            GOGO_RTN = rc
        End If
        Exit Function

    End Function
    ''' <summary>
    ''' Marks the first free slot as 1 and returns its index. If all 256 slots are taken, the loop
    ''' ends without a Return, so the function gives 0.
    ''' </summary>
    Public Function 起動リスト取得() As Integer
        Dim fnum As Integer = 0
        For fnum = 0 To 255
            If 起動リスト(fnum) = 0 Then
                起動リスト(fnum) = 1
                Return fnum
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns False for a missing file. Otherwise it renames the file to name.BK and back,
    ''' returning True if either rename throws.
    ''' </summary>
    Private Function CheckFileUsing(ByVal vstrFilePath As String) As Boolean
        Dim FileInfo As System.IO.FileInfo = New System.IO.FileInfo(vstrFilePath)
        Dim FileName As String = FileInfo.Name
        If FileInfo.Exists = False Then
            Return False
        Else
            Try
                ' ファイル名を変更してファイルが使用中かチェックする
                FileInfo.MoveTo(System.IO.Path.Combine(FileInfo.DirectoryName, FileInfo.Name & ".BK"))
                '名前を元に戻す
                FileInfo.MoveTo(System.IO.Path.Combine(FileInfo.DirectoryName, FileName))
                Return False
            Catch ex As Exception
                Return True
            End Try
        End If
    End Function

End Module
