' Stand-in for Managed DirectX's AudioVideoPlayback.Video: it shows no picture and makes no sound,
' but the length is read from the file itself and the position moves with the clock while it plays.
Public Class Video
    Implements IDisposable

    Private ReadOnly clock As New Stopwatch()
    Private startPosition As Double

    ''' <summary>
    ''' Opens a media file; a file whose length can't be read throws.
    ''' </summary>
    Public Sub New(ByVal fileName As String)
        Using file As TagLib.File = TagLib.File.Create(fileName)
            Duration = file.Properties.Duration.TotalSeconds
        End Using
        Audio = New Audio()
    End Sub

    ''' <summary>
    ''' The control the video would be drawn on.
    ''' </summary>
    Public Property Owner As System.Windows.Forms.Control

    Public ReadOnly Property Audio As Audio

    ''' <summary>
    ''' The length in seconds.
    ''' </summary>
    Public ReadOnly Property Duration As Double

    Public ReadOnly Property Playing As Boolean
        Get
            Return clock.IsRunning
        End Get
    End Property

    ''' <summary>
    ''' The position in seconds: it moves while playing, holds while paused and never passes Duration.
    ''' </summary>
    Public Property CurrentPosition As Double
        Get
            Return Math.Min(startPosition + clock.Elapsed.TotalSeconds, Duration)
        End Get
        Set(ByVal value As Double)
            startPosition = value
            If clock.IsRunning Then clock.Restart() Else clock.Reset()
        End Set
    End Property

    Public Sub Play()
        clock.Start()
    End Sub

    Public Sub Pause()
        clock.Stop()
    End Sub

    Public Sub [Stop]()
        clock.Reset()
        startPosition = 0
    End Sub

    ''' <summary>
    ''' Releases the video; the stand-in holds no file after New, so this only stops the clock.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        clock.Reset()
    End Sub

End Class
