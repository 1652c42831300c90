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

    ''' <summary>
    ''' An application domain of its own for the program, whose base folder ends with a separator as an
    ''' installed program's does (the program reads its files below it).
    ''' </summary>
    Public Function ProgramDomain(Name As String) As AppDomain
        Return AppDomain.CreateDomain(Name, Nothing, New AppDomainSetup With {
            .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/",
            .ConfigurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile})
    End Function

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dgtests_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
