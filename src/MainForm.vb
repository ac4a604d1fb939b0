''' <summary>
''' Runs the start screen: a background with Exit and Next image buttons that switch between pressed
''' and released bitmaps on touch, and that reload all bitmaps from an artwork folder chosen by the
''' window's shape on each resize. Load calls Start, which arms a one-shot timer. The timer's tick
''' asks MainModule for the activation state, then opens the activation form, initializes the
''' configuration, or offers a retry when there is no connection. Next and the menu items show
''' another form and hide this one. Exit and Quit close the form, which raises Closed and its
''' purchase prompt before the application exits.
''' </summary>
Public Class MainForm

    ''' <summary>
    ''' Released and pressed bitmaps for the two buttons; they are null until Resize loads them, and
    ''' Resize also disposes the previous set.
    ''' </summary>
    Dim ExitButtonUpImage As Image = Nothing
    Dim ExitButtonDownImage As Image = Nothing
    Dim NextButtonUpImage As Image = Nothing
    Dim NextButtonDownImage As Image = Nothing

    ''' <summary>
    ''' Platform call into the Windows CE core library; the output buffer is filled and the number
    ''' of bytes written is passed back through lpBytesReturned.
    ''' </summary>
    Public Declare Function KernelIoControl Lib "CoreDll.dll" (ByVal dwIoControlCode As Integer, ByVal lpInBuf As IntPtr, ByVal nInBufSize As Integer, ByVal lpOutBuf() As Byte, ByVal nOutBufSize As Integer, ByRef lpBytesReturned As Integer) As Boolean

    Private Sub MainForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Me.Close in the Exit and Quit handlers raises this event, so the question comes before
        ' their Application.Exit runs.
        Dim buyingdialog As DialogResult = MsgBox("Do you want to purchase Pocket Live TV ?", MsgBoxStyle.YesNo)
        If buyingdialog = Windows.Forms.DialogResult.Yes Then
            ' Same browser check and launch as OpenURL.
            If System.IO.File.Exists("\Windows\iexplore.exe") Then
                Dim myProcessStartInfo As ProcessStartInfo = New ProcessStartInfo
                myProcessStartInfo.FileName = "\Windows\iexplore.exe"
                myProcessStartInfo.Arguments = "http://www.shop.example/buypltv.html"
                System.Diagnostics.Process.Start(myProcessStartInfo)
            Else
                MessageBox.Show("Internet explorer is not installed")
            End If
        End If
    End Sub


    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NextPictureBox.Visible = True
        NextPictureBox.Enabled = True
        ' With this item removed from the Buy menu, no menu entry is left to fire its click
        ' handler.
        BuyMenuItem.MenuItems.Remove(BuyOtherFenvarioSoftwareMenuItem)
        ' Starts the deferred activation and configuration check.
        Start()
    End Sub

    Private Sub FAQMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FAQMenuItem.Click
        FAQForm.Show()
        Me.Hide()
    End Sub

    Private Sub QuitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitMenuItem.Click
        ' Close raises Closed, and with it the purchase prompt, before Exit ends the application.
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub DisclaimerMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisclaimerMenuItem.Click
        DisclaimerForm.Show()
        Me.Hide()
    End Sub

    Private Sub NextPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NextPictureBox.MouseDown
        ' MouseDown and MouseUp swap the pressed and released bitmaps, so the picture box behaves
        ' like a button.
        NextPictureBox.Image = NextButtonDownImage
    End Sub

    Private Sub NextPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NextPictureBox.MouseUp
        NextPictureBox.Image = NextButtonUpImage
    End Sub

    Private Sub NextPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextPictureBox.Click
        ' Handling pending messages first lets the released image repaint before the sound plays
        ' and the form changes.
        Application.DoEvents()
        ButtonSoundPlay()
        CountryForm.Show()
        Me.Hide()
    End Sub

    Private Sub ExitPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitPictureBox.Click
        Application.DoEvents()
        ButtonSoundPlay()
        Me.Close()
        Application.Exit()
    End Sub

    Private Sub ExitPictureBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseDown
        ExitPictureBox.Image = ExitButtonDownImage
    End Sub

    Private Sub ExitPictureBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExitPictureBox.MouseUp
        ExitPictureBox.Image = ExitButtonUpImage
    End Sub

    Private Sub ManualMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualMenuItem.Click
        ManualForm.Show()
        Me.Hide()
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        AboutForm.Show()
        Me.Hide()
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipped when either size is zero, so nothing is loaded or disposed for an empty window.
        If Me.Width > 0 And Me.Height > 0 Then
            Dim ImagesDirectoryPath As String = ArtworkDirectoryPath & "Start\Start."
            ' Landscape picks 320X240 and portrait picks 240X320. A square window picks 240X240
            ' only at height 240, and 320X320 otherwise. For a 240 by 320 form, the Exit image
            ' path ends in Start\Start.240X320.ExitButtonUp.jpg.
            If Me.Width > Me.Height Then
                ImagesDirectoryPath = ImagesDirectoryPath & "320X240"
            ElseIf Me.Height > Me.Width Then
                ImagesDirectoryPath = ImagesDirectoryPath & "240X320"
            Else
                Select Case Me.Height
                    Case 240
                        ImagesDirectoryPath = ImagesDirectoryPath & "240X240"
                    Case Else
                        ImagesDirectoryPath = ImagesDirectoryPath & "320X320"
                End Select
            End If
            ImagesDirectoryPath = ImagesDirectoryPath & "."
            ' Resize buttonsimages
            Dim OldImages() As Image = {ExitButtonUpImage, ExitButtonDownImage, NextButtonUpImage, NextButtonDownImage, BackgroundPictureBox.Image}
            ExitButtonUpImage = LoadBitmap(ImagesDirectoryPath & "ExitButtonUp.jpg")
            ExitButtonDownImage = LoadBitmap(ImagesDirectoryPath & "ExitButtonDown.jpg")
            NextButtonUpImage = LoadBitmap(ImagesDirectoryPath & "NextButtonUp.jpg")
            NextButtonDownImage = LoadBitmap(ImagesDirectoryPath & "NextButtonDown.jpg")
            BackgroundPictureBox.Image = LoadBitmap(ImagesDirectoryPath & "Background.jpg")
            ExitPictureBox.Image = ExitButtonUpImage
            NextPictureBox.Image = NextButtonUpImage
            DisposeImages(OldImages)
            BackgroundPictureBox.Width = Me.ClientSize.Width
            BackgroundPictureBox.Height = Me.ClientSize.Height
            ' The buttons stay pinned to the bottom corners of the client area, below which the
            ' menu lies; with the designer's 240 by 294 client area, Next lands at (160, 234).
            ExitPictureBox.Location = New Point(0, Me.ClientSize.Height - ExitPictureBox.Height)
            NextPictureBox.Location = New Point(Me.ClientSize.Width - NextPictureBox.Width, Me.ClientSize.Height - NextPictureBox.Height)
        End If
    End Sub


    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Disabling the timer first makes each tick run once; only Retry turns it back on to
        ' repeat the check.
        Timer.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        ' Only the results 0, 1 and 2 are handled. Retry and Abort leave through Exit Sub, so the
        ' cursor reset at the end is reached only by the other paths, Ignore included.
        Select Case MainModule.IsActivated()
            Case 0
                ' Show activation form if not activated
                ActivationForm.Show()
                Me.Hide()
            Case 1
                ' On success, the Next button is shown and enabled, as in Load; a failed
                ' initialization ends the application.
                If MainModule.Initialize = True Then
                    NextPictureBox.Visible = True
                    NextPictureBox.Enabled = True
                Else
                    MsgBox("Something wrong with configuration file, exiting")
                    Application.Exit()
                End If
            Case 2
                Dim buttonValue As MsgBoxResult = MsgBox("No internet connection ! Please make sure you have WiFi or 3G on.", MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Critical)
                Select Case buttonValue
                    Case MsgBoxResult.Retry
                        Timer.Enabled = True
                        Exit Sub
                    Case MsgBoxResult.Abort
                        Application.Exit()
                        Exit Sub
                    Case MsgBoxResult.Ignore
                        Exit Select
                End Select
        End Select
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub OpenURL(ByVal URL As String)
        ' Starts the device browser with the URL as its only argument, or shows a message if the
        ' browser file is absent.
        If System.IO.File.Exists("\Windows\iexplore.exe") Then
            Dim myProcessStartInfo As ProcessStartInfo = New ProcessStartInfo
            myProcessStartInfo.FileName = "\Windows\iexplore.exe"
            myProcessStartInfo.Arguments = URL
            System.Diagnostics.Process.Start(myProcessStartInfo)
        Else
            MessageBox.Show("Internet explorer is not installed")
        End If
    End Sub

    Private Sub BuyPocketLiveTVMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyPocketLiveTVMenuItem.Click
        OpenURL("http://www.shop.example/buypltv.html")
    End Sub

    Private Sub BuyOtherFenvarioSoftwareMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyOtherFenvarioSoftwareMenuItem.Click
        OpenURL("http://www.shop.example/pocketpc.html")
    End Sub

    '
    '   ADDED FOR CONFIG CHECK
    '
    Public Sub Start()
        ' A one millisecond interval lets the activation and configuration check run from the
        ' message loop once Load has returned, rather than inside Load itself.
        Timer.Interval = 1
        Timer.Enabled = True
    End Sub

End Class
