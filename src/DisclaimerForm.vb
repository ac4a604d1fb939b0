''' <summary>
''' Shows disclaimer text over full-window artwork, with a back button that returns to the main
''' form. The Resize handler picks an artwork set from the form's shape and size, loads the up, down
''' and background images, and lays out the text box and button. The MouseDown and MouseUp handlers
''' swap between the two cached button images, so those images exist only after a resize has run.
''' </summary>
Public Class DisclaimerForm
    Private BackButtonUpImage As Image = Nothing
    Private BackButtonDownImage As Image = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BackPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click
        ' Pending messages are processed before the sound and form switch, so the MouseUp image
        ' swap can repaint first.
        Application.DoEvents()
        ButtonSoundPlay()
        MainForm.Show()
        Me.Hide()
    End Sub

    Private Sub BackPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseDown
        BackPictureBox.Image = BackButtonDownImage
    End Sub

    Private Sub BackPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseUp
        BackPictureBox.Image = BackButtonUpImage
    End Sub

    Private Sub DisclaimerForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' For a 320-wide, 240-high form the path ends "Disclaimer.320X240.", and the button file
        ' becomes "Disclaimer\Disclaimer.320X240.BackButtonUp.jpg".
        Dim ArtworkPath As String = ArtworkDirectoryPath + "Disclaimer\Disclaimer."
        ' In a landscape form the text sits beside the button at full height; in portrait or
        ' square forms it sits above the button.
        If Me.Width > Me.Height Then
            ArtworkPath += "320X240"
            TextBox.Width = Me.Width - BackPictureBox.Width
            TextBox.Height = Me.Height
        ElseIf Me.Height > Me.Width Then
            ArtworkPath += "240X320"
            TextBox.Width = Me.Width
            TextBox.Height = Me.Height - BackPictureBox.Height
        Else
            ' A square form uses the 240X240 set only at height 240; any other square size falls
            ' to 320X320.
            Select Case Me.Height
                Case 240
                    ArtworkPath += "240X240"
                Case Else   '320X320
                    ArtworkPath += "320X320"
            End Select
            TextBox.Width = Me.Width
            TextBox.Height = Me.Height - BackPictureBox.Height
        End If
        ArtworkPath += "."
        Dim OldImages() As Image = {BackButtonUpImage, BackButtonDownImage, BackgroundPictureBox.Image}
        BackButtonUpImage = LoadBitmap(ArtworkPath + "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(ArtworkPath + "BackButtonDown.jpg")
        BackgroundPictureBox.Image = LoadBitmap(ArtworkPath + "Background.jpg")

        BackPictureBox.Image = BackButtonUpImage
        ' The old images are handed to DisposeImages only after the fields and controls refer to
        ' the new ones.
        DisposeImages(OldImages)
        BackgroundPictureBox.Width = Me.Width
        BackgroundPictureBox.Height = Me.Height
        ' Pins the button to the bottom-right corner for every layout.
        BackPictureBox.Location = New Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)
    End Sub
End Class
