''' <summary>
''' Accepts a registration key and submits it through MainModule.Activate. On success it loads the
''' returned address in the embedded browser, returns to the main form and calls its Start. Its
''' resize handler reloads a shape-specific background and lays the label, text box and button out
''' centred down the form.
''' </summary>
Public Class ActivationForm

    Private Sub ActivateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateButton.Click

        Dim OutputMessage As String = MainModule.Activate(TextBox.Text)

        ' Activate reports a rejected key as Nothing; any other result is parsed as a URI, and the
        ' Uri constructor throws if that text is not a valid URI.
        If IsNothing(OutputMessage) Then

            MsgBox("Registration key is wrong or has expired, please try again. If problem continues, please contact orders@shop.example with full purchase details.")

        Else

            WebBrowser.Url = New Uri(OutputMessage)
            MainForm.Show()
            Me.Hide()

            MsgBox("Activated ! Thanks for your purchase.")

            MainForm.Start()

        End If
    End Sub

    Private Sub ActivationForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim ImageFilePath As String = ArtworkDirectoryPath & "Activation\" & "Activation."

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

        ' Each control is centred horizontally, with tops at one tenth, three tenths and half the
        ' height, so a 320-high form puts them at 32, 96 and 160.
        ConnectLabel.Left = (Me.Width - ConnectLabel.Width) / 2
        ConnectLabel.Top = 1 * Me.Height / 10

        TextBox.Left = (Me.Width - TextBox.Width) / 2
        TextBox.Top = 3 * Me.Height / 10

        ActivateButton.Left = (Me.Width - ActivateButton.Width) / 2
        ActivateButton.Top = 5 * Me.Height / 10

        Me.BackgroundPictureBox.Image = LoadBitmap(ImageFilePath & "Background.jpg")
        BackgroundPictureBox.Width = Me.Width
        BackgroundPictureBox.Height = Me.Height
        BackPictureBox.Location = New Point(Me.ClientSize.Width - BackPictureBox.Width, Me.ClientSize.Height - BackPictureBox.Height)

    End Sub

    Private Sub BackPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click

        MainForm.Show()
        Me.Hide()

    End Sub
End Class
