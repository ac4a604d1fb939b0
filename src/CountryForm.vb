''' <summary>
''' Shows a country picker as a grid of ten picture-box buttons plus Exit and Back, each swapping
''' between loaded "up" and "down" bitmaps while pressed. On load it reads the Exit and Back
''' artwork, then for countries 1 to 10 calls UpdateCountry on the CountryArray entry and loads that
''' country's two button images. Clicking a country passes its CountryArray entry to
''' ChannelForm.UseCountry and switches to ChannelForm, while Back returns to MainForm and Exit ends
''' the application. Each resize lays the buttons out as a 4-by-3 grid in the bottom-right square of
''' the form and fills the remaining strip with a logo chosen by orientation.
''' </summary>
Public Class CountryForm

    ''' <summary>
    ''' Slots 1 to 10 hold the pressed and unpressed bitmaps for the country button of the same
    ''' number, which is also that country's index into CountryArray; slot 0 is never filled by this
    ''' form.
    ''' </summary>
    Private UpImageArray(10) As Image
    Private DownImageArray(10) As Image
    Private BackButtonUpImage As Image
    Private BackButtonDownImage As Image
    Private ExitButtonUpImage As Image
    Private ExitButtonDownImage As Image

#Region " Form Procedures "

    '
    ' Country button select
    '

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Each click handler passes its box's fixed number, so PictureBoxN always selects
        ' CountryArray(N).
        SelectCountry(1)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        SelectCountry(2)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        SelectCountry(3)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        SelectCountry(4)
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        SelectCountry(5)
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        SelectCountry(6)
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        SelectCountry(7)
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        SelectCountry(8)
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        SelectCountry(9)
    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        SelectCountry(10)
    End Sub

    '
    ' Up down images
    '

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Each MouseDown shows that box's pressed image and the matching MouseUp restores the
        ' unpressed one, so the pressed look lasts only while the button is held.
        PictureBox1.Image = DownImageArray(1)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image = UpImageArray(1)
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Image = DownImageArray(5)
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Image = UpImageArray(5)
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image = DownImageArray(2)
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image = UpImageArray(2)
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image = DownImageArray(3)
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image = UpImageArray(3)
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Image = DownImageArray(4)
    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.Image = UpImageArray(4)
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        PictureBox6.Image = DownImageArray(6)
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        PictureBox6.Image = UpImageArray(6)
    End Sub

    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.Image = DownImageArray(7)
    End Sub

    Private Sub PictureBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.Image = UpImageArray(7)
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.Image = DownImageArray(8)
    End Sub

    Private Sub PictureBox8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseUp
        PictureBox8.Image = UpImageArray(8)
    End Sub

    '
    ' Utilities
    '

    Private Sub SelectCountry(ByVal CountryNumber As Integer)
        ' Queued window messages, such as a pending repaint of the pressed image, are handled
        ' before the sound plays and the forms switch.
        Application.DoEvents()
        ButtonSoundPlay()
        Try
            ' The channel list is loaded before it is shown, and this form is hidden last. If
            ' either earlier step throws, its message is shown and this screen stays up.
            ChannelForm.UseCountry(CountryArray(CountryNumber))
            ChannelForm.Show()
            Me.Hide()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox9.Image = DownImageArray(9)
    End Sub

    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        PictureBox9.Image = UpImageArray(9)
    End Sub

    Private Sub PictureBox10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown
        PictureBox10.Image = DownImageArray(10)
    End Sub

    Private Sub PictureBox10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseUp
        PictureBox10.Image = UpImageArray(10)
    End Sub

    Private Sub ExitPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitPictureBox.Click
        ButtonSoundPlay()
        ' Application.Exit closes every form and ends the program, whereas Back only hides this
        ' form.
        Application.Exit()
    End Sub

    Private Sub ExitPictureBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseDown
        ExitPictureBox.Image = ExitButtonDownImage
    End Sub

    Private Sub ExitPictureBox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseUp
        ExitPictureBox.Image = ExitButtonUpImage
    End Sub

    Private Sub BackPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click
        Application.DoEvents()
        ButtonSoundPlay()
        ' This form is hidden rather than closed, so the images loaded in CountryForm_Load stay in
        ' place when it is shown again.
        MainForm.Show()
        Me.Hide()
    End Sub

    Private Sub BackPictureBox_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseDown
        BackPictureBox.Image = BackButtonDownImage
    End Sub

    Private Sub BackPictureBox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseUp
        BackPictureBox.Image = BackButtonUpImage
    End Sub

