' Returns True only when the FirstStartup configuration value parses as a Boolean true; otherwise
' it returns False.
Option Compare Text

Public Class Initializer

    Public Shared Function IsFirstStartup() As Boolean
        Dim ist As Boolean = False
        Dim result As String = ApplicationConfiguration.GetAppConfiguration("FirstStartup", False)
        If Not result = "" Then
            Boolean.TryParse(result, ist)
        End If
        Return ist
    End Function


End Class
