''' <summary>
''' Plain holder for one player row read from a status reply.
''' </summary>
Public Class classPlayer
    Public Index As Integer
    Public Frags As Integer
    Public Time As Double
    Public Name As String
    Public Ping As Integer
    Public Team As Integer
End Class
