Public Class ManualForm

    Private BackButtonUpImage As System.Drawing.Image = Nothing
    Private BackButtonDownImage As System.Drawing.Image = Nothing
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click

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
        If Me.Width > Me.Height Then
            Filepath &= "320X240"
            TextBox.Width = CType(Me.Width - BackPictureBox.Width, Integer)
            TextBox.Height = CType(Me.Height, Integer)
        ElseIf Me.Height > Me.Width Then
            Filepath &= "240X320"
            TextBox.Width = CType(Me.Width, Integer)
            TextBox.Height = CType(Me.Height - BackPictureBox.Height, Integer)
        Else
            Select Case Me.Height
                Case 240
                    Filepath &= "240X240"
                Case Else
                    Filepath &= "320X320"
            End Select
            TextBox.Width = CType(Me.Width, Integer)
            TextBox.Height = CType(Me.Height - BackPictureBox.Height, Integer)
        End If
        Filepath &= "."

        Dim OldImages() As System.Drawing.Image = {BackButtonUpImage, BackButtonDownImage, BackgroundPictureBox.Image}
        BackButtonUpImage = LoadBitmap(Filepath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(Filepath & "BackButtonDown.jpg")
        BackgroundPictureBox.Image = LoadBitmap(Filepath & "Background.jpg")

        BackPictureBox.Image = BackButtonUpImage
        DisposeImages(OldImages)

        BackgroundPictureBox.Width = CType(Me.Width, Integer)
        BackgroundPictureBox.Height = CType(Me.Height, Integer)

        BackPictureBox.Location = New Point(CType(Me.Width - BackPictureBox.Width, Integer), CType(Me.Height - BackPictureBox.Height, Integer))

    End Sub
End Class
