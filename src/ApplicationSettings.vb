''' <summary>
''' Holds a single shared registration state string, reachable without creating an instance.
''' </summary>
Public Class ApplicationSettings
    Public Shared RegistrationState As String

End Class
