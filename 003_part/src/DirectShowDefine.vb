Imports System.Runtime.InteropServices

''' <summary>
''' The DirectShow COM interfaces that DirectShowUtility and directshow2 call, with DirectShow's IIDs
''' and their methods in vtable order. Methods that the program doesn't call keep their slot with no
''' parameters.
''' </summary>
Namespace DirectShowDefine

    ''' <summary>
    ''' HRESULT codes as returned by the PreserveSig methods below. The two error literals have the
    ''' high bit set, so as Integer they are negative and compare directly with those Integer
    ''' results.
    ''' </summary>
    Public Enum DirectShowHRESULT
        S_OK = 0
        ''' <summary>
        ''' A success code: GetState gives it when a state change has not finished within the
        ''' timeout.
        ''' </summary>
        VFW_S_STATE_INTERMEDIATE = &H40237
        E_NOTIMPL = &H80004001
        E_NOINTERFACE = &H80004002
    End Enum

    ''' <summary>
    ''' Class ID of DirectShow's filter graph manager, kept as text, so it must be parsed into a
    ''' Guid before the COM object can be created.
    ''' </summary>
    Public Class GUIDString
        Public Const CLSID_FilterGraph As String = "e436ebb3-524f-11ce-9f53-0020af0ba770"
    End Class

    <ComImport(), Guid("56a8689f-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IFilterGraph
        Sub AddFilter()
        Sub RemoveFilter()
        Sub EnumFilters()
        Sub FindFilterByName()
        Sub ConnectDirect()
        Sub Reconnect()
        Sub Disconnect()
        Sub SetDefaultSyncSource()
    End Interface

    ''' <summary>
    ''' COM interop does not carry a base interface's slots, so the eight IFilterGraph methods are
    ''' repeated here first to keep RenderFile in the right vtable slot.
    ''' </summary>
    <ComImport(), Guid("56a868a9-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IGraphBuilder
        Sub AddFilter()
        Sub RemoveFilter()
        Sub EnumFilters()
        Sub FindFilterByName()
        Sub ConnectDirect()
        Sub Reconnect()
        Sub Disconnect()
        Sub SetDefaultSyncSource()
        Sub Connect()
        Sub Render()
        ''' <summary>
        ''' With PreserveSig the HRESULT comes back as the result instead of being thrown, and both
        ''' strings go out as null-terminated UTF-16.
        ''' </summary>
        <PreserveSig()> Function RenderFile(<MarshalAs(UnmanagedType.LPWStr)> ByVal lpcwstrFile As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpcwstrPlayList As String) As Integer
    End Interface

    ''' <summary>
    ''' As a dual interface its methods follow the three IUnknown and four IDispatch slots, so Run
    ''' is slot seven counting from zero.
    ''' </summary>
    <ComImport(), Guid("56a868b1-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsDual)>
    Public Interface IMediaControl
        <PreserveSig()> Function Run() As Integer
        <PreserveSig()> Function Pause() As Integer
        <PreserveSig()> Function [Stop]() As Integer
        ''' <summary>
        ''' pfs receives the filter state: 0 stopped, 1 paused or 2 running. msTimeout is in
        ''' milliseconds.
        ''' </summary>
        <PreserveSig()> Function GetState(ByVal msTimeout As Integer, ByRef pfs As Integer) As Integer
        Sub RenderFile()
        Sub AddSourceFilter()
        Sub get_FilterCollection()
        Sub get_RegFilterCollection()
        <PreserveSig()> Function StopWhenReady() As Integer
    End Interface

    ''' <summary>
    ''' Times are seconds held as Double. Slots after get_CurrentPosition are left out, which works
    ''' because only the leading slots need to line up.
    ''' </summary>
    <ComImport(), Guid("56a868b2-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsDual)>
    Public Interface IMediaPosition
        <PreserveSig()> Function get_Duration(ByRef plength As Double) As Integer
        <PreserveSig()> Function put_CurrentPosition(ByVal llTime As Double) As Integer
        <PreserveSig()> Function get_CurrentPosition(ByRef pllTime As Double) As Integer
    End Interface

    <ComImport(), Guid("329bb360-f6ea-11d1-9038-00a0c9697298"), InterfaceType(ComInterfaceType.InterfaceIsDual)>
    Public Interface IBasicVideo2
        Sub get_AvgTimePerFrame()
        Sub get_BitRate()
        Sub get_BitErrorRate()
        Sub get_VideoWidth()
        Sub get_VideoHeight()
        Sub put_SourceLeft()
        Sub get_SourceLeft()
        Sub put_SourceWidth()
        <PreserveSig()> Function get_SourceWidth(ByRef pSourceWidth As Integer) As Integer
        Sub put_SourceTop()
        Sub get_SourceTop()
        Sub put_SourceHeight()
        <PreserveSig()> Function get_SourceHeight(ByRef pSourceHeight As Integer) As Integer
    End Interface

    ''' <summary>
    ''' With no members it serves only to test, by a cast, whether the graph exposes the interface.
    ''' </summary>
    <ComImport(), Guid("56a868b3-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsDual)>
    Public Interface IBasicAudio
    End Interface

    <ComImport(), Guid("56a868b4-0ad4-11ce-b03a-0020af0ba770"), InterfaceType(ComInterfaceType.InterfaceIsDual)>
    Public Interface IVideoWindow
        Sub put_Caption()
        Sub get_Caption()
        <PreserveSig()> Function put_WindowStyle(ByVal WindowStyle As Integer) As Integer
        Sub get_WindowStyle()
        Sub put_WindowStyleEx()
        Sub get_WindowStyleEx()
        Sub put_AutoShow()
        Sub get_AutoShow()
        Sub put_WindowState()
        Sub get_WindowState()
        Sub put_BackgroundPalette()
        Sub get_BackgroundPalette()
        Sub put_Visible()
        Sub get_Visible()
        Sub put_Left()
        Sub get_Left()
        Sub put_Width()
        Sub get_Width()
        Sub put_Top()
        Sub get_Top()
        Sub put_Height()
        Sub get_Height()
        ''' <summary>
        ''' Owner is the handle of the parent window that the video window is placed in.
        ''' </summary>
        <PreserveSig()> Function put_Owner(ByVal Owner As IntPtr) As Integer
        <PreserveSig()> Function get_Owner(ByRef Owner As IntPtr) As Integer
        Sub put_MessageDrain()
        Sub get_MessageDrain()
        Sub get_BorderColor()
        Sub put_BorderColor()
        Sub get_FullScreenMode()
        Sub put_FullScreenMode()
        Sub SetWindowForeground()
        Sub NotifyOwnerMessage()
        ''' <summary>
        ''' Position and size are in pixels, relative to the owner's client area.
        ''' </summary>
        <PreserveSig()> Function SetWindowPosition(ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As Integer
    End Interface

    <ComImport(), Guid("36b73880-c2c8-11cf-8b46-00805f6cef60"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IMediaSeeking
        Sub GetCapabilities()
        Sub CheckCapabilities()
        Sub IsFormatSupported()
        Sub QueryPreferredFormat()
        Sub GetTimeFormat()
        Sub IsUsingTimeFormat()
        Sub SetTimeFormat()
        ''' <summary>
        ''' Duration is in the current time format, by default 100-nanosecond units, so 10 seconds
        ''' reads as 100,000,000.
        ''' </summary>
        <PreserveSig()> Function GetDuration(ByRef pDuration As Long) As Integer
        Sub GetStopPosition()
        Sub GetCurrentPosition()
        Sub ConvertTimeFormat()
        Sub SetPositions()
        Sub GetPositions()
        Sub GetAvailable()
        Sub SetRate()
        ''' <summary>
        ''' A rate of 1.0 is normal playback speed.
        ''' </summary>
        <PreserveSig()> Function GetRate(ByRef pdRate As Double) As Integer
    End Interface

End Namespace
