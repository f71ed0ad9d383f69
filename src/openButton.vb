' Plays one video file chosen through the CMD dialog, draws it into PictureBox1, and drives it
' from buttons, menus, trackbars and tick handlers. Every handler shares the Video field, which
' stays Nothing until a file is opened, so most handlers check it first. updateTmr_Tick copies the
' playback position into the labels and bars and handles the end of the file. The progressBar and
' pbMini handlers push a position back into Video. The ffCheck and rwCheck handlers enable FF or
' RW, whose tick handlers step the position by three, and ppButton_Click ends either scan.
Imports Microsoft.DirectX.AudioVideoPlayback

Public Class openButton

    Dim Audio As Audio
    Dim Video As Video
    ''' <summary>
    ''' Read only by updateTmr_Tick to decide whether a video that reached its end starts again; the
    ''' loop menu handlers keep it in step with their check marks.
    ''' </summary>
    Dim Looping As Boolean = False
    ''' <summary>
    ''' Full path of the file last opened; nameLabel shows at most its first 15 characters, and the
    ''' tooltip shows all of it.
    ''' </summary>
    Dim fileName As String

    Private Sub openButton_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Video IsNot Nothing Then
            Video.Stop()
            Video = Nothing
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ppButton.Text = "Play"
        stButton.Text = "Stop"
        Me.MinimumSize = New Size(GroupBox1.Width + 2, 300) 'Minimum Size for keep the controlls syntax on the form even on minimize
        stateButton.Visible = False 'the state in fullscreen mode
        pbMini.Visible = False 'the ProgressBar in fullscreen mode
    End Sub


    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps GroupBox1 above SS1 and centred, and gives PictureBox1 the space above it. For
        ' example, height 500, GroupBox1 100 high and SS1 22 high give a top of 341 and a picture
        ' height of 338. Width 600 with GroupBox1 400 wide gives a left of 98, after 97.5 is
        ' rounded.
        GroupBox1.Top = Me.Height - GroupBox1.Height - SS1.Height - 37
        PictureBox1.Top = 0
        PictureBox1.Left = 0
        GroupBox1.Left = CType((Me.Width - GroupBox1.Width - 5) / 2, Integer)
        PictureBox1.Width = Me.Width
        PictureBox1.Height = Me.Height - GroupBox1.Height - SS1.Height - 40
    End Sub

    Private Sub progressBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles progressBar.Scroll
        If Video IsNot Nothing Then
            ' progressBar's Maximum is set from Video.Duration when a file opens, so its value is
            ' already a position in CurrentPosition's units and is assigned directly.
            Video.CurrentPosition = progressBar.Value
        End If
    End Sub

    Private Sub updateTmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateTmr.Tick
        If Not Video Is Nothing Then
            timeLabel.Text = Misc.MakeTimeStr(Video.CurrentPosition)
            progressBar.Value = CType(Video.CurrentPosition, Integer)
            pbMini.Value = CType(Video.CurrentPosition, Integer)
            ' The end is found by comparing the rounded position with Maximum, which came from
            ' Duration; with Looping on, the video is started again straight after Stop.
            If progressBar.Value = progressBar.Maximum Then
                Video.Stop()
                If Looping Then
                    Video.Play()
                End If
            End If
        End If
    End Sub

    Private Sub menuOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOn.Click
        If Video IsNot Nothing Then
            menuOff.Checked = False 'FullScreen Off
            menuOn.Checked = True 'FullScreen On

            ' The border is removed before maximizing, so the maximized window has no frame.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None 'hide the form's border style
            Me.Top = 0 'top location for full screen
            Me.Left = 0 'left location for full screen
            Me.TopMost = True 'for full screen on the top of the screen
            Me.WindowState = FormWindowState.Maximized 'full screen mode on
            GroupBox1.Visible = False 'hide controlls
            ' Maximizing raises Resize, whose handler leaves room for GroupBox1; these lines run
            ' after it and give PictureBox1 the full height above SS1 instead.
            PictureBox1.Top = 0 'set the picture to the full screen
            PictureBox1.Left = 0 'set the picture to the full screen
            PictureBox1.Width = Me.Width
            PictureBox1.Height = Me.Height - SS1.Height
            stateButton.Visible = True 'the state in fullscreen mode is visible
            pbMini.Visible = True 'the ProgressBar in fullscreen mode is visible
        End If
    End Sub

    Private Sub menuOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOff.Click
        If Video IsNot Nothing Then
            menuOff.Checked = True 'FullScreen Off
            menuOn.Checked = False 'FullScreen On
            stateButton.Visible = False 'the state in fullscreen mode is invisible
            pbMini.Visible = False 'the ProgressBar in fullscreen mode is invisible

            ' Restoring raises Resize too, but the lines below lay out GroupBox1 and PictureBox1
            ' again once GroupBox1 is visible.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable 'sizable border for form
            Me.WindowState = FormWindowState.Normal 'normal size (restore)
            Me.TopMost = False 'to prevent the form on top of all windows
            GroupBox1.Visible = True 'make the groupbox visible agne
            GroupBox1.Top = Me.Height - GroupBox1.Height - SS1.Height - 35
            PictureBox1.Top = 0 'set the picture
            GroupBox1.Left = CType((Me.Width - GroupBox1.Width - 5) / 2, Integer)
            PictureBox1.Width = Me.Width
            PictureBox1.Height = Me.Height - GroupBox1.Height - SS1.Height - 40
        End If
    End Sub

    Private Sub ppMini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppMini.Click
        ppButton_Click(sender, e) 'same as ppButton clicked
    End Sub

    Private Sub stMini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stMini.Click
        stButton_Click_1(sender, e) 'same as stButton clicked
    End Sub

    Private Sub pbMini_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMini.MouseMove
        ' Dragging with the left button seeks continuously. Video needs no check because pbMini is
        ' shown only by menuOn_Click, which acts only when Video exists.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If e.X > pbMini.Width Then
                pbMini.Value = pbMini.Maximum
            ElseIf e.X < 0 Then
                pbMini.Value = pbMini.Minimum
            Else
                ' Maps the mouse x to a position; e.g. width 100, Maximum 125, x 40 gives 50
                ' seconds; a point past the right or left edge is clamped to Maximum or Minimum.
                pbMini.Value = CType(e.X * pbMini.Maximum / pbMini.Width, Integer)
            End If

            Video.CurrentPosition = pbMini.Value

        End If
    End Sub

    Private Sub pbMini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMini.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Uses the same clamping and mapping as pbMini_MouseMove, so a single click without
            ' dragging also seeks.
            If e.X > pbMini.Width Then
                pbMini.Value = pbMini.Maximum
            ElseIf e.X < 0 Then
                pbMini.Value = pbMini.Minimum
            Else
                pbMini.Value = CType(e.X * pbMini.Maximum / pbMini.Width, Integer)
            End If

            Video.CurrentPosition = pbMini.Value

        End If

    End Sub

    Private Sub ppButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ppButton.Click
        ' A running scan takes priority: the click ends both scans and resumes playback instead of
        ' toggling pause.
        If FF.Enabled Or RW.Enabled Then
            FF.Enabled = False
            RW.Enabled = False
            ffCheck.Checked = False
            rwCheck.Checked = False
            ' FF and RW are enabled only by the check handlers when Video exists, so Video is set
            ' here.
            Video.Play()
            ppButton.Text = "Pause"
        Else

            If Not Video Is Nothing Then
                ' With a file loaded the button toggles between pause and play, and its caption
                ' names the next action.
                If Video.Playing Then
                    Video.Pause()
                    ppButton.Text = "Play"
                    stateLabel.Text = "Paused"
                Else
                    Video.Play()
                    ppButton.Text = "Pause"
                    stateLabel.Text = "Playing"
                End If
            Else
                ' Clearing FileName first means a cancelled dialog leaves it empty, so the check
                ' below skips loading rather than reopening the previous file.
                CMD.FileName = ""
                CMD.ShowDialog()
                If CMD.FileName <> "" Then
                    Video = New Video(CMD.FileName)
                    Video.Owner = PictureBox1
                    Video.Play()
                    ' The new video takes the volume the bar already shows, and Form1_Resize lays
                    ' the picture out for it.
                    Video.Audio.Volume = volBar.Value
                    Form1_Resize(sender, e)
                    ppButton.Text = "Pause"
                    stateLabel.Text = "Playing"
                    ' Both bars take the duration as their range, rounded to a whole number, so a
                    ' bar value equals a playback position.
                    progressBar.Maximum = Video.Duration
                    pbMini.Maximum = Video.Duration

                    'filter with "LEN"
                    fileName = CMD.FileName
                    ' Long paths are cut for the label; for example, a 40-character path shows its
                    ' first 15 characters followed by "...", while the tooltip keeps the whole
                    ' path.
                    If Len(fileName) > 15 Then
                        nameLabel.Text = Microsoft.VisualBasic.Left(fileName, 15) & "..."
                    Else
                        nameLabel.Text = fileName
                    End If
                    nameLabel.ToolTipText = fileName

                End If
            End If
        End If
    End Sub

    Private Sub openButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Playback is paused while the dialog is open; cancelling falls to the ElseIf below, which
        ' resumes it.
        If Video IsNot Nothing Then Video.Pause()
        CMD.FileName = ""
        CMD.ShowDialog()
        If CMD.FileName <> "" Then
            ' The old video is disposed before the new one replaces it in the shared field.
            If Video IsNot Nothing Then Video.Dispose()
            Video = Nothing
            Video = New Video(CMD.FileName)
            Video.Owner = PictureBox1
            Video.Play()
            Video.Audio.Volume = volBar.Value 'the saved volume bar postision
            Form1_Resize(sender, e)
            ppButton.Text = "Pause"
            stateLabel.Text = "Playing"
            progressBar.Maximum = Video.Duration
            pbMini.Maximum = Video.Duration

            'filter with "LEN"
            fileName = CMD.FileName
            If Len(fileName) > 15 Then
                nameLabel.Text = Microsoft.VisualBasic.Left(fileName, 15) & "..."
            Else
                nameLabel.Text = fileName
            End If
            nameLabel.ToolTipText = fileName

        ElseIf Video IsNot Nothing Then
            Video.Play()
            ppButton.Text = "Pause"
        End If
    End Sub

    Private Sub volBar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles volBar.Scroll
        If Video IsNot Nothing Then
            ' volBar.Value is passed unchanged, so the bar's range must be one that Audio.Volume
            ' accepts.
            Video.Audio.Volume = volBar.Value
        End If
    End Sub

    Private Sub stButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stButton.Click
        If Video IsNot Nothing Then
            Video.Stop()
            stateLabel.Text = "Stopped"
        End If
    End Sub

    Private Sub offLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles offLoop.Click
        ' updateTmr_Tick reads this at the end of the file; the two menu items are kept as an
        ' either-or pair.
        Looping = False
        offLoop.Checked = True 'Loop Off
        onLoop.Checked = False 'Loop On

    End Sub

    Private Sub onLoop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles onLoop.Click
        Looping = True
        offLoop.Checked = False
        onLoop.Checked = True


    End Sub

    Private Sub ffCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ffCheck.CheckedChanged
        ' Only a check ends the other scan, so that rwCheck's handler leaves ffCheck as it is.
        If ffCheck.Checked Then rwCheck.Checked = False
        ' While a scan runs the caption reads Play, and ppButton_Click then ends the scan and
        ' resumes. Unchecking sets the caption back to Pause. With no video loaded, only the
        ' caption changes.
        ppButton.Text = "Play"
        If Not Video Is Nothing Then
            If ffCheck.Checked Then
                FF.Enabled = True
            Else
                FF.Enabled = False
                ppButton.Text = "Pause"
            End If
        End If
    End Sub

    Private Sub FF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FF.Tick
        ' Steps forward three units per tick until the position is within three of the end. For
        ' example, with duration 100, position 96.5 steps to 99.5, and the next tick stops the
        ' scan. Unchecking ffCheck runs its handler, which disables FF again and sets the caption.
        If Video.CurrentPosition >= Video.Duration - 3 Then
            ppButton.Text = "Pause"
            FF.Enabled = False
            ffCheck.Checked = False

        Else
            Video.CurrentPosition += 3
        End If
    End Sub

    Private Sub RW_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RW.Tick
        ' Mirrors FF_Tick in reverse: from 7 it steps to 4 and then 1, and the next tick stops the
        ' scan without reaching 0.
        If Video.CurrentPosition <= 3 Then
            ppButton.Text = "Pause"
            RW.Enabled = False
            rwCheck.Checked = False

        Else
            Video.CurrentPosition -= 3
        End If
    End Sub

    Private Sub rwCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rwCheck.CheckedChanged
        ppButton.Text = "Play"
        ' Unchecking ffCheck here runs ffCheck_CheckedChanged, which disables FF before RW is
        ' enabled below.
        If rwCheck.Checked Then ffCheck.Checked = False
        If Not Video Is Nothing Then
            If rwCheck.Checked Then
                RW.Enabled = True
            Else
                ppButton.Text = "Pause"
                RW.Enabled = False
            End If
        End If
    End Sub
End Class
