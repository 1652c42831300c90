<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControlSettings = New System.Windows.Forms.TabControl()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelSettings = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonRemoveCustomLogo = New System.Windows.Forms.Button()
        Me.ButtonCustomLogo = New System.Windows.Forms.Button()
        Me.LabelCustomLogo = New System.Windows.Forms.Label()
        Me.ComboBoxGuiLanguage = New System.Windows.Forms.ComboBox()
        Me.LabelGuiLanguage = New System.Windows.Forms.Label()
        Me.CheckBoxPrintTotalGrossWeight = New System.Windows.Forms.CheckBox()
        Me.ButtonSetDefaultShipper = New System.Windows.Forms.Button()
        Me.TextBoxDefaultShipper = New System.Windows.Forms.TextBox()
        Me.LabelDefaultShipper = New System.Windows.Forms.Label()
        Me.CheckBoxShowAddPackingListItemSelection = New System.Windows.Forms.CheckBox()
        Me.LabelDefaultShippingPaperLayout = New System.Windows.Forms.Label()
        Me.CheckBoxUseExemptionQuantityRule = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseLimitedQuantityRule = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUseExceptedQuantityRule = New System.Windows.Forms.CheckBox()
        Me.LabelDangerousGoodRules = New System.Windows.Forms.Label()
        Me.LabelAnnualReportEndDate = New System.Windows.Forms.Label()
        Me.LabelAnnualReportStartDate = New System.Windows.Forms.Label()
        Me.DateTimePickerAnnualReportEnd = New System.Windows.Forms.DateTimePicker()
        Me.LabelAnnualReport = New System.Windows.Forms.Label()
        Me.ButtonExportAnnualReport = New System.Windows.Forms.Button()
        Me.CheckBoxShowAnnualReportRequest = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPrintArticleNumber = New System.Windows.Forms.CheckBox()
        Me.LabelViews = New System.Windows.Forms.Label()
        Me.LabelTitleUserSettings = New System.Windows.Forms.Label()
        Me.labelTitleAppSettings = New System.Windows.Forms.Label()
        Me.TextIODataPath = New TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO()
        Me.ButtonSetDataPath = New System.Windows.Forms.Button()
        Me.LabelDataPath = New System.Windows.Forms.Label()
        Me.ButtonSetContactPerson = New System.Windows.Forms.Button()
        Me.TextBoxContactPerson = New System.Windows.Forms.TextBox()
        Me.LabelContactPerson = New System.Windows.Forms.Label()
        Me.TextBoxOwnerAddress = New System.Windows.Forms.TextBox()
        Me.LabelOwnerAddress = New System.Windows.Forms.Label()
        Me.ButtonSetOwnerAddress = New System.Windows.Forms.Button()
        Me.DateTimePickerAnnualReportStart = New System.Windows.Forms.DateTimePicker()
        Me.ComboBoxDefaultShippingPaperLayoutRoad = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDefaultShippingPaperLayoutRail = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDefaultShippingPaperLayoutSea = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDefaultShippingPaperLayoutAir = New System.Windows.Forms.ComboBox()
        Me.PictureBoxCustomLogo = New System.Windows.Forms.PictureBox()
        Me.tapSupport = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelSupportMain = New System.Windows.Forms.TableLayoutPanel()
        Me.RichTextBoxSupport = New System.Windows.Forms.RichTextBox()
        Me.PanelSupportTop = New System.Windows.Forms.Panel()
        Me.lblTitleSupport = New System.Windows.Forms.Label()
        Me.tapTermsOfUse = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanelLicenseMain = New System.Windows.Forms.TableLayoutPanel()
        Me.grpTermsOfCondition = New System.Windows.Forms.GroupBox()
        Me.txtTermsOfConditions = New System.Windows.Forms.RichTextBox()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.TabControlSettings.SuspendLayout()
        Me.TabPageSettings.SuspendLayout()
        Me.TableLayoutPanelSettings.SuspendLayout()
        CType(Me.PictureBoxCustomLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tapSupport.SuspendLayout()
        Me.TableLayoutPanelSupportMain.SuspendLayout()
        Me.PanelSupportTop.SuspendLayout()
        Me.tapTermsOfUse.SuspendLayout()
        Me.TableLayoutPanelLicenseMain.SuspendLayout()
        Me.grpTermsOfCondition.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControlSettings
        '
        Me.TabControlSettings.Controls.Add(Me.TabPageSettings)
        Me.TabControlSettings.Controls.Add(Me.tapSupport)
        Me.TabControlSettings.Controls.Add(Me.tapTermsOfUse)
        Me.TabControlSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlSettings.Location = New System.Drawing.Point(8, 8)
        Me.TabControlSettings.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlSettings.Name = "TabControlSettings"
        Me.TabControlSettings.SelectedIndex = 0
        Me.TabControlSettings.Size = New System.Drawing.Size(904, 592)
        Me.TabControlSettings.TabIndex = 0
        '
        'TabPageSettings
        '
        Me.TabPageSettings.Controls.Add(Me.TableLayoutPanelSettings)
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPageSettings.Size = New System.Drawing.Size(896, 566)
        Me.TabPageSettings.TabIndex = 1
        Me.TabPageSettings.Text = "Einstellungen"
        Me.TabPageSettings.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelSettings
        '
        Me.TableLayoutPanelSettings.ColumnCount = 15
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonRemoveCustomLogo, 6, 15)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonCustomLogo, 6, 14)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelCustomLogo, 0, 14)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ComboBoxGuiLanguage, 9, 16)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelGuiLanguage, 8, 16)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxPrintTotalGrossWeight, 9, 3)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonSetDefaultShipper, 14, 5)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TextBoxDefaultShipper, 9, 5)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelDefaultShipper, 8, 5)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxShowAddPackingListItemSelection, 9, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelDefaultShippingPaperLayout, 8, 9)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxUseExemptionQuantityRule, 9, 15)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxUseLimitedQuantityRule, 9, 14)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxUseExceptedQuantityRule, 9, 13)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelDangerousGoodRules, 8, 13)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelAnnualReportEndDate, 3, 12)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelAnnualReportStartDate, 3, 11)
        Me.TableLayoutPanelSettings.Controls.Add(Me.DateTimePickerAnnualReportEnd, 1, 12)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelAnnualReport, 0, 11)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonExportAnnualReport, 1, 13)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxShowAnnualReportRequest, 9, 4)
        Me.TableLayoutPanelSettings.Controls.Add(Me.CheckBoxPrintArticleNumber, 9, 2)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelViews, 8, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelTitleUserSettings, 8, 0)
        Me.TableLayoutPanelSettings.Controls.Add(Me.labelTitleAppSettings, 0, 0)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TextIODataPath, 1, 10)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonSetDataPath, 6, 10)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelDataPath, 0, 10)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonSetContactPerson, 6, 6)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TextBoxContactPerson, 1, 6)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelContactPerson, 0, 6)
        Me.TableLayoutPanelSettings.Controls.Add(Me.TextBoxOwnerAddress, 1, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.LabelOwnerAddress, 0, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ButtonSetOwnerAddress, 6, 1)
        Me.TableLayoutPanelSettings.Controls.Add(Me.DateTimePickerAnnualReportStart, 1, 11)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ComboBoxDefaultShippingPaperLayoutRoad, 9, 9)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ComboBoxDefaultShippingPaperLayoutRail, 9, 10)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ComboBoxDefaultShippingPaperLayoutSea, 9, 11)
        Me.TableLayoutPanelSettings.Controls.Add(Me.ComboBoxDefaultShippingPaperLayoutAir, 9, 12)
        Me.TableLayoutPanelSettings.Controls.Add(Me.PictureBoxCustomLogo, 1, 14)
        Me.TableLayoutPanelSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSettings.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanelSettings.Name = "TableLayoutPanelSettings"
        Me.TableLayoutPanelSettings.RowCount = 18
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelSettings.Size = New System.Drawing.Size(880, 550)
        Me.TableLayoutPanelSettings.TabIndex = 0
        '
        'ButtonRemoveCustomLogo
        '
        Me.ButtonRemoveCustomLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRemoveCustomLogo.Image = My.Resources.Resources.X_Mark_18x18
        Me.ButtonRemoveCustomLogo.Location = New System.Drawing.Point(392, 428)
        Me.ButtonRemoveCustomLogo.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonRemoveCustomLogo.Name = "ButtonRemoveCustomLogo"
        Me.ButtonRemoveCustomLogo.Size = New System.Drawing.Size(26, 24)
        Me.ButtonRemoveCustomLogo.TabIndex = 41
        Me.ButtonRemoveCustomLogo.UseVisualStyleBackColor = True
        '
        'ButtonCustomLogo
        '
        Me.ButtonCustomLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCustomLogo.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonCustomLogo.Location = New System.Drawing.Point(392, 400)
        Me.ButtonCustomLogo.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonCustomLogo.Name = "ButtonCustomLogo"
        Me.ButtonCustomLogo.Size = New System.Drawing.Size(26, 24)
        Me.ButtonCustomLogo.TabIndex = 17
        Me.ButtonCustomLogo.UseVisualStyleBackColor = True
        '
        'LabelCustomLogo
        '
        Me.LabelCustomLogo.AutoSize = True
        Me.LabelCustomLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCustomLogo.Location = New System.Drawing.Point(3, 398)
        Me.LabelCustomLogo.Name = "LabelCustomLogo"
        Me.LabelCustomLogo.Size = New System.Drawing.Size(99, 28)
        Me.LabelCustomLogo.TabIndex = 16
        Me.LabelCustomLogo.Text = "Logo:"
        Me.LabelCustomLogo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxGuiLanguage
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ComboBoxGuiLanguage, 5)
        Me.ComboBoxGuiLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxGuiLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGuiLanguage.FormattingEnabled = True
        Me.ComboBoxGuiLanguage.Items.AddRange(New Object() {"Deutsch", "English", "Français", "Italiano"})
        Me.ComboBoxGuiLanguage.Location = New System.Drawing.Point(568, 457)
        Me.ComboBoxGuiLanguage.Name = "ComboBoxGuiLanguage"
        Me.ComboBoxGuiLanguage.Size = New System.Drawing.Size(279, 21)
        Me.ComboBoxGuiLanguage.TabIndex = 0
        Me.ComboBoxGuiLanguage.Tag = "3"
        '
        'LabelGuiLanguage
        '
        Me.LabelGuiLanguage.AutoSize = True
        Me.LabelGuiLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGuiLanguage.Location = New System.Drawing.Point(453, 454)
        Me.LabelGuiLanguage.Name = "LabelGuiLanguage"
        Me.LabelGuiLanguage.Size = New System.Drawing.Size(109, 28)
        Me.LabelGuiLanguage.TabIndex = 37
        Me.LabelGuiLanguage.Text = "Sprache:"
        Me.LabelGuiLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxPrintTotalGrossWeight
        '
        Me.CheckBoxPrintTotalGrossWeight.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxPrintTotalGrossWeight, 5)
        Me.CheckBoxPrintTotalGrossWeight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxPrintTotalGrossWeight.Location = New System.Drawing.Point(568, 93)
        Me.CheckBoxPrintTotalGrossWeight.Name = "CheckBoxPrintTotalGrossWeight"
        Me.CheckBoxPrintTotalGrossWeight.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxPrintTotalGrossWeight.TabIndex = 22
        Me.CheckBoxPrintTotalGrossWeight.Text = "Total brutto andrucken, falls vorhanden/zulässig"
        Me.CheckBoxPrintTotalGrossWeight.UseVisualStyleBackColor = True
        '
        'ButtonSetDefaultShipper
        '
        Me.ButtonSetDefaultShipper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetDefaultShipper.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonSetDefaultShipper.Location = New System.Drawing.Point(852, 148)
        Me.ButtonSetDefaultShipper.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSetDefaultShipper.Name = "ButtonSetDefaultShipper"
        Me.ButtonSetDefaultShipper.Size = New System.Drawing.Size(26, 24)
        Me.ButtonSetDefaultShipper.TabIndex = 27
        Me.ButtonSetDefaultShipper.UseVisualStyleBackColor = True
        '
        'TextBoxDefaultShipper
        '
        Me.TextBoxDefaultShipper.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.TextBoxDefaultShipper, 5)
        Me.TextBoxDefaultShipper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxDefaultShipper.Location = New System.Drawing.Point(568, 149)
        Me.TextBoxDefaultShipper.Multiline = True
        Me.TextBoxDefaultShipper.Name = "TextBoxDefaultShipper"
        Me.TextBoxDefaultShipper.ReadOnly = True
        Me.TableLayoutPanelSettings.SetRowSpan(Me.TextBoxDefaultShipper, 4)
        Me.TextBoxDefaultShipper.Size = New System.Drawing.Size(279, 106)
        Me.TextBoxDefaultShipper.TabIndex = 26
        Me.TextBoxDefaultShipper.TabStop = False
        '
        'LabelDefaultShipper
        '
        Me.LabelDefaultShipper.AutoSize = True
        Me.LabelDefaultShipper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDefaultShipper.Location = New System.Drawing.Point(453, 146)
        Me.LabelDefaultShipper.Name = "LabelDefaultShipper"
        Me.LabelDefaultShipper.Size = New System.Drawing.Size(109, 28)
        Me.LabelDefaultShipper.TabIndex = 25
        Me.LabelDefaultShipper.Text = "Standard Absender:"
        Me.LabelDefaultShipper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxShowAddPackingListItemSelection
        '
        Me.CheckBoxShowAddPackingListItemSelection.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxShowAddPackingListItemSelection, 5)
        Me.CheckBoxShowAddPackingListItemSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxShowAddPackingListItemSelection.Location = New System.Drawing.Point(568, 37)
        Me.CheckBoxShowAddPackingListItemSelection.Name = "CheckBoxShowAddPackingListItemSelection"
        Me.CheckBoxShowAddPackingListItemSelection.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxShowAddPackingListItemSelection.TabIndex = 20
        Me.CheckBoxShowAddPackingListItemSelection.Text = "Zeige Auswahl-Dialog für Packlisteneinträge"
        Me.CheckBoxShowAddPackingListItemSelection.UseVisualStyleBackColor = True
        '
        'LabelDefaultShippingPaperLayout
        '
        Me.LabelDefaultShippingPaperLayout.AutoSize = True
        Me.LabelDefaultShippingPaperLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDefaultShippingPaperLayout.Location = New System.Drawing.Point(453, 258)
        Me.LabelDefaultShippingPaperLayout.Name = "LabelDefaultShippingPaperLayout"
        Me.LabelDefaultShippingPaperLayout.Size = New System.Drawing.Size(109, 28)
        Me.LabelDefaultShippingPaperLayout.TabIndex = 28
        Me.LabelDefaultShippingPaperLayout.Text = "Standard Layout:"
        Me.LabelDefaultShippingPaperLayout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxUseExemptionQuantityRule
        '
        Me.CheckBoxUseExemptionQuantityRule.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxUseExemptionQuantityRule, 5)
        Me.CheckBoxUseExemptionQuantityRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxUseExemptionQuantityRule.Location = New System.Drawing.Point(568, 429)
        Me.CheckBoxUseExemptionQuantityRule.Name = "CheckBoxUseExemptionQuantityRule"
        Me.CheckBoxUseExemptionQuantityRule.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxUseExemptionQuantityRule.TabIndex = 36
        Me.CheckBoxUseExemptionQuantityRule.Text = "Freistellung nach ADR 1.1.3.6 anwenden"
        Me.CheckBoxUseExemptionQuantityRule.UseVisualStyleBackColor = True
        '
        'CheckBoxUseLimitedQuantityRule
        '
        Me.CheckBoxUseLimitedQuantityRule.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxUseLimitedQuantityRule, 5)
        Me.CheckBoxUseLimitedQuantityRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxUseLimitedQuantityRule.Location = New System.Drawing.Point(568, 401)
        Me.CheckBoxUseLimitedQuantityRule.Name = "CheckBoxUseLimitedQuantityRule"
        Me.CheckBoxUseLimitedQuantityRule.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxUseLimitedQuantityRule.TabIndex = 35
        Me.CheckBoxUseLimitedQuantityRule.Text = "Begrenzte Mengen (LQ) ermöglichen"
        Me.CheckBoxUseLimitedQuantityRule.UseVisualStyleBackColor = True
        '
        'CheckBoxUseExceptedQuantityRule
        '
        Me.CheckBoxUseExceptedQuantityRule.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxUseExceptedQuantityRule, 5)
        Me.CheckBoxUseExceptedQuantityRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxUseExceptedQuantityRule.Location = New System.Drawing.Point(568, 373)
        Me.CheckBoxUseExceptedQuantityRule.Name = "CheckBoxUseExceptedQuantityRule"
        Me.CheckBoxUseExceptedQuantityRule.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxUseExceptedQuantityRule.TabIndex = 34
        Me.CheckBoxUseExceptedQuantityRule.Text = "Freigestellte Mengen (EQ) ermöglichen (nur See)"
        Me.CheckBoxUseExceptedQuantityRule.UseVisualStyleBackColor = True
        '
        'LabelDangerousGoodRules
        '
        Me.LabelDangerousGoodRules.AutoSize = True
        Me.LabelDangerousGoodRules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDangerousGoodRules.Location = New System.Drawing.Point(453, 370)
        Me.LabelDangerousGoodRules.Name = "LabelDangerousGoodRules"
        Me.LabelDangerousGoodRules.Size = New System.Drawing.Size(109, 28)
        Me.LabelDangerousGoodRules.TabIndex = 33
        Me.LabelDangerousGoodRules.Text = "Gefahrgut-Regeln:"
        Me.LabelDangerousGoodRules.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAnnualReportEndDate
        '
        Me.LabelAnnualReportEndDate.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.LabelAnnualReportEndDate, 3)
        Me.LabelAnnualReportEndDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelAnnualReportEndDate.Location = New System.Drawing.Point(228, 342)
        Me.LabelAnnualReportEndDate.Name = "LabelAnnualReportEndDate"
        Me.LabelAnnualReportEndDate.Size = New System.Drawing.Size(159, 28)
        Me.LabelAnnualReportEndDate.TabIndex = 14
        Me.LabelAnnualReportEndDate.Text = "als Enddatum"
        Me.LabelAnnualReportEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelAnnualReportStartDate
        '
        Me.LabelAnnualReportStartDate.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.LabelAnnualReportStartDate, 3)
        Me.LabelAnnualReportStartDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelAnnualReportStartDate.Location = New System.Drawing.Point(228, 314)
        Me.LabelAnnualReportStartDate.Name = "LabelAnnualReportStartDate"
        Me.LabelAnnualReportStartDate.Size = New System.Drawing.Size(159, 28)
        Me.LabelAnnualReportStartDate.TabIndex = 12
        Me.LabelAnnualReportStartDate.Text = "als Startdatum"
        Me.LabelAnnualReportStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePickerAnnualReportEnd
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.DateTimePickerAnnualReportEnd, 2)
        Me.DateTimePickerAnnualReportEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePickerAnnualReportEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerAnnualReportEnd.Location = New System.Drawing.Point(108, 345)
        Me.DateTimePickerAnnualReportEnd.Name = "DateTimePickerAnnualReportEnd"
        Me.DateTimePickerAnnualReportEnd.Size = New System.Drawing.Size(114, 22)
        Me.DateTimePickerAnnualReportEnd.TabIndex = 13
        '
        'LabelAnnualReport
        '
        Me.LabelAnnualReport.AutoSize = True
        Me.LabelAnnualReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelAnnualReport.Location = New System.Drawing.Point(3, 314)
        Me.LabelAnnualReport.Name = "LabelAnnualReport"
        Me.LabelAnnualReport.Size = New System.Drawing.Size(99, 28)
        Me.LabelAnnualReport.TabIndex = 10
        Me.LabelAnnualReport.Text = "Umschlagszahlen:"
        Me.LabelAnnualReport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonExportAnnualReport
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ButtonExportAnnualReport, 3)
        Me.ButtonExportAnnualReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonExportAnnualReport.Location = New System.Drawing.Point(107, 372)
        Me.ButtonExportAnnualReport.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonExportAnnualReport.Name = "ButtonExportAnnualReport"
        Me.ButtonExportAnnualReport.Size = New System.Drawing.Size(176, 24)
        Me.ButtonExportAnnualReport.TabIndex = 15
        Me.ButtonExportAnnualReport.Text = "Als CSV-Datei exportieren..."
        Me.ButtonExportAnnualReport.UseVisualStyleBackColor = True
        '
        'CheckBoxShowAnnualReportRequest
        '
        Me.CheckBoxShowAnnualReportRequest.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxShowAnnualReportRequest, 5)
        Me.CheckBoxShowAnnualReportRequest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxShowAnnualReportRequest.Location = New System.Drawing.Point(568, 121)
        Me.CheckBoxShowAnnualReportRequest.Name = "CheckBoxShowAnnualReportRequest"
        Me.CheckBoxShowAnnualReportRequest.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxShowAnnualReportRequest.TabIndex = 23
        Me.CheckBoxShowAnnualReportRequest.Text = "Meldung für Jahresumschlagszahlen vor Druck"
        Me.CheckBoxShowAnnualReportRequest.UseVisualStyleBackColor = True
        '
        'CheckBoxPrintArticleNumber
        '
        Me.CheckBoxPrintArticleNumber.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.CheckBoxPrintArticleNumber, 5)
        Me.CheckBoxPrintArticleNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxPrintArticleNumber.Location = New System.Drawing.Point(568, 65)
        Me.CheckBoxPrintArticleNumber.Name = "CheckBoxPrintArticleNumber"
        Me.CheckBoxPrintArticleNumber.Size = New System.Drawing.Size(279, 22)
        Me.CheckBoxPrintArticleNumber.TabIndex = 21
        Me.CheckBoxPrintArticleNumber.Text = "Artikel-Nr. andrucken, falls vorhanden/zulässig"
        Me.CheckBoxPrintArticleNumber.UseVisualStyleBackColor = True
        '
        'LabelViews
        '
        Me.LabelViews.AutoSize = True
        Me.LabelViews.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelViews.Location = New System.Drawing.Point(453, 34)
        Me.LabelViews.Name = "LabelViews"
        Me.LabelViews.Size = New System.Drawing.Size(109, 28)
        Me.LabelViews.TabIndex = 19
        Me.LabelViews.Text = "Ansicht:"
        Me.LabelViews.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTitleUserSettings
        '
        Me.LabelTitleUserSettings.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.LabelTitleUserSettings, 7)
        Me.LabelTitleUserSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitleUserSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitleUserSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitleUserSettings.Location = New System.Drawing.Point(453, 0)
        Me.LabelTitleUserSettings.Name = "LabelTitleUserSettings"
        Me.LabelTitleUserSettings.Size = New System.Drawing.Size(424, 34)
        Me.LabelTitleUserSettings.TabIndex = 18
        Me.LabelTitleUserSettings.Text = "Benutzereinstellungen"
        Me.LabelTitleUserSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelTitleAppSettings
        '
        Me.labelTitleAppSettings.AutoSize = True
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.labelTitleAppSettings, 7)
        Me.labelTitleAppSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labelTitleAppSettings.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.labelTitleAppSettings.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.labelTitleAppSettings.Location = New System.Drawing.Point(3, 0)
        Me.labelTitleAppSettings.Name = "labelTitleAppSettings"
        Me.labelTitleAppSettings.Size = New System.Drawing.Size(414, 34)
        Me.labelTitleAppSettings.TabIndex = 0
        Me.labelTitleAppSettings.Text = "Anwendungseinstellungen"
        Me.labelTitleAppSettings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextIODataPath
        '
        Me.TextIODataPath.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.TextIODataPath.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.TextIODataPath, 5)
        Me.TextIODataPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextIODataPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextIODataPath.HelpText = ""
        Me.TextIODataPath.InvalidInput = False
        Me.TextIODataPath.IsMandatoryField = False
        Me.TextIODataPath.Location = New System.Drawing.Point(108, 289)
        Me.TextIODataPath.MaxLength = 32767
        Me.TextIODataPath.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.TextIODataPath.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.TextIODataPath.Multiline = False
        Me.TextIODataPath.Name = "TextIODataPath"
        Me.TextIODataPath.Number = New Decimal(New Integer() {0, 0, 0, 0})
        Me.TextIODataPath.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextIODataPath.ReadOnly = True
        Me.TextIODataPath.Size = New System.Drawing.Size(279, 22)
        Me.TextIODataPath.TabIndex = 8
        Me.TextIODataPath.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TextIODataPath.Value = ""
        '
        'ButtonSetDataPath
        '
        Me.ButtonSetDataPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetDataPath.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonSetDataPath.Location = New System.Drawing.Point(392, 288)
        Me.ButtonSetDataPath.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSetDataPath.Name = "ButtonSetDataPath"
        Me.ButtonSetDataPath.Size = New System.Drawing.Size(26, 24)
        Me.ButtonSetDataPath.TabIndex = 9
        Me.ButtonSetDataPath.UseVisualStyleBackColor = True
        '
        'LabelDataPath
        '
        Me.LabelDataPath.AutoSize = True
        Me.LabelDataPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelDataPath.Location = New System.Drawing.Point(3, 286)
        Me.LabelDataPath.Name = "LabelDataPath"
        Me.LabelDataPath.Size = New System.Drawing.Size(99, 28)
        Me.LabelDataPath.TabIndex = 7
        Me.LabelDataPath.Text = "Datenspeicherort:"
        Me.LabelDataPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSetContactPerson
        '
        Me.ButtonSetContactPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetContactPerson.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonSetContactPerson.Location = New System.Drawing.Point(392, 176)
        Me.ButtonSetContactPerson.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSetContactPerson.Name = "ButtonSetContactPerson"
        Me.ButtonSetContactPerson.Size = New System.Drawing.Size(26, 24)
        Me.ButtonSetContactPerson.TabIndex = 6
        Me.ButtonSetContactPerson.UseVisualStyleBackColor = True
        '
        'TextBoxContactPerson
        '
        Me.TextBoxContactPerson.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.TextBoxContactPerson, 5)
        Me.TextBoxContactPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxContactPerson.Location = New System.Drawing.Point(108, 177)
        Me.TextBoxContactPerson.Multiline = True
        Me.TextBoxContactPerson.Name = "TextBoxContactPerson"
        Me.TextBoxContactPerson.ReadOnly = True
        Me.TableLayoutPanelSettings.SetRowSpan(Me.TextBoxContactPerson, 4)
        Me.TextBoxContactPerson.Size = New System.Drawing.Size(279, 106)
        Me.TextBoxContactPerson.TabIndex = 5
        Me.TextBoxContactPerson.TabStop = False
        '
        'LabelContactPerson
        '
        Me.LabelContactPerson.AutoSize = True
        Me.LabelContactPerson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelContactPerson.Location = New System.Drawing.Point(3, 174)
        Me.LabelContactPerson.Name = "LabelContactPerson"
        Me.LabelContactPerson.Size = New System.Drawing.Size(99, 28)
        Me.LabelContactPerson.TabIndex = 4
        Me.LabelContactPerson.Text = "Kontaktperson:"
        Me.LabelContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxOwnerAddress
        '
        Me.TextBoxOwnerAddress.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.TextBoxOwnerAddress, 5)
        Me.TextBoxOwnerAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxOwnerAddress.Location = New System.Drawing.Point(108, 37)
        Me.TextBoxOwnerAddress.Multiline = True
        Me.TextBoxOwnerAddress.Name = "TextBoxOwnerAddress"
        Me.TextBoxOwnerAddress.ReadOnly = True
        Me.TableLayoutPanelSettings.SetRowSpan(Me.TextBoxOwnerAddress, 5)
        Me.TextBoxOwnerAddress.Size = New System.Drawing.Size(279, 134)
        Me.TextBoxOwnerAddress.TabIndex = 2
        Me.TextBoxOwnerAddress.TabStop = False
        '
        'LabelOwnerAddress
        '
        Me.LabelOwnerAddress.AutoSize = True
        Me.LabelOwnerAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelOwnerAddress.Location = New System.Drawing.Point(3, 34)
        Me.LabelOwnerAddress.Name = "LabelOwnerAddress"
        Me.LabelOwnerAddress.Size = New System.Drawing.Size(99, 28)
        Me.LabelOwnerAddress.TabIndex = 1
        Me.LabelOwnerAddress.Text = "Linzenzbesitzer:"
        Me.LabelOwnerAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonSetOwnerAddress
        '
        Me.ButtonSetOwnerAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetOwnerAddress.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonSetOwnerAddress.Location = New System.Drawing.Point(392, 36)
        Me.ButtonSetOwnerAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonSetOwnerAddress.Name = "ButtonSetOwnerAddress"
        Me.ButtonSetOwnerAddress.Size = New System.Drawing.Size(26, 24)
        Me.ButtonSetOwnerAddress.TabIndex = 3
        Me.ButtonSetOwnerAddress.UseVisualStyleBackColor = True
        '
        'DateTimePickerAnnualReportStart
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.DateTimePickerAnnualReportStart, 2)
        Me.DateTimePickerAnnualReportStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateTimePickerAnnualReportStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerAnnualReportStart.Location = New System.Drawing.Point(108, 317)
        Me.DateTimePickerAnnualReportStart.Name = "DateTimePickerAnnualReportStart"
        Me.DateTimePickerAnnualReportStart.Size = New System.Drawing.Size(114, 22)
        Me.DateTimePickerAnnualReportStart.TabIndex = 11
        '
        'ComboBoxDefaultShippingPaperLayoutRoad
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ComboBoxDefaultShippingPaperLayoutRoad, 5)
        Me.ComboBoxDefaultShippingPaperLayoutRoad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxDefaultShippingPaperLayoutRoad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultShippingPaperLayoutRoad.FormattingEnabled = True
        Me.ComboBoxDefaultShippingPaperLayoutRoad.Location = New System.Drawing.Point(568, 261)
        Me.ComboBoxDefaultShippingPaperLayoutRoad.Name = "ComboBoxDefaultShippingPaperLayoutRoad"
        Me.ComboBoxDefaultShippingPaperLayoutRoad.Size = New System.Drawing.Size(279, 21)
        Me.ComboBoxDefaultShippingPaperLayoutRoad.TabIndex = 29
        Me.ComboBoxDefaultShippingPaperLayoutRoad.Tag = "0"
        '
        'ComboBoxDefaultShippingPaperLayoutRail
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ComboBoxDefaultShippingPaperLayoutRail, 5)
        Me.ComboBoxDefaultShippingPaperLayoutRail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxDefaultShippingPaperLayoutRail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultShippingPaperLayoutRail.FormattingEnabled = True
        Me.ComboBoxDefaultShippingPaperLayoutRail.Location = New System.Drawing.Point(568, 289)
        Me.ComboBoxDefaultShippingPaperLayoutRail.Name = "ComboBoxDefaultShippingPaperLayoutRail"
        Me.ComboBoxDefaultShippingPaperLayoutRail.Size = New System.Drawing.Size(279, 21)
        Me.ComboBoxDefaultShippingPaperLayoutRail.TabIndex = 30
        Me.ComboBoxDefaultShippingPaperLayoutRail.Tag = "1"
        '
        'ComboBoxDefaultShippingPaperLayoutSea
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ComboBoxDefaultShippingPaperLayoutSea, 5)
        Me.ComboBoxDefaultShippingPaperLayoutSea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxDefaultShippingPaperLayoutSea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultShippingPaperLayoutSea.FormattingEnabled = True
        Me.ComboBoxDefaultShippingPaperLayoutSea.Location = New System.Drawing.Point(568, 317)
        Me.ComboBoxDefaultShippingPaperLayoutSea.Name = "ComboBoxDefaultShippingPaperLayoutSea"
        Me.ComboBoxDefaultShippingPaperLayoutSea.Size = New System.Drawing.Size(279, 21)
        Me.ComboBoxDefaultShippingPaperLayoutSea.TabIndex = 31
        Me.ComboBoxDefaultShippingPaperLayoutSea.Tag = "2"
        '
        'ComboBoxDefaultShippingPaperLayoutAir
        '
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.ComboBoxDefaultShippingPaperLayoutAir, 5)
        Me.ComboBoxDefaultShippingPaperLayoutAir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBoxDefaultShippingPaperLayoutAir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDefaultShippingPaperLayoutAir.FormattingEnabled = True
        Me.ComboBoxDefaultShippingPaperLayoutAir.Location = New System.Drawing.Point(568, 345)
        Me.ComboBoxDefaultShippingPaperLayoutAir.Name = "ComboBoxDefaultShippingPaperLayoutAir"
        Me.ComboBoxDefaultShippingPaperLayoutAir.Size = New System.Drawing.Size(279, 21)
        Me.ComboBoxDefaultShippingPaperLayoutAir.TabIndex = 32
        Me.ComboBoxDefaultShippingPaperLayoutAir.Tag = "3"
        '
        'PictureBoxCustomLogo
        '
        Me.PictureBoxCustomLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelSettings.SetColumnSpan(Me.PictureBoxCustomLogo, 5)
        Me.PictureBoxCustomLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxCustomLogo.Location = New System.Drawing.Point(108, 401)
        Me.PictureBoxCustomLogo.Name = "PictureBoxCustomLogo"
        Me.TableLayoutPanelSettings.SetRowSpan(Me.PictureBoxCustomLogo, 3)
        Me.PictureBoxCustomLogo.Size = New System.Drawing.Size(279, 78)
        Me.PictureBoxCustomLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxCustomLogo.TabIndex = 40
        Me.PictureBoxCustomLogo.TabStop = False
        '
        'tapSupport
        '
        Me.tapSupport.Controls.Add(Me.TableLayoutPanelSupportMain)
        Me.tapSupport.Location = New System.Drawing.Point(4, 22)
        Me.tapSupport.Name = "tapSupport"
        Me.tapSupport.Padding = New System.Windows.Forms.Padding(3)
        Me.tapSupport.Size = New System.Drawing.Size(896, 566)
        Me.tapSupport.TabIndex = 3
        Me.tapSupport.Text = "Support"
        Me.tapSupport.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelSupportMain
        '
        Me.TableLayoutPanelSupportMain.ColumnCount = 1
        Me.TableLayoutPanelSupportMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSupportMain.Controls.Add(Me.RichTextBoxSupport, 0, 2)
        Me.TableLayoutPanelSupportMain.Controls.Add(Me.PanelSupportTop, 0, 1)
        Me.TableLayoutPanelSupportMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSupportMain.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelSupportMain.Name = "TableLayoutPanelSupportMain"
        Me.TableLayoutPanelSupportMain.RowCount = 3
        Me.TableLayoutPanelSupportMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelSupportMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelSupportMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSupportMain.Size = New System.Drawing.Size(890, 560)
        Me.TableLayoutPanelSupportMain.TabIndex = 2
        '
        'RichTextBoxSupport
        '
        Me.RichTextBoxSupport.BackColor = System.Drawing.Color.White
        Me.RichTextBoxSupport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxSupport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxSupport.Location = New System.Drawing.Point(3, 45)
        Me.RichTextBoxSupport.Name = "RichTextBoxSupport"
        Me.RichTextBoxSupport.Size = New System.Drawing.Size(884, 512)
        Me.RichTextBoxSupport.TabIndex = 3
        Me.RichTextBoxSupport.Text = ""
        '
        'PanelSupportTop
        '
        Me.PanelSupportTop.Controls.Add(Me.lblTitleSupport)
        Me.PanelSupportTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSupportTop.Location = New System.Drawing.Point(0, 8)
        Me.PanelSupportTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSupportTop.Name = "PanelSupportTop"
        Me.PanelSupportTop.Size = New System.Drawing.Size(890, 34)
        Me.PanelSupportTop.TabIndex = 2
        '
        'lblTitleSupport
        '
        Me.lblTitleSupport.AutoSize = True
        Me.lblTitleSupport.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitleSupport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitleSupport.Location = New System.Drawing.Point(3, 9)
        Me.lblTitleSupport.Name = "lblTitleSupport"
        Me.lblTitleSupport.Size = New System.Drawing.Size(186, 16)
        Me.lblTitleSupport.TabIndex = 2
        Me.lblTitleSupport.Text = "Support (Kontaktadressen)"
        '
        'tapTermsOfUse
        '
        Me.tapTermsOfUse.Controls.Add(Me.TableLayoutPanelLicenseMain)
        Me.tapTermsOfUse.Location = New System.Drawing.Point(4, 22)
        Me.tapTermsOfUse.Name = "tapTermsOfUse"
        Me.tapTermsOfUse.Padding = New System.Windows.Forms.Padding(3)
        Me.tapTermsOfUse.Size = New System.Drawing.Size(896, 566)
        Me.tapTermsOfUse.TabIndex = 2
        Me.tapTermsOfUse.Text = "Nutzungsbedingungen"
        Me.tapTermsOfUse.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLicenseMain
        '
        Me.TableLayoutPanelLicenseMain.ColumnCount = 1
        Me.TableLayoutPanelLicenseMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLicenseMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLicenseMain.Controls.Add(Me.grpTermsOfCondition, 0, 1)
        Me.TableLayoutPanelLicenseMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLicenseMain.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelLicenseMain.Name = "TableLayoutPanelLicenseMain"
        Me.TableLayoutPanelLicenseMain.RowCount = 3
        Me.TableLayoutPanelLicenseMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelLicenseMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLicenseMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelLicenseMain.Size = New System.Drawing.Size(890, 560)
        Me.TableLayoutPanelLicenseMain.TabIndex = 2
        '
        'grpTermsOfCondition
        '
        Me.grpTermsOfCondition.Controls.Add(Me.txtTermsOfConditions)
        Me.grpTermsOfCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpTermsOfCondition.Location = New System.Drawing.Point(3, 11)
        Me.grpTermsOfCondition.Name = "grpTermsOfCondition"
        Me.grpTermsOfCondition.Size = New System.Drawing.Size(884, 538)
        Me.grpTermsOfCondition.TabIndex = 2
        Me.grpTermsOfCondition.TabStop = False
        Me.grpTermsOfCondition.Text = "Nutzungsbedingungen"
        '
        'txtTermsOfConditions
        '
        Me.txtTermsOfConditions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTermsOfConditions.Location = New System.Drawing.Point(3, 18)
        Me.txtTermsOfConditions.Name = "txtTermsOfConditions"
        Me.txtTermsOfConditions.Size = New System.Drawing.Size(878, 517)
        Me.txtTermsOfConditions.TabIndex = 0
        Me.txtTermsOfConditions.TabStop = False
        Me.txtTermsOfConditions.Text = resources.GetString("txtTermsOfConditions.Text")
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(920, 608)
        Me.Controls.Add(Me.TabControlSettings)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(920, 580)
        Me.Name = "frmSettings"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Einstellungen"
        Me.TabControlSettings.ResumeLayout(False)
        Me.TabPageSettings.ResumeLayout(False)
        Me.TableLayoutPanelSettings.ResumeLayout(False)
        Me.TableLayoutPanelSettings.PerformLayout()
        CType(Me.PictureBoxCustomLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tapSupport.ResumeLayout(False)
        Me.TableLayoutPanelSupportMain.ResumeLayout(False)
        Me.PanelSupportTop.ResumeLayout(False)
        Me.PanelSupportTop.PerformLayout()
        Me.tapTermsOfUse.ResumeLayout(False)
        Me.TableLayoutPanelLicenseMain.ResumeLayout(False)
        Me.grpTermsOfCondition.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents FolderBrowserDialog As FolderBrowserDialog
    Friend WithEvents TabControlSettings As TabControl
    Friend WithEvents TabPageSettings As TabPage
    Friend WithEvents tapTermsOfUse As TabPage
    Friend WithEvents TableLayoutPanelLicenseMain As TableLayoutPanel
    Friend WithEvents grpTermsOfCondition As GroupBox
    Friend WithEvents txtTermsOfConditions As RichTextBox
    Friend WithEvents tapSupport As TabPage
    Friend WithEvents TableLayoutPanelSupportMain As TableLayoutPanel
    Friend WithEvents RichTextBoxSupport As RichTextBox
    Friend WithEvents PanelSupportTop As Panel
    Friend WithEvents lblTitleSupport As Label
    Friend WithEvents TableLayoutPanelSettings As TableLayoutPanel
    Friend WithEvents SaveFileDialog As SaveFileDialog
    Friend WithEvents LabelOwnerAddress As Label
    Friend WithEvents ButtonSetOwnerAddress As Button
    Private WithEvents TextBoxOwnerAddress As TextBox
    Friend WithEvents ButtonSetContactPerson As Button
    Private WithEvents TextBoxContactPerson As TextBox
    Friend WithEvents LabelContactPerson As Label
    Private WithEvents TextIODataPath As TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO
    Friend WithEvents ButtonSetDataPath As Button
    Friend WithEvents LabelDataPath As Label
    Private WithEvents labelTitleAppSettings As Label
    Private WithEvents LabelTitleUserSettings As Label
    Friend WithEvents LabelViews As Label
    Friend WithEvents CheckBoxPrintArticleNumber As CheckBox
    Friend WithEvents LabelAnnualReport As Label
    Friend WithEvents ButtonExportAnnualReport As Button
    Friend WithEvents CheckBoxShowAnnualReportRequest As CheckBox
    Friend WithEvents LabelAnnualReportEndDate As Label
    Friend WithEvents LabelAnnualReportStartDate As Label
    Friend WithEvents DateTimePickerAnnualReportEnd As DateTimePicker
    Friend WithEvents DateTimePickerAnnualReportStart As DateTimePicker
    Friend WithEvents LabelDangerousGoodRules As Label
    Friend WithEvents CheckBoxUseExemptionQuantityRule As CheckBox
    Friend WithEvents CheckBoxUseLimitedQuantityRule As CheckBox
    Friend WithEvents CheckBoxUseExceptedQuantityRule As CheckBox
    Friend WithEvents LabelDefaultShippingPaperLayout As Label
    Friend WithEvents ComboBoxDefaultShippingPaperLayoutRoad As ComboBox
    Friend WithEvents ComboBoxDefaultShippingPaperLayoutRail As ComboBox
    Friend WithEvents ComboBoxDefaultShippingPaperLayoutSea As ComboBox
    Friend WithEvents ComboBoxDefaultShippingPaperLayoutAir As ComboBox
    Friend WithEvents CheckBoxShowAddPackingListItemSelection As CheckBox
    Friend WithEvents ButtonSetDefaultShipper As Button
    Private WithEvents TextBoxDefaultShipper As TextBox
    Friend WithEvents LabelDefaultShipper As Label
    Friend WithEvents CheckBoxPrintTotalGrossWeight As CheckBox
    Friend WithEvents ComboBoxGuiLanguage As ComboBox
    Friend WithEvents LabelGuiLanguage As Label
    Friend WithEvents ButtonCustomLogo As Button
    Friend WithEvents LabelCustomLogo As Label
    Friend WithEvents PictureBoxCustomLogo As PictureBox
    Friend WithEvents ButtonRemoveCustomLogo As Button
End Class
