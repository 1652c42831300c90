' Starts the Windows Forms application and runs it until the user stops switching users. It sets
' the culture, checks that the install folder is writable, and after an update rewrites the
' configured data path. It then initializes core data and shows a welcome splash. On first start
' it runs the setup wizard; otherwise it rebuilds AppClient from stored address and contact IDs. A
' loop then handles login, per-user folder setup, legacy settings import and license notices
' before running frmMain, and starts again whenever frmMain closes with ChangeUser. State is
' shared through ApplicationConfiguration, My.Settings and module-level globals such as AppClient,
' AppUser and PATH_FILES_USER.
Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Regulations
Imports TELTATRA.PELSALIA.OBDALIO.GUI
Imports TELTATRA.PELSALIA.OBDALIO.View.Wizards

Module Program

    ''' <summary>
    ''' Maps each form's type name to its caption, with an empty caption for frmMain. The captions
    ''' are read from Visual Basic default form instances, which are created on first access.
    ''' </summary>
    Public FormNames As Dictionary(Of String, String)

    ''' <summary>
    ''' Windows Forms and its common dialogs require the UI thread to run in a single-threaded
    ''' apartment.
    ''' </summary>
    <STAThread()>
    Sub Main()

        'initialize culture
        CultureInfo.DefaultThreadCurrentCulture = Thread.CurrentThread.CurrentCulture
        Dim CurrentCultureInfo As CultureInfo = CultureInfo.CreateSpecificCulture(GuiLanguages(My.Settings.GuiLanguage))
        Thread.CurrentThread.CurrentCulture = CurrentCultureInfo
        Thread.CurrentThread.CurrentUICulture = CurrentCultureInfo

        ' Both calls must come before any form is created, including the default instances touched
        ' by FormNames below. SetCompatibleTextRenderingDefault throws once a window exists.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        FormNames = New Dictionary(Of String, String) From {
            {GetType(frmMain).Name, String.Empty},
            {GetType(frmSelection).Name, frmSelection.Text},
            {GetType(frmLayout).Name, frmLayout.Text},
            {GetType(frmDGItems).Name, frmDGItems.Text},
            {GetType(frmSpecific).Name, frmSpecific.Text},
            {GetType(frmCreatePdf).Name, frmCreatePdf.Text},
            {GetType(frmPrintPreview).Name, frmPrintPreview.Text},
            {GetType(frmSettings).Name, frmSettings.Text}}

        'The variable HasUpdatePerformed refers only the update of the application as physical update or reinstall,
        'and not on the Update method of the configured data tables in the database. Because these continues after the restart.
        Dim UpdatePerformed As Boolean = Update.HasUpdatePerformed()

        Dim IsShowChangelogRequested As Boolean = False
        'flag indicates that user started the application by using "SimplyShipping.exe -repair" console command
        Dim IsRepairModeRequested As Boolean = CommandLineArguments.IsRepairModeRequested()

        'check if current user has enough permissions to create files
        If Not TELTATRA.PELSALIA.OBDALIO.Data.FileHandler.HasWritePermission(System.AppDomain.CurrentDomain.BaseDirectory) Then
            If UpdatePerformed Then
                Call MsgBox(My.Resources.Error_UserHasNoWritePermission_UpdateCanNotStart,
                            CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Nothing)
            Else
                Call MsgBox(My.Resources.Error_UserHasNoWritePermission,
                            CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Nothing)
            End If
            Application.Exit()
            Return
        End If

        AppUser.IsAdmin = True

        If UpdatePerformed Then

            ' After an update, FirstStartup is forced to false, so the read of it further down
            ' does not treat the upgraded installation as new.
            Call ApplicationConfiguration.SetAppConfiguration("FirstStartup", Boolean.FalseString, False)

            #Disable Warning BC42016
            ' True only when major and minor versions are unchanged. For example, 3.2.1 to 3.2.4
            ' gives True and 3.1.9 to 3.2.0 gives False. The flag later suppresses the update
            ' success message.
            IsShowChangelogRequested = (Update.GetPreviousApplicationVersion.Major = Update.GetApplicationProductVersion.Major And Update.GetPreviousApplicationVersion.Minor = Update.GetApplicationProductVersion.Minor)
            #Enable Warning BC42016

            'configure path
            Dim DatapathValue As String = String.Empty

            ' The data path comes from program.xml when that file exists, with
            ' RELATIVE_PATH_PREFIX replaced by the base directory. Otherwise it falls back to
            ' PathFilesUser, then to DataPath. If no source has a value, an empty DataPath is
            ' written. UserFolderPath then stays unchanged, and PATH_FILES_USER_ROOT later falls
            ' back to the base directory.
            If File.Exists($"{System.AppDomain.CurrentDomain.BaseDirectory}\program.xml") Then
                If XML_CheckNode(String.Empty, "program.xml", "program/settings/pathfilesuser") Then DatapathValue = XML_GetNodeValue(String.Empty, "program.xml", "program/settings/pathfilesuser", "").Replace(RELATIVE_PATH_PREFIX, $"{System.AppDomain.CurrentDomain.BaseDirectory}")
            Else

                'search in application config file
                If Not String.IsNullOrEmpty(ApplicationConfiguration.GetAppConfiguration("PathFilesUser", True)) Then
                    DatapathValue = ApplicationConfiguration.GetAppConfiguration("PathFilesUser", True)
                ElseIf Not String.IsNullOrEmpty(ApplicationConfiguration.GetAppConfiguration("DataPath", True)) Then
                    DatapathValue = ApplicationConfiguration.GetAppConfiguration("DataPath", True)
                End If

            End If

            Call ApplicationConfiguration.SetAppConfiguration("DataPath", DatapathValue, True)

        ElseIf My.Settings.InitialClientImportSettingsFromAppSettings Then
            My.Settings.InitialClientImportSettingsFromAppSettings = False
            My.Settings.Save()
        End If

        ' On first startup the default shipper address is reset to 0 before any address exists.
        Dim IsFirstStartup As Boolean = CBool(ApplicationConfiguration.GetAppConfiguration("FirstStartup"))
        If IsFirstStartup Then

            My.Settings.DefaultShipperAddressId = 0
            My.Settings.Save()

        End If

        If Not String.IsNullOrEmpty(ApplicationConfiguration.GetAppConfiguration("DataPath")) Then TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.UserFolderPath = ApplicationConfiguration.GetAppConfiguration("DataPath")

        Dim IsClientInstallation As Boolean = False
        ' And evaluates both operands, but TryParse leaves IsClientInstallation False on failure.
        ' The install path is redirected only for a parsed True, and it must follow the
        ' UserFolderPath assignment above.
        If Boolean.TryParse(ApplicationConfiguration.GetAppConfiguration("Client"), IsClientInstallation) And IsClientInstallation Then TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.InstallFolderPath = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.UserFolderPath

        ' Any failure while loading core data is reported with the write-permission message plus
        ' the exception text, and the application ends.
        Try
            TELTATRA.PELSALIA.OBDALIO.View.Environment.InitializeCoreData()
            TELTATRA.PELSALIA.Base.App.Distributor.GetDefault()
        Catch ex As Exception
            Call MsgBox(My.Resources.Error_UserHasNoWritePermission & vbLf & ex.Message,
                        CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), Nothing)
            Application.Exit()
            Return
        End Try

        TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData = False
        TELTATRA.PELSALIA.Base.CoreDataContext.KeepContextAlive = True
        Dim fw As New TELTATRA.PELSALIA.OBDALIO.GUI.FormWelcome("SimplyShipping")

        ' DoEvents lets the splash paint before the blocking initialization that follows.
        Call fw.Show()
        Call Application.DoEvents()

        ' Status priority is update, then repair (only when not first startup), then normal
        ' loading.
        If Update.HasUpdatePerformed() Then
            fw.OnInitializeStateChanged(My.Resources.Message_UpdateInProgress)
        ElseIf (IsRepairModeRequested And Not IsFirstStartup) Then
            fw.OnInitializeStateChanged(My.Resources.Message_RepairModeInProgress)
        Else
            fw.OnInitializeStateChanged(My.Resources.Message_AppDataLoading)
        End If

        ' Each entity is saved before its ID is read, so the IDs stored in AppClient and in the
        ' configuration are those read after SetAddress and SetPerson have run. The non-wizard
        ' branch reads these two configuration keys back on later starts.
        If Initializer.IsFirstStartup() Then
            Dim Wizard As New FormSetupWizard(SetupMode.Installation, False) With {.HasSignatoryWorkingTitle = False, .IsSalesOrderPossible = False}

            Call Wizard.ShowDialog()

            AppClient = Wizard.Client

            Call TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.SetAddress(AppClient.OwnerAdress, Nothing)
            AppClient.OwnerAdressId = AppClient.OwnerAdress.ID
            Call ApplicationConfiguration.SetAppConfiguration("OwnerAdressId", AppClient.OwnerAdress.ID)

            Call TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.SetPerson(AppClient.ContactPerson, Nothing)
            AppClient.ContactPersonId = AppClient.ContactPerson.ID
            Call ApplicationConfiguration.SetAppConfiguration("OwnerContactId", AppClient.ContactPerson.ID)

            Call TELTATRA.PELSALIA.App.Security.License.SetLicense(Wizard.GetSelectedLicense())

            Call Wizard.Dispose()
            ' Persisted only after the wizard's data and license are stored.
            Call ApplicationConfiguration.SetAppConfiguration("FirstStartup", Boolean.FalseString, True)

        Else

            ' Migration runs after an update or in repair mode and reports progress to the splash
            ' through the callback.
            If UpdatePerformed = True Or IsRepairModeRequested = True Then Call Update.Migrate(IsRepairModeRequested, AddressOf fw.OnInitializeStateChanged)

            ' An ID of 0 or less leaves the corresponding address or contact unset on the new
            ' client.
            AppClient = TELTATRA.PELSALIA.Base.EntityObject(Of TELTATRA.PELSALIA.Base.Client.Client).GetNew()

            AppClient.OwnerAdressId = CType(ApplicationConfiguration.GetAppConfiguration("OwnerAdressId"), Integer)
            If AppClient.OwnerAdressId > 0 Then AppClient.OwnerAdress = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.GetAddress(AppClient.OwnerAdressId, Nothing)

            AppClient.ContactPersonId = CType(ApplicationConfiguration.GetAppConfiguration("OwnerContactId"), Integer)
            If AppClient.ContactPersonId > 0 Then AppClient.ContactPerson = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.GetPerson(AppClient.ContactPersonId, Nothing)

        End If

        Call Application.DoEvents()
        AppUser = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.GetUser(1)

        fw.OnInitializeStateChanged(String.Format(My.Resources.Text_License, TELTATRA.PELSALIA.App.Security.License.GetInstance.FullLicenseTypeName))

        Dim fm As New frmMain

        ' Loops until the Exit Do after Application.Run, or until a login dialog is cancelled. One
        ' iteration serves one user session of frmMain.
        Do Until False

            ' A login prompt is needed by default only for a server license with installation
            ' login enabled. When both a user name and a password are stored, their check decides
            ' instead. Valid stored credentials skip the prompt even on a server license, and
            ' invalid ones force it on any license.
            Dim IsLoginNeeded As Boolean = (TELTATRA.PELSALIA.App.Security.License.GetInstance().IsServerVersion And TELTATRA.PELSALIA.App.Security.License.GetInstance().ServerInstallationLogin)

            If Not String.IsNullOrEmpty(My.Settings.UserName) And Not String.IsNullOrEmpty(My.Settings.UserPassword) Then
                IsLoginNeeded = Not CheckLoginAndPassword(My.Settings.UserName, Decrypt(My.Settings.UserPassword))
            End If

            ' ChangeUser always shows the login dialog, even when the stored credentials are
            ' valid.
            If IsLoginNeeded Or fm.CloseReason = frmMain.CloseReasons.ChangeUser Then
                Dim LoginBox As New frmLogin
                If (LoginBox.ShowDialog() <> DialogResult.OK) Then
                    Application.Exit()
                    Return
                End If
                LoginBox.Dispose()
            End If

            If TELTATRA.PELSALIA.App.Security.License.GetInstance().IsLicenseTypeDemo() Then ResetLastShippingPapers()
            If My.Settings.InitialClientImportSettingsFromAppSettings Then InitialImportOfClientSettings()

            PATH_FILES_USER_ROOT = If(String.IsNullOrEmpty(ApplicationConfiguration.GetAppConfiguration("DataPath")), $"{System.AppDomain.CurrentDomain.BaseDirectory}\", ApplicationConfiguration.GetAppConfiguration("DataPath"))
            Titles = TELTATRA.PELSALIA.Base.Client.Title.GetNameList(False)
            Countries = TELTATRA.PELSALIA.Base.Client.Country.GetEnglishNameList()

            PATH_FILES_USER = $"{PATH_FILES_USER_ROOT}{"users"}\{AppUser.Login}"

            ' A new user folder is seeded with the top-level files of PATH_FILES_DEFAULT,
            ' overwriting existing ones, except the four listed CSV files. The EndsWith checks are
            ' case-sensitive.
            If Not System.IO.Directory.Exists(PATH_FILES_USER) Then
                System.IO.Directory.CreateDirectory(PATH_FILES_USER)
                For Each CurrentItemPath As String In System.IO.Directory.GetFiles(PATH_FILES_DEFAULT)
                    If Not (CurrentItemPath.EndsWith("USER.CSV") Or CurrentItemPath.EndsWith("CONTACT.CSV") Or CurrentItemPath.EndsWith("ARTICLE_LIST.CSV") Or CurrentItemPath.EndsWith("ARTICLE_SET.CSV")) Then
                        System.IO.File.Copy(CurrentItemPath, CurrentItemPath.Replace(PATH_FILES_DEFAULT, PATH_FILES_USER), True)
                    End If
                Next
            End If

            ' A settings.xml left in the user folder is imported once. For each mode 0 to 3, sp_id
            ' is read from the node named after the lower-cased RegulationType name with the same
            ' value and stored as the last shipping paper of that TransportMode. The file is then
            ' deleted so the import does not repeat.
            If (File.Exists($"{PATH_FILES_USER}\{"settings.xml"}")) Then
                For Mode As Integer = 0 To 3
                    Call SetLastShippingPaperId(CType(Mode, TransportMode), CType(XML_GetNodeValue(PATH_FILES_USER, "settings.xml", $"settings/shippingpaper/{System.Enum.GetName(GetType(RegulationType), Mode).ToLower}", "sp_id"), Integer))
                Next
                Call System.IO.File.Delete($"{PATH_FILES_USER}\{"settings.xml"}")
            End If


            ' The success message is sent only after an update that changed the major or minor
            ' version, and never for demo licenses.
            If UpdatePerformed And Not IsShowChangelogRequested And Not TELTATRA.PELSALIA.App.Security.License.GetInstance().IsLicenseTypeDemo() Then Update.SendUpdateSuccessMessage()
            Dim LicenseValidationResult = TELTATRA.PELSALIA.App.Security.License.GetInstance().IsValid()

            ' The renewal reminder takes precedence. While it applies, the validation result is
            ' not reported in this pass. In every branch the main form is still run afterwards.
            If (Not TELTATRA.PELSALIA.App.Security.License.GetInstance().IsLicenseTypeDemo() And TELTATRA.PELSALIA.App.Security.License.GetInstance().IsWithinRenewalReminderTime()) Then

                Call MsgBox(String.Format(My.Resources.MSG_FRMWELCOME_4,
                                          TELTATRA.PELSALIA.App.Security.License.GetInstance().LicenseType,
                                          TELTATRA.PELSALIA.App.Security.License.GetInstance().DaysLeftToLicenseRenewal(), 64), MsgBoxStyle.OkOnly, Nothing)

            ElseIf LicenseValidationResult <> TELTATRA.PELSALIA.App.Security.License.Validation.IsValid Then

                ' Within the grace period the user may open a license order mail. An expired or
                ' blocked license only triggers a critical message.
                If LicenseValidationResult = TELTATRA.PELSALIA.App.Security.License.Validation.WithinGracePeriod Then
                    If MsgBox(My.Resources.MSG_FRMWELCOME_5, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Call New TELTATRA.PELSALIA.Base.App.LicenseOrder(TELTATRA.PELSALIA.App.Security.License.GetInstance(), AppClient).ShowOrderMail()
                    End If
                ElseIf LicenseValidationResult = TELTATRA.PELSALIA.App.Security.License.Validation.ExpiredOrBlocked Then
                    Call MsgBox(My.Resources.MSG_FRMWELCOME_1, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
                End If

            End If

            Cleanup()
            If fw IsNot Nothing Then Call fw.Close()
            ' A closed frmMain is disposed, so a fresh instance is needed for the next user
            ' session.
            If fm.CloseReason = frmMain.CloseReasons.ChangeUser Then fm = New frmMain

            Call Application.Run(fm)

            If fm.CloseReason <> frmMain.CloseReasons.ChangeUser Then Exit Do

        Loop

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Deletes files in the startup folder whose names start with the assembly name and an
    ''' underscore. Remove strips the folder and its separator. With startup path "C:\Prog" and
    ''' assembly name "Tool", "C:\Prog\Tool_1.tmp" is tested as "Tool_1.tmp" and deleted.
    ''' </summary>
    Private Sub Cleanup()

        For Each FileItem As String In System.IO.Directory.GetFiles(Application.StartupPath)
            If FileItem.Remove(0, Application.StartupPath.Length + 1).StartsWith($"{My.Application.Info.AssemblyName}_") Then System.IO.File.Delete(FileItem)
        Next

    End Sub

    ''' <summary>
    ''' Copies client settings from the application configuration into My.Settings, touching only
    ''' keys that exist, then clears the flag and saves so the import runs once.
    ''' </summary>
    Private Sub InitialImportOfClientSettings()

        If ApplicationConfiguration.HasAppConfiguration("ShowXmlImportButton") Then My.Settings.ShowXmlImportButton = CType(ApplicationConfiguration.GetAppConfiguration("ShowXmlImportButton"), Boolean)
        If ApplicationConfiguration.HasAppConfiguration("PrintArticleNumber") Then My.Settings.PrintArticleNumber = CType(ApplicationConfiguration.GetAppConfiguration("PrintArticleNumber"), Boolean)
        If ApplicationConfiguration.HasAppConfiguration("ShowAnnualReportRequest") Then My.Settings.ShowAnnualReportRequest = CType(ApplicationConfiguration.GetAppConfiguration("ShowAnnualReportRequest"), Boolean)

        If ApplicationConfiguration.HasAppConfiguration("DefaultShipperAddressId") Then My.Settings.DefaultShipperAddressId = Integer.Parse(ApplicationConfiguration.GetAppConfiguration("DefaultShipperAddressId"))

        ' DefaultShippingPaperLayoutId must hold at least four ";"-separated entries, one per mode
        ' 0 to 3. A mode's entry is replaced only when its configured value is numeric. For
        ' example, "1;2;3;4" with mode 2 configured as "7" becomes "1;2;7;4".
        Dim layoutIDList = My.Settings.DefaultShippingPaperLayoutId.Split(";"c)
        For Mode As Integer = 0 To 3
            Dim LayoutId As String = ApplicationConfiguration.GetAppConfiguration($"DefaultShippingPaperLayoutId{System.Enum.GetName(GetType(TransportMode), Mode)}")
            If IsNumeric(LayoutId) Then layoutIDList(Mode) = LayoutId
        Next
        My.Settings.DefaultShippingPaperLayoutId = String.Join(";", layoutIDList)

        If ApplicationConfiguration.HasAppConfiguration("UseLimitedQuantityRule") And My.Settings.InitialClientImportSettingsFromAppSettings Then My.Settings.UseLimitedQuantityRule = CType(ApplicationConfiguration.GetAppConfiguration("UseLimitedQuantityRule"), Boolean)

        My.Settings.InitialClientImportSettingsFromAppSettings = False
        My.Settings.Save()

    End Sub

End Module
