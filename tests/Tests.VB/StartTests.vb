Imports System.IO
Imports System.Windows.Forms
Imports SimplyShipping
Imports TELTATRA.PELSALIA.Base.IO

' The program's modules and SimplyShippingIO are shared by all tests of this assembly.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' SimplyShipping's start-up decisions: the configuration, the login, and Program.Main itself.
''' </summary>
<Collection("SimplyShipping")>
Public Class StartTests

    ''' <summary>
    ''' A second start (FirstStartup False) with a paid licence file beside the program: Program.Main runs in an
    ''' application domain of its own, whose base folder ends with a separator as an installed program's does.
    ''' </summary>
    <Fact>
    Public Sub SecondStartWithPaidLicenceFileShowsTheMainWindowWithTheDemoLimits()
        Dim licenseFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "License.xml")
        File.WriteAllText(licenseFile, "<License><ProductName>SimplyShipping</ProductName><LicenseType>ULTIMATE</LicenseType><ActivationKey>0000-1111-2222-3333</ActivationKey></License>")
        Dim domain As AppDomain = ProgramDomain("SimplyShipping")
        Try
            domain.DoCallBack(AddressOf RunProgram)

            Assert.Contains("[SimplyShipping DEMO]", CStr(domain.GetData("title")))
            Assert.Equal("False", CStr(domain.GetData("createEnabled")))
            Assert.Equal("ADRESS.CSV,ARTICLE_LIST_PATTERN.CSV,SHIPPING_PAPER.CSV,SHIPPING_PAPER_ITEM.CSV,TEMPLATE_TEXT.CSV,TRANSPORTATION_RULE.CSV", domain.GetData("seeded"))
            Assert.Equal("False 0;0;0;0", domain.GetData("afterExit"))
        Finally
            AppDomain.Unload(domain)
            File.Delete(licenseFile)
        End Try
    End Sub

    Private Shared Sub RunProgram()
        SimplyShipping.My.MySettings.Default.LastShippingPaper = "5;6;7;8"
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' Not while frmMain_Shown pumps messages (Application.DoEvents before the update check).
                                   If New Diagnostics.StackTrace().GetFrames().Any(Function(frame) frame.GetMethod().Name = "frmMain_Shown") Then Return
                                   Dim main As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                                   Dim selection As frmSelection = Application.OpenForms.OfType(Of frmSelection).FirstOrDefault()
                                   If main IsNot Nothing AndAlso selection IsNot Nothing AndAlso selection.Visible Then
                                       timer.Stop()
                                       AppDomain.CurrentDomain.SetData("title", main.Text)
                                       AppDomain.CurrentDomain.SetData("createEnabled", selection.ButtonCreateShippingPaperAdr.Enabled.ToString())
                                       AppDomain.CurrentDomain.SetData("seeded", String.Join(",", Directory.GetFiles(PATH_FILES_USER, "*.CSV").Select(Function(file) Path.GetFileName(file)).OrderBy(Function(name) name)))
                                       main.Close()
                                   End If
                               End Sub
        timer.Start()
        Program.Main()
        AppDomain.CurrentDomain.SetData("afterExit", Directory.Exists(PATH_FILES_USER) & " " & SimplyShipping.My.MySettings.Default.LastShippingPaper)
    End Sub

    ''' <summary>
    ''' A sea paper as the first paper of a run, made from the settings page, under the culture of the GUI language
    ''' that Program.Main sets: frmMain opens its layout page and writes its PDF (on the way to the print preview).
    ''' Program.Main runs in a domain of its own, as above.
    ''' </summary>
    <Fact>
    Public Sub FirstPaperOfARunIsASeaPaperWrittenAsPdf()
        Dim domain As AppDomain = ProgramDomain("SimplyShipping")
        Try
            domain.DoCallBack(AddressOf RunProgramToSeaPdf)

            Assert.Equal("True 0", domain.GetData("pdf"))
            Assert.Equal("frmLayout: Back to Einstellungen", domain.GetData("back"))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub RunProgramToSeaPdf()
        Dim messages As Integer = 0
        ' The error message of a PDF that could not be written is counted and closed.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each message As Form In Application.OpenForms.Cast(Of Form).Where(Function(openForm) openForm.GetType().Name.EndsWith("MessageBoxForm")).ToList()
                                        messages += 1
                                        message.Close()
                                    Next
                                End Sub
        closer.Start()
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   If New Diagnostics.StackTrace().GetFrames().Any(Function(frame) frame.GetMethod().Name = "frmMain_Shown") Then Return
                                   Dim main As frmMain = Application.OpenForms.OfType(Of frmMain).FirstOrDefault()
                                   If main IsNot Nothing AndAlso main.Visible Then
                                       timer.Stop()
                                       Try
                                           ' From the settings page, as Datei › Neu opens a paper there.
                                           main.ToolStripMenuItemEditSettings.PerformClick()
                                           ' The last sea paper kept in the settings is one this user does not have (another user's).
                                           SetLastShippingPaperId(TELTATRA.PELSALIA.Base.Client.TransportMode.Sea, 9)
                                           SetupShippingPaper(TELTATRA.PELSALIA.Base.Client.TransportMode.Sea)
                                           AppDomain.CurrentDomain.SetData("back", main.ActiveMdiChild.Name & ": " & main.cmdBack.Text)
                                           GetType(frmMain).GetMethod("CreateShippingPaper", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
                                           AppDomain.CurrentDomain.SetData("pdf", File.Exists(ShippingPaperFileName) & " " & messages)
                                       Catch exception As Exception
                                           AppDomain.CurrentDomain.SetData("pdf", exception.ToString())
                                       End Try
                                       main.Close()
                                   End If
                               End Sub
        timer.Start()
        Program.Main()
    End Sub

    ''' <summary>
    ''' Program reads FirstStartup through Initializer; the update reads the previous installation's values
    ''' from the configuration backup beside the program's configuration.
    ''' </summary>
    <Fact>
    Public Sub FirstStartupAndBackupValuesAreReadFromTheConfiguration()
        Dim backupFile As String = Path.ChangeExtension(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile, Nothing) & ".bkp.config"
        Try
            Assert.False(Initializer.IsFirstStartup())
            ApplicationConfiguration.SetAppConfiguration("FirstStartup", "True", False)
            Assert.True(Initializer.IsFirstStartup())
            ApplicationConfiguration.SetAppConfiguration("FirstStartup", "ja", False)
            Assert.False(Initializer.IsFirstStartup())

            File.WriteAllText(backupFile, "<configuration><appSettings><add key=""DataPath"" value=""D:\Daten"" /></appSettings></configuration>")
            Assert.Equal("D:\Daten", ApplicationConfiguration.GetAppConfiguration("DataPath", True))
            Assert.Equal("", ApplicationConfiguration.GetAppConfiguration("DataPath"))
            Assert.Equal("False", ApplicationConfiguration.GetAppConfiguration("Client", True))
            Assert.False(ApplicationConfiguration.HasAppConfiguration("LicenseType", True))
            ApplicationConfiguration.SetAppConfiguration("LicenseType", "DEMO")
            Assert.Contains("key=""LicenseType"" value=""DEMO""", File.ReadAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile))
        Finally
            ApplicationConfiguration.RemoveAppConfiguration("LicenseType", False)
            ApplicationConfiguration.SetAppConfiguration("FirstStartup", "False")
            File.Delete(backupFile)
        End Try
    End Sub

    ''' <summary>
    ''' The login (saved credentials and frmLogin) checks against USER.CSV: the default passwords in plain
    ''' text, others as modPublic.Encrypt wrote them. A refused login shows a message, closed here.
    ''' </summary>
    <Fact>
    Public Sub LoginChecksThePasswordStoredInUserCsv()
        Dim folder As String = Start.NewFolder()
        Dim installFolder As String = SimplyShippingIO.InstallFolderPath
        Dim persistantData As Boolean = TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData
        Dim messages As Integer = 0
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).Where(Function(openForm) openForm.GetType().Name.EndsWith("MessageBoxForm")).ToList()
                                       messages += 1
                                       form.Close()
                                   Next
                               End Sub
        Try
            Directory.CreateDirectory(Path.Combine(folder, "files", "default"))
            File.WriteAllLines(Path.Combine(folder, "files", "default", "USER.CSV"), {"USER_ID,USER_LOGIN,USER_PASSWORD,USER_SAVE_PASSWORD,USER_IS_ADMIN,USER_DELETED", "1,Admin,welcome,False,True,False", $"2,Hans,{Encrypt("Geheim-1")},True,False,False"})
            SimplyShippingIO.InstallFolderPath = folder
            TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData = False
            timer.Start()

            Assert.True(CheckLoginAndPassword("admin", "welcome"))
            Assert.Equal("Admin", AppUser.Login)
            Assert.True(CheckLoginAndPassword("Hans", "Geheim-1"))
            Assert.False(AppUser.IsAdmin)
            Assert.Equal(0, messages)

            Assert.False(CheckLoginAndPassword("Hans", "Geheim-2"))
            Assert.False(CheckLoginAndPassword("Hans", "geheim-1"))
            Assert.False(CheckLoginAndPassword("Hans", ""))
            Assert.False(CheckLoginAndPassword("Niemand", "welcome"))
            Assert.Equal(4, messages)
        Finally
            timer.Stop()
            SimplyShippingIO.InstallFolderPath = installFolder
            TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData = persistantData
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
