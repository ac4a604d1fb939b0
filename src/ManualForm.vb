''' <summary>
''' Shows the manual screen, with artwork chosen by the form's shape. On each resize it picks a size
''' suffix and loads the back-button and background JPEGs from the Artwork\Manual folder. It then
''' swaps them in, disposes the previous images and lays out the text box and back button. The
''' button shows its down image on mouse down and its up image on mouse up. A click plays the button
''' sound, shows MainForm and hides this form.
''' </summary>
Public Class ManualForm

    Private BackButtonUpImage As System.Drawing.Image = Nothing
    Private BackButtonDownImage As System.Drawing.Image = Nothing
    Private Sub BackPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click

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

    Private Sub ManualForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles Me.Resize

        Dim Filepath As String


        Filepath = ArtworkDirectoryPath & "Manual\" & "Manual."
        ' Landscape puts the back button beside the text box, taking its width off; portrait and
        ' square put it below. A 320 by 240 form loads Manual.320X240.BackButtonUp.jpg.
        If Me.Width > Me.Height Then
            Filepath &= "320X240"
            TextBox.Width = Me.Width - BackPictureBox.Width
            TextBox.Height = Me.Height
        ElseIf Me.Height > Me.Width Then
            Filepath &= "240X320"
            TextBox.Width = Me.Width
            TextBox.Height = Me.Height - BackPictureBox.Height
        Else
            ' A square form uses the 240X240 set only at height 240; every other square size gets
            ' 320X320.
            Select Case Me.Height
                Case 240
                    Filepath &= "240X240"
                Case Else
                    Filepath &= "320X320"
            End Select
            TextBox.Width = Me.Width
            TextBox.Height = Me.Height - BackPictureBox.Height
        End If
        Filepath &= "."

        ' The old images are captured first and disposed only after the controls show the new
        ' ones.
        Dim OldImages() As System.Drawing.Image = {BackButtonUpImage, BackButtonDownImage, BackgroundPictureBox.Image}
        BackButtonUpImage = LoadBitmap(Filepath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(Filepath & "BackButtonDown.jpg")
        BackgroundPictureBox.Image = LoadBitmap(Filepath & "Background.jpg")

        BackPictureBox.Image = BackButtonUpImage
        DisposeImages(OldImages)

        BackgroundPictureBox.Width = Me.Width
        BackgroundPictureBox.Height = Me.Height

        BackPictureBox.Location = New Point(Me.Width - BackPictureBox.Width, Me.Height - BackPictureBox.Height)

    End Sub
End Class
