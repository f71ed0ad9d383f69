<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class openButton
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(openButton))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rwCheck = New System.Windows.Forms.CheckBox
        Me.ffCheck = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ppButton = New System.Windows.Forms.Button
        Me.stButton = New System.Windows.Forms.Button
        Me.volBar = New System.Windows.Forms.TrackBar
        Me.progressBar = New System.Windows.Forms.TrackBar
        Me.CMD = New System.Windows.Forms.OpenFileDialog
        Me.SS1 = New System.Windows.Forms.StatusStrip
        Me.nameLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.sepLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.stateLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.stateButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.stMini = New System.Windows.Forms.ToolStripMenuItem
        Me.ppMini = New System.Windows.Forms.ToolStripMenuItem
        Me.sepLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.timeLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.pbMini = New System.Windows.Forms.ToolStripProgressBar
        Me.sepLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.menuOff = New System.Windows.Forms.ToolStripMenuItem
        Me.menuOn = New System.Windows.Forms.ToolStripMenuItem
        Me.sepLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.offLoop = New System.Windows.Forms.ToolStripMenuItem
        Me.onLoop = New System.Windows.Forms.ToolStripMenuItem
        Me.updateTmr = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.FF = New System.Windows.Forms.Timer(Me.components)
        Me.RW = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.volBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.progressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.rwCheck)
        Me.GroupBox1.Controls.Add(Me.ffCheck)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ppButton)
        Me.GroupBox1.Controls.Add(Me.stButton)
        Me.GroupBox1.Controls.Add(Me.volBar)
        Me.GroupBox1.Controls.Add(Me.progressBar)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.GroupBox1.Location = New System.Drawing.Point(2, 322)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(505, 79)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'rwCheck
        '
        Me.rwCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.rwCheck.Location = New System.Drawing.Point(126, 44)
        Me.rwCheck.Name = "rwCheck"
        Me.rwCheck.Size = New System.Drawing.Size(38, 29)
        Me.rwCheck.TabIndex = 11
        Me.rwCheck.Text = "RW"
        Me.rwCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rwCheck.UseVisualStyleBackColor = True
        '
        'ffCheck
        '
        Me.ffCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.ffCheck.Location = New System.Drawing.Point(166, 44)
        Me.ffCheck.Name = "ffCheck"
        Me.ffCheck.Size = New System.Drawing.Size(38, 29)
        Me.ffCheck.TabIndex = 10
        Me.ffCheck.Text = "FF"
        Me.ffCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ffCheck.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(339, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Volume"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.open_flv_file
        Me.Button1.Location = New System.Drawing.Point(5, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(59, 61)
        Me.Button1.TabIndex = 7
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ppButton
        '
        Me.ppButton.Location = New System.Drawing.Point(68, 12)
        Me.ppButton.Name = "ppButton"
        Me.ppButton.Size = New System.Drawing.Size(56, 29)
        Me.ppButton.TabIndex = 6
        Me.ppButton.Text = "p\p"
        Me.ppButton.UseVisualStyleBackColor = True
        '
        'stButton
        '
        Me.stButton.Location = New System.Drawing.Point(68, 44)
        Me.stButton.Name = "stButton"
        Me.stButton.Size = New System.Drawing.Size(56, 29)
        Me.stButton.TabIndex = 4
        Me.stButton.Text = "st"
        Me.stButton.UseVisualStyleBackColor = True
        '
        'volBar
        '
        Me.volBar.AutoSize = False
        Me.volBar.Location = New System.Drawing.Point(387, 44)
        Me.volBar.Maximum = 0
        Me.volBar.Minimum = -7000
        Me.volBar.Name = "volBar"
        Me.volBar.Size = New System.Drawing.Size(80, 29)
        Me.volBar.TabIndex = 8
        Me.volBar.TickFrequency = 0
        Me.volBar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'progressBar
        '
        Me.progressBar.AutoSize = False
        Me.progressBar.Location = New System.Drawing.Point(127, 12)
        Me.progressBar.Name = "progressBar"
        Me.progressBar.Size = New System.Drawing.Size(340, 26)
        Me.progressBar.TabIndex = 5
        Me.progressBar.TickFrequency = 0
        Me.progressBar.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'CMD
        '
        Me.CMD.FileName = "קבצי שמע או וידאו"
        Me.CMD.Filter = "קבצי וידאו|*.avi;*.mkv;*.mpg|קבצי שמע|*.mp3;*.wav;*.wma;*.ogg;*."
        '
        'SS1
        '
        Me.SS1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.SS1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.SS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.nameLabel, Me.sepLabel, Me.stateLabel, Me.stateButton, Me.sepLabel2, Me.timeLabel, Me.pbMini, Me.sepLabel3, Me.ToolStripDropDownButton1, Me.sepLabel4, Me.ToolStripDropDownButton2})
        Me.SS1.Location = New System.Drawing.Point(0, 419)
        Me.SS1.Name = "SS1"
        Me.SS1.ShowItemToolTips = True
        Me.SS1.Size = New System.Drawing.Size(570, 22)
        Me.SS1.TabIndex = 3
        Me.SS1.Text = "StatusStrip1"
        '
        'nameLabel
        '
        Me.nameLabel.Name = "nameLabel"
        Me.nameLabel.Size = New System.Drawing.Size(72, 17)
        Me.nameLabel.Text = "No file loaded"
        Me.nameLabel.ToolTipText = "No file loaded"
        '
        'sepLabel
        '
        Me.sepLabel.Name = "sepLabel"
        Me.sepLabel.Size = New System.Drawing.Size(11, 17)
        Me.sepLabel.Text = "|"
        '
        'stateLabel
        '
        Me.stateLabel.Name = "stateLabel"
        Me.stateLabel.Size = New System.Drawing.Size(47, 17)
        Me.stateLabel.Text = "Stopped"
        '
        'stateButton
        '
        Me.stateButton.AutoToolTip = False
        Me.stateButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.stateButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stMini, Me.ppMini})
        Me.stateButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.stateButton.Name = "stateButton"
        Me.stateButton.Size = New System.Drawing.Size(13, 20)
        Me.stateButton.Text = "ToolStripDropDownButton2"
        '
        'stMini
        '
        Me.stMini.Name = "stMini"
        Me.stMini.Size = New System.Drawing.Size(152, 22)
        Me.stMini.Text = "Stop"
        '
        'ppMini
        '
        Me.ppMini.Name = "ppMini"
        Me.ppMini.Size = New System.Drawing.Size(152, 22)
        Me.ppMini.Text = "Play/Pause"
        '
        'sepLabel2
        '
        Me.sepLabel2.Name = "sepLabel2"
        Me.sepLabel2.Size = New System.Drawing.Size(11, 17)
        Me.sepLabel2.Text = "|"
        '
        'timeLabel
        '
        Me.timeLabel.Name = "timeLabel"
        Me.timeLabel.Size = New System.Drawing.Size(51, 17)
        Me.timeLabel.Text = "00:00:00"
        '
        'pbMini
        '
        Me.pbMini.Name = "pbMini"
        Me.pbMini.Size = New System.Drawing.Size(100, 16)
        Me.pbMini.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'sepLabel3
        '
        Me.sepLabel3.Name = "sepLabel3"
        Me.sepLabel3.Size = New System.Drawing.Size(11, 17)
        Me.sepLabel3.Text = "|"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuOff, Me.menuOn})
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(69, 20)
        Me.ToolStripDropDownButton1.Text = "FullScreen"
        '
        'menuOff
        '
        Me.menuOff.Checked = True
        Me.menuOff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuOff.Name = "menuOff"
        Me.menuOff.Size = New System.Drawing.Size(90, 22)
        Me.menuOff.Text = "Off"
        '
        'menuOn
        '
        Me.menuOn.Name = "menuOn"
        Me.menuOn.Size = New System.Drawing.Size(90, 22)
        Me.menuOn.Text = "On"
        '
        'sepLabel4
        '
        Me.sepLabel4.Name = "sepLabel4"
        Me.sepLabel4.Size = New System.Drawing.Size(11, 17)
        Me.sepLabel4.Text = "|"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.offLoop, Me.onLoop})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(43, 20)
        Me.ToolStripDropDownButton2.Text = "Loop"
        '
        'offLoop
        '
        Me.offLoop.Checked = True
        Me.offLoop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.offLoop.Name = "offLoop"
        Me.offLoop.Size = New System.Drawing.Size(90, 22)
        Me.offLoop.Text = "Off"
        '
        'onLoop
        '
        Me.onLoop.Name = "onLoop"
        Me.onLoop.Size = New System.Drawing.Size(90, 22)
        Me.onLoop.Text = "On"
        '
        'updateTmr
        '
        Me.updateTmr.Enabled = True
        Me.updateTmr.Interval = 300
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ControlText
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.LOGO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(505, 314)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'openButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(570, 441)
        Me.Controls.Add(Me.SS1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "openButton"
        Me.Text = "DirectX Video Player"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.volBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.progressBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SS1.ResumeLayout(False)
        Me.SS1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CMD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents progressBar As System.Windows.Forms.TrackBar
    Friend WithEvents SS1 As System.Windows.Forms.StatusStrip
    Friend WithEvents nameLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sepLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sepLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timeLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents updateTmr As System.Windows.Forms.Timer
    Friend WithEvents sepLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents menuOff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stateButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents stMini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ppMini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbMini As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents stButton As System.Windows.Forms.Button
    Friend WithEvents stateLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ppButton As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents volBar As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents sepLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents offLoop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents onLoop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ffCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FF As System.Windows.Forms.Timer
    Friend WithEvents RW As System.Windows.Forms.Timer
    Friend WithEvents rwCheck As System.Windows.Forms.CheckBox

End Class
