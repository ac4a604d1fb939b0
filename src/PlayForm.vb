' Plays a selected channel in an embedded Windows Media Player control and lays out a skinned back
' button, a fullscreen button and a status line around it. UseChannel stores the channel and arms
' a one-shot StartTimer. Its tick resolves the URL and starts playback. Player status changes
' update the status label, whose text is painted onto the background picture. The FullScreen flag
' records that the user asked for fullscreen, so it can be applied again once playback reaches
' "Playing". Resize chooses the layout and artwork from the form's orientation.
Option Strict On

Public Class PlayForm


#Region "Data Declarations"

    ''' <summary>
    ''' Channel to play, set by UseChannel and read when StartTimer ticks.
    ''' </summary>
    Private Channel As Channel = Nothing
    Private FullscreenButtonUpImage As Image = Nothing
    Private FullscreenButtonDownImage As Image = Nothing
    Private BackButtonUpImage As Image = Nothing
    Private BackButtonDownImage As Image = Nothing
    ''' <summary>
    ''' True once the fullscreen button was clicked, and reset for each new channel.
    ''' </summary>
    Private FullScreen As Boolean = False

#End Region

    ''' <summary>
    ''' Playback starts on the first StartTimer tick rather than here, so this method returns at
    ''' once and the URL lookup runs later from the message loop.
    ''' </summary>
    Public Sub UseChannel(ByRef Channel As Channel)

        Me.Channel = Channel

        FullScreen = False

        StartTimer.Interval = 1
        StartTimer.Enabled = True

    End Sub

    Private Sub FullScreenPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FullscreenPictureBox.Click

		' Lets pending window messages be handled before the button sound and the mode switch.
		Application.DoEvents()
		ButtonSoundPlay()

		' The flag is stored as well, so StatusChange can restore fullscreen when the player
		' reaches "Playing" again.
		FullScreen = True
        AxWindowsMediaPlayer.fullScreen = True

    End Sub

    Private Sub FullScreenPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FullscreenPictureBox.MouseDown

        FullscreenPictureBox.Image = FullscreenButtonDownImage

    End Sub

    Private Sub FullScreenPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FullscreenPictureBox.MouseUp

        FullscreenPictureBox.Image = FullscreenButtonUpImage

    End Sub

    Private Sub BackPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click

		Application.DoEvents()
		ButtonSoundPlay()

        ' Timer is stopped first so its tick cannot close the player and switch forms a second
        ' time.
        Timer.Enabled = False
        AxWindowsMediaPlayer.close()

        ChannelForm.Show()
        Me.Hide()

    End Sub

    Private Sub BackPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseDown

        BackPictureBox.Image = BackButtonDownImage

    End Sub

    Private Sub BackPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseUp

        BackPictureBox.Image = BackButtonUpImage

    End Sub

    Private Sub AxWindowsMediaPlayer_ClickEvent(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_ClickEvent) Handles AxWindowsMediaPlayer.ClickEvent
        If Not (AxWindowsMediaPlayer.fullScreen) Then AxWindowsMediaPlayer.fullScreen = True

    End Sub

    ''' <summary>
    ''' The player's status text is shown as-is; setting StatusLabel.Text triggers a repaint of the
    ''' background through StatusLabel_TextChanged.
    ''' </summary>
    Private Sub AxWindowsMediaPlayer_StatusChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer.StatusChange
        Dim Status As String = AxWindowsMediaPlayer.status

        StatusLabel.Text = Status
        If Status = "Playing" Then
            If (FullScreen And Not (AxWindowsMediaPlayer.fullScreen)) Then AxWindowsMediaPlayer.fullScreen = True
        End If
    End Sub

    Private Sub PlayForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The label stays hidden; its text and bounds are used only by BackgroundPictureBox_Paint
        ' to draw the status on the background.
        StatusLabel.Visible = False

    End Sub

    Private Sub PlayForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Artwork file names are built as base path, size tag, a dot, then the image name, for
        ' example "Play\Play.320X240.Background.jpg" under ArtworkDirectoryPath.
        Dim ImageBasePath As String = ArtworkDirectoryPath & "Play\Play."

        BackgroundPictureBox.Width = Me.Width
        BackgroundPictureBox.Height = Me.Height

        If Me.Width > Me.Height Then
            ' Landscape

            ImageBasePath &= "320X240"

            ' In landscape the buttons take a right-hand column: fullscreen at the top-right, back
            ' at the bottom-right, and the player and status line fill the rest.
            AxWindowsMediaPlayer.Width = Me.Width - BackPictureBox.Width
            AxWindowsMediaPlayer.Height = Me.Height - StatusLabel.Height - 1
            StatusLabel.Location = New System.Drawing.Point(0, Me.Height - StatusLabel.Height)
            StatusLabel.Width = AxWindowsMediaPlayer.Width
            BackPictureBox.Location = New System.Drawing.Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)
            FullscreenPictureBox.Location = New System.Drawing.Point(Me.Width - FullscreenPictureBox.Width, 0)

        ElseIf Me.Height > Me.Width Then
            ' Portrait

            ImageBasePath &= "240X320"

            ' In portrait the player spans the full width, with the status line above a bottom row
            ' that holds fullscreen on the left and back on the right.
            AxWindowsMediaPlayer.Width = Me.Width
            AxWindowsMediaPlayer.Height = Me.Height - StatusLabel.Height - BackPictureBox.Height
            StatusLabel.Location = New System.Drawing.Point(0, Me.Height - BackPictureBox.Height - StatusLabel.Height)
            StatusLabel.Width = Me.Width
            BackPictureBox.Location = New System.Drawing.Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)
            FullscreenPictureBox.Location = New System.Drawing.Point(0, Me.Height - FullscreenPictureBox.Height)

        Else
            ' Square

            Select Case Me.Height

                Case 240
                    ImageBasePath &= "240X240"

                Case Else
                    ImageBasePath &= "320X320"

            End Select

            AxWindowsMediaPlayer.Width = Me.Width
            AxWindowsMediaPlayer.Height = Me.Height - StatusLabel.Height - BackPictureBox.Height
            StatusLabel.Location = New System.Drawing.Point(0, Me.Height - BackPictureBox.Height - StatusLabel.Height)
            StatusLabel.Width = Me.Width
            BackPictureBox.Location = New System.Drawing.Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)
            FullscreenPictureBox.Location = New System.Drawing.Point(0, Me.Height - FullscreenPictureBox.Height)

        End If

        ImageBasePath &= "."

        ' The old images are captured before replacement and disposed only after the picture boxes
        ' point at the new ones, so no control is left showing a disposed image.
        Dim OldImages() As Image = {BackgroundPictureBox.Image, BackButtonUpImage, BackButtonDownImage, FullscreenButtonUpImage, FullscreenButtonDownImage}
        BackgroundPictureBox.Image = LoadBitmap(ImageBasePath & "Background.jpg")

        BackButtonUpImage = LoadBitmap(ImageBasePath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(ImageBasePath & "BackButtonDown.jpg")
        BackPictureBox.Image = BackButtonUpImage

        FullscreenButtonUpImage = LoadBitmap(ImageBasePath & "FullscreenButtonUp.jpg")
        FullscreenButtonDownImage = LoadBitmap(ImageBasePath & "FullscreenButtonDown.jpg")
        FullscreenPictureBox.Image = FullscreenButtonUpImage
        DisposeImages(OldImages)

    End Sub

    ''' <summary>
    ''' Closes playback, returns to ChannelForm and shows a message.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        Timer.Enabled = False
        AxWindowsMediaPlayer.close()
        ChannelForm.Show()

        Me.Hide()

        MsgBox("This is a demo version, with the full version you can watch as long as you like")

    End Sub

    Private Sub BackgroundPictureBox_Paint(ByVal sender As Object, ByVal PaintEventArgs As System.Windows.Forms.PaintEventArgs) Handles BackgroundPictureBox.Paint

        Dim SolidBrush As New SolidBrush(Color.Black)
        Dim Rectangle As Rectangle
        Dim size As SizeF
        Dim TextWidth As Single

        ' Get the label's text width
        size = PaintEventArgs.Graphics.MeasureString(StatusLabel.Text, StatusLabel.Font)
        TextWidth = size.Width

        Rectangle = StatusLabel.Bounds
        ' Centre the rectangle on the label and set it to the text width
        Rectangle.Offset(CInt((Rectangle.Width - TextWidth) / 2.0F), 0)
        Rectangle.Width = CInt(TextWidth)

        ' Draw the text
        PaintEventArgs.Graphics.DrawString(StatusLabel.Text, StatusLabel.Font, SolidBrush, Rectangle)

        SolidBrush.Dispose()

    End Sub

    Private Sub StatusLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusLabel.TextChanged

        ' Refresh repaints right away, so the drawn status matches the new label text.
        BackgroundPictureBox.Refresh()

    End Sub


    Private Sub StartTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartTimer.Tick

        ' Disabled first so this setup runs only once per UseChannel call.
        StartTimer.Enabled = False

        Cursor.Current = Cursors.WaitCursor

        Try
            GetURL(Channel)

            ' Channel.Url is read after GetURL(Channel) has run, and assigning it starts playback
            ' in the player control.
            AxWindowsMediaPlayer.URL = Channel.Url

            Timer.Interval = 60000
            Timer.Enabled = False

        Catch ex As Exception

            ' Any failure in the URL lookup or assignment shows as a status message instead of an
            ' error dialog.
            StatusLabel.Text = "Channel can not be played !"

        End Try

        Cursor.Current = Cursors.Default

    End Sub

End Class
