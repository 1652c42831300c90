Option Compare Text

Imports System.Net.Mail
Imports System.IO
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.OBDALIO
Imports TELTATRA.PELSALIA.Base.App
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.Base.Regulations
Imports TELTATRA.PELSALIA.Services
Imports TELTATRA.PELSALIA.Services.Web
Imports TELTATRA.PELSALIA.Data
Imports TELTATRA.PELSALIA.OBDALIO.Data
Imports TELTATRA.PELSALIA.[Shared].Print
Imports TELTATRA.PELSALIA.App
Imports TELTATRA.PELSALIA.App.Security
Imports System.Text

Public Class Update
#Region "Datafields"
    ''' <summary>
    ''' Stores the server url, where the application update is located (the setting UpdatePath)
    ''' </summary>
    Private Shared ReadOnly Property UPDATE_SERVER_URL As String
        Get
            Return TELTATRA.PELSALIA.Services.Config.AppConfiguration.GetInstance().UpdatePath
        End Get
    End Property

    ''' <summary>
    ''' Stores the subfolder of the update directory on the update server
    ''' </summary>
    Private Shared ReadOnly Property DEFAULT_REMOTE_UPDATE_PATH As String
        Get
            Return $"{UPDATE_SERVER_URL}update/"
        End Get
    End Property

    ''' <summary>
    ''' Stores the filename of the last revision update file
    ''' </summary>
    Private Const LAST_REVISION_FILENAME As String = "LastRevisionUpdate.txt"

    ''' <summary>
    ''' URL to mail server (host and port of the configuration's system.net/mailSettings)
    ''' </summary>
    Private Shared ReadOnly Property MAIL_HOST As String
        Get
            With New SmtpClient()
                Return $"smtp://{ .Host}:{ .Port}/"
            End With
        End Get
    End Property


    ''' <summary>
    ''' Stores the filename of the previous application file
    ''' </summary>
    Private Const PREVIOUS_APPLICATION_FILENAME As String = "SimplyShipping"

    ''' <summary>
    ''' Stores the file extension of the previous application file
    ''' </summary>
    Private Const PREVIOUS_APPLICATION_FILE_EXTENSION As String = "exe"

    ''' <summary>
    ''' Stores the update file extension
    ''' </summary>
    Private Const UPDATE_FILENAME_EXTENSION As String = "Update"

    ''' <summary>
    ''' Stores the backup file extension
    ''' </summary>
    Private Const BACKUP_FILE_EXTENSION As String = "bkp"

    ''' <summary>
    ''' Stores the configuration file extension
    ''' </summary>
    Private Const CONFIG_FILE_EXTENSION As String = "xml"

    ''' <summary>
    ''' Stores the configuration file name without extension
    ''' </summary>
    Private Const PROGRAM_CONFIG_FILENAME As String = "program"

    ''' <summary>
    ''' Stores the option value delimiter
    ''' </summary>
    Private Const OPTION_DELIMITER As String = ";"

    ''' <summary>
    ''' Stores the overpack expression of option string
    ''' </summary>
    Private Const OVERPACK_EXPRESSION As String = "Overpack"

    ''' <summary>
    ''' Stores the except lq expression of option string
    ''' </summary>
    Private Const EXCEPT_LQ_EXPRESSION As String = "ExceptLQ"

    ''' <summary>
    ''' Stores the is CAO expression of option string
    ''' </summary>
    Private Const IS_CARGO_AIRCRAFT_ONLY_EXPRESSION As String = "IsCAO"

    ''' <summary>
    ''' Stores the EHS expression of option string
    ''' </summary>
    Private Const EHS_EXPRESSION As String = "MarinePollutant"

    ''' <summary>
    ''' Stores the empty package expression of option string
    ''' </summary>
    Private Const EMPTY_PACKAGE_EXPRESSION As String = "Empty"

    ''' <summary>
    ''' Stores the waist expression of option string
    ''' </summary>
    Private Const WAIST_EXPRESSION As String = "Waist"

    ''' <summary>
    ''' Stores the flashpoint expression of option string
    ''' </summary>
    Private Const FLASHPOINT_EXPRESSION As String = "Flashpoint"

    ''' <summary>
    ''' Stores the marked identification expression of option string
    ''' </summary>
    Private Const MARKED_IDENTIFICATION_EXPRESSION As String = "MarkedId"

    ''' <summary>
    ''' Stores a function to communicate the status of update
    ''' </summary>
    Private Shared OnUpdateStatusChanged As OnUpdateStatusMessageObserver

    ''' <summary>
    ''' Gets the previous application version
    ''' </summary>
    Private Shared OldVersion As Version = Nothing

    ''' <summary>
    ''' Gets the list of countries
    ''' </summary>
    Private Shared Countries As List(Of Country) = Nothing
#End Region

#Region "Methods"

#Region "UpdateChecking"

    ''' <summary>
    ''' Checks if an update is available
    ''' </summary>
    ''' <returns>Returns True if an update is available, otherwise it returns false.</returns>
    Public Shared Function IsMajorOrMinorUpdateAvailable() As Boolean

        If Not ConnectionHelper.IsHostAvailable(New Uri(UPDATE_SERVER_URL)) Then
            Return False
        End If

        Return DownloadHelper.IsRessourceExisting(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(), GetUpdateApplicationName())))
    End Function

    ''' <summary>
    ''' Checks if a revision update is available
    ''' </summary>
    ''' <returns>Returns true if a revision update is available, otherwise it returns false</returns>
    Public Shared Function IsRevisionUpdateAvailable() As Boolean

        If Not ConnectionHelper.IsHostAvailable(New Uri(UPDATE_SERVER_URL)) Then
            Return False
        End If

        ' IF last revision update file is available
        If DownloadHelper.IsRessourceExisting(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(), LAST_REVISION_FILENAME))) Then
            Dim Downloader As New DownloadHelper

            ' THEN update is available if last revision update file (which contains the target version) is not null or empty
            Return Not String.IsNullOrEmpty(Downloader.GetRessourceContent(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(), LAST_REVISION_FILENAME))))
        End If


    End Function

#End Region

#Region "DownloadUpdatePackage"
    ''' <summary>
    ''' Downloads the update
    ''' </summary>
    Public Shared Function DownloadUpdate(Optional DownloadLastRevisionUpdate As Boolean = False) As Boolean
        DownloadUpdate = True
        Dim Downloader As New DownloadHelper

        Try
            Dim DownloadForm As New frmDownloadUpdate
            Downloader.StartDownload(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(DownloadLastRevisionUpdate), GetUpdateApplicationName())), GetLocalUpdateFilename(), AddressOf DownloadForm.OnProgressChanged, AddressOf DownloadForm.OnDownloadCompleted)

            If DownloadForm.ShowDialog() = DialogResult.Cancel Then
                Downloader.StopDownload()
                DownloadUpdate = False
            End If


            Downloader.Dispose()
        Catch ex As Exception
            If Not Downloader Is Nothing Then Downloader.Dispose()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the application name with full path of local update file
    ''' </summary>
    Private Shared Function GetLocalUpdateFilename() As String

        Return String.Format("{0}\{1}", Application.StartupPath, GetUpdateApplicationName())

    End Function

    ''' <summary>
    ''' Returns the application name of the update package
    ''' </summary>
    Private Shared Function GetUpdateApplicationName() As String

        Return String.Format("{0}_{1}.exe", My.Application.Info.AssemblyName, UPDATE_FILENAME_EXTENSION)

    End Function

#End Region

#Region "StartUpdateProcess"

    ''' <summary>
    ''' Startes the update process
    ''' </summary>
    Public Shared Function StartUpdate() As Boolean
        Return Not Process.Start(GetLocalUpdateFilename()) Is Nothing
    End Function

#End Region

#Region "GetUpdateDirectory"

    ''' <summary>
    ''' Returns the remote update path
    ''' </summary>
    ''' <returns>Remote update path</returns>
    Public Shared Function GetRemoteUpdatePath(Optional LastRevisionUpdate As Boolean = False) As String

        ' IF last revision update was requested
        If LastRevisionUpdate Then
            ' AND last revision update file is available
            If DownloadHelper.IsRessourceExisting(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(), LAST_REVISION_FILENAME))) Then
                Dim Downloader As New DownloadHelper
                Return String.Format("{0}{1}/", DEFAULT_REMOTE_UPDATE_PATH, Downloader.GetRessourceContent(New Uri(String.Format("{0}{1}", GetRemoteUpdatePath(), LAST_REVISION_FILENAME))))
            End If

            Return False
        Else
            Return GetCurrentVersionUrl()
        End If
    End Function

#End Region

#Region "ManageUpdatePacks"

    Public Shared Function GetCurrentVersionUrl()
        Dim Version As Version = GetApplicationProductVersion()
        Return String.Format("{0}v{1}{2}/", DEFAULT_REMOTE_UPDATE_PATH, Version.Major, Version.Minor)
    End Function

#End Region

