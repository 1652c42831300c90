' Hosts the application's main window, which shows one child form at a time and moves between them
' along a stack of form names. SetNavigation is the single path for every screen change: it edits
' NavigationFormList, closes the active child, opens the form named by the last entry, and then
' rebuilds the footer buttons and the breadcrumb link from the list. Menu handlers create, open
' and import shipping papers, open editors and tools, or call SetNavigation. The Shown handler
' runs the default-password prompt, any command-line import and an automatic update check, in that
' order. CloseReason records why the window closed, and MainForm exposes the instance once Load
' has run. Option Compare Text makes every = comparison of strings here case-insensitive,
' including the form-name matches in the navigation list.
Option Compare Text

Imports System.IO
Imports TELTATRA.PELSALIA.App.Security
Imports TELTATRA.PELSALIA.Base
Imports TELTATRA.PELSALIA.Base.App
Imports TELTATRA.PELSALIA.Base.Client
Imports TELTATRA.PELSALIA.Base.IO
Imports TELTATRA.PELSALIA.Base.Regulations
Imports TELTATRA.PELSALIA.Base.Regulations.Transportation
Imports TELTATRA.PELSALIA.OBDALIO.Data
Imports TELTATRA.PELSALIA.OBDALIO.View
Imports TELTATRA.PELSALIA.OBDALIO.View.Models
Imports TELTATRA.PELSALIA.Services
Imports TELTATRA.PELSALIA.Services.Web


Public Class frmMain

    ''' <summary>
    ''' PreviousForm drops the last entry. GoToForm either resets the list to the selection form or
    ''' keeps only entries equal to a given name. NextForm appends a given name, or asks the active
    ''' child which form comes next.
    ''' </summary>
    Public Enum NavigationDirection
        PreviousForm
        GoToForm
        NextForm
    End Enum

    ''' <summary>
    ''' Set before Close so that code handling the closed window can tell a plain exit from a logout
    ''' or an update restart.
    ''' </summary>
    Public Enum CloseReasons
        CloseApplication
        ChangeUser
        PerformUpdate
    End Enum

    ''' <summary>
    ''' Stays Nothing until the Load handler runs, so MainForm returns Nothing before the window has
    ''' loaded.
    ''' </summary>
    Private Shared _mainForm As frmMain = Nothing
    Public Shared ReadOnly Property MainForm() As frmMain
        Get
            Return _mainForm
        End Get
    End Property

    ''' <summary>
    ''' The last entry names the child form on screen, and the entry before it is the target of Back
    ''' and of the breadcrumb link. Because of Option Compare Text, names are matched regardless of
    ''' case.
    ''' </summary>
    Private _navigationFormList As List(Of String)
    Public Property NavigationFormList As List(Of String)
        Get
            Return _navigationFormList
        End Get
        Protected Set(value As List(Of String))
            _navigationFormList = value
        End Set
    End Property

    Public Property CloseReason As CloseReasons

    Public Sub New()

        ' Set before anything else, so any close that sets no other reason reports a normal
        ' application exit.
        CloseReason = CloseReasons.CloseApplication

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Must exist before the Load handler, because Load calls SetNavigation, which reads and
        ' writes this list.
        NavigationFormList = New List(Of String)

    End Sub

