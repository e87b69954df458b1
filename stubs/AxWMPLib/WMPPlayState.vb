' Stand-in for WMPLib.WMPPlayState of Windows Media Player: the states that the stand-in player
' (AxWindowsMediaPlayer.vb) goes through.
Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsMediaEnded = 8
        wmppsReady = 10
    End Enum

End Namespace
