''' <summary>
''' Shows a country's ten channels as a grid of image buttons and hands the chosen channel to
''' PlayForm. UseCountry has to run first, because it stores the country and loads each channel's
''' released and pressed artwork into the two image arrays. The MouseDown and MouseUp handlers swap
''' those images to animate presses. A click on a channel box passes its number to SelectChannel,
''' which checks the channel's Enabled flag before switching forms. Resize lays out a four-by-three
''' grid in the bottom-right corner and fills the leftover strip with logo art chosen by
''' orientation.
''' </summary>
Public Class ChannelForm

    ''' <summary>
    ''' Declared with upper bound 10, so indices run 0 to 10; only 1 to 10 are filled, so the index
    ''' equals both the channel number and the picture box number. Entries stay Nothing until
    ''' UseCountry loads them.
    ''' </summary>
    Dim UpImageArray(10) As Image
    Dim DownImageArray(10) As Image
    Dim BackButtonUpImage As Image = Nothing
    Dim BackButtonDownImage As Image = Nothing
    Dim ExitButtonUpImage As Image = Nothing
    Dim ExitButtonDownImage As Image = Nothing

    ''' <summary>
    ''' Set by UseCountry and read by SelectChannel, so a channel click before UseCountry has run
    ''' throws inside SelectChannel's Try and does nothing.
    ''' </summary>
    Dim Country As Country = Nothing

    ''' <summary>
    ''' Shared by all ten channel click handlers; it either shows the demo message or switches to
    ''' PlayForm with the chosen channel, and any exception leaves the grid showing.
    ''' </summary>
    Private Sub SelectChannel(ByVal ChannelNumber As Integer)

        '//Let other events run so screen will update
        Application.DoEvents()

        '//Media button sound effect if enabled in main menu
        ButtonSoundPlay()

        Try
            ' The array is read before the range check, so an index the array lacks, or a Country
            ' that is still Nothing, throws here and lands in the empty Catch with no visible
            ' effect.
            Dim Channel As Channel = Country.ChannelArray(ChannelNumber)
            '//Don't select channel if it's disabled because unpaid 
            If ChannelNumber >= 1 And ChannelNumber <= 10 Then

                Channel = Country.ChannelArray(ChannelNumber)
                '//If disabled then don't watch it
                If Channel.Enabled = False Then
                    ' A channel whose Enabled flag is False only gets this message box; the grid
                    ' stays on screen.
                    MsgBox("This is a demo version, with the full version you can watch as long as you like")
                Else
                    '//Cancel error flag so channel will try to replay
                    Channel.Enabled = True
                    ' The grid is hidden, not closed, so its loaded images and Country remain in
                    ' place if it is shown again.
                    PlayForm.Show()
                    Me.Hide()
                    PlayForm.UseChannel(Channel)
                End If
            End If
        Catch e As Exception
            'Empty channels may cause and exception when they dont exist
        End Try

    End Sub


    ''' <summary>
    ''' Each channel box passes its own number, from 1 for PictureBox1 to 10 for PictureBox10, which
    ''' also matches its slot in the image arrays.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        SelectChannel(1)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        SelectChannel(2)
    End Sub


    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        SelectChannel(3)
    End Sub


    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        SelectChannel(4)
    End Sub


    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        SelectChannel(5)
    End Sub


    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        SelectChannel(6)
    End Sub


    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        SelectChannel(7)
    End Sub


    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        SelectChannel(8)
    End Sub


    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        SelectChannel(9)
    End Sub


    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        SelectChannel(10)
    End Sub


    Private Sub ExitPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitPictureBox.Click

        '//Media button sound effect if enabled in main menu
        ButtonSoundPlay()

        ' Application.Exit after Close also shuts down the other forms of the program, including
        ' hidden ones such as CountryForm or PlayForm.
        Me.Close()

        '//Exit program
        Application.Exit()

    End Sub


    Private Sub BackPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackPictureBox.Click
        '//Let other events run so screen will update
        Application.DoEvents()

        '//Media button sound effect if enabled in main menu
        ButtonSoundPlay()

        ' Hiding instead of closing keeps this form's images and Country for the next UseCountry
        ' call.
        CountryForm.Show()
        Me.Hide()

    End Sub


    ''' <summary>
    ''' Every button swaps to its pressed image while the mouse is held and back to its released
    ''' image on release, reading the slot with its own number; before UseCountry has run these
    ''' slots are Nothing and the box goes blank.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Image = DownImageArray(1)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image = UpImageArray(1)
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


    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Image = DownImageArray(5)
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Image = UpImageArray(5)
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


    Private Sub ExitPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseDown
        ' The exit and back images are loaded at the end of UseCountry, so until then these
        ' handlers assign Nothing.
        ExitPictureBox.Image = ExitButtonDownImage
    End Sub

    Private Sub ExitPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseUp
        ExitPictureBox.Image = ExitButtonUpImage
    End Sub


    Private Sub BackPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseDown
        BackPictureBox.Image = BackButtonDownImage
    End Sub

    Private Sub BackPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BackPictureBox.MouseUp
        BackPictureBox.Image = BackButtonUpImage
    End Sub

    Private Sub ChannelForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        '//If form size changes then so should the button sizes
        Dim ButtonHeight As Integer
        Dim Cell As Integer
        Dim ButtonWidth As Integer
        Dim ArtworkPath As String
        Dim row As Integer
        Dim GridSize As Integer
        Dim x As Integer
        Dim y As Integer

        ' The grid is a square whose side is the form's smaller dimension, so all of it stays
        ' visible in either orientation.
        If Me.Width < Me.Height Then
            GridSize = Me.Width
        Else
            GridSize = Me.Height
        End If

        ' CInt rounds the quotient; a 320 by 240 form gives GridSize 240, buttons 80 wide and 60
        ' high, three columns across and four rows down.
        ButtonWidth = CInt(GridSize / 3)
        ButtonHeight = CInt(GridSize / 4)


        ' The grid is anchored to the bottom-right corner; for 320 by 240 the first row starts at
        ' y 0 and each row at x 80, and for 240 by 320 at y 80 and x 0.
        y = Me.Height - GridSize

        Cell = 1
        For row = 1 To 4

            ' x restarts at the grid's left edge for each row while y advances by one button
            ' height after it, and Cell keeps counting across rows, reaching 12 after the last
            ' column.
            x = Me.Width - GridSize
            For col As Integer = 1 To 3

                '//Grid picture = row plus column
                Dim PictureBox As PictureBox = Nothing
                ' Cells fill row by row and the bottom row is Exit, channel 10, Back, so cells 10 to
                ' 12 are not channel numbers.
                Select Case Cell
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
                        PictureBox = ExitPictureBox
                    Case 11
                        PictureBox = PictureBox10
                    Case 12
                        PictureBox = BackPictureBox

                End Select

                If IsNothing(PictureBox) = False Then
                    PictureBox.Location = New Point(x, y)
                    PictureBox.Size = New Size(ButtonWidth, ButtonHeight)
                End If
                x += ButtonWidth
                Cell += 1

            Next

            y += ButtonHeight

        Next

        '//Resize logo image
        ArtworkPath = ArtworkDirectoryPath & "Grid\Grid."
        ' The current logo is captured before it is replaced and disposed only after the new one
        ' is assigned, so the box never holds a disposed image.
        Dim OldImages() As Image = {LogoPictureBox.Image}
        ' Landscape: the logo fills the strip left of the grid, 80 by 240 for a 320 by 240 form,
        ' using the 320X240 artwork.
        If Me.Width > Me.Height Then

            ArtworkPath &= "320X240."
            LogoPictureBox.Image = LoadBitmap(ArtworkPath & "Logo.jpg")
            DisposeImages(OldImages)
            LogoPictureBox.Show()
            LogoPictureBox.Width = Me.Width - Me.Height
            LogoPictureBox.Height = Me.Height

        ElseIf Me.Height > Me.Width Then

            ' Portrait: the logo fills the strip above the grid, 240 by 80 for a 240 by 320 form,
            ' using the 240X320 artwork.
            ArtworkPath &= "240X320."
            LogoPictureBox.Image = LoadBitmap(ArtworkPath & "Logo.jpg")
            DisposeImages(OldImages)
            LogoPictureBox.Show()
            LogoPictureBox.Width = Me.Width
            LogoPictureBox.Height = Me.Height - Me.Width

        Else
            ' A square form leaves no strip, so the logo is hidden and its previous image is kept
            ' rather than reloaded.
            LogoPictureBox.Hide()
        End If

    End Sub

    Public Sub UseCountry(ByRef Country As Country)

        ' Shows a busy cursor while up to twenty-four bitmaps load; it is set back to the default
        ' at the end.
        Cursor.Current = Cursors.WaitCursor

        '//Associative with last country selected
        Me.Country = Country

        '//Load and show images for a specific country
        Dim ArtworkPath As String = ContentDirectoryPath
        ' The two-digit format pads with a leading zero, so country 3 gives the prefix
        ' ContentDirectoryPath followed by 03 and a dot.
        ArtworkPath &= String.Format("{0:d2}", Country.Number) & "."

        For ch = 1 To 10

            Dim Channel As Channel = Country.ChannelArray(ch)

            UpdateChannel(Country, Channel)

            Dim UpImage As Image
            Dim DownImage As Image
            ' Files are named by Channel.Number rather than the loop index ch; channel number 7 in
            ' country 3 gives 03.07.ButtonUp.jpg and 03.07.ButtonDown.jpg under
            ' ContentDirectoryPath, while ch chooses the picture box and array slot.
            Dim ChannelArtworkPath As String = ArtworkPath & String.Format("{0:d2}", Channel.Number)
            ChannelArtworkPath = ChannelArtworkPath & "."

            UpImage = LoadBitmap(ChannelArtworkPath & "ButtonUp.jpg")
            DownImage = LoadBitmap(ChannelArtworkPath & "ButtonDown.jpg")


            '//Enable button image
            Select Case ch
                ' Only the released image is shown now; the pressed one is kept in DownImageArray
                ' for the MouseDown handler.
                Case 1
                    PictureBox1.Image = UpImage
                Case 2
                    PictureBox2.Image = UpImage
                Case 3
                    PictureBox3.Image = UpImage
                Case 4
                    PictureBox4.Image = UpImage
                Case 5
                    PictureBox5.Image = UpImage
                Case 6
                    PictureBox6.Image = UpImage
                Case 7
                    PictureBox7.Image = UpImage
                Case 8
                    PictureBox8.Image = UpImage
                Case 9
                    PictureBox9.Image = UpImage
                Case 10
                    PictureBox10.Image = UpImage
            End Select

            '//Save images for later use
            DisposeImages({UpImageArray(ch), DownImageArray(ch)})
            ' The old pair was disposed just above, after the picture box had already been given
            ' the new released image, so no box is left displaying a disposed bitmap.
            UpImageArray(ch) = UpImage
            DownImageArray(ch) = DownImage

        Next

        '//Load Pocket Live TV exit button
        ArtworkPath = ArtworkDirectoryPath & "Grid\Grid."
        ' Same Grid artwork folder and prefix that Resize uses for the logo; these four images
        ' feed the exit and back MouseDown and MouseUp handlers.
        ExitButtonUpImage = LoadBitmap(ArtworkPath & "ExitButtonUp.jpg")
        ExitButtonDownImage = LoadBitmap(ArtworkPath & "ExitButtonDown.jpg")

        '//Load Pocket Live TV back button
        BackButtonUpImage = LoadBitmap(ArtworkPath & "BackButtonUp.jpg")
        BackButtonDownImage = LoadBitmap(ArtworkPath & "BackButtonDown.jpg")

        ' Restored only when every load above has returned without an exception.
        Cursor.Current = Cursors.Default

    End Sub

End Class
