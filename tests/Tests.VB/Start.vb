Imports System.IO
Imports TELTATRA.PELSALIA.Services
Imports TELTATRA.PELSALIA.Services.Config

''' <summary>
''' What SimplyShipping's start sets up before its forms run: the core database and the user folder.
''' </summary>
Module Start

    Public Sub CoreData()
        Configuration(Of AppConfiguration).GetInstance().CoreDataConnectionString = "Data Source=" & InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash() & "Source\OBDALIO_CORE.sdf"
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dgtests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