#Region " EVENTS "

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Published first, so forms opened later during Load can already reach this window through
        ' MainForm.
        _mainForm = Me

        SetMenuStripMain()

        ' Starts with a fresh road shipping paper, so TransportMode checks and PDF creation have a
        ' model before the user chooses anything.
        ShippingPaperViewModel = New ShippingPaperViewModel(ShippingPaperRoad.GetNew)

        LinkLabelWebsite.Text = Distributor.GetFromCurrentCulture.Homepage.Replace("http://", String.Empty).Replace("https://", String.Empty)

        If Not LinkLabelWebsite.Text.StartsWith("www") Then LinkLabelWebsite.Text = $"www.{LinkLabelWebsite.Text}"
        If LinkLabelWebsite.Text.EndsWith("/") Then LinkLabelWebsite.Text = LinkLabelWebsite.Text.TrimEnd("/"c)

        ' The title shows product name, license type and version. On server installations that
        ' require a login, the user's login is appended.
        Me.Text = $"{Application.ProductName} [{License.GetInstance.FullLicenseTypeName}] - V {Application.ProductVersion}"
        If License.GetInstance.IsServerVersion And License.GetInstance.ServerInstallationLogin Then Me.Text = $"{Me.Text} ({AppUser.Login})"

        ' Set Home menu
        SetNavigation(NavigationDirection.GoToForm)
        ' Runs after navigation, so menu permissions reflect the logged-in user and the license.
        SetUserSettings()

    End Sub

    ''' <summary>
    ''' Appends to each New/Open menu item the regulation entity for a fixed ID: 1 for road, 2 for
    ''' rail, 3 for sea and 4 for air. The menu texts therefore grow each time this runs, and it
    ''' runs once, from Load.
    ''' </summary>
    Private Sub SetMenuStripMain()

        ' Sub entries Menu StripMain Version
        ToolStripMenuItemFileNewShippingPaperRoad.Text += $" ({EntityObject(Of Regulation).Get(1)})"
        ToolStripMenuItemFileNewShippingPaperRail.Text += $" ({EntityObject(Of Regulation).Get(2)})"
        ToolStripMenuItemFileNewShippingPaperSea.Text += $" ({EntityObject(Of Regulation).Get(3)})"
        ToolStripMenuItemFileNewShippingPaperAir.Text += $" ({EntityObject(Of Regulation).Get(4)})"
        ToolStripMenuItemFileOpenShippingPaperRoad.Text += $" ({EntityObject(Of Regulation).Get(1)})"
        ToolStripMenuItemFileOpenShippingPaperRail.Text += $" ({EntityObject(Of Regulation).Get(2)})"
        ToolStripMenuItemFileOpenShippingPaperSea.Text += $" ({EntityObject(Of Regulation).Get(3)})"
        ToolStripMenuItemFileOpenShippingPaperAir.Text += $" ({EntityObject(Of Regulation).Get(4)})"

        ' Special START '
        ToolStripMenuItemFileImportCsvData.Enabled = AppUser.IsAdmin
        ' User management also needs a server license, so standalone admins see it disabled.
        ToolStripMenuItemEditArticles.Enabled = AppUser.IsAdmin
        ToolStripMenuItemEditUsers.Enabled = License.GetInstance.IsServerVersion And AppUser.IsAdmin

    End Sub

    ''' <summary>
    ''' Runs after the window is visible, so the dialogs shown here appear on top of it.
    ''' </summary>
    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Applies only to valid server licenses that require a login. If the current password
        ' equals one of two fixed defaults, the user is told and then made to edit their account.
        If License.GetInstance.IsValid() = License.Validation.Valid And License.GetInstance.IsServerVersion And License.GetInstance.ServerInstallationLogin And (AppUser.Password = "welcome" Or AppUser.Password = "123456") Then
            ShowDefaultPasswordIsSetMessage()
            ShowEditUserForm()
        End If

        ' A file name passed on the command line is imported at startup, exactly as if chosen from
        ' the menu.
        If CommandLineArguments.ContainsImportFileName Then
            TryImportShippingPaper(CommandLineArguments.GetImportFileName)
        End If

        ' Brings the window forward and lets pending paint messages run before the update check,
        ' which may show dialogs or wait on the network.
        Me.Activate()
        Application.DoEvents()
        ' True means an automatic check, which stays silent unless a major or minor update exists.
        CheckForUpdates(True)

    End Sub

    Private Sub ShowDefaultPasswordIsSetMessage()
        MsgBox(My.Resources.MSG_FRMMAIN_9, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Does nothing for an empty name or a missing file. After a successful import it pushes the
    ''' layout form onto the navigation list. The cursor is restored whether or not the import
    ''' succeeded.
    ''' </summary>
    Public Sub TryImportShippingPaper(ImportFileName As String)

        If Not String.IsNullOrEmpty(ImportFileName) And File.Exists(ImportFileName) Then

            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor
            If Import.ShippingPaper(ImportFileName) Then
                SetNavigation(NavigationDirection.NextForm, frmLayout.Name)
            End If
            Me.Cursor = Me.DefaultCursor
        End If

    End Sub

    ''' <summary>
    ''' Fills the header with a horizontal gradient between two purple tones and draws the text logo
    ''' at (14, 28). The logo is loaded from the application folder on every repaint.
    ''' </summary>
    Private Sub panHeader_Paint(sender As Object, e As PaintEventArgs) Handles panHeader.Paint

        Dim gr As Graphics
        Dim rec As Rectangle
        Dim br As Drawing2D.LinearGradientBrush
        Dim li As Image

        gr = e.Graphics
        rec = New Rectangle(0, 0, Me.panHeader.Width, Me.panHeader.Height)
        br = New Drawing2D.LinearGradientBrush(rec, Color.FromArgb(102, 0, 102), Color.FromArgb(153, 0, 153), Drawing2D.LinearGradientMode.Horizontal)
        li = Image.FromFile($"{AppDomain.CurrentDomain.BaseDirectory}files/images/logo-text.png")

        gr.FillRectangle(br, rec)
        gr.DrawImage(li, 14, 28)

    End Sub

    ''' <summary>
    ''' Temporary PDFs are removed first, then the active child is closed. For demo licenses the
    ''' whole user files directory is deleted recursively.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Remove all @temp.pdf files from @Appdata
        RemoveTempPdfFiles()

        ' Close form if one is open
        CloseMdiChild()

        ' Remove temp Appdata User directory
        If License.GetInstance.IsLicenseTypeDemo("") Then
            Directory.Delete(PATH_FILES_USER, True)
        End If

    End Sub

    Private Sub CloseMdiChild()

        If Me.ActiveMdiChild IsNot Nothing Then Me.ActiveMdiChild.Close()

    End Sub

    ''' <summary>
    ''' Locked files, for example a PDF still open in a viewer, are skipped rather than deleted, so
    ''' they stay until a later run finds them free.
    ''' </summary>
    Private Sub RemoveTempPdfFiles()

        For Each _File As String In Directory.GetFiles(PATH_FILES_USER, "*.pdf")
            If Not FileHandler.IsFileLocked(_File) Then File.Delete(_File)
        Next

    End Sub

    Private Sub lnkTopLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelWebsite.LinkClicked

        ' Rebuilds the address from the shortened label text and opens it only if the host
        ' answers; otherwise the click does nothing.
        If ConnectionHelper.IsHostAvailable(New Uri($"https://{LinkLabelWebsite.Text}/")) Then Process.Start($"https://{LinkLabelWebsite.Text}/")

    End Sub

    ''' <summary>
    ''' The breadcrumb's link area covers only the second-to-last entry (set in SetNavigation), so
    ''' clicking it behaves like the Back button.
    ''' </summary>
    Private Sub lnkFlow_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFlow.LinkClicked

        SetNavigation(NavigationDirection.PreviousForm)

    End Sub

    ''' <summary>
    ''' Each New menu item's Tag holds a TransportMode member name, which Enum.Parse turns into the
    ''' mode of the paper to create.
    ''' </summary>
    Private Sub ToolStripMenuItemFileNewShippingPaper_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFileNewShippingPaperRoad.Click, ToolStripMenuItemFileNewShippingPaperRail.Click, ToolStripMenuItemFileNewShippingPaperSea.Click, ToolStripMenuItemFileNewShippingPaperAir.Click

        ' Create the new Shipping Paper
        SetupShippingPaper([Enum].Parse(GetType(TransportMode), CStr(sender.Tag)), False)

    End Sub

    ''' <summary>
    ''' The list dialog decides what is opened; only an OK result moves on to the layout form. The
    ''' dialog is disposed afterwards because ShowDialog does not dispose it.
    ''' </summary>
    Private Sub ToolStripMenuItemFileOpenShippingPaper_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFileOpenShippingPaperRoad.Click, ToolStripMenuItemFileOpenShippingPaperRail.Click, ToolStripMenuItemFileOpenShippingPaperSea.Click, ToolStripMenuItemFileOpenShippingPaperAir.Click

        Dim _Form As Form = New frmShippingPaperList

        ' Load the orders data
        If _Form.ShowDialog() = DialogResult.OK Then
            SetNavigation(NavigationDirection.NextForm, frmLayout.Name)
        End If
        _Form.Dispose()

    End Sub

    ''' <summary>
    ''' Either XML or PDF files can be chosen; both go through the same import routine as
    ''' command-line files.
    ''' </summary>
    Private Sub ToolStripMenuItemFileImportXmlData_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFileImportXmlData.Click

        OpenFileDialog.Filter = "XML-Dateien (*.xml)|*.xml|PDF-Dateien (*.pdf)|*.pdf"

        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            If Import.ShippingPaper(OpenFileDialog.FileName) Then
                Me.Cursor = Me.DefaultCursor
                SetNavigation(NavigationDirection.NextForm, frmLayout.Name)
            End If
            Me.Cursor = Me.DefaultCursor
        End If

    End Sub

    ''' <summary>
    ''' For articles, the per-mode dangerous-good ID columns are filled by looking each row up in
    ''' the road dangerous-goods catalogue, not by copying them from the CSV. Addresses are imported
    ''' directly from the mapping dialog.
    ''' </summary>
    Private Sub ToolStripMenuItemFileImportCsvData_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFileImportCsvData.Click

        Dim _FormSetDataImportType As Common.FormSetDataImportType = New Common.FormSetDataImportType
        Dim _dataTable As DataTable

        If _FormSetDataImportType.ShowDialog() = DialogResult.OK Then

            ' These three arrays are parallel by index: the real ID column, the temporary column
            ' name offered for mapping, and the catalogue property used for the lookup.
            Dim _columnNamesSourceNew As String() = {"AL_DANGEROUS_GOOD_ROAD_ID", "AL_DANGEROUS_GOOD_RAIL_ID", "AL_DANGEROUS_GOOD_SEA_ID", "AL_DANGEROUS_GOOD_AIR_ID"}
            Dim _columnsNamesSourceTemp As String() = {"DG_UN_NUMBER", "DG_PROPER_SHIPPING_NAME", "DG_CLASSIFICATION_CODE", "DG_PACKING_GROUP"}
            Dim _columnsNamesTarget As String() = {"UnNumber", "ProperShippingNameGerman", "ClassificationCode", "PackingGroup"}

            If _FormSetDataImportType.ImportDataType = Common.FormSetDataImportType.ImportDataTypeSelection.Addresses Then

                ' Addresses come from the user folder and are keyed by ADRESS_ID.
                _dataTable = FileHandler.LoadTableFromCsvFile($"{PATH_FILES_USER}\ADRESS.CSV", "DataTable")
                _dataTable.PrimaryKey = {_dataTable.Columns("ADRESS_ID")}

            Else

                ' Articles come from the default folder. The four ID columns are renamed to the
                ' temporary names, so the mapping dialog lets the user map source columns to UN
                ' number, name, classification code and packing group instead of to raw IDs.
                _dataTable = FileHandler.LoadTableFromCsvFile($"{PATH_FILES_DEFAULT}\ARTICLE_LIST.CSV", "DataTable")
                For _scan As Integer = 0 To _columnNamesSourceNew.Length - 1
                    _dataTable.Columns(_columnNamesSourceNew(_scan)).ColumnName = _columnsNamesSourceTemp(_scan)
                Next
                _dataTable.PrimaryKey = {_dataTable.Columns("AL_ID")}

            End If

            Dim _formImportData As New Tools.ImportData(_dataTable)

            If _FormSetDataImportType.ImportDataType = Common.FormSetDataImportType.ImportDataTypeSelection.Articles Then
                ' For articles, the dialog must not import rows itself, because the IDs still have
                ' to be computed; Import() is called explicitly further down.
                _formImportData.DirectImport = False
            End If

            If _formImportData.ShowDialog() = DialogResult.OK Then

                If _FormSetDataImportType.ImportDataType = Common.FormSetDataImportType.ImportDataTypeSelection.Addresses Then
                    ' Save the DataTable with "Addresses" to CSV
                    FileHandler.SaveTableToCsvFile($"{PATH_FILES_USER}\ADRESS.CSV", _formImportData.TargetDataTable)
                    ' Reading the users makes SimplyShippingIO load the tables again, so the address book shows the imported rows
                    SimplyShippingIO.GetUsers()
                Else

                    For index As Integer = 0 To _columnNamesSourceNew.Length - 1
                        ' Adds empty target ID columns to the source table so each row can carry
                        ' its computed IDs into the import.
                        _formImportData.SourceDataTable.Columns.Add(_columnNamesSourceNew(index))
                    Next

                    For Each _row As DataRow In _formImportData.SourceDataTable.Rows
                        Dim _parameter As New Dictionary(Of String, Object)
                        For columnCounter As Integer = 0 To _columnsNamesSourceTemp.Length - 1
                            ' Only mapped source columns with non-empty values become query
                            ' filters. For example, if a source column "UN" is mapped to
                            ' DG_UN_NUMBER and a row holds "1234", the filter is {UnNumber:
                            ' "1234"}.
                            Dim _sourceMapping As String = _formImportData.ColumnMapping(_columnsNamesSourceTemp(columnCounter))
                            If Not String.IsNullOrEmpty(_sourceMapping) AndAlso Not String.IsNullOrEmpty(CStr(_row(_sourceMapping))) Then
                                _parameter.Add(_columnsNamesTarget(columnCounter), _row(_sourceMapping))
                            End If
                        Next
                        ' The first road catalogue entry matching all filters is taken; rail, sea
                        ' and air IDs come from its equivalents. Rows with no match keep empty ID
                        ' columns.
                        Dim _dangerousGoodsRoad As List(Of DangerousGoodRoad) = EntityObject(Of DangerousGoodRoad).GetList(_parameter)
                        If _dangerousGoodsRoad.Count > 0 Then
                            ' Select the most suitable dangerous good
                            _row(_columnNamesSourceNew(0)) = _dangerousGoodsRoad(0).ID
                            _row(_columnNamesSourceNew(1)) = DangerousGoods.GetEquivalent(_dangerousGoodsRoad(0), TransportMode.Rail).ID
                            _row(_columnNamesSourceNew(2)) = DangerousGoods.GetEquivalent(_dangerousGoodsRoad(0), TransportMode.Sea).ID
                            _row(_columnNamesSourceNew(3)) = DangerousGoods.GetEquivalent(_dangerousGoodsRoad(0), TransportMode.Air).ID
                        End If
                    Next

                    ' remove the temporary columns
                    For index As Integer = 0 To _columnNamesSourceNew.Length - 1
                        ' Restores the real ID column names on the target table, so the saved CSV
                        ' keeps its original header.
                        _dataTable.Columns(_columnsNamesSourceTemp(index)).ColumnName = _columnNamesSourceNew(index)
                    Next
                    For scan As Integer = 0 To _columnsNamesSourceTemp.Length - 1
                        ' Each temporary mapping the user set is replaced by an identity mapping
                        ' of the matching ID column, so Import() copies the computed IDs instead
                        ' of the raw lookup values.
                        If Not String.IsNullOrEmpty(_formImportData.ColumnMapping(_columnsNamesSourceTemp(scan))) Then
                            _formImportData.ColumnMapping.Remove(_columnsNamesSourceTemp(scan))
                            _formImportData.ColumnMapping.Add(_columnNamesSourceNew(scan), _columnNamesSourceNew(scan))
                        End If
                    Next

                    ' Import the Data
                    _formImportData.Import()

                    ' Save the modified DataTable to CSV
                    FileHandler.SaveTableToCsvFile($"{PATH_FILES_DEFAULT}\ARTICLE_LIST.CSV", _formImportData.TargetDataTable)

                End If

            End If
            ' Disposed only when the type dialog returned OK, because only then was it created.
            _formImportData.Dispose()

        End If

        _FormSetDataImportType.Dispose()

    End Sub

    Private Sub ToolStripMenuItemFileUserLogout_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemFileUserLogout.Click

        ' ChangeUser tells the handler of the closed window that this was a logout rather than an
        ' exit.
        CloseReason = CloseReasons.ChangeUser
        Me.Close()

    End Sub

    Private Sub ToolStripMenuItemEditAddresses_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditAddresses.Click

        ' Address, article and template editors open modeless and without an apply button, because
        ' they are used for editing here, not for picking a value.
        Dim _frmAddressList As frmAdressList = New frmAdressList With {.HasApplyButton = False, .StartPosition = FormStartPosition.CenterScreen}
        _frmAddressList.Show()

    End Sub

    Private Sub ToolStripMenuItemEditArticles_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditArticles.Click

        Dim _frmArticleList As frmArticleList = New frmArticleList(0) With {.HasApplyButton = False, .StartPosition = FormStartPosition.CenterScreen}
        _frmArticleList.Show()

    End Sub

    Private Sub ToolStripMenuItemEditTemplateText_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditTemplateText.Click

        Dim _frmTemplateTextList As frmTemplateTextList = New frmTemplateTextList With {.HasApplyButton = False, .StartPosition = FormStartPosition.CenterScreen}
        _frmTemplateTextList.Show()

    End Sub

    Private Sub ToolStripMenuItemEditTransportionRules_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditTransportionRules.Click

        ' Gated by the license option; SetUserSettings only marks this menu item with a key image
        ' and leaves it enabled, so the check happens here.
        If License.GetInstance.HasOptionTransportRules Then
            Dim _frmTransportionRuleList As frmTransportationRuleList = New frmTransportationRuleList(0) With {.StartPosition = FormStartPosition.CenterScreen}
            _frmTransportionRuleList.Show()
        Else
            MsgBox(My.Resources.Information_FeatureNotAvailable, MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ToolStripMenuItemEditUsers_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditUsers.Click

        Dim _frmUserList As frmUserList = New frmUserList With {.StartPosition = FormStartPosition.CenterScreen}
        _frmUserList.Show()

    End Sub

    Private Sub ToolStripMenuItemEditChangePassword_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditChangePassword.Click

        ShowEditUserForm()

    End Sub

    Private Sub ToolStripMenuItemEditSettings_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditSettings.Click

        SetNavigation(NavigationDirection.NextForm, frmSettings.Name)

    End Sub

    Private Sub ToolStripMenuItemEditLicense_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemEditLicense.Click

        ' Modal, so the license change is complete before the selection screen refreshes its
        ' buttons for the new license type.
        Dim _frmLicense As Common.Edit.FormLicense = New Common.Edit.FormLicense With {.CustomClient = AppClient}
        _frmLicense.ShowDialog()

        If TypeOf Me.ActiveMdiChild Is frmSelection Then DirectCast(Me.ActiveMdiChild, frmSelection).SetButtonAndLabelStateByLicenseType()
        _frmLicense.Dispose()

    End Sub

    Private Sub ToolStripMenuItemToolsAdrCheck_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemToolsAdrCheck.Click

        ' Opens the exemption quantity calculator modeless, so it can stay open beside the main
        ' workflow.
        Dim _frmAdrExMengenrechner As New Tools.FormExemptionQuantityCalculator With {.StartPosition = FormStartPosition.CenterScreen}
        _frmAdrExMengenrechner.Show()

    End Sub

    Private Sub ToolStripMenuItemLimitsAndLabeling_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemLimitsAndLabeling.Click

        If License.GetInstance.HasOptionTransportRules Then

            ' Select the article
            Dim _frmArticle As frmArticleList = New frmArticleList(0)
            If _frmArticle.ShowDialog = DialogResult.OK Then
                ' An ID of zero or less means no article was picked, so nothing further opens.
                If _frmArticle.SelectedObjectId > 0 Then
                    ' Select the dangerous good
                    Dim _dangerousGood As ArticleItem = SimplyShippingIO.GetArticle(_frmArticle.SelectedObjectId, AppUser, False).Copy()
                    If _dangerousGood.IsSubjectOfDangerousGood(ShippingPaperViewModel.TransportMode) Then
                        Dim _frmLimitsAndLabeling As New Common.View.FormLimitsAndLabeling(_dangerousGood, SimplyShippingIO.GetTransportationRules) With {.CustomArticleSelectionForm = New frmArticleList(0), .StartPosition = FormStartPosition.CenterScreen}
                        _frmLimitsAndLabeling.Show()
                    End If
                End If
            End If
            _frmArticle.Dispose()

        Else
            MsgBox(My.Resources.Information_FeatureNotAvailable, MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub ToolStripMenuItemHelpOnline_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHelpOnline.Click

        ' Help settings are filled only on first use. If the versioned location is not available,
        ' a general download location is used instead, and a failed Show gives an error message.
        If String.IsNullOrEmpty(TELTATRA.PELSALIA.Services.Help.HelpfileName) Then
            TELTATRA.PELSALIA.Services.Help.HelpfileName = "3.4.242.1_BA_SimplyShipping_Desktop.pdf"
            TELTATRA.PELSALIA.Services.Help.HelpfileUrl = GetCurrentVersionUrl()
            If Not TELTATRA.PELSALIA.Services.Help.IsAvailable Then TELTATRA.PELSALIA.Services.Help.HelpfileUrl = "https://downloads.example/software/simplyshipping/"
        End If
        If Not TELTATRA.PELSALIA.Services.Help.Show() Then MsgBox(My.Resources.FormMain_ErrorMessage_CanNotShowHelpFile, MsgBoxStyle.Critical)

    End Sub

    Private Sub ToolStripMenuItemHelpQuickSupportTeamViewer_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHelpQuickSupportTeamViewer.Click

        ' Starts the remote support executable from the application folder; any failure to start
        ' is reported instead of thrown.
        With New Process
            .StartInfo.FileName = $"{Application.StartupPath}\TeamViewerQS.exe"
            Try
                .Start()
            Catch ex As Exception
                MsgBox(My.Resources.FormMain_ErrorMessage_CanNotStartQuickSupport, MsgBoxStyle.Critical)
            End Try
        End With

    End Sub

    Private Sub ToolStripMenuItemHelpFeedback_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHelpFeedback.Click

        ' Builds a feedback mail addressed to the current culture's distributor. A second, fixed
        ' recipient is added unless the distributor's shortcut matches one value, compared
        ' case-insensitively. The mail is only opened in the default client, not sent from here.
        Dim _HtmlMail As New HtmlMail
        Dim _distributor As Distributor = Distributor.GetFromCurrentCulture

        _HtmlMail.AddReceiver(New Net.Mail.MailAddress(_distributor.Mail))
        If Not _distributor.Shortcut = "PELSALIA-CH" Then _HtmlMail.AddReceiver(New Net.Mail.MailAddress("info@vendor.example"))
        _HtmlMail.Sender = New Net.Mail.MailAddress("info@vendor.example")
        _HtmlMail.Subject = $"{System.Reflection.Assembly.GetEntryAssembly().GetName().Name} - {ToolStripMenuItemHelpFeedback.Text}"
        _HtmlMail.HtmlBody = $"[ {ToolStripMenuItemHelpFeedback.Text} ]"
        _HtmlMail.OpenWithDefaultMailClient()

    End Sub

    Private Sub ToolStripMenuItemHelpUpdate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHelpUpdate.Click

        ' False marks a manual check, which also offers revision updates and reports when none
        ' exists.
        CheckForUpdates(False)

    End Sub

    Private Sub ToolStripMenuItemHelpAbout_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemHelpAbout.Click

        MsgBox($"{My.Resources.MSG_FRMMAIN_8} {My.Application.Info.Version.ToString}{vbLf}{vbLf}{My.Application.Info.Copyright}{vbLf}{vbLf}{My.Resources.MSG_FRMMAIN_10} {AppUser.Login} - " & If(AppUser.IsAdmin, "Admin", "Benutzer"))

    End Sub

    ' NAVIGATION
    Public Sub cmdHome_Click(sender As Object, e As EventArgs) Handles cmdHome.Click

        ' No form name is given, so the list is reset to the selection form alone.
        SetNavigation(NavigationDirection.GoToForm)

    End Sub

    Public Sub cmdBack_Click(sender As Object, e As EventArgs) Handles cmdBack.Click

        SetNavigation(NavigationDirection.PreviousForm)

    End Sub

    Public Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        ' Validates the current child before SetNavigation, which validates again and then saves.
        If Me.ActiveMdiChild.ValidateChildren Then
            SetNavigation(NavigationDirection.NextForm)
        Else
            MsgBox(My.Resources.MSG_PUBLIC_1, MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Example with list [Selection, A, B, C]: PreviousForm gives [Selection, A, B]. GoToForm with
    ''' "A" removes every entry not equal to "A", leaving [A]. NextForm with "D" gives [Selection,
    ''' A, B, C, D]. NextForm with no name where the child's next form is "A" cuts the list after A,
    ''' giving [Selection, A]. In every case the last entry is then shown.
    ''' </summary>
    Public Sub SetNavigation(NavigationDirection As NavigationDirection, Optional GoToFormName As String = "")

        Dim _I As IFormNavigation = Nothing

        If NavigationDirection = NavigationDirection.PreviousForm Then

            Me.NavigationFormList.RemoveAt(Me.NavigationFormList.Count - 1)

        ElseIf NavigationDirection = NavigationDirection.GoToForm Then

            If String.IsNullOrEmpty(GoToFormName) Then
                Me.NavigationFormList.Clear()
                Me.NavigationFormList.Add(NameOf(frmSelection))
            Else
                For _scan As Integer = Me.NavigationFormList.Count - 1 To 0 Step -1
                    If Not Me.NavigationFormList.Item(_scan) = GoToFormName Then
                        Me.NavigationFormList.RemoveAt(_scan)
                    End If
                Next
            End If

        ElseIf NavigationDirection = NavigationDirection.NextForm Then

            If Not GoToFormName = "" Then

                Me.NavigationFormList.Add(GoToFormName)

            Else

                _I = DirectCast(Me.ActiveMdiChild, IFormNavigation)

                Dim _Name As String = DirectCast(Me.ActiveMdiChild, Form).Name

                ' On the print preview, Next means print: the document is printed and neither the
                ' list nor the displayed form changes.
                If TypeOf _I Is frmPrintPreview Then

                    DirectCast(Me.ActiveMdiChild, frmPrintPreview).PrintDocument()
                    Exit Sub

                ElseIf Me.ActiveMdiChild.ValidateChildren Then

                    ' Data is saved before the next form is chosen, so the next form opens on the
                    ' saved state; if validation fails, nothing is saved and nothing changes.
                    _I.SaveDataToDatabase()

                    Dim _NextFormName As String = _I.GetNextFormName

                    Dim _IndexForm As Integer = -1

                    For _scan As Integer = 0 To Me.NavigationFormList.Count - 1
                        If Me.NavigationFormList.Item(_scan) = _NextFormName Then
                            _IndexForm = _scan
                            Exit For
                        End If
                    Next

                    ' A next form already in the list means going back along the path, so
                    ' everything after it is dropped instead of adding a duplicate entry.
                    If _IndexForm >= 0 Then

                        For _scan As Integer = Me.NavigationFormList.Count - 1 To 0 Step -1
                            If _scan > _IndexForm Then Me.NavigationFormList.RemoveAt(_scan)
                        Next

                    Else
                        Me.NavigationFormList.Add(_NextFormName)
                    End If

                Else
                    MsgBox(My.Resources.MSG_PUBLIC_1, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

            End If

        End If

        Dim _GoToFormName As String = Nothing

        _GoToFormName = Me.NavigationFormList.Item(Me.NavigationFormList.Count - 1)
        Cursor = Cursors.WaitCursor

        ' Falls ein anderes Form aktiv ist, dieses zuerst beenden
        If Me.ActiveMdiChild IsNot Nothing Then Me.ActiveMdiChild.Close()

        If _GoToFormName = frmPrintPreview.Name Then

            ' The air transport hint keeps appearing only while the user closes it with Cancel;
            ' any other result stores False and the setting is saved at once.
            If ShippingPaperViewModel.TransportMode = TransportMode.Air And My.Settings.ShowWarningHintForAirTransport Then
                Dim _dialogHint As New DialogHint(My.Resources.FormPrintPreview_WarningMessage_IataTrainingRequired)
                My.Settings.ShowWarningHintForAirTransport = _dialogHint.ShowDialog = DialogResult.Cancel
                My.Settings.Save()
            End If

            ' Create the Shipping Paper before the Printing Form, to save the printing time
            CreateShippingPaper()

        End If

        ' ÖFFNET FORM -> INTERFACE IFormNavigation WenimplemntiertVerfügbar
        SetMdiChildForm(_GoToFormName)

        ' Only children that implement IFormNavigation get the footer with Back and Next; other
        ' forms hide it.
        If TypeOf Me.ActiveMdiChild Is IFormNavigation Then
            _I = DirectCast(Me.ActiveMdiChild, IFormNavigation)
        Else
            _I = Nothing
        End If

        Me.Cursor = Cursors.Default

        ' Navigation anzeigen / Verstecken...
        Me.panFooter.Visible = (_I IsNot Nothing)

        ' NAVIGATION EINSTELLEN
        If Me.panFooter.Visible = True Then

            Dim _NextFormName As String = String.Empty
            If _I IsNot Nothing Then
                ' Back is labelled with the title of the second-to-last entry, the form that
                ' PreviousForm would return to.
                Me.cmdBack.Text = String.Format(My.Resources.FormMain_ButtonBack_Text, GetFormText(NavigationFormList(NavigationFormList.Count - 2)))
                _NextFormName = _I.GetNextFormName()
                If Not _NextFormName = String.Empty Then
                    Me.cmdNext.Text = String.Format(My.Resources.FormMain_ButtonNext_Text_SaveAndNext, GetFormText(_NextFormName))
                ElseIf TypeOf Me.ActiveMdiChild Is frmPrintPreview Then
                    Me.cmdNext.Text = My.Resources.FormMain_ButtonNext_Text_Print
                    ' A placeholder value only, so the Next button stays visible on the print
                    ' preview, where it prints.
                    _NextFormName = "PrintDialog"
                End If
            End If
            Me.cmdNext.Visible = Not _NextFormName = String.Empty

            ' Builds a breadcrumb of all form titles joined by " > ", with only the second-to-last
            ' title clickable. For titles Selection, Layout, Preview the text is "Selection >
            ' Layout > Preview", and the link starts at 12 with length 6. With a single entry no
            ' index matches, so no part is a link.
            With Me.lnkFlow
                .Text = String.Empty
                Dim _LinkArea As New LinkArea
                For _scan As Integer = 0 To Me.NavigationFormList.Count - 1

                    Dim _Delimiter As String = String.Empty
                    If Not .Text = String.Empty Then _Delimiter = " > "
                    .Text &= _Delimiter

                    Dim _FormText As String = GetFormText(Me.NavigationFormList.Item(_scan))
                    If _scan = NavigationFormList.Count - 2 Then
                        _LinkArea.Start = .Text.Length
                        _LinkArea.Length = _FormText.Length
                    End If
                    .Text &= _FormText

                Next

                .LinkArea = _LinkArea

            End With

        End If

    End Sub

    Private Sub CreateShippingPaper()

        ' The name uses the RegulationType member that has the same value as the current
        ' TransportMode.
        Dim _PdfFileName As String = $"{PATH_FILES_USER}\ShippingPaper_{System.Enum.GetName(GetType(RegulationType), ShippingPaperViewModel.TransportMode)}.pdf"

        Dim _counter As Integer = 1
        Dim _PdfFileNameTemp As String = _PdfFileName
        ' If the file is locked, counter suffixes are tried: ShippingPaper_X.pdf, then
        ' ShippingPaper_X_1.pdf, then _2, until a free name is found.
        While FileHandler.IsFileLocked(_PdfFileNameTemp)
            _PdfFileNameTemp = _PdfFileName.Replace(".pdf", $"_{_counter}.pdf")
            _counter += 1
        End While

        ' And binds tighter than Or, so a watermark is added for any demo license, for light
        ' licenses at Sea or any later mode in TransportMode order, and for premium licenses on
        ' Air.
        ShippingPaperViewModel.ShippingPaper.HasWatermark = License.GetInstance.IsLicenseTypeDemo("") Or License.GetInstance.IsLicenseTypeLight("") And ShippingPaperViewModel.TransportMode >= TransportMode.Sea Or License.GetInstance.IsLicenseTypePremium("") And ShippingPaperViewModel.TransportMode = TransportMode.Air

        ShippingPaperViewModel.ShippingPaper.CustomLogo = ApplicationConfiguration.GetAppConfiguration("CustomLogo", False)

        ' Added property here to set the "Print total gross Weight" value from setting variable.
        If TypeOf ShippingPaperViewModel.ShippingPaper Is ShippingPaperRoad Then
            DirectCast(ShippingPaperViewModel.ShippingPaper, ShippingPaperRoad).PrintTotalGrossWeight = My.Settings.PrintTotalGrossWeight
        End If

        ' The progress window is shown and painted before the PDF is built, because saving blocks
        ' the UI thread.
        Dim _formCreatePdf As New frmCreatePdf : _formCreatePdf.Show()
        Application.DoEvents()

        ' Set the current culture if transport mode road és rail and clientculture has a language code
        Dim _currentCulture As Globalization.CultureInfo = Nothing
        ' For modes up to Rail in enum order, with a custom layout language, both culture settings
        ' are switched for the PDF and restored right after saving.
        If ShippingPaperViewModel.TransportMode <= TransportMode.Rail And Not String.IsNullOrEmpty(ShippingPaperLayout.CustomTwoLetterLanguageCode) Then
            _currentCulture = Threading.Thread.CurrentThread.CurrentCulture
            Dim _cultureInfo As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture(ShippingPaperLayout.CustomTwoLetterLanguageCode)
            Threading.Thread.CurrentThread.CurrentCulture = _cultureInfo
            Threading.Thread.CurrentThread.CurrentUICulture = _cultureInfo
        End If
        ShippingPaperViewModel.ShippingPaper.SaveAsPdf(_PdfFileNameTemp, False)
        If Not _currentCulture Is Nothing Then
            Threading.Thread.CurrentThread.CurrentCulture = _currentCulture
            Threading.Thread.CurrentThread.CurrentUICulture = _currentCulture
        End If

        _formCreatePdf.Close()
        Application.DoEvents()
        ' Records the path actually written, which may carry a counter suffix.
        ShippingPaperFileName = _PdfFileNameTemp

    End Sub

#End Region

#Region "FUNCTIONS"

    ''' <summary>
    ''' Admins alone may change the license or run updates. Standalone installs have a single user,
    ''' so password change and logout are disabled. Without the transport-rules option, the affected
    ''' menus get a key image but stay enabled.
    ''' </summary>
    Private Sub SetUserSettings()

        ' User Rights (Article Rights)
        ToolStripMenuItemEditLicense.Enabled = AppUser.IsAdmin
        ToolStripMenuItemHelpUpdate.Enabled = AppUser.IsAdmin

        ' License Rights Standalone Users
        If Not License.GetInstance.IsServerVersion Then
            ToolStripMenuItemEditChangePassword.Enabled = False
            ToolStripMenuItemFileUserLogout.Enabled = False
        End If

        If Not License.GetInstance.HasOptionTransportRules Then
            ToolStripMenuItemEditTransportionRules.Image = My.Resources.key_required
            ToolStripMenuItemLimitsAndLabeling.Image = My.Resources.key_required
        End If

    End Sub

    ''' <summary>
    ''' Major or minor updates are offered on every check. Revision updates are offered only on
    ''' manual checks, and only a manual check reports that nothing was found. A started update
    ''' closes the window with CloseReason set to PerformUpdate.
    ''' </summary>
    Private Sub CheckForUpdates(Optional AutoUpdateCheck As Boolean = True)

        If IsMajorOrMinorUpdateAvailable() Then

            If MsgBox(My.Resources.Request_DownloadAvailableUpdate, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Yes
                If DownloadUpdate(False) Then
                    If StartUpdate() Then
                        ' Close MainForm
                        DialogResult = DialogResult.Cancel
                        CloseReason = CloseReasons.PerformUpdate
                        [Close]()
                    Else
                        MsgBox(My.Resources.Error_UpdateFailed, MsgBoxStyle.Critical)
                    End If
                Else
                    MsgBox(My.Resources.Information_UpdateCancelled, MsgBoxStyle.Information)
                End If
            End If

        ElseIf Not AutoUpdateCheck And IsRevisionUpdateAvailable() Then

            If MsgBox(My.Resources.Request_DownloadRevisionUpdate, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Yes
                If DownloadUpdate(True) Then
                    If StartUpdate() Then
                        ' Close MainForm
                        DialogResult = DialogResult.Cancel
                        CloseReason = CloseReasons.PerformUpdate
                        [Close]()
                    Else
                        MsgBox(My.Resources.Error_UpdateFailed, MsgBoxStyle.Critical)
                    End If
                Else
                    MsgBox(My.Resources.Information_UpdateCancelled, MsgBoxStyle.Information)
                End If
            End If

        ElseIf Not AutoUpdateCheck Then

            MsgBox(My.Resources.Information_NoUpdateAvailable, MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Edits the logged-in user's own record; changes are stored only when the dialog returns OK.
    ''' </summary>
    Private Sub ShowEditUserForm()

        Dim _formEditUser As New frmEditUser(AppUser.ID)
        If _formEditUser.ShowDialog = DialogResult.OK Then
            SimplyShippingIO.SetUser(_formEditUser.User)
        End If
        _formEditUser.Dispose()

    End Sub

#End Region

End Class
