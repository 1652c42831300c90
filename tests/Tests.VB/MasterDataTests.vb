Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.IO

''' <summary>
''' The password and settings jobs of SimplyShipping as its own forms and modules run them, on a
''' copy of the default data files (client data in CSV files, as the program keeps it).
''' </summary>
Public Class MasterDataTests
    Implements IDisposable

    Private ReadOnly folder As String = Start.NewFolder()

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "files", "default"))
        For Each FileName As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files", "default"))
            File.Copy(FileName, Path.Combine(folder, "files", "default", Path.GetFileName(FileName)))
        Next
        ClientDataContext.PersistantData = False
        SimplyShippingIO.InstallFolderPath = folder
        SimplyShippingIO.UserFolderPath = folder
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SimplyShippingIO.InstallFolderPath = AppDomain.CurrentDomain.BaseDirectory
        SimplyShippingIO.UserFolderPath = AppDomain.CurrentDomain.BaseDirectory
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Runs Action, answers every message box it shows with the box's default button and gives
    ''' the boxes' texts (Mono's message box keeps its text in the field msgbox_text).
    ''' </summary>
    Private Shared Function MessagesOf(Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Answered As New List(Of Form)
        Using Timer As New Timer With {.Interval = 50}
            AddHandler Timer.Tick, Sub()
                                       For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           Dim Text As FieldInfo = Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           If Text IsNot Nothing AndAlso Box.Visible AndAlso Not Answered.Contains(Box) Then
                                               Answered.Add(Box)
                                               Texts.Add(CStr(Text.GetValue(Box)))
                                               Box.AcceptButton.PerformClick()
                                           End If
                                       Next
                                   End Sub
            Timer.Start()
            Action()
        End Using
        Return Texts
    End Function

    <Fact>
    Public Sub ChangingThePasswordFollowsTheRulesAndTheNewPasswordLogsIn()
        ' The default password of the shipped admin is kept as it is; logins are matched without case.
        Assert.True(SimplyShipping.modPublic.CheckLoginAndPassword("admin", "welcome"))

        Dim Form As New SimplyShipping.frmEditUser(1)
        Form.Show()
        Dim Change As Func(Of String, String, List(Of String)) =
            Function(NewPassword, Confirmation)
                Form.txtUserNewPassword.ValueText = NewPassword
                Form.txtUserConfirmPassword.ValueText = Confirmation
                Return MessagesOf(Sub() Form.cmdOK.PerformClick())
            End Function

        Assert.Equal({SimplyShipping.My.Resources.MSG_FRMEDITUSER_1}, Change("ab12", "ab12"))
        Assert.Equal({SimplyShipping.My.Resources.MSG_FRMEDITUSER_2}, Change("geheim1", "geheim2"))
        Assert.Equal({SimplyShipping.My.Resources.MSG_FRMEDITUSER_3}, Change("welcome", "welcome"))
        Assert.Equal(DialogResult.None, Form.DialogResult)
        Assert.Equal({SimplyShipping.My.Resources.MSG_FRMEDITUSER_4}, Change("geheim1", "geheim1"))
        Assert.Equal(DialogResult.OK, Form.DialogResult)
        ' As frmMain saves the user after the dialog's OK.
        SimplyShippingIO.SetUser(Form.User)
        Form.Dispose()

        Assert.DoesNotContain("geheim1", File.ReadAllText(Path.Combine(folder, "files", "default", "USER.CSV")))
        Assert.Equal({SimplyShipping.My.Resources.FormLogin_ErrorMessage_LoginOrPasswordWrong}, MessagesOf(Sub() Assert.False(SimplyShipping.modPublic.CheckLoginAndPassword("Admin", "welcome"))))
        Assert.True(SimplyShipping.modPublic.CheckLoginAndPassword("Admin", "geheim1"))
    End Sub

    <Fact>
    Public Sub SettingsSavedAsTheSettingsFormSavesThemAreReadAgainAtTheNextStart()
        Dim Settings As SimplyShipping.My.MySettings = SimplyShipping.My.Settings
        Dim Saved As Object() = {Settings.GuiLanguage, Settings.PrintArticleNumber, Settings.UseLimitedQuantityRule, Settings.DefaultShippingPaperLayoutId}
        Try
            Settings.GuiLanguage = 2
            Settings.PrintArticleNumber = True
            Settings.UseLimitedQuantityRule = False
            ' A value equal to its default must be written as it is, as the next start splits it.
            Settings.DefaultShippingPaperLayoutId = "0;0;0;0"
            Settings.Save()

            Dim NextStart As New SimplyShipping.My.MySettings()
            Assert.Equal(New Object() {2, True, False, "0;0;0;0"}, New Object() {NextStart.GuiLanguage, NextStart.PrintArticleNumber, NextStart.UseLimitedQuantityRule, NextStart.DefaultShippingPaperLayoutId})
        Finally
            Settings.GuiLanguage = CInt(Saved(0))
            Settings.PrintArticleNumber = CBool(Saved(1))
            Settings.UseLimitedQuantityRule = CBool(Saved(2))
            Settings.DefaultShippingPaperLayoutId = CStr(Saved(3))
            Settings.Save()
        End Try
    End Sub

    ''' <summary>
    ''' Edit › Articles: a set whose article is picked through the nested article list (as frmArticleList
    ''' opens FormArticleItemSet), saved and removed as frmArticleList does it.
    ''' </summary>
    <Fact>
    Public Sub DeletingASetLeavesTheArticlesPickedIntoIt()
        Start.CoreData()
        SimplyShipping.AppUser = SimplyShippingIO.GetUser(1)
        Dim Article As TELTATRA.PELSALIA.Base.Client.ArticleItem = TELTATRA.PELSALIA.Base.Client.ArticleItem.GetNew()
        Article.ArticleNumber = "A-1"
        SimplyShippingIO.SetArticle(Article, Nothing)
        Dim NewSet As TELTATRA.PELSALIA.Base.Client.ArticleItem = TELTATRA.PELSALIA.Base.Client.ArticleItem.GetNew()
        NewSet.ArticleNumber = "SET-1"
        Dim List As New SimplyShipping.frmArticleList
        Using Form As New TELTATRA.PELSALIA.OBDALIO.View.Common.Edit.FormArticleItemSet(NewSet) With {.CustomArticleSelectionForm = List}, Timer As New Timer With {.Interval = 50}
            AddHandler Timer.Tick, Sub() If List.Visible Then List.ButtonApplyArticle.PerformClick()
            Timer.Start()
            Form.GetType().GetMethod("buttonAddChildArticleItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {Nothing, EventArgs.Empty})
        End Using
        SimplyShippingIO.SetArticle(NewSet, Nothing)
        Dim Numbers As Func(Of String()) = Function() SimplyShippingIO.GetArticleListEntries(Nothing).Select(Function(Entry) Entry.ArticleNumber).ToArray()
        Assert.Equal({"A-1", "SET-1"}, Numbers())

        SimplyShippingIO.RemoveArticle(NewSet.ID, Nothing)
        Assert.Equal({"A-1"}, Numbers())
    End Sub

End Class
