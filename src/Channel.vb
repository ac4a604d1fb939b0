''' <summary>
''' Holds one channel's number, country, name, URL and modification date.
''' </summary>
Public Class Channel

    Public Number As Integer
    Public CountryNumber As Integer
    Public Name As String
    Public Url As String
    Public LastModifiedDate As Date
    Public Enabled = True

End Class
