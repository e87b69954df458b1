' Stand-in for WMPLib.WMPPlayState of Windows Media Player: the states that Form1 and the
' stand-in player (AxWindowsMediaPlayer.vb) use. The player loads a file at once, so it is never
' Transitioning.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
    End Enum

End Namespace