#End Region

#Region " Form "

    '
    ' Open form
    '

    Private Sub CountryForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CountryNumber As Integer
        Dim Filename As String
        Dim ArtworkPath As String
        Dim PictureBox As PictureBox

        ' The wait cursor covers the bitmap loading below and is set back to the default once all
        ' ten countries are done.
        Cursor.Current = Cursors.WaitCursor

        '
        ' Back and exit image
        '

        ArtworkPath = ArtworkDirectoryPath & "Grid\" & "Grid" & "."

        ' ArtworkPath is ArtworkDirectoryPath followed by "Grid\Grid.", so this loads the file
        ' "Grid\Grid.ExitButtonUp.jpg" under the artwork directory.
        ExitButtonUpImage = LoadBitmap(ArtworkPath & "ExitButtonUp.jpg")
        ExitButtonDownImage = LoadBitmap(ArtworkPath & "ExitButtonDown.jpg")
        ExitPictureBox.Image = ExitButtonUpImage

        BackButtonUpImage = LoadBitmap(ArtworkPath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(ArtworkPath & "BackButtonDown.jpg")
        BackPictureBox.Image = BackButtonUpImage

        For CountryNumber = 1 To 10
            ' Each country entry goes through UpdateCountry before its images are loaded, one
            ' country at a time in number order.
            Call UpdateCountry(CountryArray(CountryNumber))

            '
            ' build pic files
            '

            Filename = ContentDirectoryPath

            ' The d2 format pads the number to two digits, so country 7 gives the prefix "07." and
            ' the files "07.ButtonUp.jpg" and "07.ButtonDown.jpg" under ContentDirectoryPath,
            ' while country 10 gives "10.".
            Filename = Filename & String.Format("{0:d2}", CountryNumber) & "."

            UpImageArray(CountryNumber) = LoadBitmap(Filename & "ButtonUp.jpg")

            DownImageArray(CountryNumber) = LoadBitmap(Filename & "ButtonDown.jpg")

            ' Resetting to Nothing means a number with no matching case leaves no box, and the
            ' check below then skips it; for 1 to 10 every case matches.
            PictureBox = Nothing
            Select Case CountryNumber
                Case 1
                    PictureBox = PictureBox1
                Case 2
                    PictureBox = PictureBox2
                Case 3
                    PictureBox = PictureBox3
                Case 4
                    PictureBox = PictureBox4
                Case 5
                    PictureBox = PictureBox5
                Case 6
                    PictureBox = PictureBox6
                Case 7
                    PictureBox = PictureBox7
                Case 8
                    PictureBox = PictureBox8
                Case 9
                    PictureBox = PictureBox9
                Case 10
                    PictureBox = PictureBox10
            End Select
            If Not (IsNothing(PictureBox)) Then
                ' Only the unpressed image is shown at start; the pressed one is used by the
                ' MouseDown handlers.
                PictureBox.Image = UpImageArray(CountryNumber)
            End If

        Next CountryNumber

        Cursor.Current = Cursors.Default

    End Sub

    '
    ' Reset form
    '

    Private Sub CountryForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim ButtonsCountHorizontal As Integer
        Dim ButtonsCountVertical As Integer
        Dim ButtonHeight As Integer
        Dim ButtonTop As Integer
        Dim ButtonLeft As Integer
        Dim ButtonWidth As Integer
        Dim MinDimension As Integer
        Dim Filename As String

        ' The grid is sized from the smaller side so that it always fits as a square, whichever
        ' way the form is oriented.
        If Me.Width < Me.Height Then
            MinDimension = Me.Width
        Else
            MinDimension = Me.Height
        End If
        ' The square is split into three columns and four rows, with CInt rounding each size; a
        ' 320 by 240 form gives MinDimension 240, buttons 80 wide and 60 high.
        ButtonWidth = CInt(MinDimension / 3)
        ButtonHeight = CInt(MinDimension / 4)

        ' Starting at Height minus MinDimension and Width minus MinDimension anchors the grid to
        ' the bottom-right corner; for 320 by 240 it starts at left 80, top 0, and for 240 by 320
        ' at left 0, top 80.
        ButtonTop = Me.Height - MinDimension
        For ButtonsCountVertical = 1 To 4
            ButtonLeft = Me.Width - MinDimension
            For ButtonsCountHorizontal = 1 To 3
                Dim PictureBox As PictureBox
                PictureBox = Nothing
                ' Rows 1 to 3 hold countries 1 to 9 left to right, and row 4 holds Exit, country
                ' 10 and Back, so changing a case here moves that button in the grid.
                Select Case ButtonsCountVertical
                    Case 1
                        Select Case ButtonsCountHorizontal
                            Case 1
                                PictureBox = PictureBox1
                            Case 2
                                PictureBox = PictureBox2
                            Case 3
                                PictureBox = PictureBox3
                        End Select
                    Case 2
                        Select Case ButtonsCountHorizontal
                            Case 1
                                PictureBox = PictureBox4
                            Case 2
                                PictureBox = PictureBox5
                            Case 3
                                PictureBox = PictureBox6
                        End Select
                    Case 3
                        Select Case ButtonsCountHorizontal
                            Case 1
                                PictureBox = PictureBox7
                            Case 2
                                PictureBox = PictureBox8
                            Case 3
                                PictureBox = PictureBox9
                        End Select
                    Case 4
                        Select Case ButtonsCountHorizontal
                            Case 1
                                PictureBox = ExitPictureBox
                            Case 2
                                PictureBox = PictureBox10
                            Case 3
                                PictureBox = BackPictureBox
                        End Select

                End Select
                If Not (IsNothing(PictureBox)) Then
                    PictureBox.Location = New Point(ButtonLeft, ButtonTop)
                    PictureBox.Size = New Size(ButtonWidth, ButtonHeight)
                End If
                ' The left edge advances one button width per column and is reset at the start of
                ' each row, while the top edge advances one button height per row.
                ButtonLeft = ButtonLeft + ButtonWidth
            Next ButtonsCountHorizontal
            ButtonTop = ButtonTop + ButtonHeight
        Next ButtonsCountVertical

        ' Logo
        Filename = ArtworkDirectoryPath & "Grid\" & "Grid" & "."
        ' The current logo is kept so it can be passed to DisposeImages only after the box already
        ' holds the new one.
        Dim OldImages() As Image = {LogoPictureBox.Image}
        ' A landscape form loads "Grid\Grid.320X240.Logo.jpg" and a portrait form loads
        ' "Grid\Grid.240X320.Logo.jpg", and the logo file is read again on every non-square
        ' resize.
        If Me.Width > Me.Height Then
            Filename = Filename & "320X240" & "."
            LogoPictureBox.Image = LoadBitmap(Filename & "Logo.jpg")
            DisposeImages(OldImages)
            LogoPictureBox.Show()
            ' The logo takes the strip the grid leaves over; for 320 by 240 that is 80 wide and
            ' 240 high, and for 240 by 320 it is 240 wide and 80 high.
            LogoPictureBox.Width = Me.Width - Me.Height
            LogoPictureBox.Height = Me.Height
        ElseIf Me.Height > Me.Width Then
            Filename = Filename & "240X320" & "."
            LogoPictureBox.Image = LoadBitmap(Filename & "Logo.jpg")
            DisposeImages(OldImages)
            LogoPictureBox.Show()
            LogoPictureBox.Width = Me.Width
            LogoPictureBox.Height = Me.Height - Me.Width
        Else
            ' On a square form the grid uses the full width and height, leaving no strip, so the
            ' logo is hidden and its current image is left in place.
            LogoPictureBox.Hide()
        End If


    End Sub


#End Region

End Class
