' The screens behind the activation check, reached as the tests say: Initialize, then the start
' screen's Next.
Public Class GuideFixture
    ''' <summary>
    ''' xUnit builds this fixture once before the BrowseTests tests run and shares it with all of
    ''' them, so the Content folder is emptied and the guide downloaded only once; if Initialize
    ''' fails here, every test in the class fails with it.
    ''' </summary>
    Public Sub New()
        ClearContent()
        Assert.Equal(True, Initialize())
    End Sub
End Class

Public Class BrowseTests
    Implements IClassFixture(Of GuideFixture)

    ''' <summary>
    ''' Grid buttons are found by their designer name, so Number 7 looks up PictureBox7; an unknown
    ''' name gives Nothing, and the Image check that follows then fails.
    ''' </summary>
    Private Function Button(ByVal Grid As Form, ByVal Number As Integer) As PictureBox
        Return CType(Grid.Controls("PictureBox" & Number), PictureBox)
    End Function

    <Fact>
    Sub NextShowsTheCountriesFromTheServer()
        Dim Start As MainForm = Forms.MainForm
        Start.Show()
        Tap(Start.NextPictureBox)
        Dim Countries As CountryForm = Forms.CountryForm
        Assert.True(Countries.Visible)
        ' Each of the ten countries needs an image and a cached pressed picture with its stamp
        ' file beside it; {0:d2} pads the number, so 7 becomes 07.ButtonDown.jpg.ts.
        For Number = 1 To 10
            Assert.NotNull(Button(Countries, Number).Image)
            Assert.True(File.Exists(LocalPath(ContentDirectoryPath & String.Format("{0:d2}", Number) & ".ButtonDown.jpg.ts")))
        Next

        ' Press must swap in a different Image object and Release must put back the very same one,
        ' hence NotSame and then Same.
        Dim UpImage As Image = Countries.PictureBox7.Image
        Press(Countries.PictureBox7)
        Assert.NotNull(Countries.PictureBox7.Image)
        Assert.NotSame(UpImage, Countries.PictureBox7.Image)
        Release(Countries.PictureBox7)
        Assert.Same(UpImage, Countries.PictureBox7.Image)

        GoBack(Countries, Start)
    End Sub

    <Fact>
    Sub ChoosingACountryShowsItsChannels()
        Tap(Forms.CountryForm.PictureBox4)
        Dim Channels As ChannelForm = Forms.ChannelForm
        Assert.True(Channels.Visible)
        For Number = 1 To 10
            Assert.NotNull(Button(Channels, Number).Image)
            ' Channel files carry the country number first, so channel 3 of country 4 is
            ' 04.03.ButtonUp.jpg.ts.
            Assert.True(File.Exists(LocalPath(ContentDirectoryPath & "04." & String.Format("{0:d2}", Number) & ".ButtonUp.jpg.ts")))
        Next

        GoBack(Channels, Forms.CountryForm)
    End Sub

    <Fact>
    Sub ChoosingAChannelPlaysItsAddress()
        Tap(Forms.CountryForm.PictureBox2)
        Tap(Forms.ChannelForm.PictureBox5)
        Dim Player As PlayForm = Forms.PlayForm
        Assert.True(Player.Visible)
        ' Pump gives the status up to ten seconds of message-loop time to reach Playing before the
        ' test fails.
        Assert.True(Pump(Function() Player.AxWindowsMediaPlayer.status = "Playing"))
        Assert.Equal("mms://stream.tv-content.example/live/02.05", Player.AxWindowsMediaPlayer.URL)
        Assert.Equal("Playing", Player.StatusLabel.Text)

        Tap(Player.AxWindowsMediaPlayer)
        Assert.True(Player.AxWindowsMediaPlayer.fullScreen)
        ' Clearing full screen after the tap on the video shows that the separate full-screen
        ' button sets it again on its own.
        Player.AxWindowsMediaPlayer.fullScreen = False
        Tap(Player.FullscreenPictureBox)
        Assert.True(Player.AxWindowsMediaPlayer.fullScreen)

        GoBack(Player, Forms.ChannelForm)
        Assert.Equal("Stopped", Player.AxWindowsMediaPlayer.status)
    End Sub

    <Fact>
    Sub GridsLayOutByOrientation()
        For Each Grid As Form In {Forms.CountryForm, Forms.ChannelForm}
            Grid.Show()
            Dim Logo As Control = Grid.Controls("LogoPictureBox")
            ' The 3 by 4 grid of 80 by 60 buttons fills 240 by 240, so the extra 80 pixels of the
            ' long side go to the logo: above the grid in portrait, left of it in landscape, and
            ' none when the screen is square.
            Grid.Size = New Size(240, 320)
            AssertGrid(Grid, 0, 80)
            Assert.Equal(New Size(240, 80), Logo.Size)
            Grid.Size = New Size(320, 240)
            AssertGrid(Grid, 80, 0)
            Assert.Equal(New Size(80, 240), Logo.Size)
            Grid.Size = New Size(240, 240)
            AssertGrid(Grid, 0, 0)
            Assert.False(Logo.Visible)
            Grid.Hide()
        Next
    End Sub

    ' Rows of three from the grid's corner: countries or channels 1 to 9, then Exit, 10 and Back.
    Private Sub AssertGrid(ByVal Grid As Form, ByVal Left As Integer, ByVal Top As Integer)
        Dim Order As New List(Of Control)
        For Number = 1 To 9
            Order.Add(Button(Grid, Number))
        Next
        Order.AddRange({Grid.Controls("ExitPictureBox"), Button(Grid, 10), Grid.Controls("BackPictureBox")})
        For Index = 0 To 11
            ' Index 7 gives column 7 Mod 3 = 1 and row 7 \ 3 = 2, so in portrait, with Top 80, the
            ' eighth button sits at 80, 200.
            Assert.Equal(New Rectangle(Left + 80 * (Index Mod 3), Top + 60 * (Index \ 3), 80, 60), Order(Index).Bounds)
        Next
    End Sub

End Class
