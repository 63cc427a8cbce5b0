''' <summary>
''' Holds three settable string properties, _serialized, server and user, with no validation or
''' logic.
''' </summary>
Public Class GroupParticipant
    Public Property _serialized() As String

    Public Property server() As String

    Public Property user() As String

End Class
