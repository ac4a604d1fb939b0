Imports System.Reflection

' Drives the program's screens as a person would, through the handlers each form wired itself.
Module Screens

    ReadOnly Property Forms As Global.PocketLiveTV.My.MyProject.MyForms
        Get
            Return Global.PocketLiveTV.My.MyProject.Forms
        End Get
    End Property

    Private Sub Raise(ByVal Control As Control, ByVal Name As String, ByVal Args As EventArgs)
        GetType(Control).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Control, New Object() {Args})
    End Sub

    Sub Tap(ByVal Control As Control)
        Raise(Control, "OnClick", EventArgs.Empty)
    End Sub

    Sub Press(ByVal Control As Control)
        Raise(Control, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Sub Release(ByVal Control As Control)
        Raise(Control, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ' Taps the screen's Back button and checks that it leads to the screen given.
    Sub GoBack(ByVal Screen As Form, ByVal Previous As Form)
        Tap(Screen.Controls("BackPictureBox"))
        Assert.True(Previous.Visible)
        Assert.False(Screen.Visible)
    End Sub

    ' Runs the message loop until the condition holds, ten seconds at most.
    Function Pump(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Deadline As Date = Now.AddSeconds(10)
        Do Until Condition() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return Condition()
    End Function

    Function LocalPath(ByVal ProgramPath As String) As String
        Return ProgramPath.Replace("\", Path.DirectorySeparatorChar)
    End Function

    ' Empties the program's Content folder, as a new install has it.
    Sub ClearContent()
        Dim Folder As String = LocalPath(ContentDirectoryPath)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
    End Sub

    ' Runs the action with the content server out of reach.
    Sub WithoutServer(ByVal Action As Action)
        Through("http://127.0.0.1:9", Action)
    End Sub

    ' Runs the action with a content server whose connection drops partway through its reply.
    Sub WithDroppingServer(ByVal Action As Action)
        Dim Listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Listener.AcceptTcpClientAsync().ContinueWith(
            Sub(Accepted)
                Using Client As Sockets.TcpClient = Accepted.Result
                    Dim Stream As Stream = Client.GetStream()
                    Stream.Read(New Byte(4095) {}, 0, 4096)
                    Dim Reply As Byte() = Text.Encoding.ASCII.GetBytes(
                        "HTTP/1.1 200 OK" & vbCrLf & "Transfer-Encoding: chunked" & vbCrLf & vbCrLf & "4" & vbCrLf & "mms:" & vbCrLf)
                    Stream.Write(Reply, 0, Reply.Length)
                End Using
            End Sub)
        Try
            Through("http://127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port, Action)
        Finally
            Listener.Stop()
        End Try
    End Sub

    Private Sub Through(ByVal ProxyAddress As String, ByVal Action As Action)
        Dim Proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy(ProxyAddress)
        Try
            Action()
        Finally
            WebRequest.DefaultWebProxy = Proxy
        End Try
    End Sub

End Module
