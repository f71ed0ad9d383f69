' Stand-in for Managed DirectX's AudioVideoPlayback.Audio: it makes no sound, it only holds the volume.
Public Class Audio

    ''' <summary>
    ''' The volume, from -10000 (silent) to 0 (full).
    ''' </summary>
    Public Property Volume As Integer

End Class
