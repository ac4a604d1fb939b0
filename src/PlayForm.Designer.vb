<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PlayForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlayForm))
        Me.BackgroundPictureBox = New System.Windows.Forms.PictureBox
        Me.BackPictureBox = New System.Windows.Forms.PictureBox
        Me.FullscreenPictureBox = New System.Windows.Forms.PictureBox
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.AxWindowsMediaPlayer = New AxWMPLib.AxWindowsMediaPlayer
        Me.Timer = New System.Windows.Forms.Timer
        Me.StartTimer = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'BackgroundPictureBox
        '
        Me.BackgroundPictureBox.Image = CType(resources.GetObject("BackgroundPictureBox.Image"), System.Drawing.Image)
        Me.BackgroundPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPictureBox.Name = "BackgroundPictureBox"
        Me.BackgroundPictureBox.Size = New System.Drawing.Size(240, 320)
        Me.BackgroundPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'BackPictureBox
        '
        Me.BackPictureBox.Image = CType(resources.GetObject("BackPictureBox.Image"), System.Drawing.Image)
        Me.BackPictureBox.Location = New System.Drawing.Point(160, 260)
        Me.BackPictureBox.Name = "BackPictureBox"
        Me.BackPictureBox.Size = New System.Drawing.Size(80, 60)
        Me.BackPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'FullscreenPictureBox
        '
        Me.FullscreenPictureBox.Image = CType(resources.GetObject("FullscreenPictureBox.Image"), System.Drawing.Image)
        Me.FullscreenPictureBox.Location = New System.Drawing.Point(0, 260)
        Me.FullscreenPictureBox.Name = "FullscreenPictureBox"
        Me.FullscreenPictureBox.Size = New System.Drawing.Size(80, 60)
        Me.FullscreenPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.StatusLabel.Location = New System.Drawing.Point(0, 242)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(237, 15)
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AxWindowsMediaPlayer
        '
        Me.AxWindowsMediaPlayer.Location = New System.Drawing.Point(0, -2)
        Me.AxWindowsMediaPlayer.Name = "AxWindowsMediaPlayer"
        Me.AxWindowsMediaPlayer.Size = New System.Drawing.Size(240, 241)
        Me.AxWindowsMediaPlayer.TabIndex = 5
        Me.AxWindowsMediaPlayer.Text = "AxWindowsMediaPlayer"
        '
        'PlayForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.AxWindowsMediaPlayer)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.FullscreenPictureBox)
        Me.Controls.Add(Me.BackPictureBox)
        Me.Controls.Add(Me.BackgroundPictureBox)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "PlayForm"
        Me.Text = "Video Player"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents FullscreenPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents AxWindowsMediaPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents StartTimer As System.Windows.Forms.Timer
End Class
