<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayout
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.panLayoutTop = New System.Windows.Forms.Panel()
        Me.lblPreview = New System.Windows.Forms.Label()
        Me.panShippingPaperTop = New System.Windows.Forms.Panel()
        Me.cmdCopyShippingPaper = New System.Windows.Forms.Button()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.LabelTitleShippingPaper = New System.Windows.Forms.Label()
        Me.panShippingPaperMain = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelControls = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxIsMultimodalShipment = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDeliverySale = New System.Windows.Forms.CheckBox()
        Me.TextBoxConsignee = New System.Windows.Forms.TextBox()
        Me.panConsigneeTop = New System.Windows.Forms.Panel()
        Me.cmdAdressBookConsignee = New System.Windows.Forms.Button()
        Me.cmdBlankConsignee = New System.Windows.Forms.Button()
        Me.LabelTitleConsignee = New System.Windows.Forms.Label()
        Me.TextBoxShipper = New System.Windows.Forms.TextBox()
        Me.panShipperTop = New System.Windows.Forms.Panel()
        Me.cmdAdressBookShipper = New System.Windows.Forms.Button()
        Me.cmdBlankShipper = New System.Windows.Forms.Button()
        Me.LabelTitleShipper = New System.Windows.Forms.Label()
        Me.textBoxShippingPaperLayoutDescription = New System.Windows.Forms.TextBox()
        Me.labelShippingPaperLayoutDescription = New System.Windows.Forms.Label()
        Me.comboBoxShippingPaperLayout = New System.Windows.Forms.ComboBox()
        Me.labelShippingPaperLayout = New System.Windows.Forms.Label()
        Me.textBoxShippingPaperDescription = New System.Windows.Forms.TextBox()
        Me.textIOShippingPaperName = New TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO()
        Me.labelShippingPaperDescription = New System.Windows.Forms.Label()
        Me.labelShippingPaperName = New System.Windows.Forms.Label()
        Me.LinkLabelCountryNames = New System.Windows.Forms.LinkLabel()
        Me.panLayoutMain = New System.Windows.Forms.Panel()
        Me.panLayoutPreview = New System.Windows.Forms.Panel()
        Me.PictureBoxShippingPaperPreview = New System.Windows.Forms.PictureBox()
        Me.tlpMain.SuspendLayout()
        Me.panLayoutTop.SuspendLayout()
        Me.panShippingPaperTop.SuspendLayout()
        Me.panShippingPaperMain.SuspendLayout()
        Me.TableLayoutPanelControls.SuspendLayout()
        Me.panConsigneeTop.SuspendLayout()
        Me.panShipperTop.SuspendLayout()
        Me.panLayoutMain.SuspendLayout()
        Me.panLayoutPreview.SuspendLayout()
        CType(Me.PictureBoxShippingPaperPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.panLayoutTop, 3, 1)
        Me.tlpMain.Controls.Add(Me.panShippingPaperTop, 1, 1)
        Me.tlpMain.Controls.Add(Me.panShippingPaperMain, 1, 2)
        Me.tlpMain.Controls.Add(Me.panLayoutMain, 3, 2)
        Me.tlpMain.Name = "tlpMain"
        '
        'panLayoutTop
        '
        Me.panLayoutTop.Controls.Add(Me.lblPreview)
        resources.ApplyResources(Me.panLayoutTop, "panLayoutTop")
        Me.panLayoutTop.Name = "panLayoutTop"
        '
        'lblPreview
        '
        resources.ApplyResources(Me.lblPreview, "lblPreview")
        Me.lblPreview.Name = "lblPreview"
        '
        'panShippingPaperTop
        '
        Me.panShippingPaperTop.Controls.Add(Me.cmdCopyShippingPaper)
        Me.panShippingPaperTop.Controls.Add(Me.cmdOpen)
        Me.panShippingPaperTop.Controls.Add(Me.cmdNew)
        Me.panShippingPaperTop.Controls.Add(Me.LabelTitleShippingPaper)
        resources.ApplyResources(Me.panShippingPaperTop, "panShippingPaperTop")
        Me.panShippingPaperTop.Name = "panShippingPaperTop"
        '
        'cmdCopyShippingPaper
        '
        resources.ApplyResources(Me.cmdCopyShippingPaper, "cmdCopyShippingPaper")
        Me.cmdCopyShippingPaper.Image = Global.SimplyShipping.My.Resources.Resources.Copy_18x18
        Me.cmdCopyShippingPaper.Name = "cmdCopyShippingPaper"
        Me.cmdCopyShippingPaper.UseVisualStyleBackColor = True
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.Image = Global.SimplyShipping.My.Resources.Resources.Folder_18x18
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'cmdNew
        '
        resources.ApplyResources(Me.cmdNew, "cmdNew")
        Me.cmdNew.Image = Global.SimplyShipping.My.Resources.Resources.File_18x18
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.UseVisualStyleBackColor = True
        '
        'LabelTitleShippingPaper
        '
        resources.ApplyResources(Me.LabelTitleShippingPaper, "LabelTitleShippingPaper")
        Me.LabelTitleShippingPaper.Name = "LabelTitleShippingPaper"
        '
        'panShippingPaperMain
        '
        Me.panShippingPaperMain.Controls.Add(Me.TableLayoutPanelControls)
        resources.ApplyResources(Me.panShippingPaperMain, "panShippingPaperMain")
        Me.panShippingPaperMain.Name = "panShippingPaperMain"
        '
        'TableLayoutPanelControls
        '
        resources.ApplyResources(Me.TableLayoutPanelControls, "TableLayoutPanelControls")
        Me.TableLayoutPanelControls.Controls.Add(Me.CheckBoxIsMultimodalShipment, 1, 6)
        Me.TableLayoutPanelControls.Controls.Add(Me.CheckBoxDeliverySale, 1, 18)
        Me.TableLayoutPanelControls.Controls.Add(Me.TextBoxConsignee, 1, 14)
        Me.TableLayoutPanelControls.Controls.Add(Me.panConsigneeTop, 0, 13)
        Me.TableLayoutPanelControls.Controls.Add(Me.TextBoxShipper, 1, 8)
        Me.TableLayoutPanelControls.Controls.Add(Me.panShipperTop, 0, 7)
        Me.TableLayoutPanelControls.Controls.Add(Me.textBoxShippingPaperLayoutDescription, 1, 4)
        Me.TableLayoutPanelControls.Controls.Add(Me.labelShippingPaperLayoutDescription, 0, 4)
        Me.TableLayoutPanelControls.Controls.Add(Me.comboBoxShippingPaperLayout, 1, 3)
        Me.TableLayoutPanelControls.Controls.Add(Me.labelShippingPaperLayout, 0, 3)
        Me.TableLayoutPanelControls.Controls.Add(Me.textBoxShippingPaperDescription, 1, 1)
        Me.TableLayoutPanelControls.Controls.Add(Me.textIOShippingPaperName, 1, 0)
        Me.TableLayoutPanelControls.Controls.Add(Me.labelShippingPaperDescription, 0, 1)
        Me.TableLayoutPanelControls.Controls.Add(Me.labelShippingPaperName, 0, 0)
        Me.TableLayoutPanelControls.Controls.Add(Me.LinkLabelCountryNames, 1, 12)
        Me.TableLayoutPanelControls.Name = "TableLayoutPanelControls"
        '
        'CheckBoxIsMultimodalShipment
        '
        resources.ApplyResources(Me.CheckBoxIsMultimodalShipment, "CheckBoxIsMultimodalShipment")
        Me.CheckBoxIsMultimodalShipment.Name = "CheckBoxIsMultimodalShipment"
        Me.CheckBoxIsMultimodalShipment.UseVisualStyleBackColor = True
        '
        'CheckBoxDeliverySale
        '
        resources.ApplyResources(Me.CheckBoxDeliverySale, "CheckBoxDeliverySale")
        Me.CheckBoxDeliverySale.Name = "CheckBoxDeliverySale"
        Me.CheckBoxDeliverySale.UseVisualStyleBackColor = True
        '
        'TextBoxConsignee
        '
        Me.TextBoxConsignee.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBoxConsignee, "TextBoxConsignee")
        Me.TextBoxConsignee.Name = "TextBoxConsignee"
        Me.TableLayoutPanelControls.SetRowSpan(Me.TextBoxConsignee, 4)
        '
        'panConsigneeTop
        '
        Me.TableLayoutPanelControls.SetColumnSpan(Me.panConsigneeTop, 2)
        Me.panConsigneeTop.Controls.Add(Me.cmdAdressBookConsignee)
        Me.panConsigneeTop.Controls.Add(Me.cmdBlankConsignee)
        Me.panConsigneeTop.Controls.Add(Me.LabelTitleConsignee)
        resources.ApplyResources(Me.panConsigneeTop, "panConsigneeTop")
        Me.panConsigneeTop.Name = "panConsigneeTop"
        '
        'cmdAdressBookConsignee
        '
        resources.ApplyResources(Me.cmdAdressBookConsignee, "cmdAdressBookConsignee")
        Me.cmdAdressBookConsignee.Image = Global.SimplyShipping.My.Resources.Resources.address_card_18x18px
        Me.cmdAdressBookConsignee.Name = "cmdAdressBookConsignee"
        Me.cmdAdressBookConsignee.UseVisualStyleBackColor = True
        '
        'cmdBlankConsignee
        '
        resources.ApplyResources(Me.cmdBlankConsignee, "cmdBlankConsignee")
        Me.cmdBlankConsignee.Image = Global.SimplyShipping.My.Resources.Resources.File_18x18
        Me.cmdBlankConsignee.Name = "cmdBlankConsignee"
        Me.cmdBlankConsignee.UseVisualStyleBackColor = True
        '
        'LabelTitleConsignee
        '
        resources.ApplyResources(Me.LabelTitleConsignee, "LabelTitleConsignee")
        Me.LabelTitleConsignee.Name = "LabelTitleConsignee"
        '
        'TextBoxShipper
        '
        Me.TextBoxShipper.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBoxShipper, "TextBoxShipper")
        Me.TextBoxShipper.Name = "TextBoxShipper"
        Me.TableLayoutPanelControls.SetRowSpan(Me.TextBoxShipper, 4)
        '
        'panShipperTop
        '
        Me.TableLayoutPanelControls.SetColumnSpan(Me.panShipperTop, 2)
        Me.panShipperTop.Controls.Add(Me.cmdAdressBookShipper)
        Me.panShipperTop.Controls.Add(Me.cmdBlankShipper)
        Me.panShipperTop.Controls.Add(Me.LabelTitleShipper)
        resources.ApplyResources(Me.panShipperTop, "panShipperTop")
        Me.panShipperTop.Name = "panShipperTop"
        '
        'cmdAdressBookShipper
        '
        resources.ApplyResources(Me.cmdAdressBookShipper, "cmdAdressBookShipper")
        Me.cmdAdressBookShipper.Image = Global.SimplyShipping.My.Resources.Resources.address_card_18x18px
        Me.cmdAdressBookShipper.Name = "cmdAdressBookShipper"
        Me.cmdAdressBookShipper.UseVisualStyleBackColor = True
        '
        'cmdBlankShipper
        '
        resources.ApplyResources(Me.cmdBlankShipper, "cmdBlankShipper")
        Me.cmdBlankShipper.Image = Global.SimplyShipping.My.Resources.Resources.File_18x18
        Me.cmdBlankShipper.Name = "cmdBlankShipper"
        Me.cmdBlankShipper.UseVisualStyleBackColor = True
        '
        'LabelTitleShipper
        '
        resources.ApplyResources(Me.LabelTitleShipper, "LabelTitleShipper")
        Me.LabelTitleShipper.Name = "LabelTitleShipper"
        '
        'textBoxShippingPaperLayoutDescription
        '
        Me.textBoxShippingPaperLayoutDescription.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.textBoxShippingPaperLayoutDescription, "textBoxShippingPaperLayoutDescription")
        Me.textBoxShippingPaperLayoutDescription.Name = "textBoxShippingPaperLayoutDescription"
        Me.textBoxShippingPaperLayoutDescription.ReadOnly = True
        Me.TableLayoutPanelControls.SetRowSpan(Me.textBoxShippingPaperLayoutDescription, 2)
        '
        'labelShippingPaperLayoutDescription
        '
        resources.ApplyResources(Me.labelShippingPaperLayoutDescription, "labelShippingPaperLayoutDescription")
        Me.labelShippingPaperLayoutDescription.Name = "labelShippingPaperLayoutDescription"
        '
        'comboBoxShippingPaperLayout
        '
        resources.ApplyResources(Me.comboBoxShippingPaperLayout, "comboBoxShippingPaperLayout")
        Me.comboBoxShippingPaperLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxShippingPaperLayout.FormattingEnabled = True
        Me.comboBoxShippingPaperLayout.Name = "comboBoxShippingPaperLayout"
        '
        'labelShippingPaperLayout
        '
        resources.ApplyResources(Me.labelShippingPaperLayout, "labelShippingPaperLayout")
        Me.labelShippingPaperLayout.Name = "labelShippingPaperLayout"
        '
        'textBoxShippingPaperDescription
        '
        Me.textBoxShippingPaperDescription.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.textBoxShippingPaperDescription, "textBoxShippingPaperDescription")
        Me.textBoxShippingPaperDescription.Name = "textBoxShippingPaperDescription"
        Me.TableLayoutPanelControls.SetRowSpan(Me.textBoxShippingPaperDescription, 2)
        '
        'textIOShippingPaperName
        '
        Me.textIOShippingPaperName.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.textIOShippingPaperName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        resources.ApplyResources(Me.textIOShippingPaperName, "textIOShippingPaperName")
        Me.textIOShippingPaperName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.textIOShippingPaperName.HelpText = ""
        Me.textIOShippingPaperName.InvalidInput = False
        Me.textIOShippingPaperName.IsMandatoryField = True
        Me.textIOShippingPaperName.MaxLength = 32767
        Me.textIOShippingPaperName.MaxValue = New Decimal(New Integer() {-1, -1, -1, 0})
        Me.textIOShippingPaperName.MinValue = New Decimal(New Integer() {-1, -1, -1, -2147483648})
        Me.textIOShippingPaperName.Multiline = False
        Me.textIOShippingPaperName.Name = "textIOShippingPaperName"
        Me.textIOShippingPaperName.Number = New Decimal(New Integer() {0, 0, 0, 0})
        Me.textIOShippingPaperName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.textIOShippingPaperName.ReadOnly = False
        Me.textIOShippingPaperName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.textIOShippingPaperName.Value = ""
        '
        'labelShippingPaperDescription
        '
        resources.ApplyResources(Me.labelShippingPaperDescription, "labelShippingPaperDescription")
        Me.labelShippingPaperDescription.Name = "labelShippingPaperDescription"
        '
        'labelShippingPaperName
        '
        resources.ApplyResources(Me.labelShippingPaperName, "labelShippingPaperName")
        Me.labelShippingPaperName.Name = "labelShippingPaperName"
        '
        'LinkLabelCountryNames
        '
        resources.ApplyResources(Me.LinkLabelCountryNames, "LinkLabelCountryNames")
        Me.LinkLabelCountryNames.Name = "LinkLabelCountryNames"
        Me.LinkLabelCountryNames.TabStop = True
        Me.LinkLabelCountryNames.UseCompatibleTextRendering = True
        '
        'panLayoutMain
        '
        Me.panLayoutMain.Controls.Add(Me.panLayoutPreview)
        resources.ApplyResources(Me.panLayoutMain, "panLayoutMain")
        Me.panLayoutMain.Name = "panLayoutMain"
        '
        'panLayoutPreview
        '
        Me.panLayoutPreview.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.panLayoutPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panLayoutPreview.Controls.Add(Me.PictureBoxShippingPaperPreview)
        resources.ApplyResources(Me.panLayoutPreview, "panLayoutPreview")
        Me.panLayoutPreview.Name = "panLayoutPreview"
        '
        'PictureBoxShippingPaperPreview
        '
        resources.ApplyResources(Me.PictureBoxShippingPaperPreview, "PictureBoxShippingPaperPreview")
        Me.PictureBoxShippingPaperPreview.Name = "PictureBoxShippingPaperPreview"
        Me.PictureBoxShippingPaperPreview.TabStop = False
        '
        'frmLayout
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLayout"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        Me.panLayoutTop.ResumeLayout(False)
        Me.panLayoutTop.PerformLayout()
        Me.panShippingPaperTop.ResumeLayout(False)
        Me.panShippingPaperTop.PerformLayout()
        Me.panShippingPaperMain.ResumeLayout(False)
        Me.TableLayoutPanelControls.ResumeLayout(False)
        Me.TableLayoutPanelControls.PerformLayout()
        Me.panConsigneeTop.ResumeLayout(False)
        Me.panConsigneeTop.PerformLayout()
        Me.panShipperTop.ResumeLayout(False)
        Me.panShipperTop.PerformLayout()
        Me.panLayoutMain.ResumeLayout(False)
        Me.panLayoutPreview.ResumeLayout(False)
        CType(Me.PictureBoxShippingPaperPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents panLayoutTop As Panel
    Friend WithEvents lblPreview As Label
    Friend WithEvents panShippingPaperTop As Panel
    Friend WithEvents cmdOpen As Button
    Friend WithEvents cmdNew As Button
    Friend WithEvents LabelTitleShippingPaper As Label
    Friend WithEvents panShippingPaperMain As Panel
    Friend WithEvents panLayoutMain As Panel
    Friend WithEvents panLayoutPreview As Panel
    Friend WithEvents PictureBoxShippingPaperPreview As PictureBox
    Friend WithEvents cmdCopyShippingPaper As Button
    Friend WithEvents TableLayoutPanelControls As TableLayoutPanel
    Private WithEvents comboBoxShippingPaperLayout As ComboBox
    Private WithEvents labelShippingPaperLayout As Label
    Private WithEvents textBoxShippingPaperDescription As TextBox
    Private WithEvents textIOShippingPaperName As TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO
    Private WithEvents labelShippingPaperDescription As Label
    Private WithEvents labelShippingPaperName As Label
    Private WithEvents textBoxShippingPaperLayoutDescription As TextBox
    Private WithEvents labelShippingPaperLayoutDescription As Label
    Friend WithEvents panShipperTop As Panel
    Friend WithEvents cmdAdressBookShipper As Button
    Friend WithEvents cmdBlankShipper As Button
    Friend WithEvents LabelTitleShipper As Label
    Private WithEvents TextBoxShipper As TextBox
    Friend WithEvents panConsigneeTop As Panel
    Friend WithEvents cmdAdressBookConsignee As Button
    Friend WithEvents cmdBlankConsignee As Button
    Friend WithEvents LabelTitleConsignee As Label
    Private WithEvents TextBoxConsignee As TextBox
    Friend WithEvents CheckBoxDeliverySale As CheckBox
    Friend WithEvents CheckBoxIsMultimodalShipment As CheckBox
    Friend WithEvents LinkLabelCountryNames As LinkLabel
End Class