#Region "ManageMigration"
    ''' <summary>
    ''' Checks if an update had been performed
    ''' </summary>
    ''' <returns>Returns True if an update had been performed, otherwise it returns false.</returns>
    Public Shared Function HasUpdatePerformed() As Boolean

        Return GetPreviousApplicationVersion() < GetApplicationProductVersion() Or File.Exists(GetPreviousApplicationFilename())

    End Function

    ''' <summary>
    ''' Compares the old version with the passed version.
    ''' </summary>
    ''' <param name="CurrentVersion"></param>
    ''' <returns>If the old version is lower than the given one, the result is true, otherwise it is false.</returns>
    Public Shared Function IsPreviousVersionLower(ByVal CurrentVersion As Version) As Boolean
        Return GetPreviousApplicationVersion() < CurrentVersion
    End Function

    ''' <summary>
    ''' Gets the previous application version
    ''' </summary>
    Public Shared Function GetPreviousApplicationVersion() As Version
        If OldVersion Is Nothing Then SetOldVersion()

        Return OldVersion
    End Function

    Private Shared Sub SetOldVersion()
        If File.Exists(GetPreviousApplicationFilename()) = True Then
            OldVersion = New Version((FileVersionInfo.GetVersionInfo(GetPreviousApplicationFilename())).FileVersion)
        Else
            OldVersion = GetApplicationProductVersion()
        End If
    End Sub

    Private Shared Function GetPreviousApplicationFilename() As String
        Return String.Format("{0}\{1}.{2}.{3}", Application.StartupPath, PREVIOUS_APPLICATION_FILENAME, BACKUP_FILE_EXTENSION, PREVIOUS_APPLICATION_FILE_EXTENSION)
    End Function

    ''' <summary>
    ''' Returns the product version of the application
    ''' </summary>
    Public Shared Function GetApplicationProductVersion() As Version
        Return New Version(Application.ProductVersion)
    End Function

    ''' <summary>
    ''' Migrates the data  to the current version
    ''' </summary>
    ''' <param name="OnUpdateStatusChanged">Stores the delegate which real the status messages</param>
    Public Shared Sub Migrate(ByVal Repair As Boolean, ByVal OnUpdateStatusChanged As OnUpdateStatusMessageObserver)

        ' Initialize the user list
        Dim UserList As New List(Of String)({PATH_FILES_DEFAULT})
        ' AND get the user data path
        ' If user data path is empty, set it to default
        Dim UserFilePath As String = String.Format("{0}{1}", If(String.IsNullOrEmpty(GetAppConfiguration("DataPath", False)), PATH_FILES_USER_ROOT, GetAppConfiguration("DataPath", False)), "users")

        ' Set the update status messsages delegate
        Update.OnUpdateStatusChanged = OnUpdateStatusChanged

        ' IF license type NOT contains the DEMO string AND the users file directory exists
        If Not GetAppConfiguration("LicenseType", Not Repair).Contains("DEMO") And Directory.Exists(UserFilePath) Then
            ' THEN add the available user directories to the list
            UserList.AddRange(Directory.GetDirectories(UserFilePath))
        End If

        ' IF previous version is smaller than indicated version
        If IsPreviousVersionLower(New Version(1, 5, 0, 0)) Then
            ' THEN correct/replace the current configuration
            MigrateConfigurationFromVersionLowerThan15xx()
        Else

            ' IF a configuration backup exists
            If Not ApplicationConfiguration.ConfigurationBackup Is Nothing Then
                ' THEN correct/replace the current configuration
                MigrateConfigurationFromVersionLowerThan19xx()
            End If

        End If

        ' FOR EACH user
        For Each UserPath In UserList
            ' IF previous version is smaller than indicated version
            If IsPreviousVersionLower(New Version(1, 5, 0, 0)) Then
                ' THEN correct/replace the current data
                MigrateUserDataToVersionEqualOrHigherThan15xx(UserPath)
            End If

            ' IF previous version is smaller than indicated version
            If IsPreviousVersionLower(New Version(1, 6, 0, 0)) Then
                ' THEN correct/replace the current data
                MigrateUserDataToVersionEqualOrHigherThan16xx(UserPath)
            End If

            ' IF previous version is smaller than indicated version
            If IsPreviousVersionLower(New Version(1, 7, 0, 0)) Or Repair Then
                ' THEN correct/replace the current data
                MigrateUserDataToVersionEqualOrHigherThan17xx(UserPath)
            End If

            'IF no previous version file OR the previous version is smaller than the current version OR it is a repair request
            If IsPreviousVersionLower(GetApplicationProductVersion()) Or Repair Or File.Exists(GetPreviousApplicationFilename()) Then
                'THEN correct/replace the data with new features of the current version
                MigrateUserDataToVersionEqualOrHigherThanCurrent(UserPath)
            End If

            ' Add new tables to the user data path, if they do not exist
            AddNewTables(UserPath)
        Next

        ' IF a new installation of the application is in progress
        If IsPreviousVersionLower(New Version(1, 8, 9, 9)) Then
            ' THEN add the license
            AddLicenseFile()
        End If

        ' Cleans the left overs of the previous version
        CleanUp()

    End Sub

    ''' <summary>
    ''' Migrates the default application configuration file from version lower than 1.5.x.x
    ''' </summary>
    Private Shared Sub MigrateConfigurationFromVersionLowerThan15xx()
        Dim OldConfigurationFileName As String = String.Format("{0}.{1}.{2}", PROGRAM_CONFIG_FILENAME, BACKUP_FILE_EXTENSION, CONFIG_FILE_EXTENSION)

        ' Start of correction process
        OnUpdateStatusChanged.Invoke("Transfer configuration from Version lower than 1.5.x.x ...")

        SetAppConfiguration("LicenseType", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/license", "type"), True)
        SetAppConfiguration("LicenseActivationKey", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/license", "key"), True)
        SetAppConfiguration("LicenseActivationDate", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/license", "date"), True)
        If XML_CheckAttribute("", OldConfigurationFileName, "program/settings/license", "user") = True Then
            SetAppConfiguration("LicenseServerEditionMaxUser", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/license", "user"), True)
        End If

        SetAppConfiguration("Country", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "country"), True)

        If GetAppConfiguration("Country", False) = "default" Then
            SetAppConfiguration("Country", "switzerland", True)
        End If
        SetAppConfiguration("Language", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "language"), True)
        SetAppConfiguration("Reseller", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "reseller"), True)
        If GetAppConfiguration("Reseller", False) = "default" Then
            SetAppConfiguration("Reseller", "pelsalia-ch", True)
        End If
        SetAppConfiguration("DataSave", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "datasave"), True)
        SetAppConfiguration("AutoUpdate", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "autoupdate"), True)
        SetAppConfiguration("Information", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "information"), True)

        SetAppConfiguration("Login", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/general", "login"), True)

        SetAppConfiguration("OwnerAdressId", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/owner", "adress_id"), True)
        SetAppConfiguration("OwnerContactId", XML_GetNodeValue("", OldConfigurationFileName, "program/settings/owner", "contact_id"), True)

        ' Delete deprecated application settings
        RemoveAppConfiguration("DataSave", True)
        RemoveAppConfiguration("AutoUpdate", True)
        RemoveAppConfiguration("Information", True)

        ' Successful end of correction process
        OnUpdateStatusChanged.Invoke("Configuration transfer from Version lower than 1.5.x.x done")
    End Sub

    Private Shared Sub MigrateConfigurationFromVersionLowerThan19xx()
        ' Stores the default local setting objects
        Dim LocalSettingObjects As New Dictionary(Of String, String) From {
            {"Language", "Language"},
            {"Login", "Login"},
            {"OwnerAdressId", "OwnerAdressId"},
            {"OwnerContactId", "OwnerContactId"},
            {"LayoutCountryFilter", "LayoutCountryFilter"},
            {"LayoutCompanyFilter", "LayoutCompanyFilter"}}

        ' Go through all entries
        For Each SettingObj In LocalSettingObjects
            ' IF a local settings object exists AND a value is assigned to it
            If HasAppConfiguration(SettingObj.Key, True) And Not String.IsNullOrEmpty(GetAppConfiguration(SettingObj.Key, True)) Then
                ' THEN set the old value to the new given settings object
                SetAppConfiguration(SettingObj.Value, GetAppConfiguration(SettingObj.Key, True), True)
            End If
        Next

        ' Set the FirstStartUp value to FALSE
        SetAppConfiguration("FirstStartup", False, True)
    End Sub

    Private Shared Sub MigrateUserDataToVersionEqualOrHigherThan15xx(ByRef UserFilePath As String)
        ' Start of correction process
        OnUpdateStatusChanged.Invoke("Migrate data to version higher than 1.5.x.x ...")

        ' Load the ADRESS.CSV file that have to be manipulated
        Dim AdressTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\ADRESS.CSV", "DataTable")

        ' Load the SHIPPING_PAPER.CSV file that have to be manipulated
        Dim ShippingPaperTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\SHIPPING_PAPER.CSV", "DataTable")

        ' Load the DG_ITEM.CSV file which have to be manipulated
        Dim DgTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\DG_ITEM.CSV", "DataTable")


        ' IF the column ADRESS_CUSTOMER_NR does not exist
        If Not AdressTable.Columns.Contains("ADRESS_CUSTOMER_NR") Then
            ' THEN add it with the column index 2
            AdressTable.Columns.Add("ADRESS_CUSTOMER_NR")
            AdressTable.Columns("ADRESS_CUSTOMER_NR").SetOrdinal(1)
        End If


        ' If the column ADRESS_ADRESS_3 does not exist
        If Not AdressTable.Columns.Contains("ADRESS_ADRESS_3") Then
            ' THEN add it with the column index 8
            AdressTable.Columns.Add("ADRESS_ADRESS_3")
            AdressTable.Columns("ADRESS_ADRESS_3").SetOrdinal(7)
        End If

        ' Save the table to csv
        FileHandler.SaveTableToCsvFile(UserFilePath & "\ADRESS.CSV", AdressTable)

        ' IF the column SP_NEEDS_ADR_MASS_POINTS exists
        If ShippingPaperTable.Columns.Contains("SP_NEEDS_ADR_MASS_POINTS") Then
            ' THEN remove it
            ShippingPaperTable.Columns.RemoveAt(ShippingPaperTable.Columns.IndexOf("SP_NEEDS_ADR_MASS_POINTS"))
        End If


        ' IF the column SP_LAYOUT_FID does not exist
        If Not ShippingPaperTable.Columns.Contains("SP_LAYOUT_FID") Then
            ' THEN add the column SP_LAYOUT_FID and rename it from SP_LAYOUT
            ShippingPaperTable.Columns("SP_LAYOUT").ColumnName = "SP_LAYOUT_FID"
        End If

        ' FOR EACH shipping paper
        For Index As Integer = 0 To ShippingPaperTable.Rows.Count - 1

            ' SWITCH carrier of shipping paper item
            Select Case ShippingPaperTable.Rows(Index)("SP_CARRIER")

                ' CASE RID
                Case Is = "RID"
                    ' IF layout is set at default setting

                    If ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = "layout_rid-4.xml" Then
                        ' THEN set RAL default layout
                        ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = 4
                    Else
                        ' ELSE set RID default layout
                        ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = 7
                    End If

                ' CASE IMDG
                Case Is = "IMDG"
                    ' Set IMDG default layout
                    ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = 5

                Case Else
                    ' ELSE when layout is set at default setting
                    If ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = "layout_adr-4.xml" Then
                        ' THEN set ADR default layout
                        ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = 3
                    Else
                        ' ELSE set RAL layout as it is too a default layout
                        ShippingPaperTable.Rows(Index)("SP_LAYOUT_FID") = 1
                    End If
            End Select
        Next

        ' Save updated shipping paper table
        FileHandler.SaveTableToCsvFile(UserFilePath & "\SHIPPING_PAPER.CSV", ShippingPaperTable)

        Dim HasDataModified As Boolean = True

        ' IF the column DG_ITEM_ADR_MULTIPLIER exists
        If DgTable.Columns.Contains("DG_ITEM_ADR_MULTIPLIER") Then
            ' THEN remove the multiplier column
            DgTable.Columns.RemoveAt(DgTable.Columns.IndexOf("DG_ITEM_ADR_MULTIPLIER"))
            HasDataModified = False
        End If

        ' IF the column DG_ITEM_INNER_GROSS_WEIGHT does not exist
        If Not DgTable.Columns.Contains("DG_ITEM_INNER_GROSS_WEIGHT") Then
            ' THEN add the gross weight column
            DgTable.Columns.Add("DG_ITEM_INNER_GROSS_WEIGHT")
            DgTable.Columns("DG_ITEM_INNER_GROSS_WEIGHT").SetOrdinal(8)
            HasDataModified = False
        End If

        ' If the column DG_ITEM_OUTER_PACKAGECODE does not exist
        If Not DgTable.Columns.Contains("DG_ITEM_OUTER_PACKAGECODE") Then
            ' THEN add the package code column
            DgTable.Columns.Add("DG_ITEM_OUTER_PACKAGECODE")
            DgTable.Columns("DG_ITEM_OUTER_PACKAGECODE").SetOrdinal(12)
            HasDataModified = False
        End If

        ' IF the column DG_ITEM_OUTER_GROSS_WEIGHT does not exist
        If Not DgTable.Columns.Contains("DG_ITEM_OUTER_GROSS_WEIGHT") Then
            ' THEN add the gross weight column
            DgTable.Columns.Add("DG_ITEM_OUTER_GROSS_WEIGHT")
            DgTable.Columns("DG_ITEM_OUTER_GROSS_WEIGHT").SetOrdinal(15)
            HasDataModified = False
        End If

        ' IF the column modifications are not done
        If Not HasDataModified Then
            ' THEN iterate trough all rows and replace the ADR dg IDs and LQ expression
            Dim IdOfShippingPaperItem As Integer
            Dim IdOfDgItem As Integer

            ' FOR EACH dg item
            For Index As Integer = 0 To DgTable.Rows.Count - 1
                IdOfShippingPaperItem = 0
                Integer.TryParse(CStr(DgTable.Rows(Index)("SP_FID")), IdOfShippingPaperItem)
                'IF ID of shipping paper item is set AND carrier is ADR or RID
                If IdOfShippingPaperItem > 0 AndAlso (ShippingPaperTable.Rows(IdOfShippingPaperItem - 1)("SP_CARRIER") = "ADR" Or ShippingPaperTable.Rows(IdOfShippingPaperItem - 1)("SP_CARRIER") = "RID") Then
                    ' THEN get the dg id of the item as integer
                    IdOfDgItem = 0
                    Integer.TryParse(CStr(DgTable.Rows(Index)("DG_FID")), IdOfDgItem)
                    ' AND if id of dg item is a number
                    If IdOfDgItem > 0 Then
                        ' Fix the dg ids
                        Select Case IdOfDgItem
                            Case 819 To 1640
                                IdOfDgItem -= 1
                            Case 1641 To 2461
                                IdOfDgItem -= 2
                            Case 2462 To 2469
                                IdOfDgItem -= 3
                            Case 2470 To 2491
                                IdOfDgItem -= 4
                            Case 2492 To 2503
                                IdOfDgItem -= 5
                            Case 2504 To 2519
                                IdOfDgItem -= 6
                            Case 2520 To 3117
                                IdOfDgItem -= 7
                        End Select

                        ' Save new id of dg item to data
                        DgTable.Rows(Index)("DG_FID") = IdOfDgItem.ToString
                    End If
                End If
            Next
        End If

        ' Save dg item data
        FileHandler.SaveTableToCsvFile(UserFilePath & "\DG_ITEM.CSV", DgTable)

        ' End of correction process
        OnUpdateStatusChanged.Invoke("Data migration to version higher than 1.5.x.x done")
    End Sub

    Private Shared Sub MigrateUserDataToVersionEqualOrHigherThan16xx(UserFilePath As String)
        ' Start of correction process
        OnUpdateStatusChanged.Invoke("Migrate user data to version higher than 1.6.x.x ...")

        ' SET file path of article list
        Dim ArtickelFilePath As String = String.Format("{0}\ARTICLE_LIST.CSV", UserFilePath)
        ' IF the article list file exists
        If File.Exists(ArtickelFilePath) Then
            ' THEN load it to a table
            Dim ArticleListTable As DataTable = FileHandler.LoadTableFromCsvFile(ArtickelFilePath, "DataTable")
            ' AND IF the article list file does not contains the column DG_ID_ROAD
            If Not ArticleListTable.Columns.Contains("DG_ID_ROAD") Then
                ' THEN modify the dg id column name, add new dg id columns and change column
                ' position of product description columns
                RenameColumn(ArticleListTable, "DG_ID", "DG_ID_ROAD")
                AddColumn(ArticleListTable, "DG_ID_RAIL", 2)
                AddColumn(ArticleListTable, "DG_ID_SEA", 3)
                AddColumn(ArticleListTable, "DG_ID_AIR", 4)
                ArticleListTable.Columns("AL_DESCRIPTION_1").SetOrdinal(6)
                ArticleListTable.Columns("AL_DESCRIPTION_2").SetOrdinal(7)
                ' AND add packaging code
                AddColumn(ArticleListTable, "AL_PACKING_CODE", 9)

                ' AND save changes
                FileHandler.SaveTableToCsvFile(ArtickelFilePath, ArticleListTable)
            End If
        End If

        ' Load the shipping paper data into the memory
        Dim ShippingPaperTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\SHIPPING_PAPER.CSV", "DataTable")

        ' Load the shipping paper item data into the memory
        Dim ShippingPaperItemTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\DG_ITEM.CSV", "DataTable")
        ' AND add the article ID to the dg item table
        AddColumn(ShippingPaperItemTable, "AL_FID", 2)

        ' CHANGE column names
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_INNER_QUANTITY", "DG_ITEM_INNER_COUNT")
        AddColumn(ShippingPaperItemTable, "DG_ITEM_INNER_NET_WEIGHT", 8)
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_INNER_VOLUME", "DG_ITEM_INNER_NET_VOLUME")
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_INNER_NETTO_EXPLOSIVE_MASS", "DG_ITEM_INNER_NET_EXPLOSIVE_MASS")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_UNIT")

        RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_QUANTITY", "DG_ITEM_OUTER_COUNT")
        AddColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_NET_WEIGHT", 15)
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_VOLUME", "DG_ITEM_OUTER_NET_VOLUME")
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_NETTO_EXPLOSIVE_MASS", "DG_ITEM_OUTER_NET_EXPLOSIVE_MASS")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_UNIT")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_VOLUME_TOTAL")


        ' MANIPULATE shipping paper item
        Dim ShippingPaperId As Integer
        Dim DgId As Integer
        Dim ApplicableQuantity As Unit
        Dim Regulation As String

        ' FOR EACH item of data table
        For I As Integer = 0 To ShippingPaperItemTable.Rows.Count - 1

            ' GET id of shipping paper
            ShippingPaperId = 0
            Integer.TryParse(CStr(ShippingPaperItemTable.Rows(I)("SP_FID")), ShippingPaperId)

            ' GET id of dg item
            DgId = 0
            Integer.TryParse(CStr(ShippingPaperItemTable.Rows(I)("DG_FID")), DgId)

            ' IF both ids exsit
            If ShippingPaperId > 0 And DgId > 0 Then

                ' GET applicable quantity
                ApplicableQuantity = Unit.GetWeight(0)

                ' GET regulation
                Regulation = ShippingPaperTable.Rows(ShippingPaperId - 1)("SP_CARRIER")
                ' GET applicable quantity of dg item depending on the carrier
                If Regulation = "ADR" Then
                    ApplicableQuantity = DangerousGoodRoad.Get(DgId).ApplicableQuantityUnit
                ElseIf Regulation = "RID" Then
                    ApplicableQuantity = DangerousGoodRail.Get(DgId).ApplicableQuantityUnit
                ElseIf Regulation = "IMDG" Then
                    ApplicableQuantity = DangerousGoodSea.Get(DgId).ApplicableQuantityUnit
                ElseIf Regulation = "IATA" Then
                    ApplicableQuantity = DangerousGoodAir.Get(DgId).ApplicableQuantityUnit
                End If

                ' IF applicable quantity is NOT a volume
                If Not ApplicableQuantity.IsVolume Then
                    ' THEN (losing the to small value) move the content to the net mass column
                    If ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_INNER_NET_VOLUME") <> "" Then
                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_INNER_NET_WEIGHT") = ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_INNER_NET_VOLUME")

                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_INNER_NET_VOLUME") = "0"
                    Else
                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_INNER_NET_WEIGHT") = "0"
                    End If

                    If ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_OUTER_NET_VOLUME") <> "" Then
                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_OUTER_NET_WEIGHT") = ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_OUTER_NET_VOLUME")

                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_OUTER_NET_VOLUME") = "0"
                    Else
                        ShippingPaperItemTable.Rows.Item(I)("DG_ITEM_OUTER_NET_WEIGHT") = "0"
                    End If
                End If
            End If
        Next

        ' SAVE dg item data
        FileHandler.SaveTableToCsvFile(UserFilePath & "\DG_ITEM.CSV", ShippingPaperItemTable)

        ' End of correction process
        OnUpdateStatusChanged.Invoke("User data migration to version higher than 1.6.x.x done")
    End Sub

    Private Shared Sub MigrateUserDataToVersionEqualOrHigherThan17xx(UserFilePath As String)
        ' Start of correction process
        OnUpdateStatusChanged.Invoke("Migrate user data to version higher than 1.7.x.x ...")

        ' Load the shipping paper data into the memory
        Dim ShippingPaperTable As DataTable = FileHandler.LoadTableFromCsvFile(UserFilePath & "\SHIPPING_PAPER.CSV", "DataTable")

        ' MANIPULATE shipping paper item
        ' ADD column for vehicle container idetification
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_VEHICLECONTAINERIDENTIFICATION", 9)
        ' ADD column for container gross weight
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_CONTAINERGROSSMASS", 10)
        ' ADD column for seal numbers
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_SEALNUMBERS", 11)
        ' ADD column for signatory name
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_SIGNATORYNAME", 12)
        ' ADD column for signatory role
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_SIGNATORYROLE", 13)
        ' ADD column for signatory company name
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_SIGNATORYCOMPANYNAME", 14)
        ' ADD column for packing place
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_PACKINGPLACE", 15)
        ' ADD column for packing date
        AddColumn(ShippingPaperTable, "PACKINGCERTIFICATE_PACKINGDATE", 16)

        ' SAVE shippnig paper item data
        FileHandler.SaveTableToCsvFile(UserFilePath & "\SHIPPING_PAPER.CSV", ShippingPaperTable)

        ' End of correction process
        OnUpdateStatusChanged.Invoke("User data migration to version higher than 1.7.x.x done")
    End Sub

    Private Shared Sub MigrateUserDataToVersionEqualOrHigherThanCurrent(UserFilePath As String)
        Dim CurrentUserName As String = String.Empty

        If UserFilePath.Contains("users") Then
            CurrentUserName = UserFilePath.Remove(0, UserFilePath.LastIndexOf("\") + 1)
        End If

        ' Start of correction process
        Dim UserCounter As Integer
        ' Set the file path of the user data file
        Dim UserFile As String = String.Format("{0}\USER.CSV", UserFilePath)
        ' IF the user data file exists
        If File.Exists(UserFile) Then
            ' THEN load users into memory
            Dim UserTable = FileHandler.LoadTableFromCsvFile(UserFile, "DataTable")

            ' Set migration status
            OnUpdateStatusChanged.Invoke("Migrate users to current version ...")

            ' MANIPULATE shipping paper item, change usereole to is admin column
            RenameColumn(UserTable, "USERROLE_ID_FK", "USER_IS_ADMIN")
            Dim Role As Integer = 0

            ' Go thorugh all addresses
            For Each User As DataRow In UserTable.Rows
                ' Convert UserRoleId to Administrator
                If Integer.TryParse(User("USER_IS_ADMIN").ToString, Role) Then
                    User("USER_IS_ADMIN") = (Role <= 2).ToString
                End If

                ' Set save password of all users to false
                ' In older version it was saved in the database with plain text which is not secure.
                User("USER_SAVE_PASSWORD") = False
            Next

            ' Force GC
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Save article data
            FileHandler.SaveTableToCsvFile(UserFile, UserTable)

            ' Set migration status
            OnUpdateStatusChanged.Invoke("User migration to current version done")

            ' Allow refresh the status message
            Application.DoEvents()
        End If

        ' Set the file path of the article data file
        Dim ArtickelFilePath As String = String.Format("{0}\ARTICLE_LIST.CSV", UserFilePath)
        ' IF the article data file exists
        If File.Exists(ArtickelFilePath) Then
            ' THEN load articles into memory
            Dim ArticleListTable As DataTable = FileHandler.LoadTableFromCsvFile(ArtickelFilePath, "DataTable")

            ' MANIPULATE articles
            MoveColumn(ArticleListTable, "AL_ARTICLE_NUMBER", 1)
            If ArticleListTable.Columns.Contains("AL_NAME") Then
                MoveColumn(ArticleListTable, "AL_NAME", 2)
            Else
                AddColumn(ArticleListTable, "AL_NAME", 2)
            End If
            MoveColumn(ArticleListTable, "AL_DESCRIPTION_1", 3)
            MoveColumn(ArticleListTable, "AL_DESCRIPTION_2", 4)
            AddColumn(ArticleListTable, "AL_AGGREGATION_STATE", 5)
            AddColumn(ArticleListTable, "AL_RELATIVE_DENSITY", 6)
            AddColumn(ArticleListTable, "AL_PH_VALUE", 7)
            If ArticleListTable.Columns.Contains("AL_DG_FLASHPOINT") Then
                RenameColumn(ArticleListTable, "AL_DG_FLASHPOINT", "AL_FLASHPOINT")
                MoveColumn(ArticleListTable, "AL_FLASHPOINT", 8)
            Else
                AddColumn(ArticleListTable, "AL_FLASHPOINT", 8)
            End If
            ' Add dgs
            RenameColumn(ArticleListTable, "DG_ID_ROAD", "AL_DANGEROUS_GOOD_ROAD_ID")
            MoveColumn(ArticleListTable, "AL_DANGEROUS_GOOD_ROAD_ID", 9)
            RenameColumn(ArticleListTable, "DG_ID_RAIL", "AL_DANGEROUS_GOOD_RAIL_ID")
            MoveColumn(ArticleListTable, "AL_DANGEROUS_GOOD_RAIL_ID", 10)
            RenameColumn(ArticleListTable, "DG_ID_SEA", "AL_DANGEROUS_GOOD_SEA_ID")
            MoveColumn(ArticleListTable, "AL_DANGEROUS_GOOD_SEA_ID", 11)
            RenameColumn(ArticleListTable, "DG_ID_AIR", "AL_DANGEROUS_GOOD_AIR_ID")
            MoveColumn(ArticleListTable, "AL_DANGEROUS_GOOD_AIR_ID", 12)
            AddColumn(ArticleListTable, "AL_SEGREGATION_GROUP", 13)
            AddColumn(ArticleListTable, "AL_ALTERNATIVE_PROPER_SHIPPING_NAME", 14)
            RenameColumn(ArticleListTable, "AL_DG_NOS", "AL_TECHNICAL_NAME")
            RenameColumn(ArticleListTable, "AL_DG_NOS_CURRENT", "AL_TECHNICAL_NAME")
            MoveColumn(ArticleListTable, "AL_TECHNICAL_NAME", 15)
            If ArticleListTable.Columns.Contains("DG_EHS") Then
                RenameColumn(ArticleListTable, "DG_EHS", "AL_IS_EHS")
                MoveColumn(ArticleListTable, "AL_IS_EHS", 16)
            Else
                AddColumn(ArticleListTable, "AL_IS_EHS", 16)
            End If
            AddColumn(ArticleListTable, "AL_IS_WAIST", 17)
            AddColumn(ArticleListTable, "AL_USE_EQ", 18)
            If ArticleListTable.Columns.Contains("AL_USE_LQ") Then
                MoveColumn(ArticleListTable, "AL_USE_LQ", 19)
            Else
                AddColumn(ArticleListTable, "AL_USE_LQ", 19)
            End If
            AddColumn(ArticleListTable, "AL_SECTION_IB", 20)
            AddColumn(ArticleListTable, "AL_USE_PAX", 21)
            AddColumn(ArticleListTable, "AL_IS_EMPTY", 22)
            AddColumn(ArticleListTable, "AL_USE_ALTERNATIVE_PACKAGING_TYPE", 23)
            RenameColumn(ArticleListTable, "AL_PACKING_UNIT", "AL_PACKAGING_TYPE")
            MoveColumn(ArticleListTable, "AL_PACKAGING_TYPE", 24)
            RenameColumn(ArticleListTable, "AL_PACKING_CODE", "AL_PACKAGING_UN_CODE")
            MoveColumn(ArticleListTable, "AL_PACKAGING_UN_CODE", 25)
            ' Dimensions
            RenameColumn(ArticleListTable, "AL_CONTENT", "AL_NET_WEIGHT")
            MoveColumn(ArticleListTable, "AL_NET_WEIGHT", 26)
            If ArticleListTable.Columns.Contains("AL_NET_VOLUME") Then
                MoveColumn(ArticleListTable, "AL_NET_VOLUME", 27)
            Else
                AddColumn(ArticleListTable, "AL_NET_VOLUME", 27)
            End If
            If ArticleListTable.Columns.Contains("AL_GROSS_WEIGHT") Then
                MoveColumn(ArticleListTable, "AL_GROSS_WEIGHT", 28)
            Else
                AddColumn(ArticleListTable, "AL_GROSS_WEIGHT", 28)
            End If
            If ArticleListTable.Columns.Contains("AL_NET_EXPLOSIVE_MASS") Then
                MoveColumn(ArticleListTable, "AL_NET_EXPLOSIVE_MASS", 29)
            Else
                AddColumn(ArticleListTable, "AL_NET_EXPLOSIVE_MASS", 29)
            End If

            ' Save article data
            FileHandler.SaveTableToCsvFile(ArtickelFilePath, ArticleListTable)

            UserCounter = 1

            ' Go through all articles
            For Each Article As DataRow In ArticleListTable.Rows

                ' Set migration status
                OnUpdateStatusChanged.Invoke($"Migrate article item {UserCounter} of {ArticleListTable.Rows.Count} to current version ...")
                UserCounter += 1

                ' Set default article name
                If String.IsNullOrEmpty(Article("AL_NAME").ToString) Then Article("AL_NAME") = Article("AL_DESCRIPTION_1")

                ' Set default position
                If String.IsNullOrEmpty(Article("AL_DESCRIPTION_1").ToString) Then Article("AL_DESCRIPTION_1") = Article("AL_DESCRIPTION_2")

                ' Set default aggregation state
                If String.IsNullOrEmpty(Article("AL_AGGREGATION_STATE").ToString) Then Article("AL_AGGREGATION_STATE") = AggregationState.Liquid.ToString()

                ' Set default relative density
                If String.IsNullOrEmpty(Article("AL_RELATIVE_DENSITY").ToString) Then Article("AL_RELATIVE_DENSITY") = 1

                ' Set default ph value
                If String.IsNullOrEmpty(Article("AL_PH_VALUE").ToString) Then Article("AL_PH_VALUE") = -1

                ' Set default flashpoint value
                If String.IsNullOrEmpty(Article("AL_FLASHPOINT").ToString) Then Article("AL_FLASHPOINT") = -274

                ' IF technical name expression colum exists
                If ArticleListTable.Columns.Contains("AL_DG_NOS_EN") Then
                    ' Set temporary technical name expression
                    Article("AL_TECHNICAL_NAME") = $"{Article("AL_DG_NOS_EN")}||{Article("AL_TECHNICAL_NAME")}|"
                End If

                ' Set default value for EHS
                If String.IsNullOrEmpty(Article("AL_IS_EHS").ToString) Then Article("AL_IS_EHS") = False

                ' Set default value for waist
                If String.IsNullOrEmpty(Article("AL_IS_WAIST").ToString) Then Article("AL_IS_WAIST") = False

                ' Set default usage of possibility to use EQ
                If String.IsNullOrEmpty(Article("AL_USE_EQ").ToString) Then Article("AL_USE_EQ") = True

                ' Set default usage of possibility to use LQ
                If String.IsNullOrEmpty(Article("AL_USE_LQ").ToString) Then Article("AL_USE_LQ") = True

                ' Set default value for IB
                If String.IsNullOrEmpty(Article("AL_SECTION_IB").ToString) Then Article("AL_SECTION_IB") = False

                ' Set default usage of possibility to use passanger aircraft
                If String.IsNullOrEmpty(Article("AL_USE_PAX").ToString) Then Article("AL_USE_PAX") = True

                ' Set default value for empty packaging
                If String.IsNullOrEmpty(Article("AL_IS_EMPTY").ToString) Then Article("AL_IS_EMPTY") = False

                ' Set default value for usage of possibility to use alternative packaging type
                If String.IsNullOrEmpty(Article("AL_USE_ALTERNATIVE_PACKAGING_TYPE").ToString) Then Article("AL_USE_ALTERNATIVE_PACKAGING_TYPE") = False

                ' SWITCH application of quantity unit
                ' CASE Article is a liquid
                If GetApplicableQuantityUnitForArticle(Article).IsVolume Then
                    ' IF net volume field is empty
                    ' THEN convert net weight to net volume
                    If String.IsNullOrEmpty(Article("AL_NET_VOLUME").ToString) Then Article("AL_NET_VOLUME") = $"{Article("AL_NET_WEIGHT")} L"
                Else
                    ' Default value for solid is the unit value kg
                    ' IF net weight field is empty OR not equal the standardized alternative net weight value with kg
                    If String.IsNullOrEmpty(Article("AL_NET_WEIGHT").ToString) Or Not Article("AL_NET_WEIGHT").ToString.EndsWith(" kg") Then Article("AL_NET_WEIGHT") = $"{Article("AL_NET_WEIGHT")} kg"
                End If
            Next

            RemoveColumn(ArticleListTable, "AL_DG_NOS_EN")

            ' Force GC
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Save article data
            FileHandler.SaveTableToCsvFile(ArtickelFilePath, ArticleListTable)

            ' Set migration status
            OnUpdateStatusChanged.Invoke("Article migration to current version done")

            ' Allow refresh the status message
            Application.DoEvents()
        End If

        ' Set the file path of the address data file
        Dim AdressFilePath As String = String.Format("{0}\ADRESS.CSV", UserFilePath)
        ' Load the address data into a table
        Dim AdressTable As DataTable = FileHandler.LoadTableFromCsvFile(AdressFilePath, "DataTable")

        ' LOAD title array
        ' Load Title names into cache
        Dim Titles() As String = {"", "Firma", "Frau", "Herr", "Herrn"}
        ' Initialize user counter
        UserCounter = 1

        Dim TitleIndex As Integer = 0
        Dim CountryIndex As Integer = 0

        ' LOAD contry names into cache
        If Countries Is Nothing Then
            Countries = EntityObject(Of Country).GetList()
        End If

        ' IF address table contains the title id column
        If AdressTable.Columns.Contains("ADRESS_TITLE_ID_FK") Then

            ' MANIPULATE addresses
            ' FOR EACH address
            For Each Adress As DataRow In AdressTable.Rows

                ' Set migration status
                OnUpdateStatusChanged.Invoke($"Migrate addresses {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}item {UserCounter} of {AdressTable.Rows.Count} to current version ...")
                UserCounter += 1

                ' SWITCH Title Id
                If Integer.TryParse(CStr(Adress("ADRESS_TITLE_ID_FK")), TitleIndex) And Not String.IsNullOrEmpty(Adress("ADRESS_TITLE_ID_FK")) Then Adress("ADRESS_TITLE_ID_FK") = Titles(TitleIndex)

                ' SWTITCH Country ID
                If Integer.TryParse(CStr(Adress("ADRESS_COUNTRY_ID_FK")), CountryIndex) And Not String.IsNullOrEmpty(Adress("ADRESS_COUNTRY_ID_FK")) Then Adress("ADRESS_COUNTRY_ID_FK") = EntityObject(Of Country).Get(CountryIndex).EnglishName

            Next
        End If

        ' Rename and add columns to article item table
        RenameColumn(AdressTable, "ADRESS_TITLE_ID_FK", "ADRESS_TITLE")
        RenameColumn(AdressTable, "ADRESS_COUNTRY_ID_FK", "ADRESS_COUNTRY")

        ' Add new coloumns to address table
        AddColumn(AdressTable, "ADRESS_NAME", 1)
        AddColumn(AdressTable, "ADRESS_DESCRIPTION", 2)
        AddColumn(AdressTable, "ADRESS_CUSTOMER_NR", 3)
        AddColumn(AdressTable, "ADRESS_ADRESS_3", 9)
        AddColumn(AdressTable, "ADRESS_POBOX", 10)
        AddColumn(AdressTable, "ADRESS_STATE", 13)
        AddColumn(AdressTable, "ADRESS_IS_NOTATION_USA", 15)

        ' Force GC
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ' Save given addresses
        FileHandler.SaveTableToCsvFile(AdressFilePath, AdressTable)

        ' Set migration status
        OnUpdateStatusChanged.Invoke($"Address migration {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}to current version done")

        ' Allow refresh the status message
        Application.DoEvents()

        ' Set the file path of the contact data file
        Dim ContactFilePath As String = String.Format("{0}\CONTACT.CSV", UserFilePath)
        ' IF the contact data file exists
        If File.Exists(ContactFilePath) Then
            ' THEN load contacts into memory
            Dim ContactTable As DataTable = FileHandler.LoadTableFromCsvFile(ContactFilePath, "DataTable")

            ' Set migration status
            OnUpdateStatusChanged.Invoke("Migrate contacts to current version ...")

            ' MANIPULATE contact item
            ' IF address table contains the title id column
            If ContactTable.Columns.Contains("ADRESS_TITLE_ID_FK") Then
                ' FOR EACH contact
                For Each Contact As DataRow In ContactTable.Rows
                    ' SWITCH Title Id
                    If Integer.TryParse(CStr(Contact("ADRESS_TITLE_ID_FK")), TitleIndex) And Not String.IsNullOrEmpty(Contact("ADRESS_TITLE_ID_FK")) Then Contact("ADRESS_TITLE_ID_FK") = Titles(TitleIndex)
                Next
            End If

            RenameColumn(ContactTable, "ADRESS_TITLE_ID_FK", "CONTACT_TITLE")

            ' Force GC
            GC.Collect()
            GC.WaitForPendingFinalizers()

            ' Save article data
            FileHandler.SaveTableToCsvFile(ContactFilePath, ContactTable)

            ' Set migration status
            OnUpdateStatusChanged.Invoke("Contact migration to current version done")

            ' Allow refresh the status message
            Application.DoEvents()
        End If

        ' MANIPULATE shipping paper item
        Dim ShippingPaperTable As DataTable = FileHandler.LoadTableFromCsvFile(String.Format("{0}\SHIPPING_PAPER.CSV", UserFilePath), "DataTable")
        AddColumn(ShippingPaperTable, "SP_DELIVERY_SALE", 7)
        AddColumn(ShippingPaperTable, "SP_REFERENCE", 9)
        AddColumn(ShippingPaperTable, "SP_ADDITIONAL_HANDLING_INFORMATION", 10)
        AddColumn(ShippingPaperTable, "SP_ORIGINAL_ELECTRONICALLY_RECEIVED", 11)
        AddColumn(ShippingPaperTable, "SP_ROAD_USE_EXQ", 13)
        AddColumn(ShippingPaperTable, "SP_IS_MULTIMODAL", 22)

        RenameColumn(ShippingPaperTable, "SP_SHIPPER_FID", "SP_SHIPPER_TEXT")
        RenameColumn(ShippingPaperTable, "SP_CONSIGNEE_FID", "SP_CONSIGNEE_TEXT")

        ' MANIPULATE shipping paper item
        FileHandler.SaveTableToCsvFile(String.Format("{0}\SHIPPING_PAPER.CSV", UserFilePath), ShippingPaperTable)

        UserCounter = 1

        Dim TransportMode As TransportMode
        Dim CustomList As List(Of String)
        ' FOR EACH shipping paper item
        For Each ShippingPaper As DataRow In ShippingPaperTable.Rows

            ' Set migration status
            OnUpdateStatusChanged.Invoke($"Migrate shipping paper {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}item {UserCounter} of {ShippingPaperTable.Rows.Count} to current version ...")
            UserCounter += 1

            ' Set default for sales
            If String.IsNullOrEmpty(ShippingPaper("SP_DELIVERY_SALE").ToString) Then ShippingPaper("SP_DELIVERY_SALE") = False

            ' Correct inconsistent transport mode of shipping paper item
            TransportMode = GetTransportMode(ShippingPaper("SP_CARRIER"))
            If Not IsNothing(TransportMode) Then
                ShippingPaper("SP_CARRIER") = System.Enum.GetName(GetType(TransportMode), TransportMode)

                ' GET the custom list from shipping paper item data
                CustomList = New List(Of String)(ShippingPaper("SP_CUSTOM").ToString.Split(OPTION_DELIMITER))

                ' Set custom text inputs of shipping paper item to specified datafields
                If TransportMode <= TELTATRA.PELSALIA.Base.Client.TransportMode.Rail And CustomList.Count >= 2 Then
                    ShippingPaper("SP_REFERENCE") = CustomList.Item(0)
                    ShippingPaper("SP_ADDITIONAL_HANDLING_INFORMATION") = CustomList.Item(1)
                    CustomList.RemoveRange(0, 2)
                    ShippingPaper("SP_CUSTOM") = String.Join(OPTION_DELIMITER, CustomList.ToArray)
                ElseIf TransportMode >= TELTATRA.PELSALIA.Base.Client.TransportMode.Sea And CustomList.Count >= 9 Then
                    ShippingPaper("SP_REFERENCE") = CustomList.Item(2)
                    ShippingPaper("SP_ADDITIONAL_HANDLING_INFORMATION") = CustomList.Item(3)
                    CustomList.RemoveRange(2, 2)
                    ShippingPaper("SP_CUSTOM") = String.Join(OPTION_DELIMITER, CustomList.ToArray)
                End If
            End If

            ' Set default values to electronically received option
            If String.IsNullOrEmpty(ShippingPaper("SP_ORIGINAL_ELECTRONICALLY_RECEIVED").ToString) Then ShippingPaper("SP_ORIGINAL_ELECTRONICALLY_RECEIVED") = False

            ' Set default values to exq option
            If String.IsNullOrEmpty(ShippingPaper("SP_ROAD_USE_EXQ").ToString) Then ShippingPaper("SP_ROAD_USE_EXQ") = True
        Next

        ' Force GC
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ' SAVE updated shipping paper item data
        FileHandler.SaveTableToCsvFile(String.Format("{0}\SHIPPING_PAPER.CSV", UserFilePath), ShippingPaperTable)

        ' Set migration status
        OnUpdateStatusChanged.Invoke($"Shipping paper migration {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}to current version done")

        ' Allow refresh the status message
        Application.DoEvents()

        ' Rename ADR table to shipping paper item table
        If File.Exists(String.Format("{0}\DG_ITEM.CSV", UserFilePath)) Then
            If File.Exists(String.Format("{0}\SHIPPING_PAPER_ITEM.CSV", UserFilePath)) Then File.Delete(String.Format("{0}\SHIPPING_PAPER_ITEM.CSV", UserFilePath))
            Rename(String.Format("{0}\DG_ITEM.CSV", UserFilePath), String.Format("{0}\SHIPPING_PAPER_ITEM.CSV", UserFilePath))
        End If

        ' Manipulate shipping paper item table
        Dim ShippingPaperItemTable As DataTable = FileHandler.LoadTableFromCsvFile(String.Format("{0}\SHIPPING_PAPER_ITEM.CSV", UserFilePath), "DataTable")

        ' Set column name for shipping paper row id to unique technical id row
        RenameColumn(ShippingPaperItemTable, "DG_ITEM_ID", "SPI_ID")
        RenameColumn(ShippingPaperItemTable, "SP_FID", "SPI_SHIPPING_PAPER_ID")
        If ShippingPaperItemTable.Columns.Contains("DG_PARENT_ITEM_ID") Then
            RenameColumn(ShippingPaperItemTable, "DG_PARENT_ITEM_ID", "SPI_PARENT_SHIPPING_PAPER_ITEM_ID")
            MoveColumn(ShippingPaperItemTable, "SPI_PARENT_SHIPPING_PAPER_ITEM_ID", 2)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_PARENT_SHIPPING_PAPER_ITEM_ID", 2)
        End If
        If ShippingPaperItemTable.Columns.Contains("DG_PACKAGE_STATE") Then
            RenameColumn(ShippingPaperItemTable, "DG_PACKAGE_STATE", "SPI_PACKAGE_STATE")
            MoveColumn(ShippingPaperItemTable, "SPI_PACKAGE_STATE", 3)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_PACKAGE_STATE", 3)
        End If

        RenameColumn(ShippingPaperItemTable, "AL_FID", "SPI_ARTICLE_LIST_ID")
        MoveColumn(ShippingPaperItemTable, "SPI_ARTICLE_LIST_ID", 4)

        If ShippingPaperItemTable.Columns.Contains("DG_USE_EQ") Then
            RenameColumn(ShippingPaperItemTable, "DG_USE_EQ", "SPI_USE_EQ")
            MoveColumn(ShippingPaperItemTable, "SPI_USE_EQ", 5)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_USE_EQ", 5)
        End If
        If ShippingPaperItemTable.Columns.Contains("DG_USE_LQ") Then
            RenameColumn(ShippingPaperItemTable, "DG_USE_LQ", "SPI_USE_LQ")
            MoveColumn(ShippingPaperItemTable, "SPI_USE_LQ", 6)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_USE_LQ", 6)
        End If

        RenameColumn(ShippingPaperItemTable, "DG_FID", "SPI_DANGEROUS_GOOD_ID")
        MoveColumn(ShippingPaperItemTable, "SPI_DANGEROUS_GOOD_ID", 7)

        AddColumn(ShippingPaperItemTable, "SPI_ALTERNATIVE_PROPER_SHIPPING_NAME", 8)

        RenameColumn(ShippingPaperItemTable, "DG_ITEM_NOS", "SPI_TECHNICAL_NAME")
        MoveColumn(ShippingPaperItemTable, "SPI_TECHNICAL_NAME", 9)

        AddColumn(ShippingPaperItemTable, "SPI_IS_EHS", 10)
        AddColumn(ShippingPaperItemTable, "SPI_IS_WAIST", 11)
        AddColumn(ShippingPaperItemTable, "SPI_FLASHPOINT", 12)
        If ShippingPaperItemTable.Columns.Contains("DG_SEGREGATION_GROUP") Then
            RenameColumn(ShippingPaperItemTable, "DG_SEGREGATION_GROUP", "SPI_SEGREGATION_GROUP")
            MoveColumn(ShippingPaperItemTable, "SPI_SEGREGATION_GROUP", 13)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_SEGREGATION_GROUP", 13)
        End If
        AddColumn(ShippingPaperItemTable, "SPI_IS_EMPTY_PACKAGING", 14)
        If ShippingPaperItemTable.Columns.Contains("DG_ITEM_INNER_ACTIVE") Then
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_COUNT", "SPI_COUNT_OF_ARTICLES")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_PACKAGETYPE", "SPI_PACKAGING_TYPE")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_PACKAGECODE", "SPI_PACKAGING_UN_CODE")
        Else
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_COUNT", "SPI_COUNT_OF_ARTICLES")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_PACKAGETYPE", "SPI_PACKAGING_TYPE")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_PACKAGECODE", "SPI_PACKAGING_UN_CODE")
        End If
        MoveColumn(ShippingPaperItemTable, "SPI_COUNT_OF_ARTICLES", 15)
        MoveColumn(ShippingPaperItemTable, "SPI_PACKAGING_TYPE", 16)
        MoveColumn(ShippingPaperItemTable, "SPI_PACKAGING_UN_CODE", 17)

        AddColumn(ShippingPaperItemTable, "SPI_USE_ALTERNATIVE_PACKAGING_TYPE", 18)
        AddColumn(ShippingPaperItemTable, "SPI_PACKAGING_IDENTIFICATION", 19)

        If ShippingPaperItemTable.Columns.Contains("DG_USE_TOTAL_QUANTITIES") Then
            RenameColumn(ShippingPaperItemTable, "DG_USE_TOTAL_QUANTITIES", "SPI_USE_TOTAL_QUANTITIES")
            MoveColumn(ShippingPaperItemTable, "SPI_USE_TOTAL_QUANTITIES", 20)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_USE_TOTAL_QUANTITIES", 20)
        End If
        If ShippingPaperItemTable.Columns.Contains("DG_ITEM_INNER_ACTIVE") Then
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_NET_WEIGHT", "SPI_NET_WEIGHT")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_NET_VOLUME", "SPI_NET_VOLUME")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_GROSS_WEIGHT", "SPI_GROSS_WEIGHT")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_OUTER_NET_EXPLOSIVE_MASS", "SPI_NET_EXPLOSIVE_MASS")
        Else
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_NET_WEIGHT", "SPI_NET_WEIGHT")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_NET_VOLUME", "SPI_NET_VOLUME")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_GROSS_WEIGHT", "SPI_GROSS_WEIGHT")
            RenameColumn(ShippingPaperItemTable, "DG_ITEM_NET_EXPLOSIVE_MASS", "SPI_NET_EXPLOSIVE_MASS")
        End If
        MoveColumn(ShippingPaperItemTable, "SPI_NET_WEIGHT", 21)
        MoveColumn(ShippingPaperItemTable, "SPI_NET_VOLUME", 22)
        MoveColumn(ShippingPaperItemTable, "SPI_GROSS_WEIGHT", 23)
        MoveColumn(ShippingPaperItemTable, "SPI_NET_EXPLOSIVE_MASS", 24)

        If ShippingPaperItemTable.Columns.Contains("DG_USE_PAX") Then
            RenameColumn(ShippingPaperItemTable, "DG_USE_PAX", "SPI_USE_PAX")
            MoveColumn(ShippingPaperItemTable, "SPI_USE_PAX", 25)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_USE_PAX", 25)
        End If
        If ShippingPaperItemTable.Columns.Contains("DG_SECTION_IB") Then
            RenameColumn(ShippingPaperItemTable, "DG_SECTION_IB", "SPI_SECTION_IB")
            MoveColumn(ShippingPaperItemTable, "SPI_SECTION_IB", 26)
        Else
            AddColumn(ShippingPaperItemTable, "SPI_SECTION_IB", 26)
        End If

        RenameColumn(ShippingPaperItemTable, "DG_ITEM_DELETED", "SPI_DELETED")

        ' MANIPULATE components of shipping paper item
        ' MOVE dg items to a seperated dg item table
        ' IF inner package information do exists
        If ShippingPaperItemTable.Columns.Contains("DG_ITEM_INNER_ACTIVE") Then
            ' FOR EACH shipping paper item
            For RowIndex As Integer = 0 To ShippingPaperItemTable.Rows.Count - 1
                ' Set migration status
                OnUpdateStatusChanged.Invoke($"Migrate dangerous good {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}item {RowIndex + 1} of {ShippingPaperItemTable.Rows.Count} to current version ...")

                ' IF the shipping paper item is deleted
                If Boolean.Parse(ShippingPaperItemTable.Rows(RowIndex)("SPI_DELETED")) Then
                    ' SKIP IT
                    Continue For
                End If

                Dim _UseInnerInformation As Boolean = False

                ' Get the usage value of inner information
                Boolean.TryParse(CStr(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_ACTIVE")), _UseInnerInformation)
                ' IF inner information in shipping paper item do exists
                If _UseInnerInformation Then
                    ' Create the new inner shipping paper item
                    Dim NewDgItemRow As DataRow = ShippingPaperItemTable.NewRow

                    NewDgItemRow("SPI_ID") = CInt(ShippingPaperItemTable.Rows.Count + 1)
                    NewDgItemRow("SPI_SHIPPING_PAPER_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_SHIPPING_PAPER_ID")
                    NewDgItemRow("SPI_PARENT_SHIPPING_PAPER_ITEM_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_ID")
                    NewDgItemRow("SPI_PACKAGE_STATE") = PackageState.InnerPacking.ToString()
                    NewDgItemRow("SPI_ARTICLE_LIST_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_ARTICLE_LIST_ID")
                    NewDgItemRow("SPI_USE_EQ") = False.ToString()
                    NewDgItemRow("SPI_USE_LQ") = (Not ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(EXCEPT_LQ_EXPRESSION)).ToString()
                    NewDgItemRow("SPI_DANGEROUS_GOOD_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_DANGEROUS_GOOD_ID")
                    NewDgItemRow("SPI_TECHNICAL_NAME") = ShippingPaperItemTable.Rows(RowIndex)("SPI_TECHNICAL_NAME")
                    NewDgItemRow("SPI_IS_EHS") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), EHS_EXPRESSION)
                    NewDgItemRow("SPI_IS_WAIST") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), WAIST_EXPRESSION)
                    NewDgItemRow("SPI_FLASHPOINT") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), FLASHPOINT_EXPRESSION)
                    NewDgItemRow("SPI_SEGREGATION_GROUP") = ShippingPaperItemTable.Rows(RowIndex)("SPI_SEGREGATION_GROUP")
                    NewDgItemRow("SPI_IS_EMPTY_PACKAGING") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), EMPTY_PACKAGE_EXPRESSION)
                    NewDgItemRow("SPI_COUNT_OF_ARTICLES") = ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_COUNT")
                    NewDgItemRow("SPI_PACKAGING_TYPE") = ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_PACKAGETYPE")
                    NewDgItemRow("SPI_USE_TOTAL_QUANTITIES") = False.ToString()
                    NewDgItemRow("SPI_NET_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_WEIGHT")} kg")
                    NewDgItemRow("SPI_NET_VOLUME") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_VOLUME").ToString), "0 L", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_VOLUME")} L")
                    NewDgItemRow("SPI_GROSS_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_GROSS_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_GROSS_WEIGHT")} kg")
                    NewDgItemRow("SPI_NET_EXPLOSIVE_MASS") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_EXPLOSIVE_MASS").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_INNER_NET_EXPLOSIVE_MASS")} kg")
                    NewDgItemRow("SPI_USE_PAX") = (Not ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(IS_CARGO_AIRCRAFT_ONLY_EXPRESSION)).ToString()
                    NewDgItemRow("SPI_DELETED") = False.ToString()

                    ' Add the new inner shipping paper item to table
                    ShippingPaperItemTable.Rows.Add(NewDgItemRow)

                    ' Update the existing shipping paper item
                    Dim ExistingShippingPaperItemRow As DataRow = ShippingPaperItemTable.Rows(RowIndex)
                    ExistingShippingPaperItemRow("SPI_PACKAGE_STATE") = PackageState.CompositePacking.ToString()
                    ExistingShippingPaperItemRow("SPI_USE_TOTAL_QUANTITIES") = False.ToString()
                    ExistingShippingPaperItemRow("SPI_USE_EQ") = False.ToString()
                    ExistingShippingPaperItemRow("SPI_USE_LQ") = (Not ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(EXCEPT_LQ_EXPRESSION)).ToString()
                    ExistingShippingPaperItemRow("SPI_USE_PAX") = (Not ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(IS_CARGO_AIRCRAFT_ONLY_EXPRESSION)).ToString()
                    ExistingShippingPaperItemRow("SPI_DANGEROUS_GOOD_ID") = String.Empty
                    ExistingShippingPaperItemRow("SPI_TECHNICAL_NAME") = String.Empty
                    ExistingShippingPaperItemRow("SPI_NET_WEIGHT") += " kg"
                    ExistingShippingPaperItemRow("SPI_NET_VOLUME") += " L"
                    ExistingShippingPaperItemRow("SPI_GROSS_WEIGHT") += " kg"
                    ExistingShippingPaperItemRow("SPI_NET_EXPLOSIVE_MASS") += " kg"

                    If ExistingShippingPaperItemRow("DG_ITEM_OPTION").ToString().Contains(OVERPACK_EXPRESSION) Then
                        Dim NewOverpackRow As DataRow = ShippingPaperItemTable.NewRow

                        Dim IdOfOverpack As Integer = ShippingPaperItemTable.Rows.Count + 1
                        NewOverpackRow("SPI_ID") = IdOfOverpack
                        NewOverpackRow("SPI_SHIPPING_PAPER_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_SHIPPING_PAPER_ID")
                        NewOverpackRow("SPI_PACKAGE_STATE") = PackageState.Overpack.ToString()
                        NewOverpackRow("SPI_USE_TOTAL_QUANTITIES") = False.ToString()
                        NewOverpackRow("SPI_COUNT_OF_ARTICLES") = 1
                        NewOverpackRow("SPI_PACKAGING_IDENTIFICATION") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), MARKED_IDENTIFICATION_EXPRESSION)
                        NewOverpackRow("SPI_DELETED") = False.ToString()
                        ShippingPaperItemTable.Rows.Add(NewOverpackRow)
                        ExistingShippingPaperItemRow("SPI_PARENT_SHIPPING_PAPER_ITEM_ID") = IdOfOverpack
                    Else
                        ' Set 0 as id of main shipping paper item
                        ExistingShippingPaperItemRow("SPI_PARENT_SHIPPING_PAPER_ITEM_ID") = 0
                    End If
                Else
                    If ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(OVERPACK_EXPRESSION) Then
                        Dim NewOverpackRow As DataRow = ShippingPaperItemTable.NewRow

                        Dim IdOfOverpack As Integer = ShippingPaperItemTable.Rows.Count + 1
                        NewOverpackRow("SPI_ID") = IdOfOverpack
                        NewOverpackRow("SPI_SHIPPING_PAPER_ID") = ShippingPaperItemTable.Rows(RowIndex)("SPI_SHIPPING_PAPER_ID")
                        NewOverpackRow("SPI_PACKAGE_STATE") = PackageState.Overpack.ToString()
                        NewOverpackRow("SPI_USE_TOTAL_QUANTITIES") = False.ToString()
                        NewOverpackRow("SPI_COUNT_OF_ARTICLES") = 1
                        NewOverpackRow("SPI_PACKAGING_IDENTIFICATION") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), MARKED_IDENTIFICATION_EXPRESSION)
                        NewOverpackRow("SPI_DELETED") = False.ToString()
                        ShippingPaperItemTable.Rows.Add(NewOverpackRow)
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_PARENT_SHIPPING_PAPER_ITEM_ID") = IdOfOverpack
                    Else
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_PARENT_SHIPPING_PAPER_ITEM_ID") = "0"
                    End If
                    ShippingPaperItemTable.Rows(RowIndex)("SPI_PACKAGE_STATE") = PackageState.SinglePacking.ToString()
                    ShippingPaperItemTable.Rows(RowIndex)("SPI_USE_TOTAL_QUANTITIES") = False.ToString()
                    ShippingPaperItemTable.Rows(RowIndex)("SPI_USE_EQ") = False.ToString()
                    ShippingPaperItemTable.Rows(RowIndex)("SPI_USE_LQ") = False.ToString()
                    ShippingPaperItemTable.Rows(RowIndex)("SPI_USE_PAX") = (Not ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString().Contains(IS_CARGO_AIRCRAFT_ONLY_EXPRESSION)).ToString()

                    ShippingPaperItemTable.Rows(RowIndex)("SPI_FLASHPOINT") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), FLASHPOINT_EXPRESSION)

                    If ShippingPaperItemTable.Columns.Contains("DG_ITEM_OUTER_NET_WEIGHT") Then
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_WEIGHT")} kg")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_VOLUME") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_VOLUME").ToString), "0 L", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_VOLUME")} L")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_GROSS_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_GROSS_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_GROSS_WEIGHT")} kg")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_EXPLOSIVE_MASS") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_EXPLOSIVE_MASS").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OUTER_NET_EXPLOSIVE_MASS")} kg")
                    Else
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_WEIGHT")} kg")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_VOLUME") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_VOLUME").ToString), "0 L", $"{ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_VOLUME")} L")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_GROSS_WEIGHT") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("SPI_GROSS_WEIGHT").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("SPI_GROSS_WEIGHT")} kg")
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_EXPLOSIVE_MASS") = If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_EXPLOSIVE_MASS").ToString), "0 kg", $"{ShippingPaperItemTable.Rows(RowIndex)("SPI_NET_EXPLOSIVE_MASS")} kg")
                    End If
                End If
            Next
        ElseIf ShippingPaperItemTable.Columns.Contains("DG_NO_FLASHPOINT") Then
            For RowIndex = 0 To ShippingPaperItemTable.Rows.Count - 1
                ' Set migration status
                OnUpdateStatusChanged.Invoke($"Migrate dangerous good {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}item {RowIndex + 1} of {ShippingPaperItemTable.Rows.Count} to current version ...")

                ShippingPaperItemTable.Rows(RowIndex)("SPI_IS_EHS") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), EHS_EXPRESSION)
                ShippingPaperItemTable.Rows(RowIndex)("SPI_IS_WAIST") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), WAIST_EXPRESSION)
                If Not CBool(If(String.IsNullOrEmpty(ShippingPaperItemTable.Rows(RowIndex)("DG_NO_FLASHPOINT").ToString), "False", ShippingPaperItemTable.Rows(RowIndex)("DG_NO_FLASHPOINT").ToString)) Then ShippingPaperItemTable.Rows(RowIndex)("SPI_FLASHPOINT") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), FLASHPOINT_EXPRESSION)
                ShippingPaperItemTable.Rows(RowIndex)("SPI_IS_EMPTY_PACKAGING") = HasOption(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), EMPTY_PACKAGE_EXPRESSION)
                Dim PackageStateId As Integer
                If Integer.TryParse(ShippingPaperItemTable.Rows(RowIndex)("SPI_PACKAGE_STATE").ToString(), PackageStateId) Then ShippingPaperItemTable.Rows(RowIndex)("SPI_PACKAGE_STATE") = System.Enum.GetValues(GetType(PackageState))(PackageStateId).ToString()
                Dim PackageStateString As PackageState
                If System.Enum.TryParse(ShippingPaperItemTable.Rows(RowIndex)("SPI_PACKAGE_STATE").ToString(), PackageStateString) Then
                    If PackageStateString = PackageState.Overpack Then
                        ShippingPaperItemTable.Rows(RowIndex)("SPI_PACKAGING_IDENTIFICATION") = GetOptionValue(ShippingPaperItemTable.Rows(RowIndex)("DG_ITEM_OPTION").ToString(), MARKED_IDENTIFICATION_EXPRESSION)
                    End If
                End If
            Next
        End If

        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_ACTIVE")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_PACKAGETYPE")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_COUNT")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_NET_WEIGHT")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_NET_VOLUME")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_GROSS_WEIGHT")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_INNER_NET_EXPLOSIVE_MASS")

        RemoveColumn(ShippingPaperItemTable, "DG_NO_FLASHPOINT")
        RemoveColumn(ShippingPaperItemTable, "DG_ITEM_OPTION")

        ' Force GC
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ' Save manipulated shipping paper item data
        FileHandler.SaveTableToCsvFile(String.Format("{0}\SHIPPING_PAPER_ITEM.CSV", UserFilePath), ShippingPaperItemTable)

        ' Set migration status
        OnUpdateStatusChanged.Invoke($"Dangerous good migration {If(String.IsNullOrEmpty(CurrentUserName), "", $"of user {CurrentUserName} ")}to current version done")

        ' Allow refresh the status message
        Application.DoEvents()

        ' Add two letter country code to templates
        Dim TemplateTextFile = String.Format("{0}\TEMPLATE_TEXT.CSV", UserFilePath)
        If File.Exists(TemplateTextFile) Then
            Dim TemplateTextTable As DataTable = FileHandler.LoadTableFromCsvFile(TemplateTextFile, "DataTable")
            AddColumn(TemplateTextTable, "TEMPLATE_TEXT_TWO_LETTER_LANGUAGE_CODE", 3)
            ' Save manipulated shipping paper item data
            FileHandler.SaveTableToCsvFile(String.Format("{0}\TEMPLATE_TEXT.CSV", UserFilePath), TemplateTextTable)
        End If

    End Sub

    Private Shared Sub AddColumn(ByRef Table As DataTable, ColumnName As String, Optional Position As Integer = -1)
        If Not Table.Columns.Contains(ColumnName) Then
            Table.Columns.Add(ColumnName)

            ' Set the new column position
            If Position >= 0 Then Table.Columns(ColumnName).SetOrdinal(Position)
        End If
    End Sub

    Private Shared Sub RenameColumn(ByRef Table As DataTable, ColumnNameOld As String, ColumnNameNew As String)
        If Table.Columns.Contains(ColumnNameOld) Then Table.Columns(ColumnNameOld).ColumnName = ColumnNameNew
    End Sub

    Private Shared Sub MoveColumn(ByRef Table As DataTable, ColumnName As String, NewIndex As UInteger)
        If Table.Columns.Contains(ColumnName) Then Table.Columns(ColumnName).SetOrdinal(NewIndex)
    End Sub

    Private Shared Sub RemoveColumn(ByRef Table As DataTable, ColumnName As String)
        If Table.Columns.Contains(ColumnName) Then Table.Columns.Remove(ColumnName)
    End Sub

    ''' <summary>
    ''' Adds new tables to the user data path and initializes it with default data
    ''' </summary>
    Private Shared Sub AddNewTables(ByVal UserFilePath As String)
        If Not File.Exists(UserFilePath & "\TEMPLATE_TEXT.CSV") Then
            File.Copy(String.Format("{0}\TEMPLATE_TEXT.CSV", PATH_FILES_DEFAULT), String.Format("{0}\TEMPLATE_TEXT.CSV", UserFilePath))
        End If
    End Sub
#End Region

    Public Shared Sub AddLicenseFile()
        Dim LicenseName = GetAppConfiguration("LicenseType", True)
        Dim LicenseType = LicenseName

        If LicenseName.StartsWith("SE ") Then LicenseType = LicenseName.Split(" ")(1)
        If String.IsNullOrEmpty(LicenseType) Then LicenseType = "DEMO"

        ' Create license object
        Dim NewLicense = New License With {
                .ProductName = PREVIOUS_APPLICATION_FILENAME,
                .LicenseType = LicenseType,
                .ServerInstallationLogin = If(Not String.IsNullOrEmpty(GetAppConfiguration("ServerEditionWithoutLogin", False)), Not Boolean.Parse(GetAppConfiguration("ServerEditionWithoutLogin", False)), False),
                .PeriodTimeInMonths = EntityObject(Of LicenseProduct).GetList().Where(Function(l) l.LicenseType.Name = LicenseType).First().PeriodTimeInMonths
                }

        NewLicense.TrialEnabled = False

        ' Select installation type
        If LicenseName.StartsWith("SE") Then
            NewLicense.InstallationType = License.InstallationTypes.ServerEdition
        Else
            NewLicense.InstallationType = License.InstallationTypes.WorkstationEdition
        End If

        If NewLicense.IsServerVersion() Then
            NewLicense.MaximumCountOfUsers = CInt(GetAppConfiguration("LicenseServerEditionMaxUser", False))
        Else
            NewLicense.MaximumCountOfUsers = 1
        End If

        If Not String.IsNullOrEmpty(GetAppConfiguration("LicenseActivationDate", False)) Then
            NewLicense.ActivationDate = CDate(GetAppConfiguration("LicenseActivationDate", False))
        End If

        If Not NewLicense.IsLicenseTypeDemo("") And (Not NewLicense.IsServerVersion() And GetAppConfiguration("LicenseActivationKey", False) = GetOldActivationKey() Or NewLicense.IsServerVersion() And NewLicense.GetLicenseExpiringDate() >= Date.Today) Then
            NewLicense.ActivationKey = Serial.GetActivationKey(Serial.GetProductId(NewLicense.IsServerVersion()))
        Else
            NewLicense.ActivationKey = GetAppConfiguration("LicenseActivationKey", False)
        End If

        ' Save license
        License.SetLicense(NewLicense)
    End Sub

    ''' <summary>
    ''' Cleans the left overs of the previous version
    ''' </summary>
    Private Shared Sub CleanUp()
        ' Delete the access to the update file to prevent loop starts.
        If File.Exists(GetPreviousApplicationFilename()) Then File.Delete(GetPreviousApplicationFilename())

        ' Delete old configuration file if existing
        If File.Exists(String.Format("{0}\{1}.{2}.{3}", AppDomain.CurrentDomain.BaseDirectory, PROGRAM_CONFIG_FILENAME, BACKUP_FILE_EXTENSION, CONFIG_FILE_EXTENSION)) Then File.Delete(String.Format("{0}\{1}.{2}.{3}", AppDomain.CurrentDomain.BaseDirectory, PROGRAM_CONFIG_FILENAME, BACKUP_FILE_EXTENSION, CONFIG_FILE_EXTENSION))

        ' Delete previous config
        If File.Exists(String.Format("{0}\{1}.{2}", AppDomain.CurrentDomain.BaseDirectory, PROGRAM_CONFIG_FILENAME, CONFIG_FILE_EXTENSION)) Then File.Delete(String.Format("{0}\{1}.{2}", AppDomain.CurrentDomain.BaseDirectory, PROGRAM_CONFIG_FILENAME, CONFIG_FILE_EXTENSION))

        ' Delete old configuration backup file
        If File.Exists(String.Format("{0}\{1}", AppDomain.CurrentDomain.BaseDirectory, "SimplyShipping.exe.bkp.config")) Then File.Delete(String.Format("{0}\{1}", AppDomain.CurrentDomain.BaseDirectory, "SimplyShipping.exe.bkp.config"))

    End Sub

    Public Shared Sub SendUpdateSuccessMessage()
        If IsSendingUpdateSuccessMessageAllowed() Then
            Dim Mail = New HtmlMail()

            Dim UserId As Integer = GetAppConfiguration("OwnerAdressId", False)
            Dim ContactId As Integer = GetAppConfiguration("OwnerContactId", False)

            Mail.Sender = New MailAddress(AppClient.ContactPerson.EmailAddress)
            Mail.AddReceiver(New MailAddress("info@shop.example"))
            Mail.AddReceiver(New MailAddress(AppClient.ContactPerson.EmailAddress))
            Mail.Subject = $"SimplyShipping - Update Version {GetApplicationProductVersion()} erfolgreich"

            Dim sb = New StringBuilder()

            sb.Append($"<h3>Installation</h3><p>{AppClient.OwnerAdress.CompanyName}<br>")

            If Not String.IsNullOrEmpty(AppClient.OwnerAdress.CompanyAddon) Then
                sb.Append($"{AppClient.OwnerAdress.CompanyAddon}<br>")
            End If
            sb.Append($"{AppClient.OwnerAdress.AddressLine1}<br>")
            If Not String.IsNullOrEmpty(AppClient.OwnerAdress.AddressLine2) Then
                sb.Append($"{AppClient.OwnerAdress.AddressLine2}<br>")
            End If
            sb.Append($"{AppClient.OwnerAdress.ZipCode} {AppClient.OwnerAdress.Place}<br>{AppClient.OwnerAdress.Country}")

            sb.Append($"<br><br><strong>LIZ:</strong>&nbsp;{License.GetInstance().FullLicenseTypeName}")

            If License.GetInstance().ActivationKey.Length = 16 Then
                sb.Append($"<br><strong>PID:</strong>&nbsp;{Serial.ConvertToReadable(Serial.GetProductId(False))}<br><strong>KEY:</strong>&nbsp;{Serial.ConvertToReadable(License.GetInstance().ActivationKey)}<br><strong>DAT:</strong>&nbsp;{License.GetInstance().ActivationDate.ToShortDateString()}")
            End If

            If License.GetInstance().IsServerVersion Then
                sb.Append($"<br><strong>USR:</strong>&nbsp;{License.GetInstance().MaximumCountOfUsers}")
            End If

            sb.Append("</p>")

            Mail.HtmlBody = sb.ToString()

            If Mail.Send() Then MessageBox.Show(My.Resources.Message_SendMailSuccess)
        End If
    End Sub

    Private Shared Function IsSendingUpdateSuccessMessageAllowed() As Boolean
        If ConnectionHelper.IsHostAvailable(New Uri(MAIL_HOST)) Then
            Return MsgBox(My.Resources.MSG_PUBLIC_13, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes
        Else
            Return False
        End If
    End Function

    Public Shared Function GetTransportMode(RegulationName As String) As TransportMode
        Select Case RegulationName
            Case "ADR", "Road"
                Return TransportMode.Road
            Case "RID", "Rail"
                Return TransportMode.Rail
            Case "IMDG", "Sea"
                Return TransportMode.Sea
            Case "IATA", "Air"
                Return TransportMode.Air
            Case Else
                Return TransportMode.Road
        End Select
    End Function

    ''' <summary>
    ''' Gets the quantity unit of the given article
    ''' </summary>
    ''' <param name="ArticleDataRow">Stores the given article</param>
    Private Shared Function GetApplicableQuantityUnitForArticle(ArticleDataRow As DataRow) As Unit
        Dim RegulationIds = {"AL_DANGEROUS_GOOD_AIR_ID", "AL_DANGEROUS_GOOD_SEA_ID", "AL_DANGEROUS_GOOD_RAIL_ID", "AL_DANGEROUS_GOOD_ROAD_ID"}

        ' Stores the applicable quantity of the given dangerous good
        Dim ApplicableQuantity As Unit

        Dim RegulationId As Integer

        ' Get quantity unit
        For RegulationIndex = 0 To RegulationIds.Length - 1
            If Integer.TryParse(CStr(ArticleDataRow(RegulationIds(RegulationIndex).ToString())), RegulationId) AndAlso RegulationId > 0 Then
                ApplicableQuantity = TELTATRA.PELSALIA.Base.Regulations.DangerousGoods.Get(RegulationId, TELTATRA.PELSALIA.Base.Client.TransportMode.Air - RegulationIndex).ApplicableQuantityUnit
                Return ApplicableQuantity
            End If
        Next

        ' Return default quantity unit
        Return Unit.GetWeight(0)
    End Function

    Private Shared Function HasOption(Options As String, OptionName As String) As Boolean
        Return Options?.Contains(OptionName)
    End Function

    Private Shared Function GetOptionValue(Options As String, OptionName As String) As String
        If String.IsNullOrEmpty(Options) Or Options.IndexOf(OptionName) < 0 Then
            Return String.Empty
        End If

        Options = Options.Remove(0, Options.IndexOf(OptionName))
        If Options.Contains(OPTION_DELIMITER) Then Options = Options.Substring(0, Options.IndexOf(OPTION_DELIMITER))
        Return Options.Remove(0, Options.IndexOf("=") + 1)
    End Function

    Private Shared Function GetOldActivationKey() As String
        If License.GetInstance().LicenseType.EndsWith("DEMO") Then Return String.Empty

        ' VARIABLES
        ' Stores the windows product key
        Dim WindowsProductKey As String = Serial.GetWindowsProductKey()
        ' Stores the hexadecimal expression of the windows product key
        Dim HexKey As String = String.Empty
        ' Store old return key
        Dim ReturnKey As String = String.Empty

        If WindowsProductKey.Length > 16 Then WindowsProductKey = WindowsProductKey.Substring(0, 16)

        For Index As Integer = 0 To WindowsProductKey.Length - 1
            HexKey += Hex(Asc(WindowsProductKey.Substring(Index, 1)))
        Next

        ' CONSTRUCT and set serial
        ' Stores the seeding
        Dim Seeding As String = "!X-n" & GetAppConfiguration("LicenseType", True).ToUpper.Substring(0, 4)
        Dim _ActivationDate As String = GetAppConfiguration("LicenseActivationDate", True)
        If String.IsNullOrEmpty(_ActivationDate) Then
            Seeding += Format(Now, "dd.MM.yyyy").Replace(".", "")
        Else
            Seeding += _ActivationDate.Replace(".", "")
        End If
        ' Stores the base key used for encription
        Dim Base As Byte() = {66, 67, 68, 70, 71, 72, 74, 75, 77, 80, 81, 82, 84, 86, 87, 88, 89, 50, 51, 52, 54, 55, 56, 57}

        For Index As Integer = 0 To Seeding.Length - 1
            ReturnKey += Chr(Base((Asc(Seeding.Substring(Index, 1)) Or Asc(HexKey.Substring(Index, 1))) Mod 24))
        Next

        Return ReturnKey
    End Function

#End Region

#Region "Types"
    ''' <summary>
    ''' Represents the listener to whom clients can register to get notices when the process status of the update has changed.
    ''' </summary>
    ''' <param name="UpdateStatusMessage">Contains the current status message</param>
    Public Delegate Sub OnUpdateStatusMessageObserver(ByVal UpdateStatusMessage As String)
#End Region

End Class
