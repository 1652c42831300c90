Imports System.Configuration
Imports System.IO

''' <summary>
''' The appSettings of the program's configuration (SimplyShipping.exe.config).
''' An update leaves the configuration of the previous installation beside it as
''' SimplyShipping.exe.bkp.config (ConfigurationBackup), which Update.CleanUp deletes after the migration.
''' </summary>
Module ApplicationConfiguration

#Region "Datafields"
    ''' <summary>
    ''' Stores the file name ending of the configuration backup, which replaces ".config"
    ''' </summary>
    Private Const BACKUP_FILE_EXTENSION As String = ".bkp.config"

    ''' <summary>
    ''' Stores the configuration, opened once, so that values set without saving stay readable
    ''' </summary>
    Private currentConfiguration As System.Configuration.Configuration = Nothing
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets the configuration of the previous installation, or Nothing if no backup file exists
    ''' </summary>
    Public ReadOnly Property ConfigurationBackup As System.Configuration.Configuration
        Get
            Dim BackupFilePath As String = Path.ChangeExtension(GetConfiguration().FilePath, Nothing) & BACKUP_FILE_EXTENSION
            If Not File.Exists(BackupFilePath) Then Return Nothing

            Return ConfigurationManager.OpenMappedExeConfiguration(New ExeConfigurationFileMap With {.ExeConfigFilename = BackupFilePath}, ConfigurationUserLevel.None)
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Returns the value of the key, or an empty string if the key is missing
    ''' </summary>
    ''' <param name="FromBackup">True reads the value of the previous installation where the backup holds the key</param>
    Public Function GetAppConfiguration(ByVal Key As String, Optional ByVal FromBackup As Boolean = False) As String
        Dim Setting As KeyValueConfigurationElement = GetAppSettings(Key, FromBackup)(Key)
        Return If(Setting Is Nothing, String.Empty, Setting.Value)
    End Function

    ''' <summary>
    ''' Returns True if the configuration holds the key
    ''' </summary>
    ''' <param name="FromBackup">True also looks into the configuration of the previous installation</param>
    Public Function HasAppConfiguration(ByVal Key As String, Optional ByVal FromBackup As Boolean = False) As Boolean
        Return GetAppSettings(Key, FromBackup)(Key) IsNot Nothing
    End Function

    ''' <summary>
    ''' Sets the value of the key and adds the key if it is missing
    ''' </summary>
    ''' <param name="Save">True writes the configuration file, False keeps the value in memory until the next save</param>
    Public Sub SetAppConfiguration(ByVal Key As String, ByVal Value As String, Optional ByVal Save As Boolean = True)
        Dim Settings As KeyValueConfigurationCollection = GetConfiguration().AppSettings.Settings

        If Settings(Key) Is Nothing Then
            Settings.Add(Key, If(Value, String.Empty))
        Else
            Settings(Key).Value = If(Value, String.Empty)
        End If

        If Save Then SaveConfiguration()
    End Sub

    ''' <summary>
    ''' Removes the key from the configuration
    ''' </summary>
    ''' <param name="Save">True writes the configuration file</param>
    Public Sub RemoveAppConfiguration(ByVal Key As String, Optional ByVal Save As Boolean = True)
        GetConfiguration().AppSettings.Settings.Remove(Key)

        If Save Then SaveConfiguration()
    End Sub

    Private Function GetConfiguration() As System.Configuration.Configuration
        If currentConfiguration Is Nothing Then currentConfiguration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

        Return currentConfiguration
    End Function

    ''' <summary>
    ''' Returns the settings of the backup if it is requested and holds the key, otherwise the current settings
    ''' </summary>
    Private Function GetAppSettings(ByVal Key As String, ByVal FromBackup As Boolean) As KeyValueConfigurationCollection
        If FromBackup Then
            Dim Backup As System.Configuration.Configuration = ConfigurationBackup
            If Backup IsNot Nothing AndAlso Backup.AppSettings.Settings(Key) IsNot Nothing Then Return Backup.AppSettings.Settings
        End If

        Return GetConfiguration().AppSettings.Settings
    End Function

    Private Sub SaveConfiguration()
        GetConfiguration().Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
#End Region

End Module
