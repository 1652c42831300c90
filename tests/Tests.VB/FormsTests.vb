Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports SimplyShipping
Imports TELTATRA.PELSALIA.Base.Client

''' <summary>
''' Every form of SimplyShipping, created as its callers create it, after the start-up steps of
''' Program.Main on the demo licence: core data, client data in the CSV files, the owner client and
''' the admin user.
''' The pages of the main window open in it, as its navigation opens them.
''' </summary>
Public Class FormsTests

    Private Shared started As Boolean

    ''' <summary>The start-up steps of Program.Main that the forms need, once.</summary>
    Private Shared Sub StartUp()
        If started Then Return
        started = True
        TELTATRA.PELSALIA.OBDALIO.View.Environment.InitializeCoreData()
        TELTATRA.PELSALIA.Base.ClientDataContext.PersistantData = False
        TELTATRA.PELSALIA.Base.CoreDataContext.KeepContextAlive = True
        AppClient = TELTATRA.PELSALIA.Base.EntityObject(Of Client).GetNew()
        AppUser = TELTATRA.PELSALIA.Base.IO.SimplyShippingIO.GetUser(1)
        Titles = Title.GetNameList(False)
        Countries = Country.GetEnglishNameList()
        ResetLastShippingPapers()
        PATH_FILES_USER = $"{PATH_FILES_USER_ROOT}users\{AppUser.Login}"
        IO.Directory.CreateDirectory(PATH_FILES_USER)
        For Each file As String In IO.Directory.GetFiles(PATH_FILES_DEFAULT)
            If Not {"USER.CSV", "CONTACT.CSV", "ARTICLE_LIST.CSV", "ARTICLE_SET.CSV"}.Any(Function(name) file.EndsWith(name)) Then IO.File.Copy(file, file.Replace(PATH_FILES_DEFAULT, PATH_FILES_USER), True)
        Next
        With SimplyShipping.My.MyProject.Forms
            Program.FormNames = New Dictionary(Of String, String) From {
                {NameOf(frmMain), String.Empty}, {NameOf(frmSelection), .frmSelection.Text}, {NameOf(frmLayout), .frmLayout.Text}, {NameOf(frmDGItems), .frmDGItems.Text},
                {NameOf(frmSpecific), .frmSpecific.Text}, {NameOf(frmCreatePdf), .frmCreatePdf.Text}, {NameOf(frmPrintPreview), .frmPrintPreview.Text}}
        End With
    End Sub

    ''' <summary>The main window as Program.Main shows it: every other form opens from it.</summary>
    Private Shared Function MainWindow() As frmMain
        If frmMain.MainForm Is Nothing OrElse frmMain.MainForm.IsDisposed Then
            Call New frmMain().Show()
        End If
        Return frmMain.MainForm
    End Function

    ''' <summary>
    ''' A page of the main window, from its home page: the settings through the menu, the pages of
    ''' a new road paper through Next.
    ''' </summary>
    Private Shared Function Page(Name As String) As Form
        MainWindow().SetNavigation(frmMain.NavigationDirection.GoToForm)
        If Name = NameOf(frmSettings) Then
            MainWindow().SetNavigation(frmMain.NavigationDirection.NextForm, Name)
        ElseIf Name <> NameOf(frmSelection) Then
            SetupShippingPaper(TransportMode.Road)
            Do Until MainWindow().ActiveMdiChild.Name = Name
                MainWindow().SetNavigation(frmMain.NavigationDirection.NextForm)
            Loop
        End If
        Return MainWindow().ActiveMdiChild
    End Function

    ''' <summary>Every form type of SimplyShipping by name, with the way it is created.</summary>
    Public Shared Function Forms() As Dictionary(Of String, Func(Of Form))
        StartUp()
        Dim constructed As New Dictionary(Of Type, Func(Of Form)) From {
            {GetType(DialogHint), Function() New DialogHint(SimplyShipping.My.Resources.FormPrintPreview_WarningMessage_IataTrainingRequired)},
            {GetType(frmEditTemplateText), Function() New frmEditTemplateText(0)},
            {GetType(frmEditUser), Function() New frmEditUser(AppUser.ID)},
            {GetType(frmSelection), Function() Page(NameOf(frmSelection))},
            {GetType(frmLayout), Function() Page(NameOf(frmLayout))},
            {GetType(frmDGItems), Function() Page(NameOf(frmDGItems))},
            {GetType(frmSpecific), Function() Page(NameOf(frmSpecific))},
            {GetType(frmSettings), Function() Page(NameOf(frmSettings))},
            {GetType(frmPrintPreview), Function() Page(NameOf(frmPrintPreview))}}
        Return GetType(frmMain).Assembly.GetTypes().Where(Function(type) GetType(Form).IsAssignableFrom(type)).ToDictionary(
            Function(type) type.Name,
            Function(type) New Func(Of Form)(
                Function()
                    MainWindow()
                    Return If(constructed.ContainsKey(type), constructed(type).Invoke(),
                        CType(Activator.CreateInstance(type, BindingFlags.CreateInstance Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.OptionalParamBinding, Nothing, type.GetConstructors()(0).GetParameters().Select(Function(parameter) Type.Missing).ToArray(), Nothing), Form))
                End Function))
    End Function

    ''' <summary>
    ''' In an application domain of its own, whose base folder ends with a separator as an installed
    ''' program's does (the program reads its files below it).
    ''' </summary>
    <Fact>
    Public Sub EveryFormIsCreatedShownAndDisposed()
        Dim domain As AppDomain = ProgramDomain("Forms")
        Try
            domain.DoCallBack(AddressOf OpenEveryForm)
            Assert.True(CStr(domain.GetData("failures")) = "", CStr(domain.GetData("failures")))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Private Shared Sub OpenEveryForm()
        Dim failures As New List(Of String)
        Dim record As ThreadExceptionEventHandler = Sub(sender, e) failures.Add(e.Exception.ToString())
        AddHandler Application.ThreadException, record
        ' A dialog that a form opens while it is shown is answered with Cancel.
        Dim cancelDialogs As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler cancelDialogs.Tick, Sub(sender, e) Application.OpenForms.Cast(Of Form).Where(Function(open) open.Modal).ToList().ForEach(Sub(dialog) dialog.DialogResult = DialogResult.Cancel)
        cancelDialogs.Start()
        For Each form In Forms()
            Try
                Using created As Form = form.Value.Invoke()
                    created.Show()
                    Application.DoEvents()
                End Using
            Catch exception As Exception
                failures.Add($"{form.Key}: {exception}")
            End Try
        Next
        cancelDialogs.Dispose()
        frmMain.MainForm?.Dispose()
        AppDomain.CurrentDomain.SetData("failures", String.Join(vbLf & vbLf, failures))
    End Sub

End Class
