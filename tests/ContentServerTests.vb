''' <summary>
''' Checks the program's calls to the content server, using the Screens helpers that point the
''' default web proxy at a closed local port or at a socket that cuts off a chunked reply.
''' IsActivated and Activate are checked for their answers and for leaving no key file behind.
''' Initialize is checked for how it fills CountryArray from the guide and for letting go of a
''' broken guide. UpdateFile is checked for fetching only when the given date is later than the
''' file's stamp.
''' </summary>
Public Class ContentServerTests

    <Fact>
    Sub ActivationCheckAsksTheServer()
        Assert.Equal(0, IsActivated())
        WithoutServer(Sub() Assert.Equal(1, IsActivated()))
    End Sub

    <Fact>
    Sub ActivateRefusesWrongAndEmptyKeysAndBackShowsTheStartScreen()
        Assert.Null(MainModule.Activate("12345678"))
        Assert.Null(MainModule.Activate(""))
        Assert.False(File.Exists(LocalPath(GetApplicationDirectoryPath() & "ActivationKey.txt")))

        Dim Activation As ActivationForm = Forms.ActivationForm
        Activation.Show()
        GoBack(Activation, Forms.MainForm)
    End Sub

    <Fact>
    Sub InitializeReadsTheChannelGuide()
        ClearContent()
        Assert.Equal(True, Initialize())
        Assert.True(File.Exists(LocalPath(ContentDirectoryPath & "Content.xml.ts")))
        Assert.Equal("DE", CountryArray(3).Code)
        Assert.Equal(New Date(2026, 3, 13, 10, 3, 0), CountryArray(3).LastModifiedDate)
        Dim Channel As Channel = CountryArray(10).ChannelArray(9)
        Assert.Equal("GR Channel 9", Channel.Name)
        Assert.Equal(9, Channel.Number)
        Assert.Equal(10, Channel.CountryNumber)

        ' A guide cut short is let go of before it is deleted.
        ClearContent()
        File.WriteAllText(LocalPath(ContentDirectoryPath & "Content.xml"), "<content><country>")
        ' Open descriptors are counted through /proc/self/fd, so an unchanged count shows that
        ' Initialize closed the cut-short guide, which it has also deleted.
        Dim OpenFiles As Func(Of Integer) = Function() Directory.GetFileSystemEntries("/proc/self/fd").Length
        Dim Before As Integer = OpenFiles()
        WithoutServer(Sub() Assert.Equal(False, Initialize()))
        Assert.Equal(Before, OpenFiles())
        Assert.False(File.Exists(LocalPath(ContentDirectoryPath & "Content.xml")))
    End Sub

    <Fact>
    Sub UpdateFileFetchesOnlyWhenTheDateIsNewerThanTheStamp()
        ClearContent()
        Dim URL As String = ContentDirectoryURL & "01.01.url.txt"
        Dim FilePath As String = ContentDirectoryPath & "01.01.url.txt"
        Dim Stamp As New Date(2026, 1, 1)
        UpdateFile(URL, FilePath, Stamp)
        Assert.Equal("mms://stream.tv-content.example/live/01.01", File.ReadAllText(LocalPath(FilePath)))

        ' A date equal to the stamp or a day older leaves the planted text in place, so only a
        ' strictly later date downloads.
        For Each Older As Date In {Stamp, Stamp.AddDays(-1)}
            File.WriteAllText(LocalPath(FilePath), "cached")
            UpdateFile(URL, FilePath, Older)
            Assert.Equal("cached", File.ReadAllText(LocalPath(FilePath)))
        Next
        UpdateFile(URL, FilePath, Stamp.AddDays(1))
        Assert.Equal("mms://stream.tv-content.example/live/01.01", File.ReadAllText(LocalPath(FilePath)))

        ' A download that breaks off leaves the file free for the next one to mend.
        WithDroppingServer(Sub() UpdateFile(URL, FilePath, Stamp.AddDays(2)))
        ' Had the broken download recorded the two-day stamp, this same date would not fetch
        ' again, so this also checks that no stamp was written.
        UpdateFile(URL, FilePath, Stamp.AddDays(2))
        Assert.Equal("mms://stream.tv-content.example/live/01.01", File.ReadAllText(LocalPath(FilePath)))
    End Sub

End Class
