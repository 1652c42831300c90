Option Compare Text

Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.App
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.Common
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.OBDALIO.Civil.Transport
Imports TELTATRA.PELSALIA.OBDALIO.Regulations

''' <summary>
''' Holds the shared login check, string encryption, form helpers and shipping-paper setup that the
''' rest of the program calls. A typed password is checked against the stored one, which
''' GetPlaintextPassword returns as is when it is empty or one of two default literals and otherwise
''' passes to Decrypt. Encrypt and Decrypt share one Rijndael instance and a key built once from an
''' MD5 hash, writing and reading back a 16-byte IV at the front of the data. SetupShippingPaper
''' picks a new, last-used or latest paper for a transport mode and saves it if it is new. It then
''' records its ID in a semicolon-separated setting and moves the main form on to the layout form.
''' </summary>
Module modPublic

#Region "Me: Variables"

    ''' <summary>
    ''' RijndaelManaged instance shared by Encrypt and Decrypt; each call sets Key and IV before use
    ''' and clears it at the end, so interleaved calls on it would mix keys and IVs.
    ''' </summary>
    Public rd As New RijndaelManaged()
    ''' <summary>
    ''' Byte count of the IV that Encrypt writes at the front of its output and Decrypt reads back;
    ''' 16 matches Rijndael's default 128-bit block.
    ''' </summary>
    Public rijndaelIvLength As Integer = 16
    Public md5 As New MD5CryptoServiceProvider()
    ''' <summary>
    ''' Computed once at module initialization from the MD5 of the UTF-8 passphrase, giving a
    ''' 16-byte key; the later md5.Clear() calls don't change this array.
    ''' </summary>
    Public key As Byte() = md5.ComputeHash(Encoding.UTF8.GetBytes("ENCRYPTION_PASSPHRASE"))

#End Region

#Region "Core"

    ''' <summary>
    ''' Stores the lookup result in the global AppUser even when the check fails, so a failed login
    ''' leaves AppUser as whatever GetUser returned, possibly Nothing. Both failure paths show the
    ''' same message, so the user can't tell a wrong login from a wrong password.
    ''' </summary>
    Public Function CheckLoginAndPassword(ByVal Login As String, ByVal Password As String) As Boolean
        AppUser = SimplyShippingIO.GetUser(Login)
        If IsNothing(AppUser) Then
            MsgBox(My.Resources.FormLogin_ErrorMessage_LoginOrPasswordWrong, MsgBoxStyle.Exclamation, Nothing)
            Return False
        Else
            ' Or evaluates every operand, so GetPlaintextPassword runs even when the typed
            ' password is empty; the final comparison is ordinal and therefore case-sensitive
            ' despite Option Compare Text.
            If (AppUser.Login = String.Empty) Or
               String.IsNullOrEmpty(Password) Or
               Not String.Equals(Password, GetPlaintextPassword(AppUser), StringComparison.Ordinal) Then
                MsgBox(My.Resources.FormLogin_ErrorMessage_LoginOrPasswordWrong, MsgBoxStyle.Exclamation, Nothing)
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Empty passwords and the two default literals (same values as the DEFAULT_USER_PASSWORD
    ''' constants) are stored unencrypted and returned as is; anything else must be Base64 produced
    ''' by Encrypt. Under Option Compare Text the literal checks ignore case.
    ''' </summary>
    Public Function GetPlaintextPassword(ByVal User As TELTATRA.PELSALIA.Base.App.User) As String
        If (User.Password = "welcome") Or (User.Password = "123456") Or String.IsNullOrEmpty(User.Password) Then
            Return User.Password
        Else
            Return Decrypt(User.Password)
        End If
    End Function

    ''' <summary>
    ''' Output is Base64 of a fresh IV followed by the ciphertext. Example: "abc" is 3 UTF-8 bytes,
    ''' padded to one 16-byte block, so 16 + 16 = 32 bytes, which encode as 44 Base64 characters. A
    ''' new IV per call means the same input gives a different result each time.
    ''' </summary>
    Public Function Encrypt(ByVal sInput As String) As String
        md5.Clear()
        rd.Key = key
        rd.GenerateIV()
        Dim sOutput As String
        Dim lvBytes As Byte() = rd.IV
        Dim mStream As New MemoryStream()
        ' The IV goes first and unencrypted, so Decrypt can take it from the first 16 bytes.
        mStream.Write(lvBytes, 0, lvBytes.Length)
        Dim cStream As New CryptoStream(mStream, rd.CreateEncryptor(), CryptoStreamMode.Write)
        Dim psBytes As Byte() = Encoding.UTF8.GetBytes(sInput)
        cStream.Write(psBytes, 0, psBytes.Length)
        ' FlushFinalBlock writes the padded last block; reading mStream before it would drop the
        ' tail of the ciphertext.
        cStream.FlushFinalBlock()
        sOutput = Convert.ToBase64String(mStream.ToArray())
        cStream.Close()
        rd.Clear()
        Return sOutput
    End Function

    ''' <summary>
    ''' Reverses Encrypt: the first rijndaelIvLength bytes of the decoded input become the IV and
    ''' the rest is decrypted with the shared key, so the input must come from Encrypt with the same
    ''' passphrase-derived key.
    ''' </summary>
    Public Function Decrypt(ByVal sInput As String) As String
        md5.Clear()
        Dim sOutput As String
        Dim ivBytes As Byte() = Convert.FromBase64String(sInput)
        Dim mStream As New MemoryStream(ivBytes)
        Dim psBytes As Byte() = New Byte(15) {}
        mStream.Read(psBytes, 0, rijndaelIvLength)
        rd.IV = psBytes
        rd.Key = key
        Dim cStream As New CryptoStream(mStream, rd.CreateDecryptor(), CryptoStreamMode.Read)
        ' New Byte(n) allocates n + 1 bytes, n being the ciphertext length; padding removal makes
        ' the plaintext shorter, so csLength, not the buffer size, bounds the string. Example: for
        ' "abc" the ciphertext is 16 bytes, the buffer 17 and csLength 3.
        Dim csBytes As Byte() = New Byte(CInt(mStream.Length - rijndaelIvLength)) {}
        Dim csLength As Integer = cStream.Read(csBytes, 0, csBytes.Length)
        sOutput = Encoding.UTF8.GetString(csBytes, 0, csLength)
        cStream.Close()
        rd.Clear()
        Return sOutput
    End Function

    ''' <summary>
    ''' Returns the caption mapped to the form name in Program.FormNames.
    ''' </summary>
    Public Function GetFormText(ByVal FormName As String) As String
        Dim text As String = String.Empty
        Program.FormNames.TryGetValue(FormName, text)
        Return text
    End Function

    ''' <summary>
    ''' Creates the form from its type name in the SimplyShipping namespace, so the type must live
    ''' in this assembly, derive from Form and have a parameterless constructor; it opens inside the
    ''' main MDI window, filling its client area.
    ''' </summary>
    Public Sub SetMdiChildForm(ByVal TypeName As String)
        Dim formInstance As Form = CType(Activator.CreateInstance(Type.GetType(String.Format("SimplyShipping.{0}", TypeName))), Form)
        If Not formInstance Is Nothing Then
            formInstance.MdiParent = CType(frmMain.MainForm, Form)
            formInstance.Dock = DockStyle.Fill
            formInstance.Show()
        End If
    End Sub

    ''' <summary>
    ''' LastShippingPaper holds one ID per transport mode, separated by semicolons and indexed by
    ''' the enum's numeric value. Example: with "0;17;0;5" and a mode whose value is 3, the result
    ''' is 5.
    ''' </summary>
    Public Function GetLastShippingPaperId(ByVal TransportMode As TransportMode) As Integer
        Return Integer.Parse(My.Settings.LastShippingPaper.Split(";"c)(CInt(TransportMode)))
    End Function

    ''' <summary>
    ''' Writes the ID of the paper now in the view model into the slot of the view model's transport
    ''' mode and saves settings at once, so the choice survives a restart.
    ''' </summary>
    Public Sub SetLastShippingPaper()
        Dim arr = My.Settings.LastShippingPaper.Split(";"c)
        arr(CInt(ShippingPaperViewModel.TransportMode)) = CStr(ShippingPaperViewModel.ShippingPaper.ID)
        My.Settings.LastShippingPaper = String.Join(";", arr)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Same as SetLastShippingPaper but for an explicit mode and ID instead of the view model's.
    ''' </summary>
    Public Sub SetLastShippingPaperId(ByVal TransportMode As TransportMode, ByVal ShippingPaperId As Integer)
        Dim arr = My.Settings.LastShippingPaper.Split(";"c)
        arr(CInt(TransportMode)) = CStr(ShippingPaperId)
        My.Settings.LastShippingPaper = String.Join(";", arr)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Four zero slots, one per transport mode index; a zero makes SetupShippingPaper fall back to
    ''' the latest paper.
    ''' </summary>
    Public Sub ResetLastShippingPapers()
        My.Settings.LastShippingPaper = "0;0;0;0"
        My.Settings.Save()
    End Sub

    ''' <summary>
    '''   Setup transport object and form
    ''' </summary>
    ''' <param name="TransportMode">Defines which type of ADR object will be created</param>
    Public Sub SetupShippingPaper(ByVal TransportMode As TransportMode, Optional ByVal IsMultimodalShipment As Boolean = False)
        ' Multimodal shipments always start from a new paper, so the stored last ID is not read
        ' for them.
        Dim LastShippingPaperId = If(IsMultimodalShipment, 0, GetLastShippingPaperId(TransportMode))
        Dim ShippingPapersLists = SimplyShippingIO.GetShippingPaperListEntries(TransportMode, AppUser)
        Dim ShippingPaper As IShippingPaper
        If IsMultimodalShipment Or (ShippingPapersLists.Count = 0) Then
            ' Create new ShippingPaper
            ShippingPaper = GetNewShippingPaper(TransportMode, IsMultimodalShipment)
        Else
            ' The stored ID is used only if it is positive and still among the user's papers;
            ' otherwise the last list entry is loaded. And evaluates both sides, so Exists runs
            ' even for ID 0.
            If ((LastShippingPaperId > 0) And ShippingPapersLists.Exists(Function(item) item.ID = LastShippingPaperId)) Then
                ' Load last saved ShippingPaper
                ShippingPaper = GetShippingPaper(LastShippingPaperId)
            Else
                ' Load latest ShippingPaper
                ShippingPaper = GetShippingPaper(ShippingPapersLists(ShippingPapersLists.Count - 1).ID)
            End If
        End If
        ShippingPaperViewModel.SetShippingPaper(ShippingPaper)
        ' ID 0 marks a paper not yet stored; it is saved before SetLastShippingPaper so that the
        ' recorded slot gets the ID the paper holds after saving.
        If (ShippingPaperViewModel.ShippingPaper.ID = 0) Then
            SimplyShippingIO.SetShippingPaper(ShippingPaperViewModel.ShippingPaper, AppUser, False)
        End If
        SetLastShippingPaper()
        ' Moves the main form on to the layout form once the paper is in place.
        frmMain.MainForm.SetNavigation(frmMain.NavigationDirection.NextForm, frmLayout.Name)
    End Sub

    ''' <summary>
    ''' Name becomes "&lt;regulation type name&gt;-&lt;localized shipping paper text&gt;", the
    ''' regulation type being picked by the transport mode's numeric value. The casts assume GetNew
    ''' returns the road, sea or air class for those modes.
    ''' </summary>
    Public Function GetNewShippingPaper(ByVal TransportMode As TransportMode, ByVal IsMultimodalShipment As Boolean) As IShippingPaper
        Dim ShippingPaper As IShippingPaper = ShippingPapers.GetNew(TransportMode)
        ShippingPaper.Name.CurrentCulture = String.Format("{0}-{1}", System.Enum.GetName(GetType(TELTATRA.PELSALIA.Base.Regulations.RegulationType), TransportMode), My.Resources.Text_ShippingPaperName)

        ShippingPaper.Layout = GetDefaultShippingPaperLayoutByUser(TransportMode)
        ' Title defaults come from the chosen layout, so the layout must be assigned first.
        ShippingPaper.Title.SetAll(ShippingPaper.Layout.DefaultTitle)
        ShippingPaper.PrintArticleNumber = My.Settings.PrintArticleNumber
        If TransportMode = TransportMode.Road Then
            CType(ShippingPaper, ShippingPaperRoad).UseExemptionQuantityRule = My.Settings.UseExemptionQuantityRule
        ElseIf TransportMode = TransportMode.Sea Then
            CType(ShippingPaper, ShippingPaperSea).IncludeRoadShipment = IsMultimodalShipment
        ElseIf TransportMode = TransportMode.Air Then
            CType(ShippingPaper, ShippingPaperAir).IncludeRoadShipment = IsMultimodalShipment
        End If
        Return ShippingPaper
    End Function

    ''' <summary>
    ''' Loads a paper for the given user, or for AppUser when none is passed, and overrides its
    ''' PrintArticleNumber with the current setting; a Nothing result is passed back unchanged.
    ''' </summary>
    Public Function GetShippingPaper(ByVal ShippingPaperId As Integer, Optional ByVal User As App.User = Nothing) As IShippingPaper
        Dim ShippingPaper = SimplyShippingIO.GetShippingPaper(ShippingPaperId, If(User, AppUser))
        If ShippingPaper IsNot Nothing Then
            ShippingPaper.PrintArticleNumber = My.Settings.PrintArticleNumber
        End If
        Return ShippingPaper
    End Function

    ''' <summary>
    ''' Precedence: a fixed layout for road when both configuration filters match, then the per-mode
    ''' ID in DefaultShippingPaperLayoutId if positive, then the library default for the mode.
    ''' Example: with "0;4;0;0" and mode value 1, layout 4 is loaded; a 0 slot falls through to
    ''' GetDefault.
    ''' </summary>
    Private Function GetDefaultShippingPaperLayoutByUser(ByVal TransportMode As TransportMode) As ShippingPaperLayout
        If TransportMode = TransportMode.Road And
           ApplicationConfiguration.GetAppConfiguration("LayoutCountryFilter", False) = "CH" And
           ApplicationConfiguration.GetAppConfiguration("LayoutCompanyFilter", False) = "galnovel" Then
            ' Same value as the layout constant 12 in modVariables, written here as a literal.
            Return EntityObject(Of ShippingPaperLayout).Get(12)
        End If
        Dim IntString = CInt(My.Settings.DefaultShippingPaperLayoutId.Split(";"c)(CInt(TransportMode)))
        If IntString > 0 Then
            Return EntityObject(Of ShippingPaperLayout).Get(IntString)
        End If
        Return ShippingPaperLayout.GetDefault(TransportMode)
    End Function

#End Region

End Module
