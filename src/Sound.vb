Imports System.IO
Imports System.Media

Public Class Sound

    Private FileName As String

    Public Sub New(ByVal FileName As String)
        Me.FileName = FileName
    End Sub

    ' Plays the wave file when it exists; a missing file or a failed play is silent.
    Public Sub Play()
        Try
            If File.Exists(FileName) Then
                Dim Player As New SoundPlayer(Path.GetFullPath(FileName))
                Player.Load()
                Player.Play()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
