<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.panHeader = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabelWebsite = New System.Windows.Forms.LinkLabel()
        Me.panFooter = New System.Windows.Forms.Panel()
        Me.tlpFooter = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkFlow = New System.Windows.Forms.LinkLabel()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdHome = New System.Windows.Forms.Button()
        Me.PrintDialogShippingPaper = New System.Windows.Forms.PrintDialog()
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemNewFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileNewShippingPaper = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileNewShippingPaperRoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileNewShippingPaperRail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileNewShippingPaperSea = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileNewShippingPaperAir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpenShippingPaper = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpenShippingPaperRoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpenShippingPaperRail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpenShippingPaperSea = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileOpenShippingPaperAir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileImportXmlData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFileImportCsvData = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemFileUserLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditAddresses = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditArticles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditTemplateText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditTransportionRules = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemEditUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemEditSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemEditLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemToolsAdrCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemLimitsAndLabeling = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelpQuickSupportTeamViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemHelpFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemHelpUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItemHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.panHeader.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        Me.panFooter.SuspendLayout()
        Me.tlpFooter.SuspendLayout()
        Me.MenuStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'panHeader
        '
        Me.panHeader.BackColor = System.Drawing.Color.DarkViolet
        Me.panHeader.Controls.Add(Me.TableLayoutPanelHeader)
        resources.ApplyResources(Me.panHeader, "panHeader")
        Me.panHeader.Name = "panHeader"
        '
        'TableLayoutPanelHeader
        '
        Me.TableLayoutPanelHeader.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanelHeader, "TableLayoutPanelHeader")
        Me.TableLayoutPanelHeader.Controls.Add(Me.LinkLabelWebsite, 1, 1)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        '
        'LinkLabelWebsite
        '
        Me.LinkLabelWebsite.ActiveLinkColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.LinkLabelWebsite, "LinkLabelWebsite")
        Me.LinkLabelWebsite.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelWebsite.ForeColor = System.Drawing.Color.LightGray
        Me.LinkLabelWebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelWebsite.LinkColor = System.Drawing.Color.WhiteSmoke
        Me.LinkLabelWebsite.Name = "LinkLabelWebsite"
        Me.LinkLabelWebsite.TabStop = True
        '
        'panFooter
        '
        Me.panFooter.BackColor = System.Drawing.SystemColors.Control
        Me.panFooter.Controls.Add(Me.tlpFooter)
        resources.ApplyResources(Me.panFooter, "panFooter")
        Me.panFooter.Name = "panFooter"
        '
        'tlpFooter
        '
        Me.tlpFooter.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpFooter, "tlpFooter")
        Me.tlpFooter.Controls.Add(Me.lnkFlow, 0, 0)
        Me.tlpFooter.Controls.Add(Me.cmdNext, 2, 1)
        Me.tlpFooter.Controls.Add(Me.cmdBack, 0, 1)
        Me.tlpFooter.Controls.Add(Me.cmdHome, 1, 1)
        Me.tlpFooter.Name = "tlpFooter"
        '
        'lnkFlow
        '
        Me.lnkFlow.BackColor = System.Drawing.Color.Transparent
        Me.lnkFlow.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlpFooter.SetColumnSpan(Me.lnkFlow, 3)
        resources.ApplyResources(Me.lnkFlow, "lnkFlow")
        Me.lnkFlow.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkFlow.Name = "lnkFlow"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cmdNext, "cmdNext")
        Me.cmdNext.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdNext.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdNext.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdNext.ForeColor = System.Drawing.Color.Black
        Me.cmdNext.Image = My.Resources.Next_18x18px
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cmdBack, "cmdBack")
        Me.cmdBack.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdBack.ForeColor = System.Drawing.Color.Black
        Me.cmdBack.Image = My.Resources.Back_18x18px
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdHome
        '
        resources.ApplyResources(Me.cmdHome, "cmdHome")
        Me.cmdHome.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdHome.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdHome.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdHome.ForeColor = System.Drawing.Color.Gray
        Me.cmdHome.Image = My.Resources.menu_18x18px
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.UseVisualStyleBackColor = False
        '
        'PrintDialogShippingPaper
        '
        Me.PrintDialogShippingPaper.UseEXDialog = True
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFile, Me.ToolStripMenuItemEdit, Me.ToolsToolStripMenuItem, Me.ToolStripMenuItemHelp})
        resources.ApplyResources(Me.MenuStripMain, "MenuStripMain")
        Me.MenuStripMain.Name = "MenuStripMain"
        '
        'ToolStripMenuItemFile
        '
        Me.ToolStripMenuItemFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemNewFile, Me.ToolStripMenuItemFileOpen, Me.ToolStripMenuItemFileImport, Me.ToolStripSeparator4, Me.ToolStripMenuItemFileUserLogout})
        Me.ToolStripMenuItemFile.Name = "ToolStripMenuItemFile"
        resources.ApplyResources(Me.ToolStripMenuItemFile, "ToolStripMenuItemFile")
        '
        'ToolStripMenuItemNewFile
        '
        Me.ToolStripMenuItemNewFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFileNewShippingPaper})
        Me.ToolStripMenuItemNewFile.Name = "ToolStripMenuItemNewFile"
        resources.ApplyResources(Me.ToolStripMenuItemNewFile, "ToolStripMenuItemNewFile")
        '
        'ToolStripMenuItemFileNewShippingPaper
        '
        Me.ToolStripMenuItemFileNewShippingPaper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFileNewShippingPaperRoad, Me.ToolStripMenuItemFileNewShippingPaperRail, Me.ToolStripMenuItemFileNewShippingPaperSea, Me.ToolStripMenuItemFileNewShippingPaperAir})
        Me.ToolStripMenuItemFileNewShippingPaper.Name = "ToolStripMenuItemFileNewShippingPaper"
        resources.ApplyResources(Me.ToolStripMenuItemFileNewShippingPaper, "ToolStripMenuItemFileNewShippingPaper")
        '
        'ToolStripMenuItemFileNewShippingPaperRoad
        '
        Me.ToolStripMenuItemFileNewShippingPaperRoad.Name = "ToolStripMenuItemFileNewShippingPaperRoad"
        resources.ApplyResources(Me.ToolStripMenuItemFileNewShippingPaperRoad, "ToolStripMenuItemFileNewShippingPaperRoad")
        Me.ToolStripMenuItemFileNewShippingPaperRoad.Tag = "Road"
        '
        'ToolStripMenuItemFileNewShippingPaperRail
        '
        Me.ToolStripMenuItemFileNewShippingPaperRail.Name = "ToolStripMenuItemFileNewShippingPaperRail"
        resources.ApplyResources(Me.ToolStripMenuItemFileNewShippingPaperRail, "ToolStripMenuItemFileNewShippingPaperRail")
        Me.ToolStripMenuItemFileNewShippingPaperRail.Tag = "Rail"
        '
        'ToolStripMenuItemFileNewShippingPaperSea
        '
        Me.ToolStripMenuItemFileNewShippingPaperSea.Name = "ToolStripMenuItemFileNewShippingPaperSea"
        resources.ApplyResources(Me.ToolStripMenuItemFileNewShippingPaperSea, "ToolStripMenuItemFileNewShippingPaperSea")
        Me.ToolStripMenuItemFileNewShippingPaperSea.Tag = "Sea"
        '
        'ToolStripMenuItemFileNewShippingPaperAir
        '
        Me.ToolStripMenuItemFileNewShippingPaperAir.Name = "ToolStripMenuItemFileNewShippingPaperAir"
        resources.ApplyResources(Me.ToolStripMenuItemFileNewShippingPaperAir, "ToolStripMenuItemFileNewShippingPaperAir")
        Me.ToolStripMenuItemFileNewShippingPaperAir.Tag = "Air"
        '
        'ToolStripMenuItemFileOpen
        '
        Me.ToolStripMenuItemFileOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFileOpenShippingPaper})
        Me.ToolStripMenuItemFileOpen.Name = "ToolStripMenuItemFileOpen"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpen, "ToolStripMenuItemFileOpen")
        '
        'ToolStripMenuItemFileOpenShippingPaper
        '
        Me.ToolStripMenuItemFileOpenShippingPaper.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFileOpenShippingPaperRoad, Me.ToolStripMenuItemFileOpenShippingPaperRail, Me.ToolStripMenuItemFileOpenShippingPaperSea, Me.ToolStripMenuItemFileOpenShippingPaperAir})
        Me.ToolStripMenuItemFileOpenShippingPaper.Name = "ToolStripMenuItemFileOpenShippingPaper"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpenShippingPaper, "ToolStripMenuItemFileOpenShippingPaper")
        '
        'ToolStripMenuItemFileOpenShippingPaperRoad
        '
        Me.ToolStripMenuItemFileOpenShippingPaperRoad.Name = "ToolStripMenuItemFileOpenShippingPaperRoad"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpenShippingPaperRoad, "ToolStripMenuItemFileOpenShippingPaperRoad")
        Me.ToolStripMenuItemFileOpenShippingPaperRoad.Tag = "Road"
        '
        'ToolStripMenuItemFileOpenShippingPaperRail
        '
        Me.ToolStripMenuItemFileOpenShippingPaperRail.Name = "ToolStripMenuItemFileOpenShippingPaperRail"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpenShippingPaperRail, "ToolStripMenuItemFileOpenShippingPaperRail")
        Me.ToolStripMenuItemFileOpenShippingPaperRail.Tag = "Rail"
        '
        'ToolStripMenuItemFileOpenShippingPaperSea
        '
        Me.ToolStripMenuItemFileOpenShippingPaperSea.Name = "ToolStripMenuItemFileOpenShippingPaperSea"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpenShippingPaperSea, "ToolStripMenuItemFileOpenShippingPaperSea")
        Me.ToolStripMenuItemFileOpenShippingPaperSea.Tag = "Sea"
        '
        'ToolStripMenuItemFileOpenShippingPaperAir
        '
        Me.ToolStripMenuItemFileOpenShippingPaperAir.Name = "ToolStripMenuItemFileOpenShippingPaperAir"
        resources.ApplyResources(Me.ToolStripMenuItemFileOpenShippingPaperAir, "ToolStripMenuItemFileOpenShippingPaperAir")
        Me.ToolStripMenuItemFileOpenShippingPaperAir.Tag = "Air"
        '
        'ToolStripMenuItemFileImport
        '
        Me.ToolStripMenuItemFileImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFileImportXmlData, Me.ToolStripMenuItemFileImportCsvData})
        Me.ToolStripMenuItemFileImport.Name = "ToolStripMenuItemFileImport"
        resources.ApplyResources(Me.ToolStripMenuItemFileImport, "ToolStripMenuItemFileImport")
        '
        'ToolStripMenuItemFileImportXmlData
        '
        Me.ToolStripMenuItemFileImportXmlData.Name = "ToolStripMenuItemFileImportXmlData"
        resources.ApplyResources(Me.ToolStripMenuItemFileImportXmlData, "ToolStripMenuItemFileImportXmlData")
        '
        'ToolStripMenuItemFileImportCsvData
        '
        Me.ToolStripMenuItemFileImportCsvData.Name = "ToolStripMenuItemFileImportCsvData"
        resources.ApplyResources(Me.ToolStripMenuItemFileImportCsvData, "ToolStripMenuItemFileImportCsvData")
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ToolStripMenuItemFileUserLogout
        '
        Me.ToolStripMenuItemFileUserLogout.Name = "ToolStripMenuItemFileUserLogout"
        resources.ApplyResources(Me.ToolStripMenuItemFileUserLogout, "ToolStripMenuItemFileUserLogout")
        '
        'ToolStripMenuItemEdit
        '
        Me.ToolStripMenuItemEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemEditAddresses, Me.ToolStripMenuItemEditArticles, Me.ToolStripMenuItemEditTemplateText, Me.ToolStripMenuItemEditTransportionRules, Me.ToolStripSeparator5, Me.ToolStripMenuItemEditUsers, Me.ToolStripMenuItemEditChangePassword, Me.ToolStripMenuItemEditSettings, Me.ToolStripSeparator3, Me.ToolStripMenuItemEditLicense})
        Me.ToolStripMenuItemEdit.Name = "ToolStripMenuItemEdit"
        resources.ApplyResources(Me.ToolStripMenuItemEdit, "ToolStripMenuItemEdit")
        '
        'ToolStripMenuItemEditAddresses
        '
        Me.ToolStripMenuItemEditAddresses.Name = "ToolStripMenuItemEditAddresses"
        resources.ApplyResources(Me.ToolStripMenuItemEditAddresses, "ToolStripMenuItemEditAddresses")
        '
        'ToolStripMenuItemEditArticles
        '
        Me.ToolStripMenuItemEditArticles.Name = "ToolStripMenuItemEditArticles"
        resources.ApplyResources(Me.ToolStripMenuItemEditArticles, "ToolStripMenuItemEditArticles")
        '
        'ToolStripMenuItemEditTemplateText
        '
        Me.ToolStripMenuItemEditTemplateText.Name = "ToolStripMenuItemEditTemplateText"
        resources.ApplyResources(Me.ToolStripMenuItemEditTemplateText, "ToolStripMenuItemEditTemplateText")
        '
        'ToolStripMenuItemEditTransportionRules
        '
        Me.ToolStripMenuItemEditTransportionRules.Name = "ToolStripMenuItemEditTransportionRules"
        resources.ApplyResources(Me.ToolStripMenuItemEditTransportionRules, "ToolStripMenuItemEditTransportionRules")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ToolStripMenuItemEditUsers
        '
        Me.ToolStripMenuItemEditUsers.Name = "ToolStripMenuItemEditUsers"
        resources.ApplyResources(Me.ToolStripMenuItemEditUsers, "ToolStripMenuItemEditUsers")
        '
        'ToolStripMenuItemEditChangePassword
        '
        Me.ToolStripMenuItemEditChangePassword.Name = "ToolStripMenuItemEditChangePassword"
        resources.ApplyResources(Me.ToolStripMenuItemEditChangePassword, "ToolStripMenuItemEditChangePassword")
        '
        'ToolStripMenuItemEditSettings
        '
        Me.ToolStripMenuItemEditSettings.Name = "ToolStripMenuItemEditSettings"
        resources.ApplyResources(Me.ToolStripMenuItemEditSettings, "ToolStripMenuItemEditSettings")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripMenuItemEditLicense
        '
        Me.ToolStripMenuItemEditLicense.Name = "ToolStripMenuItemEditLicense"
        resources.ApplyResources(Me.ToolStripMenuItemEditLicense, "ToolStripMenuItemEditLicense")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemToolsAdrCheck, Me.ToolStripMenuItemLimitsAndLabeling})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'ToolStripMenuItemToolsAdrCheck
        '
        Me.ToolStripMenuItemToolsAdrCheck.Name = "ToolStripMenuItemToolsAdrCheck"
        resources.ApplyResources(Me.ToolStripMenuItemToolsAdrCheck, "ToolStripMenuItemToolsAdrCheck")
        '
        'ToolStripMenuItemLimitsAndLabeling
        '
        Me.ToolStripMenuItemLimitsAndLabeling.Name = "ToolStripMenuItemLimitsAndLabeling"
        resources.ApplyResources(Me.ToolStripMenuItemLimitsAndLabeling, "ToolStripMenuItemLimitsAndLabeling")
        '
        'ToolStripMenuItemHelp
        '
        Me.ToolStripMenuItemHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemHelpOnline, Me.ToolStripMenuItemHelpQuickSupportTeamViewer, Me.ToolStripMenuItemHelpFeedback, Me.ToolStripSeparator1, Me.ToolStripMenuItemHelpUpdate, Me.ToolStripSeparator2, Me.ToolStripMenuItemHelpAbout})
        Me.ToolStripMenuItemHelp.Name = "ToolStripMenuItemHelp"
        resources.ApplyResources(Me.ToolStripMenuItemHelp, "ToolStripMenuItemHelp")
        '
        'ToolStripMenuItemHelpOnline
        '
        Me.ToolStripMenuItemHelpOnline.Name = "ToolStripMenuItemHelpOnline"
        resources.ApplyResources(Me.ToolStripMenuItemHelpOnline, "ToolStripMenuItemHelpOnline")
        '
        'ToolStripMenuItemHelpQuickSupportTeamViewer
        '
        Me.ToolStripMenuItemHelpQuickSupportTeamViewer.Name = "ToolStripMenuItemHelpQuickSupportTeamViewer"
        resources.ApplyResources(Me.ToolStripMenuItemHelpQuickSupportTeamViewer, "ToolStripMenuItemHelpQuickSupportTeamViewer")
        '
        'ToolStripMenuItemHelpFeedback
        '
        Me.ToolStripMenuItemHelpFeedback.Name = "ToolStripMenuItemHelpFeedback"
        resources.ApplyResources(Me.ToolStripMenuItemHelpFeedback, "ToolStripMenuItemHelpFeedback")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripMenuItemHelpUpdate
        '
        Me.ToolStripMenuItemHelpUpdate.Name = "ToolStripMenuItemHelpUpdate"
        resources.ApplyResources(Me.ToolStripMenuItemHelpUpdate, "ToolStripMenuItemHelpUpdate")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripMenuItemHelpAbout
        '
        Me.ToolStripMenuItemHelpAbout.Name = "ToolStripMenuItemHelpAbout"
        resources.ApplyResources(Me.ToolStripMenuItemHelpAbout, "ToolStripMenuItemHelpAbout")
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panFooter)
        Me.Controls.Add(Me.panHeader)
        Me.Controls.Add(Me.MenuStripMain)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStripMain
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.panHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        Me.panFooter.ResumeLayout(False)
        Me.tlpFooter.ResumeLayout(False)
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panHeader As Panel
    Friend WithEvents panFooter As Panel
    Friend WithEvents tlpFooter As TableLayoutPanel
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdBack As Button
    Friend WithEvents cmdHome As Button
    Friend WithEvents TableLayoutPanelHeader As TableLayoutPanel
    Friend WithEvents lnkFlow As LinkLabel
    Friend WithEvents PrintDialogShippingPaper As PrintDialog
    Friend WithEvents MenuStripMain As MenuStrip
    Friend WithEvents ToolStripMenuItemFile As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemNewFile As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileNewShippingPaper As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpen As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpenShippingPaper As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileNewShippingPaperRoad As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileNewShippingPaperRail As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileNewShippingPaperSea As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileNewShippingPaperAir As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpenShippingPaperRoad As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpenShippingPaperRail As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpenShippingPaperSea As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileOpenShippingPaperAir As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelp As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelpOnline As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelpAbout As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelpQuickSupportTeamViewer As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItemHelpFeedback As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEdit As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditSettings As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHelpUpdate As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItemEditLicense As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItemFileUserLogout As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditChangePassword As ToolStripMenuItem
    Friend WithEvents LinkLabelWebsite As LinkLabel
    Friend WithEvents ToolStripMenuItemEditAddresses As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditTemplateText As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemToolsAdrCheck As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileImport As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFileImportXmlData As ToolStripMenuItem
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents ToolStripMenuItemFileImportCsvData As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditArticles As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditUsers As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEditTransportionRules As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemLimitsAndLabeling As ToolStripMenuItem
End Class
