' Stand-in for the Windows Media Player control (WMPLib), which does not exist off Windows.
' It keeps the URL it is given; play() makes no sound.
Namespace WMPLib

    Public Interface IWMPControls
        Sub play()
    End Interface

    Public Interface WindowsMediaPlayer
        Property URL As String
        ReadOnly Property controls As IWMPControls
    End Interface

    Public Class WindowsMediaPlayerClass
        Implements WindowsMediaPlayer, IWMPControls

        Public Property URL As String Implements WindowsMediaPlayer.URL

        Public ReadOnly Property controls As IWMPControls Implements WindowsMediaPlayer.controls
            Get
                Return Me
            End Get
        End Property

        Public Sub play() Implements IWMPControls.play
        End Sub
    End Class

End Namespace
