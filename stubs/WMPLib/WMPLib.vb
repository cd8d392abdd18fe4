' Stand-in for the Windows Media Player type library (Interop.WMPLib.dll), which does not exist
' outside Windows: only the player states and the settings object that the program reads.
Public Enum WMPPlayState
    wmppsStopped = 1
    wmppsPlaying = 3
    wmppsBuffering = 6
    wmppsTransitioning = 9
    wmppsReady = 10
End Enum

Public Class WMPSettings
    Public Property volume As Integer = 100
End Class
