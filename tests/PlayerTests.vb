Imports System.Reflection
Imports Microsoft.DirectX.AudioVideoPlayback
Imports WindowsApplication1

' The window is driven as the program builds it, under Xvfb, one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the player window through its own buttons, menus, Open dialog and timers, and checks what
''' the form shows and what its private Video object does. Each test gets a fresh window from the
''' constructor, shown and pumped once, and Dispose releases it afterwards. MakeWav writes the media
''' files and ClickThroughDialog opens them by answering the modal dialog from a timer while the
''' click blocks. Video reads the form's private field back so tests can check or move the position
''' directly. Raise reaches gestures with no public call, and WaitFor pumps messages so the form's
''' timers run until a condition holds.
''' </summary>
Public Class PlayerTests
    Implements IDisposable

    Private ReadOnly player As New openButton()

    Public Sub New()
        ' Pumping the queued messages after Show lets the window finish showing before a test acts
        ' on it.
        player.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        player.Dispose()
    End Sub

    ''' <summary>
    ''' Writes a silent 8 kHz WAV file of the given length and returns its path.
    ''' </summary>
    Private Shared Function MakeWav(ByVal seconds As Integer, Optional ByVal path As String = Nothing) As String
        ' A random temp name keeps files from different tests apart unless the caller asks for a
        ' fixed path.
        If path Is Nothing Then path = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".wav")
        ' The format below is 8000 one-byte samples per second, so 10 seconds gives 80000 data
        ' bytes and a RIFF size of 80036.
        Dim size As Integer = 8000 * seconds
        Using w As New IO.BinaryWriter(IO.File.Create(path))
            ' RIFF header fields in order: chunk size (data plus the 36 header bytes after it),
            ' then a 16-byte fmt chunk.
            w.Write("RIFF".ToCharArray()) : w.Write(36 + size) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
            ' PCM format, one channel, 8000 Hz, 8000 bytes per second, 1-byte blocks and 8 bits
            ' per sample.
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write("data".ToCharArray()) : w.Write(size) : w.Write(New Byte(size - 1) {})
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Clicks the button and answers the Open dialog it shows: the path is typed and opened, or,
    ''' when it is Nothing, the dialog is cancelled.
    ''' </summary>
    Private Shared Sub ClickThroughDialog(ByVal button As Button, ByVal path As String)
        ' PerformClick below does not return until the modal dialog closes, so the answer has to
        ' come from a timer ticking inside the dialog's message loop on the same thread.
        Using answer As New Timer() With {.Interval = 100}
            AddHandler answer.Tick,
                Sub()
                    ' The dialog is found as the one open form that is not the player window;
                    ' until it appears the tick just returns and waits for the next one.
                    Dim dialog As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(f) Not TypeOf f Is openButton)
                    If dialog Is Nothing Then Return
                    ' Stopping first keeps a later tick from answering a second time.
                    answer.Stop()
                    ' The editable combo box is the file name field, so typing the path there and
                    ' pressing Open opens that file.
                    If path IsNot Nothing Then dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                    dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = If(path Is Nothing, "Cancel", "Open")).PerformClick()
                End Sub
            answer.Start()
            button.PerformClick()
        End Using
    End Sub

    Private Function Video() As Video
        ' Reads the private field named Video by reflection; it is Nothing until a file has been
        ' opened.
        Return CType(GetType(openButton).GetField("Video", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(player), Video)
    End Function

    Private Function Open(ByVal seconds As Integer) As Video
        ClickThroughDialog(player.Button1, MakeWav(seconds))
        Return Video()
    End Function

    ''' <summary>
    ''' Raises a gesture that has no public call through the control's own On... method.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal name As String, ByVal e As EventArgs)
        ' GetMethod matches the exact argument type, so MouseEventArgs finds
        ' OnMouseMove(MouseEventArgs); a missing match leaves Nothing and Invoke then fails.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        ' The loop gives up after 10 seconds, and the final Assert reports the failure instead of
        ' hanging.
        Dim limit As Date = Date.Now.AddSeconds(10)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(done())
    End Sub

    <Fact>
    Public Sub StartsAsTheProgramBuildsIt()
        Assert.NotNull(player.Button1.Image)
        Assert.NotNull(player.PictureBox1.BackgroundImage)
        Assert.NotNull(player.Icon)
        Assert.Equal("Play", player.ppButton.Text)
        Assert.Equal("Stop", player.stButton.Text)
        Assert.False(player.stateButton.Visible)
        Assert.False(player.pbMini.Visible)
        Assert.Equal("No file loaded", player.nameLabel.Text)
        Assert.Equal("Stopped", player.stateLabel.Text)
        Assert.Equal("00:00:00", player.timeLabel.Text)
        ' The minimum width is the group box width plus 2 and the minimum height is 300.
        Assert.Equal(New Size(player.GroupBox1.Width + 2, 300), player.MinimumSize)
    End Sub

    <Fact>
    Public Sub MakeTimeStrWritesHoursMinutesAndWholeSeconds()
        ' 3725 is 1 hour, 62 minutes and 5 seconds before Mod 60 folds the minutes to 2; 59.9 is
        ' cut down by Int, not rounded up to 60.
        Assert.Equal("01:02:05", Misc.MakeTimeStr(3725))
        Assert.Equal("00:00:59", Misc.MakeTimeStr(59.9))
        Assert.Equal("00:00:00", Misc.MakeTimeStr(0))
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFile()
        ' The bar is set before opening to check that a newly opened video takes the current bar
        ' volume.
        player.volBar.Value = -3000
        Dim path As String = MakeWav(10)
        ClickThroughDialog(player.Button1, path)
        Dim v As Video = Video()
        Assert.True(v.Playing)
        Assert.Same(player.PictureBox1, v.Owner)
        Assert.Equal(-3000, v.Audio.Volume)
        Assert.Equal("Pause", player.ppButton.Text)
        Assert.Equal("Playing", player.stateLabel.Text)
        Assert.Equal(10, player.progressBar.Maximum)
        Assert.Equal(10, player.pbMini.Maximum)
        ' The random temp path is longer than 15 characters, so the label shows its first 15 and
        ' an ellipsis, with the full path kept in the tooltip.
        Assert.Equal(path.Substring(0, 15) & "...", player.nameLabel.Text)
        Assert.Equal(path, player.nameLabel.ToolTipText)
    End Sub

    <Fact>
    Public Sub CancelledDialogOpensNothingAndPlaysOn()
        ClickThroughDialog(player.Button1, Nothing)
        Assert.Null(Video())
        Assert.Equal("No file loaded", player.nameLabel.Text)

        ' This fixed path is short enough that the label is expected to show it whole.
        Dim path As String = MakeWav(5, "/tmp/short.wav")
        ClickThroughDialog(player.Button1, path)
        Assert.Equal(path, player.nameLabel.Text)
        player.ppButton.PerformClick()
        ' After the pause above, a cancelled dialog is expected to leave the file playing again.
        ClickThroughDialog(player.Button1, Nothing)
        Assert.True(Video().Playing)
        Assert.Equal("Pause", player.ppButton.Text)
    End Sub

    <Fact>
    Public Sub PlayPauseOpensThenPausesAndPlays()
        ' With no file loaded, Play brings up the Open dialog and plays what is chosen.
        ClickThroughDialog(player.ppButton, MakeWav(10))
        Dim v As Video = Video()
        Assert.True(v.Playing)
        Assert.Equal("Pause", player.ppButton.Text)

        player.ppButton.PerformClick()
        Assert.False(v.Playing)
        Assert.Equal("Play", player.ppButton.Text)
        Assert.Equal("Paused", player.stateLabel.Text)

        player.ppButton.PerformClick()
        Assert.True(v.Playing)
        Assert.Equal("Pause", player.ppButton.Text)
        Assert.Equal("Playing", player.stateLabel.Text)
    End Sub

    <Fact>
    Public Sub PlayPauseEndsAScan()
        Dim v As Video = Open(10)
        player.ppButton.PerformClick()
        ' Checking the box while paused starts a fast-forward scan, which the next Play/Pause
        ' click is expected to end.
        player.ffCheck.Checked = True
        player.ppButton.PerformClick()
        Assert.False(player.FF.Enabled)
        Assert.False(player.ffCheck.Checked)
        Assert.True(v.Playing)
        Assert.Equal("Pause", player.ppButton.Text)
    End Sub

    <Fact>
    Public Sub StopGoesBackToTheStart()
        player.stButton.PerformClick()
        Assert.Equal("Stopped", player.stateLabel.Text)

        Dim v As Video = Open(10)
        v.CurrentPosition = 4
        player.stButton.PerformClick()
        Assert.False(v.Playing)
        Assert.Equal(0, v.CurrentPosition)
        Assert.Equal("Stopped", player.stateLabel.Text)
    End Sub

    <Fact>
    Public Sub ProgressBarSeeks()
        Dim v As Video = Open(10)
        player.ppButton.PerformClick()
        ' Setting Value raises no Scroll event, so the scroll is raised by hand to trigger the
        ' seek.
        player.progressBar.Value = 7
        Raise(player.progressBar, "OnScroll", EventArgs.Empty)
        Assert.Equal(7, v.CurrentPosition)
    End Sub

    <Fact>
    Public Sub ClockFollowsThePositionAndStopsAtTheEnd()
        Dim v As Video = Open(10)
        player.ppButton.PerformClick()
        ' At 8.2 seconds the clock label truncates to 00:00:08 and both bars to 8.
        v.CurrentPosition = 8.2
        WaitFor(Function() player.timeLabel.Text = "00:00:08")
        Assert.Equal(8, player.progressBar.Value)
        Assert.Equal(8, player.pbMini.Value)
        ' Playing from 8.2 reaches the 10-second end about 1.8 seconds later; with looping not
        ' switched on, the test expects a stop and a rewind to 0.
        player.ppButton.PerformClick()
        WaitFor(Function() Not v.Playing)
        Assert.Equal(0, v.CurrentPosition)
    End Sub

    <Fact>
    Public Sub LoopMenuDecidesTheRestart()
        Dim v As Video = Open(10)
        player.onLoop.PerformClick()
        Assert.True(player.onLoop.Checked)
        Assert.False(player.offLoop.Checked)
        ' From 9.6 the end is 0.4 seconds away; with looping on the position is expected to come
        ' back near the start while still playing.
        v.CurrentPosition = 9.6
        WaitFor(Function() v.CurrentPosition < 1)
        Assert.True(v.Playing)

        player.offLoop.PerformClick()
        Assert.True(player.offLoop.Checked)
        Assert.False(player.onLoop.Checked)
        v.CurrentPosition = 9.6
        WaitFor(Function() Not v.Playing)
    End Sub

    <Fact>
    Public Sub VolumeBarSetsTheVolume()
        Dim v As Video = Open(10)
        player.volBar.Value = -2500
        Raise(player.volBar, "OnScroll", EventArgs.Empty)
        Assert.Equal(-2500, v.Audio.Volume)
    End Sub

    <Fact>
    Public Sub FastForwardAndRewindScanBy3Seconds()
        Dim v As Video = Open(10)
        player.ppButton.PerformClick()
        ' The test expects the scan to pause playback first and to move in 3-second steps, so from
        ' 0 it reaches 9, where another step would pass the 10-second length; the range leaves a
        ' little slack.
        player.ffCheck.Checked = True
        Assert.Equal("Play", player.ppButton.Text)
        WaitFor(Function() Not player.ffCheck.Checked)
        Assert.InRange(v.CurrentPosition, 9, 9.5)
        Assert.False(player.FF.Enabled)
        Assert.Equal("Pause", player.ppButton.Text)

        player.rwCheck.Checked = True
        WaitFor(Function() Not player.rwCheck.Checked)
        ' Rewinding from about 9 in 3-second steps is expected to end somewhere from 0 to 3, then
        ' resume playing.
        Assert.InRange(v.CurrentPosition, 0, 3)
        Assert.False(player.RW.Enabled)
        Assert.Equal("Pause", player.ppButton.Text)

        player.rwCheck.Checked = False
        player.ffCheck.Checked = True
        ' Unchecking straight after checking must turn the fast-forward timer off again and leave
        ' playback running.
        player.ffCheck.Checked = False
        Assert.False(player.FF.Enabled)
        Assert.Equal("Pause", player.ppButton.Text)
    End Sub

    <Fact>
    Public Sub CheckingOneScanEndsTheOther()
        Open(10)
        player.rwCheck.Checked = True
        player.ffCheck.Checked = True
        Assert.True(player.FF.Enabled)
        Assert.False(player.RW.Enabled)
        Assert.False(player.rwCheck.Checked)

        player.rwCheck.Checked = True
        Assert.True(player.RW.Enabled)
        Assert.False(player.FF.Enabled)
        Assert.False(player.ffCheck.Checked)
    End Sub

    <Fact>
    Public Sub FullScreenOnAndOff()
        ' With no file loaded the full-screen item is expected to do nothing.
        player.menuOn.PerformClick()
        Assert.Equal(FormBorderStyle.Sizable, player.FormBorderStyle)
        Assert.True(player.menuOff.Checked)

        Open(10)
        player.menuOn.PerformClick()
        Assert.Equal(FormBorderStyle.None, player.FormBorderStyle)
        ' The window state is polled, so it may settle while messages are pumped.
        WaitFor(Function() player.WindowState = FormWindowState.Maximized)
        Assert.True(player.TopMost)
        Assert.False(player.GroupBox1.Visible)
        Assert.True(player.stateButton.Visible)
        Assert.True(player.pbMini.Visible)
        Assert.True(player.menuOn.Checked)
        Assert.False(player.menuOff.Checked)

        player.menuOff.PerformClick()
        Assert.Equal(FormBorderStyle.Sizable, player.FormBorderStyle)
        WaitFor(Function() player.WindowState = FormWindowState.Normal)
        Assert.False(player.TopMost)
        Assert.True(player.GroupBox1.Visible)
        Assert.False(player.stateButton.Visible)
        Assert.False(player.pbMini.Visible)
        Assert.True(player.menuOff.Checked)
        Assert.False(player.menuOn.Checked)
    End Sub

    <Fact>
    Public Sub MiniControlsPlayStopAndSeek()
        Dim v As Video = Open(10)
        player.menuOn.PerformClick()
        player.ppMini.PerformClick()
        Assert.False(v.Playing)
        Assert.Equal("Paused", player.stateLabel.Text)

        ' With the left button held, the middle of the bar maps to 5 of the 10 seconds; positions
        ' left of the bar are expected to clamp to 0.
        Raise(player.pbMini, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, player.pbMini.Width \ 2, 5, 0))
        Assert.Equal(5, v.CurrentPosition)
        Raise(player.pbMini, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, -10, 5, 0))
        Assert.Equal(0, v.CurrentPosition)
        ' A release past the right edge is expected to clamp to the full 10 seconds.
        Raise(player.pbMini, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, player.pbMini.Width + 10, 5, 0))
        Assert.Equal(10, v.CurrentPosition)
        Raise(player.pbMini, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, -10, 5, 0))
        Assert.Equal(0, v.CurrentPosition)

        player.stMini.PerformClick()
        Assert.Equal(0, v.CurrentPosition)
        Assert.Equal("Stopped", player.stateLabel.Text)
    End Sub

    <Fact>
    Public Sub ResizeKeepsTheControlsCentredAtTheBottom()
        player.Size = New Size(800, 600)
        Dim box As GroupBox = player.GroupBox1
        ' Centring means Left*2 + Width + 5 equals the window width, give or take one pixel of
        ' rounding.
        Assert.InRange(box.Left * 2 + box.Width + 5 - player.Width, -1, 1)
        Assert.InRange(box.Bottom, 0, player.SS1.Top)
        ' The picture fills the full width from the top down to 3 pixels above the group box.
        Assert.Equal(New Rectangle(0, 0, player.Width, box.Top - 3), player.PictureBox1.Bounds)
    End Sub

    <Fact>
    Public Sub ClosingStopsTheVideo()
        Dim v As Video = Open(10)
        player.Close()
        Assert.False(v.Playing)
    End Sub

End Class
