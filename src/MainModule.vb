Imports System.Xml
Imports System.IO
Imports System.Net
Imports System.Reflection
Module MainModule

    ''' <summary>
    ''' Initialize fills indexes 1 to 10 with the parsed countries; index 0 is never filled.
    ''' </summary>
    Public CountryArray(10) As Country
    Private ApplicationDirectoryPath As String = Nothing
    ''' <summary>
    ''' Set by UpdateFile to the status description of the last response it received.
    ''' </summary>
    Public InternetStatus As String
    ''' <summary>
    ''' Filled by IsActivated only when ActivationKey.txt yields exactly eight characters; while it
    ''' stays Nothing the device counts as unactivated.
    ''' </summary>
    Public ActivationKey As String = Nothing
    Public BaseDirectoryURL As String = "http://www.tv-content.example/pockettv/"
    Public ContentDirectoryURL As String = "http://www.tv-content.example/pockettv/Content/"
    ''' <summary>
    ''' Both local folders sit beside the program, under the directory of the executing assembly's
    ''' first module, and end in a backslash so file names can be appended directly.
    ''' </summary>
    Public ArtworkDirectoryPath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName) & "\Artwork\"
    Public ContentDirectoryPath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName) & "\Content\"
    Public DemoMessage As String

    ''' <summary>
    ''' Computes the program directory on the first call and caches it with a trailing backslash;
    ''' later calls return the cached string.
    ''' </summary>
    Function GetApplicationDirectoryPath() As String
        If IsNothing(ApplicationDirectoryPath) Then
            ApplicationDirectoryPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName) & "\"
        End If

        Return ApplicationDirectoryPath
    End Function

    Public Sub ButtonSoundPlay()
        Dim Sound As New Sound("Windows\Default.wav")
        Sound.Play()
    End Sub
    ''' <summary>
    ''' Fetches the channel's stream URL only while Channel.Url is still Nothing, so later calls for
    ''' the same channel make no request. The file is named by the two-digit country and channel
    ''' numbers: country 3, channel 7 gives 03.07.url.txt in the content folder.
    ''' </summary>
    Public Sub GetURL(ByRef Channel As Channel)

        Dim URLPath As String
        Dim BaseURL As String
        Dim ResponseStream As Stream
        Dim StreamReader As StreamReader
        Dim HttpWebRequest As WebRequest
        Dim HttpWebResponse As HttpWebResponse = Nothing

        If IsNothing(Channel.Url) Then

            BaseURL = ContentDirectoryURL
            BaseURL &= String.Format("{0:d2}", Channel.CountryNumber) & "."
            BaseURL &= String.Format("{0:d2}", Channel.Number) & "."

            URLPath = BaseURL & "url.txt"

            HttpWebRequest = WebRequest.Create(URLPath)
            HttpWebRequest.Credentials = CredentialCache.DefaultCredentials

            ' There is no Catch, so a failed request or read reaches the caller; the Finally only
            ' makes sure the response is closed.
            Try
                HttpWebResponse = DirectCast(HttpWebRequest.GetResponse(), HttpWebResponse)
                ResponseStream = HttpWebResponse.GetResponseStream()
                StreamReader = New StreamReader(ResponseStream)
                Channel.Url = StreamReader.ReadToEnd
                StreamReader.Close()
                ResponseStream.Close()

            Finally
                If Not IsNothing(HttpWebResponse) Then HttpWebResponse.Close()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the country's two button images, named by its two-digit number: country 4 copies
    ''' 04.ButtonUp.jpg and 04.ButtonDown.jpg from the server to the same names locally.
    ''' </summary>
    Public Sub UpdateCountry(ByRef Country As Country)

        Dim ContentPath As String
        Dim ContentURL As String

        ContentPath = ContentDirectoryPath & String.Format("{0:d2}", Country.Number) & "."

        ContentURL = ContentDirectoryURL & String.Format("{0:d2}", Country.Number) & "."

        UpdateFile(ContentURL & "ButtonUp.jpg", ContentPath & "ButtonUp.jpg", Country.LastModifiedDate)
        UpdateFile(ContentURL & "ButtonDown.jpg", ContentPath & "ButtonDown.jpg", Country.LastModifiedDate)

    End Sub
    ''' <summary>
    ''' Works like UpdateCountry with the channel number added, so country 4, channel 12 gives
    ''' 04.12.ButtonUp.jpg.
    ''' </summary>
    Public Sub UpdateChannel(ByRef Country As Country, ByRef Channel As Channel)

        Dim ContentPath As String
        Dim ContentURL As String

        ContentPath = ContentDirectoryPath & String.Format("{0:d2}", Country.Number) & "."
        ContentPath &= String.Format("{0:d2}", Channel.Number) & "."

        ContentURL = ContentDirectoryURL & String.Format("{0:d2}", Country.Number) & "."
        ContentURL &= String.Format("{0:d2}", Channel.Number) & "."
        UpdateFile(ContentURL & "ButtonUp.jpg", ContentPath & "ButtonUp.jpg", Channel.LastModifiedDate)
        UpdateFile(ContentURL & "ButtonDown.jpg", ContentPath & "ButtonDown.jpg", Channel.LastModifiedDate)

    End Sub
    ''' <summary>
    ''' Downloads URL into FilePath when the local copy may be stale, then stamps the file with a
    ''' date so later calls can compare against it. Every error, from the request to the write, is
    ''' swallowed, leaving the old file or no file.
    ''' </summary>
    Public Sub UpdateFile(ByVal URL As String, ByVal FilePath As String, ByRef LastModifiedDate As Date)

        Dim UpdateNeeded As Boolean = False

        Dim FileInfo As FileInfo = New FileInfo(FilePath)
        Dim FileTimeStamp As FileTimeStamp = New FileTimeStamp(FilePath)

        ' A download is tried when the file is missing, when no known date was passed (Nothing),
        ' or when the passed date is newer than the file's StampDate.
        If Not FileInfo.Exists Then
            UpdateNeeded = True
        ElseIf LastModifiedDate = Nothing Then
            UpdateNeeded = True
        ElseIf LastModifiedDate > FileTimeStamp.StampDate Then
            UpdateNeeded = True
        End If
        If UpdateNeeded Then
            Try
                Dim HttpWebRequest As WebRequest = WebRequest.Create(URL)
                HttpWebRequest.Credentials = CredentialCache.DefaultCredentials
                Using HttpWebResponse As HttpWebResponse = DirectCast(HttpWebRequest.GetResponse(), HttpWebResponse)
                    InternetStatus = HttpWebResponse.StatusDescription

                    ' Not binds more loosely than =, so the file is written whenever a known date
                    ' was passed. With no known date it is written only when the server's
                    ' Last-Modified is newer than the local stamp, so an unchanged file costs a
                    ' request but no rewrite.
                    If Not LastModifiedDate = Nothing Or HttpWebResponse.LastModified > FileTimeStamp.StampDate Then

                        ' FileInfo.Create overwrites the existing file. Copying in 1 KB chunks
                        ' with DoEvents between them keeps the forms responsive during slow
                        ' transfers.
                        Using ResponseStream As Stream = HttpWebResponse.GetResponseStream(), FileStream As FileStream = FileInfo.Create
                            Const ChunkSize As Integer = 1024
                            Dim Buffer(ChunkSize) As Byte
                            Do
                                Dim ByteCount As Integer = ResponseStream.Read(Buffer, 0, ChunkSize)
                                If ByteCount = 0 Then Exit Do
                                FileStream.Write(Buffer, 0, ByteCount)
                                Application.DoEvents()
                            Loop
                        End Using
                        ' The known date is preferred so the stamp matches what the next call
                        ' compares against; otherwise the server's Last-Modified is used.
                        If LastModifiedDate <> Nothing Then
                            FileTimeStamp.Modify(LastModifiedDate)
                        Else
                            FileTimeStamp.Modify(HttpWebResponse.LastModified)
                        End If

                    End If
                End Using

            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' LastModifiedDate keeps its default, so UpdateFile always asks the server and rewrites
    ''' Content.xml only when the server copy is newer than the local stamp.
    ''' </summary>
    Public Sub UpdateContent()

        Dim ContentURL As String
        Dim ContentPath As String
        Dim LastModifiedDate As Date



        ContentURL = ContentDirectoryURL & "Content.xml"
        ContentPath = ContentDirectoryPath & "Content.xml"
        UpdateFile(ContentURL, ContentPath, LastModifiedDate)


    End Sub

    ''' <summary>
    ''' Reads the month/day/year hour:minute:second text that FormatDate writes. IndexOf gives
    ''' zero-based positions, so adding 1 makes StopIndex the separator's one-based position, which
    ''' is what Mid expects. For "03/15/2020 14:05:09" the first slash is at 2, so StopIndex is 3
    ''' and Mid(1, 2) gives 03. StartIndex 4 then finds the next slash, and Mid(4, 2) gives 15. Any
    ''' malformed part throws, and Nothing, the default Date, is returned.
    ''' </summary>
    Public Function ParseDate(ByVal Text As String) As Date


        Dim StartIndex As Integer
        Dim StopIndex As Integer
        Dim Year As Integer
        Dim Month As Integer
        Dim Day As Integer
        Dim Hour As Integer
        Dim Minute As Integer
        Dim Second As Integer

        Try

            StartIndex = 1

            StopIndex = Text.IndexOf("/") + 1
            Month = Integer.Parse(Mid(Text, StartIndex, StopIndex - StartIndex))

            StartIndex = StopIndex + 1

            StopIndex = Text.IndexOf("/", StartIndex) + 1
            Day = Integer.Parse(Mid(Text, StartIndex, StopIndex - StartIndex))

            StartIndex = StopIndex + 1

            StopIndex = Text.IndexOf(" ", StartIndex) + 1
            Year = Integer.Parse(Mid(Text, StartIndex, StopIndex - StartIndex))

            StartIndex = StopIndex + 1

            StopIndex = Text.IndexOf(":", StartIndex) + 1
            Hour = Integer.Parse(Mid(Text, StartIndex, StopIndex - StartIndex))

            StartIndex = StopIndex + 1

            StopIndex = Text.IndexOf(":", StartIndex) + 1
            Minute = Integer.Parse(Mid(Text, StartIndex, StopIndex - StartIndex))

            StartIndex = StopIndex + 1

            ' After the last colon the rest of the string is the seconds: Right takes Length -
            ' StartIndex + 1 characters, here the final 09.
            Second = Integer.Parse(Right(Text, (Text.Length - StartIndex) + 1))

            Return New Date(Year, Month, Day, Hour, Minute, Second)

        Catch ex As Exception

            Return Nothing

        End Try

    End Function
    ''' <summary>
    ''' Fields are two digits on a 24-hour clock, so 3 March 2020 at 2:05:09 PM becomes 03/03/2020
    ''' 14:05:09.
    ''' </summary>
    Public Function FormatDate(ByRef SomeDate As Date) As String

        Dim Output As String
        Output = ""
        Output &= SomeDate.ToString("MM")
        Output &= "/"

        Output &= SomeDate.ToString("dd")
        Output &= "/"

        Output &= SomeDate.ToString("yyyy")
        Output &= " "

        Output &= SomeDate.ToString("HH")
        Output &= ":"

        Output &= SomeDate.ToString("mm")
        Output &= ":"

        Output &= SomeDate.ToString("ss")
        Return Output

    End Function
    ''' <summary>
    ''' Refreshes Content.xml, then reads ten countries of ten channels each into CountryArray and
    ''' returns True. If parsing fails, the local file is deleted and the cycle runs once more, so
    ''' the retry starts from a fresh download; a second failure returns False.
    ''' </summary>
    Public Function Initialize()

        Dim Country As Country
        Dim Channel As Channel

        Dim CountryNumber As Integer
        Dim ChannelNumber As Integer

        Dim ContentPath As String
        Dim StreamReader As StreamReader = Nothing
        Dim XmlTextReader As XmlTextReader
        Dim InitializationCount As Integer

        InitializationCount = 0

        Do
            UpdateContent()

            ContentPath = ContentDirectoryPath & "Content.xml"
            Try
                StreamReader = New StreamReader(ContentPath)
                XmlTextReader = New XmlTextReader(StreamReader)
                XmlTextReader.WhitespaceHandling = WhitespaceHandling.None
                ' Nodes are walked with counted Read calls rather than looked up by name, so
                ' parsing depends on the exact layout of Content.xml. Whitespace nodes are turned
                ' off so that they don't shift the count.
                XmlTextReader.MoveToContent()
                For CountryNumber = 1 To 10

                    Country = New Country
                    Country.Number = CountryNumber
                    CountryArray(CountryNumber) = Country

                    XmlTextReader.Read()
                    XmlTextReader.Read()
                    XmlTextReader.Read()
                    Country.Code = XmlTextReader.Value
                    XmlTextReader.Read()
                    XmlTextReader.Read()
                    XmlTextReader.Read()

                    ' When the reader is on a node not named lastModifiedDate, such as a text node
                    ' whose Name is empty, its value is parsed as the date and one extra Read is
                    ' taken; otherwise the date keeps its default.
                    If XmlTextReader.Name <> "lastModifiedDate" Then
                        Country.LastModifiedDate = ParseDate(XmlTextReader.Value)
                        XmlTextReader.Read()
                    End If

                    For ChannelNumber = 1 To 10

                        Channel = New Channel
                        Channel.Number = ChannelNumber
                        Channel.CountryNumber = CountryNumber
                        Country.ChannelArray(ChannelNumber) = Channel

                        XmlTextReader.Read()
                        XmlTextReader.Read()
                        XmlTextReader.Read()

                        Channel.Name = XmlTextReader.Value
                        XmlTextReader.Read()
                        XmlTextReader.Read()
                        XmlTextReader.Read()

                        If XmlTextReader.Name <> "lastModifiedDate" Then
                            Channel.LastModifiedDate = ParseDate(XmlTextReader.Value)
                            XmlTextReader.Read()
                        End If

                        XmlTextReader.Read()

                    Next ChannelNumber
                    XmlTextReader.Read()

                Next CountryNumber
                XmlTextReader.Close()
                StreamReader.Close()
                Return True

            Catch ex As Exception
                ' Deleting the unreadable file makes the next UpdateFile call find it missing and
                ' download it again.
                If Not IsNothing(StreamReader) Then StreamReader.Close()
                If File.Exists(ContentPath) Then File.Delete(ContentPath)
            End Try
            If InitializationCount = 0 Then
                InitializationCount += 1
            Else
                Return False
            End If

        Loop


    End Function
    ''' <summary>
    ''' Requests a page named after the key under qz/. If the page contains a fixed marker string,
    ''' the key is saved to ActivationKey.txt in the program directory and the page URL is returned.
    ''' Otherwise, or on any error, Nothing is returned.
    ''' </summary>
    Public Function Activate(ByVal Key As String) As String

        Dim Path As String
        Dim StreamWriter As StreamWriter
        Dim HttpWebRequest As WebRequest
        Dim HttpWebResponse As HttpWebResponse
        Dim StreamReader As StreamReader
        Dim FileStream As Stream
        Dim Html As String
        Dim Content As String = Nothing

        Path = BaseDirectoryURL & "qz/"
        Path &= Key
        Path &= ".html"

        HttpWebRequest = WebRequest.Create(Path)
        HttpWebRequest.Credentials = CredentialCache.DefaultCredentials

        Try
            HttpWebResponse = DirectCast(HttpWebRequest.GetResponse(), HttpWebResponse)
            FileStream = HttpWebResponse.GetResponseStream()
            StreamReader = New StreamReader(FileStream)
            Html = StreamReader.ReadToEnd

            If Html.IndexOf("StatCounter") <> -1 Then
                StreamWriter = New StreamWriter(GetApplicationDirectoryPath() & "ActivationKey.txt")
                StreamWriter.Write(Key)
                StreamWriter.Close()
                Content = Path
            End If
            StreamReader.Close()
            FileStream.Close()
            HttpWebResponse.Close()

        Catch Ex As Exception
        End Try

        Return Content


    End Function
    ''' <summary>
    ''' Returns 0 only when no stored key was read and the server answers the Content.xml request
    ''' with status OK. Every other path, including every path with a stored key, returns 1.
    ''' </summary>
    Public Function IsActivated() As Integer

        Dim StreamReader As StreamReader
        Dim Key(8) As Char
        Dim ChunkSize As Integer
        Dim Result As Integer = 0

        Dim Path As String
        Dim HttpWebRequest As WebRequest
        Dim HttpWebResponse As HttpWebResponse


        Try
            StreamReader = New StreamReader(GetApplicationDirectoryPath() & "ActivationKey.txt")
            ' Only eight characters are requested. A shorter file leaves ActivationKey unset, and
            ' a missing file is absorbed by the Catch.
            ChunkSize = StreamReader.Read(Key, 0, 8)
            StreamReader.Close()
            If ChunkSize = 8 Then
                ActivationKey = New String(Key, 0, ChunkSize)
            End If


        Catch ex As Exception


        End Try

        If ActivationKey = Nothing Then

            'This device is not activated so we need to check whether or not the server is available
            Path = ContentDirectoryURL & "Content.xml"
            HttpWebRequest = WebRequest.Create(Path)
            HttpWebRequest.Credentials = CredentialCache.DefaultCredentials

            Try
                HttpWebResponse = DirectCast(HttpWebRequest.GetResponse(), HttpWebResponse)
                If HttpWebResponse.StatusDescription = "OK" Then
                    'Server exists and we are unactivated so assume P1 mode
                    Result = 0
                Else
                    'Some kind of error so just assume demo mode
                    Result = 1
                End If
                HttpWebResponse.Close()
            Catch Ex As Exception
                Result = 1
            End Try

        Else

            'This device is activated so check whether the server still activates it

            Path = BaseDirectoryURL
            Path &= "dk/"
            Path &= ActivationKey
            Path &= ".html"

            HttpWebRequest = WebRequest.Create(Path)
            HttpWebRequest.Credentials = CredentialCache.DefaultCredentials

            Try
                HttpWebResponse = DirectCast(HttpWebRequest.GetResponse(), HttpWebResponse)
                If HttpWebResponse.StatusDescription = "OK" Then
                    Result = 1
                Else
                    Result = 1
                End If
                HttpWebResponse.Close()
            Catch Ex As Exception
                Result = 1
            End Try

        End If

        Return Result

    End Function
    ' Disposes the images that a form has just replaced with newly loaded ones.
    Public Sub DisposeImages(ByVal Images() As Image)
        ' Nothing entries are skipped, as on the first resize, when no image has been loaded yet.
        For Each Image As Image In Images
            If Not IsNothing(Image) Then Image.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' Converts backslashes to the platform separator before loading. On failure it shows a message
    ''' and deletes the file, so the next UpdateFile call downloads it again, and it returns
    ''' Nothing.
    ''' </summary>
    Public Function LoadBitmap(ByVal Filepath As String) As Bitmap

        Dim Bitmap As Bitmap = Nothing
        Try
            Bitmap = New Bitmap(Filepath.Replace("\", Path.DirectorySeparatorChar))
        Catch ex As Exception
            MsgBox("Bitmap: " & Filepath & " could not be created")
            GoTo Delete
        End Try
        Return Bitmap

Delete:
        Try
            If File.Exists(Filepath) Then File.Delete(Filepath)
        Catch ex As Exception
        End Try

    End Function

End Module
