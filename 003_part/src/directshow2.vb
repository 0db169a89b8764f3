' Opens a media file in a DirectShow filter graph created from a COM class id, reads its total
' duration and returns it as an "hh:mm:ss" string. The graph is built, queried and released within
' one call.
Option Compare Text

Imports System.Runtime.InteropServices

Module directshow2
    Public Function 長さ取得２(ByVal ファイル名 As String) As String
        Dim IID As Guid
        Dim OBJ As Object
        Dim TYP As Type
        Dim duration, pos As Long
        Dim pMediaSeeking As DirectShowDefine.IMediaSeeking
        Dim userstop As Boolean
        Dim pGraphBuilder As DirectShowDefine.IGraphBuilder
        Dim pFilterGraphManager As New DirectShowUtility.FilterGraphManager
        Dim s長さ As String

        userstop = False

        '　IDを作成する
        IID = New Guid("{e436ebb3-524f-11ce-9f53-0020af0ba770}")

        '　Type作成
        TYP = Type.GetTypeFromCLSID(IID)
        ' Errors from creating the graph or rendering the file pass to the caller after the
        ' Finally block releases the COM objects.
        Try
            OBJ = Activator.CreateInstance(TYP)
            pGraphBuilder = CType(OBJ, DirectShowDefine.IGraphBuilder)

            'RenderFile()でファイルを開く
            pGraphBuilder.RenderFile(ファイル名, "")
            ' The seeking interface is a cast of the same graph object, so both variables refer to
            ' one COM object.
            pMediaSeeking = pGraphBuilder
            'メディア ストリームの再生速度を取得します。
            pMediaSeeking.GetRate(1.0#)
            '全体の時間を返します。

            pMediaSeeking.GetDuration(duration)
            '1/100秒単位に直す
            pos = CType(duration / 100000, Double)
            'フォーム再描画
            Application.DoEvents()

            If pos = 0 Then
                s長さ = "00:00:00"
            Else
                ' Duration is in 100-nanosecond units, so dividing by 100000 gives hundredths of a
                ' second; for 3661 seconds pos is 366100, giving "01:01:01".
                s長さ = Format(pos \ 360000 Mod 60, "00") & ":" & _
                         Format(pos \ 6000 Mod 60, "00") & ":" & _
                         Format(pos \ 100 Mod 60, "00")
            End If
        Finally
            'シーキングインターフェイス解放
            If Not pMediaSeeking Is Nothing Then
                Marshal.ReleaseComObject(pMediaSeeking)
                pMediaSeeking = Nothing
            End If
            'フィルタグラフインターフェイス解法
            If Not pGraphBuilder Is Nothing Then
                Marshal.ReleaseComObject(pGraphBuilder)
                pGraphBuilder = Nothing
            End If
            'フィルタグラフインターフェイス解法

            If Not pGraphBuilder Is Nothing Then
                Marshal.ReleaseComObject(pGraphBuilder)
                pGraphBuilder = Nothing
            End If
        End Try

        Return s長さ
    End Function
End Module
