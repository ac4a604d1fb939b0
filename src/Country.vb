''' <summary>
''' Holds a country's code, number, change time and fixed channel slots.
''' </summary>
Public Class Country
    ''' <summary>
    ''' Upper bound 10 gives eleven slots, indices 0 to 10, all initially Nothing.
    ''' </summary>
    Public ChannelArray(10) As Channel
    Public Code As String
    Public Number As Integer
    Public LastModifiedDate As DateTime
End Class
