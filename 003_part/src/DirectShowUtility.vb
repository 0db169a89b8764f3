' Wraps a DirectShow filter graph COM object for .NET code, with CoCreateInstance and
' ReleaseInstance creating and freeing COM objects from a CLSID string. FilterGraphManager keeps
' one graph object in a field, creates it on first access and casts that same object to each
' DirectShow interface it exposes. Return codes go through the inherited CheckHRESULT, which
' records every code in LastException and throws a DirectShowException only for failures.
' OpenFile, or the file-name constructor, must run before playback or layout does anything useful.
' SetParentWindow with AutoResize keeps the video sized to a control as it resizes.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports ライブラリ管理.DirectShowDefine

Public Module DirectShowUtility
    ''' <summary>
    ''' インスタンスを生成し返す
    ''' </summary>
    ''' <returns>オブジェクト</returns>
    Public Function CoCreateInstance(ByVal CLSIDString As String) As Object
        ' Obj starts as Nothing and is returned only after CreateInstance succeeds; on failure the
        ' Catch block rethrows instead of returning it.
        Dim Obj = Nothing
        ' The Guid constructor throws on a malformed string, and Activator.CreateInstance throws
        ' when the class cannot be created; both paths reach the Catch.
        Try
            '構文を解釈し、解釈した情報を含む Guid オブジェクトを返す
            Dim g As New Guid(CLSIDString)
            'COMオブジェクトに該当する型を返す
            Dim T As Type = type.GetTypeFromCLSID(g)
            'その型のインスタンスを生成
            Obj = Activator.CreateInstance(T)
            Return Obj
        Catch ex As Exception
            'インスタンスを作成できません場合
            Trace.WriteLine("インスタンスを作成できません。- " & CLSIDString)
            ' A bare Throw rethrows the original exception with its stack trace after the CLSID is
            ' logged, so callers still see the real cause.
            Throw
        End Try

    End Function
    ''' <summary>
    ''' ByRef lets the method clear the caller's own variable, so after the call the caller's field
    ''' is Nothing and a second call returns at the first check instead of releasing again.
    ''' </summary>
    Public Sub ReleaseInstance(ByRef Obj As Object)
        If Obj Is Nothing Then Exit Sub
        ' Decrements the runtime callable wrapper's reference count; the underlying COM object is
        ' freed once no wrapper holds it.
        Marshal.ReleaseComObject(Obj)
        Obj = Nothing
    End Sub

    ''' <summary>
    ''' DirectShow インターフェイスをラップして .NET Framework で使いやすくしたクラス
    ''' </summary>
    Public Class FilterGraphManager
        Inherits DirectShowExceptionMaker
        Implements IDisposable
        'フィルタグラフマネージャのインスタンス
        Protected mFilterGraph As Object
        '親コントロール
        Protected WithEvents mParentControl As Control
        '映像調節方法
        Protected mAdjustType As AdjustTypeValue = AdjustTypeValue.KeepAspectRate


        '/// <summary>
        '/// コンストラクタ
        '/// </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        '/// <summary>
        '/// コンストラクタ
        '/// </summary>
        '/// <param name="Filename">ファイル名</param>
        Public Sub New(ByVal Filename As String)
            MyBase.New()
            ' If OpenFile throws, Destroy releases the partly built graph before the exception is
            ' rethrown, so a failed construction leaves no graph held by the instance.
            Try
                OpenFile(Filename)
            Catch
                Destroy()
                Throw
            End Try
        End Sub
        '/// <summary>
        '/// デストラクタ
        '/// </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Clearing the WithEvents field first detaches the Resize handler, so a later resize
            ' of that control no longer calls AdjustVideoSize on a released graph.
            mParentControl = Nothing
            ' Destroy leaves mFilterGraph as Nothing; any later access to FilterGraph would create
            ' a new graph rather than fail.
            Destroy()
            System.GC.SuppressFinalize(Me)
        End Sub

        '/// <summary>
        '/// フィルタ グラフ マネージャのインスタンスを生成する
        '/// </summary>
        Public Sub Initialize()
            ' Releasing any existing graph first makes Initialize a reset: each call, including
            ' the one in OpenFile, starts from a new empty graph.
            Destroy()
            Try
                ' The cast to IFilterGraph checks that the created object exposes that interface;
                ' a creation failure and a cast failure are both caught below.
                mFilterGraph = CType(CoCreateInstance(GUIDString.CLSID_FilterGraph), IFilterGraph)
            Catch ex As Exception
                mFilterGraph = Nothing
            End Try

            ' Every failure, whatever its cause, is reported as this one generic exception; the
            ' original cause shows only in the trace that CoCreateInstance writes when creation
            ' itself fails.
            If mFilterGraph Is Nothing Then
                Throw New Exception("フィルタグラフマネージャのインスタンスを作成できません。")
            End If
        End Sub
        '/// <summary>
        '/// インスタンスを解放する
        '/// </summary>
        Public Sub Destroy()
            ' ReleaseInstance sets the field to Nothing, so Destroy can run repeatedly, for
            ' example from the failing constructor and then from Dispose.
            ReleaseInstance(mFilterGraph)
        End Sub

        '/// <summary>
        '/// フィルタグラフマネージャ
        '/// </summary>
        Public ReadOnly Property FilterGraph() As Object
            Get
                ' The first access to this property, or to any interface property below, creates
                ' the graph, so they get Nothing here only if Initialize throws.
                If mFilterGraph Is Nothing Then Initialize()
                Return mFilterGraph
            End Get
        End Property
        '/// <summary>
        '/// グラフ ビルダ インターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IGraphBuilder() As DirectShowDefine.IGraphBuilder
            Get
                ' Every interface property casts the same COM object, and for a COM wrapper the
                ' cast asks the object for that interface. IGraphBuilder, IMediaControl and
                ' IMediaPosition let a failed cast throw, while IBasicVideo2, IBasicAudio and
                ' IVideoWindow catch it and return Nothing.
                Return CType(FilterGraph, DirectShowDefine.IGraphBuilder)
            End Get
        End Property
        '/// <summary>
        '/// メディア コントロール インターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IMediaControl() As DirectShowDefine.IMediaControl
            Get
                Return CType(FilterGraph, DirectShowDefine.IMediaControl)
            End Get
        End Property
        '/// <summary>
        '/// メディア ポジション インターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IMediaPosition() As DirectShowDefine.IMediaPosition
            Get
                Return CType(FilterGraph, DirectShowDefine.IMediaPosition)
            End Get
        End Property
        '/// <summary>
        '/// ビデオ出力関連の基本機能インターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IBasicVideo2() As DirectShowDefine.IBasicVideo2
            Get
                Try
                    ' Returning Nothing lets VideoSize report 0x0 instead of throwing when the
                    ' graph lacks this interface.
                    Return CType(FilterGraph, DirectShowDefine.IBasicVideo2)
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property
        '/// <summary>
        '/// オーディオ関連のインターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IBasicAudio() As DirectShowDefine.IBasicAudio
            Get
                Try
                    ' Callers get Nothing rather than an exception when the cast fails, and must
                    ' check for it.
                    Return CType(FilterGraph, DirectShowDefine.IBasicAudio)
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property
        '/// <summary>
        '/// ビデオ ウィンドウのインターフェイスを返す
        '/// </summary>
        Public ReadOnly Property IVideoWindow() As DirectShowDefine.IVideoWindow
            Get
                Try
                    'オーナーウィンドウの設定がまだなら失敗する
                    Dim vw = CType(FilterGraph, DirectShowDefine.IVideoWindow)
                    Dim ownerHandle As IntPtr = IntPtr.Zero
                    ' Only E_NOINTERFACE from get_Owner turns the result into Nothing; any other
                    ' return code still returns vw, and ownerHandle itself is not used afterwards.
                    If vw.get_Owner(ownerHandle) = DirectShowDefine.DirectShowHRESULT.E_NOINTERFACE Then
                        vw = Nothing
                    End If
                    Return vw
                Catch ex As Exception
                    ' Exceptions from the cast or the call, including a failure to create the
                    ' graph, also yield Nothing, and SetParentWindow then does nothing.
                    Return Nothing
                End Try
            End Get
        End Property

        '/// <summary>
        '/// 再生する
        '/// </summary>
        Public Sub Play()
            ' Each control call goes through IMediaControl, which creates the graph on demand if
            ' none exists; without OpenFile that graph is empty.
            IMediaControl.Run()
        End Sub
        '/// <summary>
        '/// 再生を停止する
        '/// </summary>
        Public Sub [Stop]()
            IMediaControl.Stop()
        End Sub
        '/// <summary>
        '/// 一時停止する
        '/// </summary>
        Public Sub Pause()
            IMediaControl.Pause()
        End Sub
        '/// <summary>
        '/// 準備ができたら停止する
        '/// </summary>
        Public Sub StopWhenReady()
            IMediaControl.StopWhenReady()
        End Sub

        '/// <summary>
        '/// 再生開始位置
        '/// </summary>
        Public Property CurrentPosition() As Double
            Get
                Try
                    Dim currentTime As Double
                    ' CheckHRESULT records the code and throws on failure; the Catch turns every
                    ' failure into 0, so a result of 0 does not tell a start position from an
                    ' error.
                    CheckHRESULT(IMediaPosition.get_CurrentPosition(currentTime))
                    Return currentTime
                Catch ex As Exception
                    Return 0
                End Try
            End Get
            Set(ByVal value As Double)
                Try
                    ' Errors are swallowed, so a rejected value just leaves the position
                    ' unchanged; when the failure was a return code, LastException holds it
                    ' because CheckHRESULT stores it before throwing.
                    CheckHRESULT(IMediaPosition.put_CurrentPosition(value))
                Catch ex As Exception
                End Try
            End Set
        End Property

        '/// <summary>
        '/// 再生時間
        '/// </summary>
        Public ReadOnly Property Duration() As Double
            Get
                Try
                    Dim durationValue As Double
                    Dim rt = IMediaPosition.get_Duration(durationValue)
                    ' E_NOTIMPL returns 0 before CheckHRESULT runs, so LastException keeps
                    ' whatever it held before; other failures pass through CheckHRESULT and also
                    ' end as 0.
                    If (rt = DirectShowDefine.DirectShowHRESULT.E_NOTIMPL) Then
                        Return 0
                    End If
                    CheckHRESULT(rt)
                    Return durationValue
                Catch ex As Exception
                    Return 0
                End Try
            End Get
        End Property

        ''' <summary>
        ''' Stop, Pause and Play are the values State casts straight from GetState's output; Busy is
        ''' the top bit, Integer.MinValue, so it can be Or'ed onto any of them, e.g. Busy Or Play =
        ''' &amp;H80000002.
        ''' </summary>
        Public Enum GraphState
            [Stop] = 0 ' 停止している状態
            Pause = 1 ' 一時停止している状態
            Play = 2 ' 再生している状態
            Unknown = &H100 '不明
            Busy = &H80000000 '変更中
        End Enum

        Public ReadOnly Property State() As GraphState
            Get
                Dim retState As GraphState = GraphState.Unknown
                Dim hr As DirectShowDefine.DirectShowHRESULT
                Dim stateValue As Integer
                ' A timeout of 0 makes GetState answer at once instead of waiting for a pending
                ' change to finish. The return code is not passed to CheckHRESULT, so a failure
                ' neither throws nor updates LastException.
                hr = CType(IMediaControl.GetState(0, stateValue), DirectShowDefine.DirectShowHRESULT)
                ' The cast always replaces the Unknown default with whatever integer GetState
                ' wrote.
                retState = CType(stateValue, GraphState)

                ' VFW_S_STATE_INTERMEDIATE is a success code DirectShow returns while a state
                ' change is still in progress. The Busy bit is added to the reported state, so
                ' callers should mask it off with State And Not GraphState.Busy before comparing
                ' with Stop, Pause or Play.
                If (hr = DirectShowDefine.DirectShowHRESULT.VFW_S_STATE_INTERMEDIATE) Then
                    retState = retState Or GraphState.Busy
                End If
                Return retState
            End Get
        End Property

        '/// <summary>
        '/// 映像の大きさを取得する
        '/// </summary>
        Public ReadOnly Property VideoSize() As Size
            Get
                ' The size stays 0x0 when IBasicVideo2 is Nothing; AdjustVideoSize treats that as
                ' empty and leaves the window alone.
                Dim sizeValue = New Size(0, 0)
                Dim vw = IBasicVideo2
                If Not (vw Is Nothing) Then
                    vw.get_SourceWidth(sizeValue.Width)
                    vw.get_SourceHeight(sizeValue.Height)
                End If
                Return sizeValue
            End Get
        End Property

        '/// <summary>
        '/// 映像の大きさの補正方法
        '/// </summary>
        Public Enum AdjustTypeValue

            '/// <summary>
            '/// 補正しない
            '/// </summary>
            NoAdjust

            '/// <summary>
            '/// 解像度を変えず表示領域の中央に表示
            '/// </summary>
            OriginalSize

            '/// <summary>
            '/// アスペクト比を調整して表示領域の中央に表示
            '/// </summary>
            KeepAspectRate

            '/// <summary>
            '/// 表示領域一杯に表示
            '/// </summary>
            Full
        End Enum


        '/// <summary>
        '/// デフォルトの値を取得または設定する
        '/// </summary>
        Public Property AdjustType() As AdjustTypeValue
            Get
                Return mAdjustType
            End Get
            Set(ByVal value As AdjustTypeValue)
                mAdjustType = value
                ' The new type is applied at once only when SetParentWindow attached a control
                ' with AutoResize; otherwise it is just stored for later automatic resizes.
                If Not (mParentControl Is Nothing) Then
                    AdjustVideoSize(mParentControl, mAdjustType)
                End If
            End Set
        End Property

        '/// <summary>
        '/// 描画先ウィンドウの設定
        '/// </summary>
        '/// <param name="ParentControl">親コントロール</param>
        Public Sub SetParentWindow( _
           ByVal ParentControl As Control, _
           ByVal AutoResize As Boolean _
           )
            ' Without a video window interface the call returns without changing anything, not
            ' even the current auto-resize control.
            Dim vw = IVideoWindow
            If (vw Is Nothing) Then
                Exit Sub
            End If

            ' Clearing the WithEvents field unhooks Resize from the previous control before the
            ' new owner is set, so at most one control drives layout; it is re-armed only when
            ' AutoResize is True.
            mParentControl = Nothing
            If (ParentControl Is Nothing) Then
                ' On detaching, these return codes are not checked, so this branch does not throw
                ' on a failed call.
                vw.put_Owner(IntPtr.Zero)
                vw.put_WindowStyle(&H16CF0000)
            Else
                ' Reading Handle creates the control's window if it does not exist yet. A failure
                ' from either call throws through CheckHRESULT and leaves mParentControl Nothing,
                ' so no resize handling is attached.
                CheckHRESULT(vw.put_Owner(ParentControl.Handle))
                CheckHRESULT(vw.put_WindowStyle(&H40000000))
                If (AutoResize) Then
                    mParentControl = ParentControl
                    ' Sizes the video once now; later sizes come from the Resize handler.
                    AdjustVideoSize(mParentControl, mAdjustType)
                End If
            End If
        End Sub
        ''' <summary>
        ''' Runs on every resize of the control saved by SetParentWindow and reapplies the current
        ''' AdjustType to the new client size.
        ''' </summary>
        Private Sub mParentControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles mParentControl.Resize
            AdjustVideoSize(mParentControl, mAdjustType)
        End Sub

        '/// <summary>
        '/// 映像の大きさを親コントロールに合わせる
        '/// </summary>
        '/// <param name="AdjustType">補正方法</param>
        Public Sub AdjustVideoSize(ByVal ParentControl As Control, ByVal AdjustType As AdjustTypeValue)


            Dim srcSize = VideoSize
            ' Size.IsEmpty is true only when both dimensions are 0, as VideoSize reports without a
            ' video interface; exiting leaves the video window where it is.
            If (srcSize.IsEmpty) Then
                Exit Sub
            End If
            Dim contetnsSize As Size
            Try
                ' A Nothing control throws here; the message is traced and the same exception is
                ' rethrown.
                contetnsSize = ParentControl.ClientSize
            Catch ex As Exception
                Trace.WriteLine("親ウィンドウのサイズを取得できません。")
                Throw
            End Try
            Dim viewRect As Rectangle
            Dim scale As Single
            ' viewRect is in the client coordinates of the owner control, and its Left and Top are
            ' passed to SetWindowPosition below.
            Select Case AdjustType
                Case DirectShowUtility.FilterGraphManager.AdjustTypeValue.NoAdjust
                    ' NoAdjust keeps the native size at the top-left corner; the control crops it
                    ' if the video is larger.
                    viewRect.X = 0
                    viewRect.Y = 0
                    viewRect.Width = srcSize.Width
                    viewRect.Height = srcSize.Height

                Case AdjustTypeValue.OriginalSize
                    ' The video is centred at its native size, and \ is integer division: an
                    ' 800x600 client with 640x480 video gives X=80, Y=60. A smaller client gives
                    ' negative offsets and the edges are cut off.
                    viewRect.X = CInt(contetnsSize.Width - srcSize.Width) \ 2
                    viewRect.Y = CInt(contetnsSize.Height - srcSize.Height) \ 2
                    viewRect.Width = srcSize.Width
                    viewRect.Height = srcSize.Height

                Case AdjustTypeValue.KeepAspectRate
                    ' The width is fitted first: 640x480 into 800x400 gives scale 1.25 and height
                    ' 600. That is too tall, so the branch below rescales by height: scale
                    ' 400/480, width CInt(533.3)=533, height 400.
                    scale = contetnsSize.Width / CSng(srcSize.Width)
                    viewRect.Width = contetnsSize.Width
                    viewRect.Height = CInt(srcSize.Height * scale)

                    If (viewRect.Height > contetnsSize.Height) Then
                        scale = contetnsSize.Height / CSng(srcSize.Height)
                        viewRect.Width = CInt(srcSize.Width * scale)
                        viewRect.Height = contetnsSize.Height
                    End If
                    ' This centres the fitted rectangle; in that example X=(800-533)\2=133 and
                    ' Y=0, leaving bars at the sides.
                    viewRect.X = CInt(contetnsSize.Width - viewRect.Width) \ 2
                    viewRect.Y = CInt(contetnsSize.Height - viewRect.Height) \ 2

                Case AdjustTypeValue.Full
                    ' Full stretches the video to the whole client area and ignores the aspect
                    ' ratio.
                    viewRect.X = 0
                    viewRect.Y = 0
                    viewRect.Width = contetnsSize.Width
                    viewRect.Height = contetnsSize.Height

            End Select

            ' IVideoWindow is read again here; a failing code from SetWindowPosition throws
            ' through CheckHRESULT.
            CheckHRESULT(IVideoWindow.SetWindowPosition(viewRect.Left, viewRect.Top, viewRect.Width, viewRect.Height))
        End Sub

        '/// <summary>
        '/// ファイルを読み込む
        '/// </summary>
        '/// <param name="Filename">ファイル名</param>
        Public Sub OpenFile(ByVal Filename As String)
            ' Initialize releases any previous graph, so opening a second file replaces the first
            ' graph; the owner window was set on the released graph, so SetParentWindow has to be
            ' called again.
            Initialize()
            ' RenderFile lets the graph choose and connect the filters needed to play the file; a
            ' failure code becomes a DirectShowException.
            CheckHRESULT(IGraphBuilder.RenderFile(Filename, ""))
        End Sub

    End Class

    ''' DirectShow の例外を処理するクラス
    Public Class DirectShowExceptionMaker
        ''' <summary>
        ''' Holds the exception built for the most recent code passed to CheckHRESULT, success codes
        ''' included; it is Nothing until the first check.
        ''' </summary>
        Protected mLastException As DirectShowException
        ''' 最後に発生した例外オブジェクトを返す
        Public ReadOnly Property LastException() As DirectShowException
            Get
                ' Before any check, a success exception is created and kept, so this property does
                ' not return Nothing.
                If (mLastException Is Nothing) Then
                    mLastException = New DirectShowException(DirectShowDefine.DirectShowHRESULT.S_OK)
                End If
                Return mLastException
            End Get
        End Property

        ''' エラーコードをチェックする
        Protected Sub CheckHRESULT(ByVal HResult As Integer)
            ' Converts plain Integer results to the enum overload, so both kinds of return value
            ' share one recording and throwing path.
            CheckHRESULT(CType(HResult, DirectShowDefine.DirectShowHRESULT))
        End Sub
        ''' エラーコードをチェックする
        Protected Sub CheckHRESULT(ByVal ErrCode As DirectShowDefine.DirectShowHRESULT)
            ' A new exception object is stored for every checked code, so LastException reflects
            ' the latest call, not the latest failure.
            mLastException = New DirectShowException(ErrCode)
            ' Codes with the top bit set are negative as Integer and mean failure: &H80040216 is
            ' thrown, while a non-negative code such as &H40237 is only recorded.
            If (ErrCode < 0) Then
                Throw (mLastException)
            End If
        End Sub
    End Class

    ''' DirectShow から発生した例外を処理するクラス
    Public Class DirectShowException
        Inherits COMException
        ''' コンストラクタ
        Public Sub New(ByRef ex As COMException)
            ' Copies the code of an existing COM exception so that Message and ErrorCode below can
            ' describe it; the original message and inner exception are not kept.
            MyBase.HResult = ex.ErrorCode
        End Sub
        Public Sub New(ByVal HResult As DirectShowDefine.DirectShowHRESULT)
            ' The HResult set here is what ErrorCode and Message read back; CheckHRESULT and
            ' LastException build their exceptions through this constructor.
            MyBase.HResult = HResult
        End Sub


        Public Overrides ReadOnly Property Message() As String
            Get
                ' The hex literals are Integer values, so failure codes match the negative
                ' ErrorCode directly, while the positive cases and 0 are success or informational
                ' codes.
                Select Case (MyBase.ErrorCode)
                    Case &H80040200
                        Return "指定されたメディア タイプは無効である。"
                    Case &H80040201
                        Return "指定されたメディア サブタイプは無効である。"
                    Case &H80040202
                        Return "このオブジェクトは集成オブジェクトとしてのみ作成できる。"
                    Case &H80040203
                        Return "列挙オブジェクトの状態が変化して、列挙子の状態との矛盾が発生した。"
                    Case &H80040204
                        Return "処理に含まれるピンが既に少なくとも 1 つ接続されている。"
                    Case &H80040205
                        Return "フィルタがアクティブなので、この処理を実行できない。"
                    Case &H80040206
                        Return "指定されたいずれかのピンがメディア タイプをサポートしていない。"
                    Case &H80040207
                        Return "これらのピンに共通のメディア タイプがない。"
                    Case &H80040208
                        Return "同じ方向のピンを 2 つ接続することはできない。"
                    Case &H80040209
                        Return "ピンが接続されていないため、処理を実行できない。"
                    Case &H8004020A
                        Return "サンプル バッファ アロケータが利用不可能。"
                    Case &H8004020B
                        Return "実行時エラーが発生した。"
                    Case &H8004020C
                        Return "バッファ空間が設定されていない。"
                    Case &H8004020D
                        Return "バッファの大きさが足りない。"
                    Case &H8004020E
                        Return "無効なアラインメントが指定された。"
                    Case &H8004020F
                        Return "アロケータはコミットされなかった。「IMemAllocator::Commit」を参照すること。"
                    Case &H80040210
                        Return "1 つまたは複数のバッファがアクティブである。"
                    Case &H80040211
                        Return "アロケータがアクティブでないときはサンプルを割り当てることができない。"
                    Case &H80040212
                        Return "サイズが設定されていないので、メモリを割り当てることができない。"
                    Case &H80040213
                        Return "クロックが定義されていないので、同期を行えない。"
                    Case &H80040214
                        Return "品質シンクが定義されていないので、品質メッセージを送信できない。"
                    Case &H80040215
                        Return "必要なインターフェイスが実装されていない。"
                    Case &H80040216
                        Return "オブジェクトまたは名前が見つからなかった。"
                    Case &H80040217
                        Return "接続を確立する中間フィルタの組み合わせが見つからなかった。"
                    Case &H80040218
                        Return "ストリームをレンダリングするフィルタの組み合わせが見つからなかった。"
                    Case &H80040219
                        Return "フォーマットを動的に変更できない。"
                    Case &H8004021A
                        Return "カラー キーが設定されていない。"
                    Case &H8004021B
                        Return "現在のピン接続は IOverlay 転送を使っていない。"
                    Case &H8004021C
                        Return "現在のピン接続は IMemInputPin 転送を使っていない。"
                    Case &H8004021D
                        Return "カラー キーを設定すると、既に設定されているパレットと矛盾する可能性がある。"
                    Case &H8004021E
                        Return "パレットを設定すると、既に設定されているカラー キーと矛盾する可能性がある。"
                    Case &H8004021F
                        Return "一致するカラー キーがない。"
                    Case &H80040220
                        Return "パレットが利用不可能。"
                    Case &H80040221
                        Return "ディスプレイはパレットを使わない。"
                    Case &H80040222
                        Return "現在のディスプレイ設定に対して色が多すぎる。"
                    Case &H80040223
                        Return "サンプルの処理を待っている間に状態が変化した。"
                    Case &H80040224
                        Return "フィルタが停止していないので、処理を実行できない。"
                    Case &H80040225
                        Return "フィルタが停止していないため、処理を実行できなかった。"
                    Case &H80040226
                        Return "フィルタが実行されていないので、処理を実行できない。"
                    Case &H80040227
                        Return "フィルタが不正な状態にあるため、処理を実行できなかった。"
                    Case &H80040228
                        Return "サンプルの開始タイムがサンプルの終了タイムの後になっている。"
                    Case &H80040229
                        Return "提供された矩形が無効である。"
                    Case &H8004022A
                        Return "このピンは、提供されたメディア タイプを使えない。"
                    Case &H8004022B
                        Return "このサンプルはレンダリングできない。"
                    Case &H8004022C
                        Return "ストリームの終わりに到達しているので、このサンプルをレンダリングできない。"
                    Case &H8004022D
                        Return "同じ名前のフィルタを追加しようとしたが失敗した。"
                    Case &H4022D
                        Return "同じ名前のフィルタを追加しようとしたところ、名前を変更して処理が成功した。"
                    Case &H8004022E
                        Return "タイムアウト期間が過ぎた。"
                    Case &H8004022F
                        Return "ファイル フォーマットが無効である。"
                    Case &H80040230
                        Return "リストが使い果たされた。"
                    Case &H80040231
                        Return "フィルタ グラフが循環している。"
                    Case &H80040232
                        Return "この状態での更新は許されない。"
                    Case &H80040233
                        Return "過去のタイムのコマンドをキューに入れようとした。"
                    Case &H80040234
                        Return "キューに入れられたコマンドは既にキャンセルされていた。"
                    Case &H80040235
                        Return "ファイルが壊れているのでレンダリングできない。"
                    Case &H80040236
                        Return "IOverlay アドバイズ リンクが既に存在している。"
                    Case &H40237
                        Return "状態の移行が完了していない。"
                    Case &H80040238
                        Return "フルスクリーン モードは利用できない。"
                    Case &H80040239
                        Return "このアドバイズは正常に設定されていないのでキャンセルできない。"
                    Case &H8004023A
                        Return "フルスクリーン モードは利用できない。"
                    Case &H8004023B
                        Return "フルスクリーン モードでは IVideoWindow メソッドを呼び出せない。"
                    Case &H80040240
                        Return "このファイルのメディア タイプが認識されない。"
                    Case &H80040241
                        Return "このファイルのソース フィルタをロードできない。"
                    Case &H40242
                        Return "このムービーにサポートされないフォーマットのストリームが含まれている。"
                    Case &H80040243
                        Return "ファイルが不完全である。"
                    Case &H80040244
                        Return "ファイルのバージョン番号が無効である。"
                    Case &H40245
                        Return "ファイルにいくつかの使用されていないプロパティ設定が含まれている。"
                    Case &H40246
                        Return "一部の接続が失敗して遅延した。"
                    Case &H80040247
                        Return "このファイルは壊れている。無効なクラス識別子が含まれている。"
                    Case &H80040248
                        Return "このファイルは壊れている。無効なメディア タイプが含まれている。"
                    Case &H80040249
                        Return "このサンプルにはタイム スタンプが設定されていない。"
                    Case &H40250
                        Return "指定されたリソースはもはや必要ない。"
                    Case &H80040251
                        Return "このサンプルにはメディア タイムが設定されていない。"
                    Case &H80040252
                        Return "メディア タイム フォーマットが選択されていない。"
                    Case &H80040253
                        Return "オーディオ デバイスがモノラル専用なので、バランスを変更できない。"
                    Case &H40254
                        Return "永続グラフのメディア タイプに接続できない。"
                    Case &H80040255
                        Return "ビデオ ストリームを再生できない。適切なデコンプレッサが見つからなかった。"
                    Case &H80040256
                        Return "オーディオ ストリームを再生できない。オーディオ ハードウェアが利用できない、またはハードウェアがサポートされていない。"
                    Case &H40257
                        Return "ビデオ ストリームを再生できない。適切なレンダラが見つからなかった。"
                    Case &H40258
                        Return "オーディオ ストリームを再生できない。適切なレンダラが見つからなかった。"
                    Case &H80040259
                        Return "ビデオ ストリームを再生できない。フォーマット 'RPZA' はサポートされていない。"
                    Case &H4025A
                        Return "ビデオ ストリームを再生できない。フォーマット 'RPZA' はサポートされていない。"
                    Case &H8004025B
                        Return "DirectShow はこのプロセッサ上で MPEG ムービーを再生できない。"
                    Case &H8004025C
                        Return "オーディオ ストリームを再生できない。このオーディオ フォーマットはサポートされていない。"
                    Case &H8004025D
                        Return "ビデオ ストリームを再生できない。このビデオ フォーマットはサポートされていない。"
                    Case &H8004025E
                        Return "このビデオ ストリームは規格に準拠していないので DirectShow で再生できない。"
                    Case &H8004025F
                        Return "フィルタ グラフに存在しないオブジェクトに要求された関数を実行できない。"
                    Case &H40260
                        Return "返された値は予測値である。値の正確さを保証できない。"
                    Case &H80040261
                        Return "オブジェクトのタイム フォーマットにアクセスできない。"
                    Case &H80040262
                        Return "ストリームが読み出し専用で、フィルタによってデータが変更されているので、接続を確立できない。"
                    Case &H40263
                        Return "この成功コードは、DirectShow の内部処理用に予約されている。"
                    Case &H80040264
                        Return "バッファが十分に満たされていない。"
                    Case &H80040265
                        Return "ファイルを再生できない。フォーマットがサポートされていない。"
                    Case &H80040266
                        Return "同じ転送をサポートしていないのでピンどうしを接続できない。"
                    Case &H40267
                        Return "ストリームがオフになった。"
                    Case &H40268
                        Return "フィルタはアクティブだが、データを出力することができない。「IMediaFilter::GetState」を参照すること。"
                    Case &H80040269
                        Return "デバイスがビデオ CD を正常に読み出せない、またはビデオ CD のデータが壊れている。"
                    Case &H80040270
                        Return "サンプルに終了タイムではなく開始タイムが設定されていた。この場合、返される終了タイムは開始タイムに 1 を加えた値に設定される。"
                    Case &H80040271
                        Return "このディスプレイ解像度と色数に対してビデオ メモリが不十分である。解像度を低くするとよい。"
                    Case &H80040272
                        Return "ビデオ ポート接続ネゴシエーション プロセスが失敗した。"
                    Case &H80040273
                        Return "Microsoft DirectDraw がインストールされていない、またはビデオ カードの能力が適切でない。ディスプレイが 16 色モードでないことを確認すること。"
                    Case &H80040274
                        Return "ビデオ ポート ハードウェアが利用できない、またはハードウェアが応答しない。"
                    Case &H80040275
                        Return "キャプチャ ハードウェアが利用できない、またはハードウェアが応答しない。"
                    Case &H80040276
                        Return "この時点でこのユーザー操作は DVD コンテンツによって禁止されている。"
                    Case &H80040277
                        Return "現在のドメインでこの処理は許可されていない。"
                    Case &H80040278
                        Return "要求されたボタンが利用できない。"
                    Case &H80040279
                        Return "DVD-Video 再生グラフが作成されていない。"
                    Case &H8004027A
                        Return "DVD-Video 再生グラフの作成が失敗した。"
                    Case &H8004027B
                        Return "デコーダが不十分だったために、DVD-Video 再生グラフが作成できなかった。"
                    Case &H8004028B
                        Return "DVD ナビゲータはカラオケ モードではない。"
                    Case &H8004028E
                        Return "コマ送りはサポートされていない。"
                    Case &H80040293
                        Return "ピンは既に呼び出し元のスレッドでブロックされている。"
                    Case &H80040294
                        Return "ピンは既に他のスレッドでブロックされている。"
                    Case &H80040295
                        Return "このフィルタの使用は、ソフトウェア キーによって制限されている。アプリケーションは、フィルタのロックを解除しなければならない。"
                    Case &H800403F2
                        Return "レジストリ エントリが壊れている。"
                    Case &H80004001
                        Return "実装されていません。"
                    Case &H8007000E
                        Return "メモリが足りません。"
                    Case &H80070057
                        Return "引数が不正です。"
                    Case &H80004002
                        Return "インターフェースがありません。"
                    Case &H80004003
                        Return "NULLポインタが引数に指定されました。"
                    Case &H80070006
                        Return "不正なハンドルです。"
                    Case &H80004004
                        Return "操作が中止されました。"
                    Case &H80004005
                        Return "失敗しました。"
                    Case &H80070005
                        Return "アクセスは拒否されました。"
                    Case &H0
                        Return "成功"
                    Case Else
                        ' A code that is not listed falls back to its hexadecimal form, e.g.
                        ' &H12345 gives 不明なエラーです。(12345).
                        Return "不明なエラーです。(" & Hex(MyBase.ErrorCode) & ")"
                End Select
            End Get
        End Property

        ''' <summary>
        ''' Returns the same code as the base ErrorCode, typed as DirectShowHRESULT so callers can
        ''' compare it with the enum members without casting.
        ''' </summary>
        Public Function ErrorCode() As DirectShowDefine.DirectShowHRESULT
            Return CType(MyBase.ErrorCode, DirectShowHRESULT)
        End Function

    End Class
End Module
