' Stand-in for the Windows Media Player ActiveX control (AxWMPLib), which can't be had here.
' It plays nothing: it keeps the address it is given and reports the status a player would.

Public Class AxWindowsMediaPlayer
    Inherits Control

    Private PlayerURL As String
    Private PlayerStatus As String = ""

    Public Property fullScreen As Boolean

    Public Event StatusChange As EventHandler
    Public Event ClickEvent(ByVal sender As Object, ByVal e As _WMPOCXEvents_ClickEvent)

    Public Property URL As String
        Get
            Return PlayerURL
        End Get
        Set(ByVal value As String)
            PlayerURL = value
            If Not String.IsNullOrEmpty(value) Then SetStatus("Playing")
        End Set
    End Property

    Public ReadOnly Property status As String
        Get
            Return PlayerStatus
        End Get
    End Property

    Public Sub close()
        SetStatus("Stopped")
    End Sub

    Private Sub SetStatus(ByVal NewStatus As String)
        PlayerStatus = NewStatus
        RaiseEvent StatusChange(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        RaiseEvent ClickEvent(Me, New _WMPOCXEvents_ClickEvent())
    End Sub

End Class

Public Class _WMPOCXEvents_ClickEvent
End Class
