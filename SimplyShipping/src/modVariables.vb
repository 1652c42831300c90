Imports TELTATRA.PELSALIA.Base.File
Imports TELTATRA.PELSALIA.Base

''' <summary>
''' Holds program-wide constants and the global state other modules read and write: the current
''' client and logged-in user, folders derived from the application directory, and the
''' shipping-paper view model with its lookup lists.
''' </summary>
Module modVariables

#Region "Constants"

    ''' <summary>
    ''' Passwords with these values are stored unencrypted; GetPlaintextPassword repeats the
    ''' literals instead of using these constants.
    ''' </summary>
    Public Const DEFAULT_USER_PASSWORD_A As String = "welcome"
    Public Const DEFAULT_USER_PASSWORD_B As String = "123456"

    Public Const SuperAdmininstratorUserId As Integer = 1
    ''' <summary>
    ''' Same text that modPublic hashes into its key, but modPublic uses its own literal, so
    ''' changing only this constant leaves the key as it is.
    ''' </summary>
    Public Const MD5_HASH As String = "ENCRYPTION_PASSPHRASE"

    Public Const USERFOLDER As String = "users"

    Public Const SHIPPINGPAPERLAYOUT_ID_ADR_GALNOVEL As Integer = 12

    Public Const SETTINGS_FILENAME As String = "settings.xml"

#End Region

#Region "Me: Variables"

    ' Nothing should be added here. Instead use data/app/client as this is only about client/ui related stuff!

    Private _AppClient As TELTATRA.PELSALIA.Base.Client.Client = Nothing
    ''' <summary>
    ''' Starts as an empty User rather than Nothing; CheckLoginAndPassword can replace it with
    ''' Nothing when the login lookup finds no user.
    ''' </summary>
    Private _AppUser As TELTATRA.PELSALIA.Base.App.User = New TELTATRA.PELSALIA.Base.App.User()

    Public Property AppClient As TELTATRA.PELSALIA.Base.Client.Client
        Get
            Return _AppClient
        End Get
        Set(value As TELTATRA.PELSALIA.Base.Client.Client)
            _AppClient = value
        End Set
    End Property

    Public Property AppUser As TELTATRA.PELSALIA.Base.App.User
        Get
            Return _AppUser
        End Get
        Set(ByVal value As TELTATRA.PELSALIA.Base.App.User)
            _AppUser = value
        End Set
    End Property

    ''' <summary>
    ''' Same prefix that XML_CheckFile resolves against the startup path.
    ''' </summary>
    Public RELATIVE_PATH_PREFIX As String = "..\"
    ''' <summary>
    ''' BaseDirectory normally ends with a path separator, which is why no backslash precedes
    ''' "files".
    ''' </summary>
    Public PATH_FILES_DEFAULT As String = String.Format("{0}files\default", AppDomain.CurrentDomain.BaseDirectory)
    Public PATH_FILES_IMAGES As String = String.Format("{0}files\images", AppDomain.CurrentDomain.BaseDirectory)
    Public PATH_FILES_USER_ROOT As String = String.Format("{0}", AppDomain.CurrentDomain.BaseDirectory)
    Public PATH_FILES_USER As String = String.Empty

    ' Me: ADR
    Public Const CUSTOM_LOGO_NAME As String = "custom-logo"
    ''' <summary>
    ''' Nothing until assigned elsewhere; SetupShippingPaper calls into it, so it must be set before
    ''' a paper is set up.
    ''' </summary>
    Public ShippingPaperViewModel As TELTATRA.PELSALIA.OBDALIO.View.Models.ShippingPaperViewModel
    Public Titles As String()
    Public Countries As String()
    Public ShippingPaperFileName As String = String.Empty
    Public GuiLanguages() As String = {"de", "en", "fr", "it"}

#End Region

End Module
