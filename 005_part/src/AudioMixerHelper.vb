''' <summary>
''' The system output volume on the 0–65535 scale, through the Windows audio API (winmm's wave output
''' volume, the same value on both channels).
''' </summary>
Public Class AudioMixerHelper
    Private Declare Function waveOutGetVolume Lib "winmm.dll" (ByVal hwo As IntPtr, ByRef dwVolume As UInteger) As Integer
    Private Declare Function waveOutSetVolume Lib "winmm.dll" (ByVal hwo As IntPtr, ByVal dwVolume As UInteger) As Integer

    Public Shared Function GetVolume() As Integer
        Dim volume As UInteger
        waveOutGetVolume(IntPtr.Zero, volume)
        Return CInt(volume And &HFFFFUI)
    End Function

    Public Shared Sub SetVolume(ByVal volume As Integer)
        waveOutSetVolume(IntPtr.Zero, CUInt(volume And &HFFFF) * &H10001UI)
    End Sub
End Class
