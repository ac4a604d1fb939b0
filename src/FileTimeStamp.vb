' Keeps one date in a companion file named after a given path plus ".ts". The constructor reads
' that file's first line into StampDate, and Modify updates StampDate and rewrites the file.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO

Public Class FileTimeStamp
    Private FilePath As String
    Public StampDate As Date

    Public Sub New(ByVal FilePath As String)
        Me.FilePath = FilePath + ".ts"
        Try
            'See if the file exists.
            Dim Reader As New StreamReader(Me.FilePath)
            Dim StampText As String = Reader.ReadLine()
            Reader.Close()
            StampDate = ParseDate(StampText)
        Catch e As Exception
        End Try
    End Sub

    Public Sub Modify(ByRef StampDate As Date)
        Try
            Me.StampDate = StampDate
            Dim DateString As String = FormatDate(StampDate)
            Dim Writer As New StreamWriter(FilePath)
            Writer.WriteLine(DateString)
            Writer.Close()
        Catch e As Exception
        End Try
    End Sub
End Class
