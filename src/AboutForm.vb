''' <summary>
''' Shows an about screen whose artwork is reloaded to fit the form's shape on each resize. The
''' resize handler builds a size-specific file prefix, loads the background and the back button's up
''' and down images, and caches the two button images in fields. The mouse handlers swap between
''' those cached images to show a press. Clicking back shows the main form and hides this one rather
''' than closing it.
''' </summary>
Public Class AboutForm

    Private BackButtonUpImage As Image = Nothing
    Private BackButtonDownImage As Image = Nothing

    Public Sub New()

        MyBase.New()
        Me.InitializeComponent()

    End Sub

    Private Sub BackPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click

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

    Private Sub AboutForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim ImageFilePath As String = ArtworkDirectoryPath & "About\" & "About."

        ' Landscape forms use the 320X240 set and portrait forms the 240X320 set; a square form
        ' uses 240X240 only when it is exactly 240 high, so a 300x300 form gets 320X320.
        If Me.Width > Me.Height Then

            ImageFilePath &= "320X240"

        ElseIf Me.Height > Me.Width Then

            ImageFilePath &= "240X320"

        Else

            Select Case Me.Height

                Case 240

                    ImageFilePath &= "240X240"

                Case Else

                    ImageFilePath &= "320X320"

            End Select

        End If

        ImageFilePath &= "."

        ' The old references are captured before the fields are overwritten, so they can still be
        ' passed to DisposeImages after the new images are displayed.
        Dim OldImages() As Image = {BackButtonUpImage, BackButtonDownImage, BackgroundPictureBox.Image}
        BackButtonUpImage = LoadBitmap(ImageFilePath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(ImageFilePath & "BackButtonDown.jpg")

        Me.BackgroundPictureBox.Image = LoadBitmap(ImageFilePath & "Background.jpg")
        Me.BackPictureBox.Image = BackButtonUpImage
        DisposeImages(OldImages)

        BackgroundPictureBox.Width = Me.Width
        BackgroundPictureBox.Height = Me.Height
        BackPictureBox.Location = New Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)

    End Sub

End Class
