''' <summary>
''' Checks the start screen and the helpers beside it. In portrait the background artwork loads at
''' 120 by 160 and in landscape at 160 by 120, with Next placed 80 by 60 in from the bottom-right
''' corner. Each menu item must hide the start screen, show its own screen with artwork and any
''' TextBox filled, and Back must return to the start screen. ParseDate must read back what
''' FormatDate writes and give Nothing on other text, and a FileTimeStamp written by Modify must
''' read back the same moment from a fresh instance, through the .ts file beside the path.
''' </summary>
Public Class StartTests

    <Fact>
    Sub StartScreenLoadsTheArtworkForItsOrientation()
        Dim Start As MainForm = Forms.MainForm
        Start.Show()
        Assert.True(Start.Visible)
        Assert.Equal(New Size(120, 160), Start.BackgroundPictureBox.Image.Size)
        Assert.NotNull(Start.NextPictureBox.Image)
        Assert.NotNull(Start.ExitPictureBox.Image)

        Start.Size = New Size(320, 240)
        Assert.Equal(New Size(160, 120), Start.BackgroundPictureBox.Image.Size)
        Assert.Equal(New Point(Start.ClientSize.Width - 80, Start.ClientSize.Height - 60), Start.NextPictureBox.Location)
    End Sub

    <Fact>
    Sub MenusOpenTheirScreensAndBackReturns()
        Dim Start As MainForm = Forms.MainForm
        Start.Show()
        Dim Screens As New Dictionary(Of MenuItem, Form) From {
            {Start.AboutMenuItem, Forms.AboutForm}, {Start.DisclaimerMenuItem, Forms.DisclaimerForm},
            {Start.FAQMenuItem, Forms.FAQForm}, {Start.ManualMenuItem, Forms.ManualForm}}
        For Each Item In Screens
            Item.Key.PerformClick()
            Dim Screen As Form = Item.Value
            Assert.True(Screen.Visible, Screen.Name)
            Assert.False(Start.Visible)
            Assert.NotNull(CType(Screen.Controls("BackgroundPictureBox"), PictureBox).Image)
            If Screen.Controls.ContainsKey("TextBox") Then Assert.NotEmpty(Screen.Controls("TextBox").Text)

            GoBack(Screen, Start)
        Next
    End Sub

    <Fact>
    Sub ParseDateReadsWhatFormatDateWrites()
        Dim Moment As New Date(2026, 3, 4, 15, 6, 7)
        Assert.Equal(Moment, ParseDate(FormatDate(Moment)))
        Assert.Equal(Nothing, ParseDate("not a date"))
    End Sub

    <Fact>
    Sub FileTimeStampReadsBackWhatModifyWrote()
        Dim FilePath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim Moment As New Date(2025, 12, 31, 23, 59, 58)
        Call New FileTimeStamp(FilePath).Modify(Moment)
        Assert.Equal(Moment, New FileTimeStamp(FilePath).StampDate)
        File.Delete(FilePath & ".ts")
    End Sub

End Class
