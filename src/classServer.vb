''' <summary>
''' Holds one server's address and settings; named fields are filled from the reply's key-value
''' line, and Activeplayers from the parsed player count.
''' </summary>
Public Class classServer
    Public Name As String
    Public IP As String
    Public Activeplayers As String
    Public MaxPlayers As Integer
    Public Protocol As String
    Public Password As Boolean
    Public Map As String
    Public GameType As String
    Public minping As String
    Public maxping As Integer
    Public punkbuster As String
    Public friendlyfire As String
    Public killcam As String
    Public shortversion As String
    Public ping As String
End Class
