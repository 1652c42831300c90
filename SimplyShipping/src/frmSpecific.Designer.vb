Imports PELSALIA.ControlsLib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpecific
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpecific))
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelOutput = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboDataIOShippingPaperLanguage = New PELSALIA.ControlsLib.ComboDataIO()
        Me.CheckBoxOriginalElextronicallyReceived = New System.Windows.Forms.CheckBox()
        Me.ButtonSetTemplateTextCustomField5 = New System.Windows.Forms.Button()
        Me.ButtonSetTemplateTextCustomField4 = New System.Windows.Forms.Button()
        Me.ButtonSetTemplateTextCustomField3 = New System.Windows.Forms.Button()
        Me.ButtonSetTemplateTextCustomField2 = New System.Windows.Forms.Button()
        Me.ButtonSetTemplateTextCustomField1 = New System.Windows.Forms.Button()
        Me.ButtonSetTemplateTextCustomField0 = New System.Windows.Forms.Button()
        Me.ButtonSetTextTemplateAdditionalHandlingInformation = New System.Windows.Forms.Button()
        Me.ButtonSetTextTemplateReference = New System.Windows.Forms.Button()
        Me.TextDataIOCustomField5 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOCustomField4 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOCustomField3 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOCustomField2 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOCustomField1 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOCustomField0 = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOAdditionalHandlingInformation = New PELSALIA.ControlsLib.TextDataIO()
        Me.LabelTitleInstructionInWriting = New System.Windows.Forms.Label()
        Me.LabelTitleCustomFields = New System.Windows.Forms.Label()
        Me.ComboDataIOShippingPortFrom = New PELSALIA.ControlsLib.ComboDataIO()
        Me.ComboDataIOShippingPortTo = New PELSALIA.ControlsLib.ComboDataIO()
        Me.TextDataIOReference = New PELSALIA.ControlsLib.TextDataIO()
        Me.TableLayoutPanelShippingDate = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxHasUnknownShippingDate = New System.Windows.Forms.CheckBox()
        Me.DateTimePickerShippingDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelShippingDate = New System.Windows.Forms.Label()
        Me.TableLayoutPanelInstructionInWriting = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonShowInstructionWriting = New System.Windows.Forms.Button()
        Me.ComboDataIOInstructionWriting = New PELSALIA.ControlsLib.ComboDataIO()
        Me.TableLayoutPanelLinkToInstructionInWritingOnline = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabelInstructionInWritingOnline = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanelShippingPaperPackingCertificate = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTitleShippingPaperPackingCertificate = New System.Windows.Forms.Label()
        Me.TableLayoutPanelShippingPaperPackingCertificateControls = New System.Windows.Forms.TableLayoutPanel()
        Me.TextDataIOSealNumbers = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOContainerGrossMass = New PELSALIA.ControlsLib.TextDataIO()
        Me.TableLayoutPanelPackingDate = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxHasUnknownPackingDate = New System.Windows.Forms.CheckBox()
        Me.DateTimePickerPackingDate = New System.Windows.Forms.DateTimePicker()
        Me.LabelPackingDate = New System.Windows.Forms.Label()
        Me.TextDataIOSignatoryRole = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOPackingPlace = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOSignatoryCompanyName = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOSignatoryName = New PELSALIA.ControlsLib.TextDataIO()
        Me.TextDataIOContainerVehicleIdentification = New PELSALIA.ControlsLib.TextDataIO()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.TableLayoutPanelOutput.SuspendLayout()
        Me.TableLayoutPanelShippingDate.SuspendLayout()
        Me.TableLayoutPanelInstructionInWriting.SuspendLayout()
        Me.TableLayoutPanelLinkToInstructionInWritingOnline.SuspendLayout()
        Me.TableLayoutPanelShippingPaperPackingCertificate.SuspendLayout()
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.SuspendLayout()
        Me.TableLayoutPanelPackingDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelMain
        '
        resources.ApplyResources(Me.TableLayoutPanelMain, "TableLayoutPanelMain")
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelOutput, 1, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField5, 2, 13)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField4, 2, 12)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField3, 2, 11)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField2, 2, 10)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField1, 2, 9)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTemplateTextCustomField0, 2, 8)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTextTemplateAdditionalHandlingInformation, 2, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonSetTextTemplateReference, 2, 6)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField5, 1, 13)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField4, 1, 12)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField3, 1, 11)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField2, 1, 10)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField1, 1, 9)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOCustomField0, 1, 8)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOAdditionalHandlingInformation, 1, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelTitleInstructionInWriting, 1, 15)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelTitleCustomFields, 1, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.ComboDataIOShippingPortFrom, 1, 4)
        Me.TableLayoutPanelMain.Controls.Add(Me.ComboDataIOShippingPortTo, 1, 5)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOReference, 1, 6)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelShippingDate, 1, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelInstructionInWriting, 1, 16)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelLinkToInstructionInWritingOnline, 1, 17)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelShippingPaperPackingCertificate, 1, 14)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        '
        'TableLayoutPanelOutput
        '
        resources.ApplyResources(Me.TableLayoutPanelOutput, "TableLayoutPanelOutput")
        Me.TableLayoutPanelOutput.Controls.Add(Me.ComboDataIOShippingPaperLanguage, 0, 0)
        Me.TableLayoutPanelOutput.Controls.Add(Me.CheckBoxOriginalElextronicallyReceived, 1, 0)
        Me.TableLayoutPanelOutput.Name = "TableLayoutPanelOutput"
        '
        'ComboDataIOShippingPaperLanguage
        '
        resources.ApplyResources(Me.ComboDataIOShippingPaperLanguage, "ComboDataIOShippingPaperLanguage")
        Me.ComboDataIOShippingPaperLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDataIOShippingPaperLanguage.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.ComboDataIOShippingPaperLanguage.LabelRatio = 160.0!
        Me.ComboDataIOShippingPaperLanguage.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.ComboDataIOShippingPaperLanguage.LabelText = "Ausgabe:"
        Me.ComboDataIOShippingPaperLanguage.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboDataIOShippingPaperLanguage.MandatoryField = False
        Me.ComboDataIOShippingPaperLanguage.Name = "ComboDataIOShippingPaperLanguage"
        Me.ComboDataIOShippingPaperLanguage.SelectedIndex = -1
        Me.ComboDataIOShippingPaperLanguage.ValueText = ""
        '
        'CheckBoxOriginalElextronicallyReceived
        '
        resources.ApplyResources(Me.CheckBoxOriginalElextronicallyReceived, "CheckBoxOriginalElextronicallyReceived")
        Me.CheckBoxOriginalElextronicallyReceived.Name = "CheckBoxOriginalElextronicallyReceived"
        Me.CheckBoxOriginalElextronicallyReceived.UseVisualStyleBackColor = True
        '
        'ButtonSetTemplateTextCustomField5
        '
        Me.ButtonSetTemplateTextCustomField5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField5, "ButtonSetTemplateTextCustomField5")
        Me.ButtonSetTemplateTextCustomField5.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField5.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField5.Name = "ButtonSetTemplateTextCustomField5"
        Me.ButtonSetTemplateTextCustomField5.TabStop = False
        Me.ButtonSetTemplateTextCustomField5.UseVisualStyleBackColor = False
        '
        'ButtonSetTemplateTextCustomField4
        '
        Me.ButtonSetTemplateTextCustomField4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField4, "ButtonSetTemplateTextCustomField4")
        Me.ButtonSetTemplateTextCustomField4.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField4.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField4.Name = "ButtonSetTemplateTextCustomField4"
        Me.ButtonSetTemplateTextCustomField4.TabStop = False
        Me.ButtonSetTemplateTextCustomField4.UseVisualStyleBackColor = False
        '
        'ButtonSetTemplateTextCustomField3
        '
        Me.ButtonSetTemplateTextCustomField3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField3, "ButtonSetTemplateTextCustomField3")
        Me.ButtonSetTemplateTextCustomField3.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField3.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField3.Name = "ButtonSetTemplateTextCustomField3"
        Me.ButtonSetTemplateTextCustomField3.TabStop = False
        Me.ButtonSetTemplateTextCustomField3.UseVisualStyleBackColor = False
        '
        'ButtonSetTemplateTextCustomField2
        '
        Me.ButtonSetTemplateTextCustomField2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField2, "ButtonSetTemplateTextCustomField2")
        Me.ButtonSetTemplateTextCustomField2.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField2.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField2.Name = "ButtonSetTemplateTextCustomField2"
        Me.ButtonSetTemplateTextCustomField2.TabStop = False
        Me.ButtonSetTemplateTextCustomField2.UseVisualStyleBackColor = False
        '
        'ButtonSetTemplateTextCustomField1
        '
        Me.ButtonSetTemplateTextCustomField1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField1, "ButtonSetTemplateTextCustomField1")
        Me.ButtonSetTemplateTextCustomField1.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField1.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField1.Name = "ButtonSetTemplateTextCustomField1"
        Me.ButtonSetTemplateTextCustomField1.TabStop = False
        Me.ButtonSetTemplateTextCustomField1.UseVisualStyleBackColor = False
        '
        'ButtonSetTemplateTextCustomField0
        '
        Me.ButtonSetTemplateTextCustomField0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTemplateTextCustomField0, "ButtonSetTemplateTextCustomField0")
        Me.ButtonSetTemplateTextCustomField0.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTemplateTextCustomField0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTemplateTextCustomField0.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTemplateTextCustomField0.Name = "ButtonSetTemplateTextCustomField0"
        Me.ButtonSetTemplateTextCustomField0.TabStop = False
        Me.ButtonSetTemplateTextCustomField0.UseVisualStyleBackColor = False
        '
        'ButtonSetTextTemplateAdditionalHandlingInformation
        '
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTextTemplateAdditionalHandlingInformation, "ButtonSetTextTemplateAdditionalHandlingInformation")
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.Name = "ButtonSetTextTemplateAdditionalHandlingInformation"
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.TabStop = False
        Me.ButtonSetTextTemplateAdditionalHandlingInformation.UseVisualStyleBackColor = False
        '
        'ButtonSetTextTemplateReference
        '
        Me.ButtonSetTextTemplateReference.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonSetTextTemplateReference, "ButtonSetTextTemplateReference")
        Me.ButtonSetTextTemplateReference.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonSetTextTemplateReference.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonSetTextTemplateReference.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonSetTextTemplateReference.ForeColor = System.Drawing.Color.Black
        Me.ButtonSetTextTemplateReference.Name = "ButtonSetTextTemplateReference"
        Me.ButtonSetTextTemplateReference.TabStop = False
        Me.ButtonSetTextTemplateReference.UseVisualStyleBackColor = False
        '
        'TextDataIOCustomField5
        '
        Me.TextDataIOCustomField5.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField5, "TextDataIOCustomField5")
        Me.TextDataIOCustomField5.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField5.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField5.LabelRatio = 160.0!
        Me.TextDataIOCustomField5.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField5.LabelText = "CustomField6"
        Me.TextDataIOCustomField5.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField5.MandatoryField = False
        Me.TextDataIOCustomField5.Name = "TextDataIOCustomField5"
        Me.TextDataIOCustomField5.ValueNumber = 0R
        Me.TextDataIOCustomField5.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField5.ValueReadOnly = False
        Me.TextDataIOCustomField5.ValueText = ""
        '
        'TextDataIOCustomField4
        '
        Me.TextDataIOCustomField4.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField4, "TextDataIOCustomField4")
        Me.TextDataIOCustomField4.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField4.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField4.LabelRatio = 160.0!
        Me.TextDataIOCustomField4.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField4.LabelText = "CustomField5"
        Me.TextDataIOCustomField4.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField4.MandatoryField = False
        Me.TextDataIOCustomField4.Name = "TextDataIOCustomField4"
        Me.TextDataIOCustomField4.ValueNumber = 0R
        Me.TextDataIOCustomField4.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField4.ValueReadOnly = False
        Me.TextDataIOCustomField4.ValueText = ""
        '
        'TextDataIOCustomField3
        '
        Me.TextDataIOCustomField3.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField3, "TextDataIOCustomField3")
        Me.TextDataIOCustomField3.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField3.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField3.LabelRatio = 160.0!
        Me.TextDataIOCustomField3.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField3.LabelText = "CustomField4"
        Me.TextDataIOCustomField3.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField3.MandatoryField = False
        Me.TextDataIOCustomField3.Name = "TextDataIOCustomField3"
        Me.TextDataIOCustomField3.ValueNumber = 0R
        Me.TextDataIOCustomField3.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField3.ValueReadOnly = False
        Me.TextDataIOCustomField3.ValueText = ""
        '
        'TextDataIOCustomField2
        '
        Me.TextDataIOCustomField2.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField2, "TextDataIOCustomField2")
        Me.TextDataIOCustomField2.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField2.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField2.LabelRatio = 160.0!
        Me.TextDataIOCustomField2.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField2.LabelText = "CustomField3"
        Me.TextDataIOCustomField2.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField2.MandatoryField = False
        Me.TextDataIOCustomField2.Name = "TextDataIOCustomField2"
        Me.TextDataIOCustomField2.ValueNumber = 0R
        Me.TextDataIOCustomField2.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField2.ValueReadOnly = False
        Me.TextDataIOCustomField2.ValueText = ""
        '
        'TextDataIOCustomField1
        '
        Me.TextDataIOCustomField1.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField1, "TextDataIOCustomField1")
        Me.TextDataIOCustomField1.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField1.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField1.LabelRatio = 160.0!
        Me.TextDataIOCustomField1.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField1.LabelText = "CustomField2"
        Me.TextDataIOCustomField1.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField1.MandatoryField = False
        Me.TextDataIOCustomField1.Name = "TextDataIOCustomField1"
        Me.TextDataIOCustomField1.ValueNumber = 0R
        Me.TextDataIOCustomField1.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField1.ValueReadOnly = False
        Me.TextDataIOCustomField1.ValueText = ""
        '
        'TextDataIOCustomField0
        '
        Me.TextDataIOCustomField0.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOCustomField0, "TextDataIOCustomField0")
        Me.TextDataIOCustomField0.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOCustomField0.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOCustomField0.LabelRatio = 160.0!
        Me.TextDataIOCustomField0.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOCustomField0.LabelText = "CustomField1"
        Me.TextDataIOCustomField0.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOCustomField0.MandatoryField = False
        Me.TextDataIOCustomField0.Name = "TextDataIOCustomField0"
        Me.TextDataIOCustomField0.ValueNumber = 0R
        Me.TextDataIOCustomField0.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOCustomField0.ValueReadOnly = False
        Me.TextDataIOCustomField0.ValueText = ""
        '
        'TextDataIOAdditionalHandlingInformation
        '
        Me.TextDataIOAdditionalHandlingInformation.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOAdditionalHandlingInformation, "TextDataIOAdditionalHandlingInformation")
        Me.TextDataIOAdditionalHandlingInformation.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOAdditionalHandlingInformation.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOAdditionalHandlingInformation.LabelRatio = 160.0!
        Me.TextDataIOAdditionalHandlingInformation.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOAdditionalHandlingInformation.LabelText = "Zusätzliche Informationen:"
        Me.TextDataIOAdditionalHandlingInformation.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOAdditionalHandlingInformation.MandatoryField = False
        Me.TextDataIOAdditionalHandlingInformation.Name = "TextDataIOAdditionalHandlingInformation"
        Me.TextDataIOAdditionalHandlingInformation.ValueNumber = 0R
        Me.TextDataIOAdditionalHandlingInformation.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOAdditionalHandlingInformation.ValueReadOnly = False
        Me.TextDataIOAdditionalHandlingInformation.ValueText = ""
        '
        'LabelTitleInstructionInWriting
        '
        resources.ApplyResources(Me.LabelTitleInstructionInWriting, "LabelTitleInstructionInWriting")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.LabelTitleInstructionInWriting, 2)
        Me.LabelTitleInstructionInWriting.Name = "LabelTitleInstructionInWriting"
        '
        'LabelTitleCustomFields
        '
        resources.ApplyResources(Me.LabelTitleCustomFields, "LabelTitleCustomFields")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.LabelTitleCustomFields, 2)
        Me.LabelTitleCustomFields.Name = "LabelTitleCustomFields"
        '
        'ComboDataIOShippingPortFrom
        '
        resources.ApplyResources(Me.ComboDataIOShippingPortFrom, "ComboDataIOShippingPortFrom")
        Me.ComboDataIOShippingPortFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboDataIOShippingPortFrom.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.ComboDataIOShippingPortFrom.LabelRatio = 160.0!
        Me.ComboDataIOShippingPortFrom.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.ComboDataIOShippingPortFrom.LabelText = "ShippingPortFrom"
        Me.ComboDataIOShippingPortFrom.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboDataIOShippingPortFrom.MandatoryField = False
        Me.ComboDataIOShippingPortFrom.Name = "ComboDataIOShippingPortFrom"
        Me.ComboDataIOShippingPortFrom.SelectedIndex = -1
        Me.ComboDataIOShippingPortFrom.ValueText = ""
        '
        'ComboDataIOShippingPortTo
        '
        resources.ApplyResources(Me.ComboDataIOShippingPortTo, "ComboDataIOShippingPortTo")
        Me.ComboDataIOShippingPortTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboDataIOShippingPortTo.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.ComboDataIOShippingPortTo.LabelRatio = 160.0!
        Me.ComboDataIOShippingPortTo.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.ComboDataIOShippingPortTo.LabelText = "ShippingPortTo"
        Me.ComboDataIOShippingPortTo.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboDataIOShippingPortTo.MandatoryField = False
        Me.ComboDataIOShippingPortTo.Name = "ComboDataIOShippingPortTo"
        Me.ComboDataIOShippingPortTo.SelectedIndex = -1
        Me.ComboDataIOShippingPortTo.ValueText = ""
        '
        'TextDataIOReference
        '
        Me.TextDataIOReference.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOReference, "TextDataIOReference")
        Me.TextDataIOReference.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOReference.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOReference.LabelRatio = 160.0!
        Me.TextDataIOReference.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOReference.LabelText = "Referenz:"
        Me.TextDataIOReference.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOReference.MandatoryField = False
        Me.TextDataIOReference.Name = "TextDataIOReference"
        Me.TextDataIOReference.ValueNumber = 0R
        Me.TextDataIOReference.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOReference.ValueReadOnly = False
        Me.TextDataIOReference.ValueText = ""
        '
        'TableLayoutPanelShippingDate
        '
        resources.ApplyResources(Me.TableLayoutPanelShippingDate, "TableLayoutPanelShippingDate")
        Me.TableLayoutPanelShippingDate.Controls.Add(Me.CheckBoxHasUnknownShippingDate, 0, 0)
        Me.TableLayoutPanelShippingDate.Controls.Add(Me.DateTimePickerShippingDate, 0, 0)
        Me.TableLayoutPanelShippingDate.Controls.Add(Me.LabelShippingDate, 0, 0)
        Me.TableLayoutPanelShippingDate.Name = "TableLayoutPanelShippingDate"
        '
        'CheckBoxHasUnknownShippingDate
        '
        resources.ApplyResources(Me.CheckBoxHasUnknownShippingDate, "CheckBoxHasUnknownShippingDate")
        Me.CheckBoxHasUnknownShippingDate.Name = "CheckBoxHasUnknownShippingDate"
        Me.CheckBoxHasUnknownShippingDate.UseVisualStyleBackColor = True
        '
        'DateTimePickerShippingDate
        '
        resources.ApplyResources(Me.DateTimePickerShippingDate, "DateTimePickerShippingDate")
        Me.DateTimePickerShippingDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerShippingDate.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerShippingDate.Name = "DateTimePickerShippingDate"
        '
        'LabelShippingDate
        '
        resources.ApplyResources(Me.LabelShippingDate, "LabelShippingDate")
        Me.LabelShippingDate.Name = "LabelShippingDate"
        '
        'TableLayoutPanelInstructionInWriting
        '
        resources.ApplyResources(Me.TableLayoutPanelInstructionInWriting, "TableLayoutPanelInstructionInWriting")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelInstructionInWriting, 2)
        Me.TableLayoutPanelInstructionInWriting.Controls.Add(Me.ButtonShowInstructionWriting, 0, 0)
        Me.TableLayoutPanelInstructionInWriting.Controls.Add(Me.ComboDataIOInstructionWriting, 0, 0)
        Me.TableLayoutPanelInstructionInWriting.Name = "TableLayoutPanelInstructionInWriting"
        '
        'ButtonShowInstructionWriting
        '
        Me.ButtonShowInstructionWriting.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonShowInstructionWriting, "ButtonShowInstructionWriting")
        Me.ButtonShowInstructionWriting.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonShowInstructionWriting.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonShowInstructionWriting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonShowInstructionWriting.ForeColor = System.Drawing.Color.Black
        Me.ButtonShowInstructionWriting.Name = "ButtonShowInstructionWriting"
        Me.ButtonShowInstructionWriting.TabStop = False
        Me.ButtonShowInstructionWriting.UseVisualStyleBackColor = False
        '
        'ComboDataIOInstructionWriting
        '
        Me.ComboDataIOInstructionWriting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        resources.ApplyResources(Me.ComboDataIOInstructionWriting, "ComboDataIOInstructionWriting")
        Me.ComboDataIOInstructionWriting.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.ComboDataIOInstructionWriting.LabelRatio = 160.0!
        Me.ComboDataIOInstructionWriting.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.ComboDataIOInstructionWriting.LabelText = "Sprachausgabe:"
        Me.ComboDataIOInstructionWriting.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboDataIOInstructionWriting.MandatoryField = False
        Me.ComboDataIOInstructionWriting.Name = "ComboDataIOInstructionWriting"
        Me.ComboDataIOInstructionWriting.SelectedIndex = -1
        Me.ComboDataIOInstructionWriting.TabStop = False
        Me.ComboDataIOInstructionWriting.ValueText = ""
        '
        'TableLayoutPanelLinkToInstructionInWritingOnline
        '
        resources.ApplyResources(Me.TableLayoutPanelLinkToInstructionInWritingOnline, "TableLayoutPanelLinkToInstructionInWritingOnline")
        Me.TableLayoutPanelLinkToInstructionInWritingOnline.Controls.Add(Me.LinkLabelInstructionInWritingOnline, 1, 0)
        Me.TableLayoutPanelLinkToInstructionInWritingOnline.Name = "TableLayoutPanelLinkToInstructionInWritingOnline"
        '
        'LinkLabelInstructionInWritingOnline
        '
        resources.ApplyResources(Me.LinkLabelInstructionInWritingOnline, "LinkLabelInstructionInWritingOnline")
        Me.LinkLabelInstructionInWritingOnline.Name = "LinkLabelInstructionInWritingOnline"
        Me.LinkLabelInstructionInWritingOnline.TabStop = True
        Me.LinkLabelInstructionInWritingOnline.UseCompatibleTextRendering = True
        '
        'TableLayoutPanelShippingPaperPackingCertificate
        '
        resources.ApplyResources(Me.TableLayoutPanelShippingPaperPackingCertificate, "TableLayoutPanelShippingPaperPackingCertificate")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.TableLayoutPanelShippingPaperPackingCertificate, 2)
        Me.TableLayoutPanelShippingPaperPackingCertificate.Controls.Add(Me.LabelTitleShippingPaperPackingCertificate, 0, 0)
        Me.TableLayoutPanelShippingPaperPackingCertificate.Controls.Add(Me.TableLayoutPanelShippingPaperPackingCertificateControls, 0, 1)
        Me.TableLayoutPanelShippingPaperPackingCertificate.Name = "TableLayoutPanelShippingPaperPackingCertificate"
        '
        'LabelTitleShippingPaperPackingCertificate
        '
        resources.ApplyResources(Me.LabelTitleShippingPaperPackingCertificate, "LabelTitleShippingPaperPackingCertificate")
        Me.LabelTitleShippingPaperPackingCertificate.Name = "LabelTitleShippingPaperPackingCertificate"
        '
        'TableLayoutPanelShippingPaperPackingCertificateControls
        '
        resources.ApplyResources(Me.TableLayoutPanelShippingPaperPackingCertificateControls, "TableLayoutPanelShippingPaperPackingCertificateControls")
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOSealNumbers, 0, 2)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOContainerGrossMass, 0, 1)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TableLayoutPanelPackingDate, 2, 3)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOSignatoryRole, 2, 1)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOPackingPlace, 0, 3)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOSignatoryCompanyName, 2, 2)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOSignatoryName, 2, 0)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Controls.Add(Me.TextDataIOContainerVehicleIdentification, 0, 0)
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.Name = "TableLayoutPanelShippingPaperPackingCertificateControls"
        '
        'TextDataIOSealNumbers
        '
        Me.TextDataIOSealNumbers.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOSealNumbers, "TextDataIOSealNumbers")
        Me.TextDataIOSealNumbers.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOSealNumbers.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOSealNumbers.LabelRatio = 160.0!
        Me.TextDataIOSealNumbers.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOSealNumbers.LabelText = "Plomben-Nummer(n):"
        Me.TextDataIOSealNumbers.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOSealNumbers.MandatoryField = False
        Me.TextDataIOSealNumbers.Name = "TextDataIOSealNumbers"
        Me.TextDataIOSealNumbers.ValueNumber = 0R
        Me.TextDataIOSealNumbers.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOSealNumbers.ValueReadOnly = False
        Me.TextDataIOSealNumbers.ValueText = ""
        '
        'TextDataIOContainerGrossMass
        '
        Me.TextDataIOContainerGrossMass.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOContainerGrossMass, "TextDataIOContainerGrossMass")
        Me.TextDataIOContainerGrossMass.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOContainerGrossMass.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOContainerGrossMass.LabelRatio = 160.0!
        Me.TextDataIOContainerGrossMass.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOContainerGrossMass.LabelText = "Bruttogewicht:"
        Me.TextDataIOContainerGrossMass.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOContainerGrossMass.MandatoryField = False
        Me.TextDataIOContainerGrossMass.Name = "TextDataIOContainerGrossMass"
        Me.TextDataIOContainerGrossMass.ValueNumber = 0R
        Me.TextDataIOContainerGrossMass.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOContainerGrossMass.ValueReadOnly = False
        Me.TextDataIOContainerGrossMass.ValueText = ""
        '
        'TableLayoutPanelPackingDate
        '
        resources.ApplyResources(Me.TableLayoutPanelPackingDate, "TableLayoutPanelPackingDate")
        Me.TableLayoutPanelPackingDate.Controls.Add(Me.CheckBoxHasUnknownPackingDate, 2, 0)
        Me.TableLayoutPanelPackingDate.Controls.Add(Me.DateTimePickerPackingDate, 0, 0)
        Me.TableLayoutPanelPackingDate.Controls.Add(Me.LabelPackingDate, 0, 0)
        Me.TableLayoutPanelPackingDate.Name = "TableLayoutPanelPackingDate"
        '
        'CheckBoxHasUnknownPackingDate
        '
        resources.ApplyResources(Me.CheckBoxHasUnknownPackingDate, "CheckBoxHasUnknownPackingDate")
        Me.CheckBoxHasUnknownPackingDate.Name = "CheckBoxHasUnknownPackingDate"
        Me.CheckBoxHasUnknownPackingDate.UseVisualStyleBackColor = True
        '
        'DateTimePickerPackingDate
        '
        resources.ApplyResources(Me.DateTimePickerPackingDate, "DateTimePickerPackingDate")
        Me.DateTimePickerPackingDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerPackingDate.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerPackingDate.Name = "DateTimePickerPackingDate"
        '
        'LabelPackingDate
        '
        resources.ApplyResources(Me.LabelPackingDate, "LabelPackingDate")
        Me.LabelPackingDate.Name = "LabelPackingDate"
        '
        'TextDataIOSignatoryRole
        '
        Me.TextDataIOSignatoryRole.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOSignatoryRole, "TextDataIOSignatoryRole")
        Me.TextDataIOSignatoryRole.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOSignatoryRole.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOSignatoryRole.LabelRatio = 100.0!
        Me.TextDataIOSignatoryRole.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOSignatoryRole.LabelText = "Funktion:"
        Me.TextDataIOSignatoryRole.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOSignatoryRole.MandatoryField = False
        Me.TextDataIOSignatoryRole.Name = "TextDataIOSignatoryRole"
        Me.TextDataIOSignatoryRole.ValueNumber = 0R
        Me.TextDataIOSignatoryRole.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOSignatoryRole.ValueReadOnly = False
        Me.TextDataIOSignatoryRole.ValueText = ""
        '
        'TextDataIOPackingPlace
        '
        Me.TextDataIOPackingPlace.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOPackingPlace, "TextDataIOPackingPlace")
        Me.TextDataIOPackingPlace.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOPackingPlace.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOPackingPlace.LabelRatio = 160.0!
        Me.TextDataIOPackingPlace.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOPackingPlace.LabelText = "Packort:"
        Me.TextDataIOPackingPlace.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOPackingPlace.MandatoryField = False
        Me.TextDataIOPackingPlace.Name = "TextDataIOPackingPlace"
        Me.TextDataIOPackingPlace.ValueNumber = 0R
        Me.TextDataIOPackingPlace.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOPackingPlace.ValueReadOnly = False
        Me.TextDataIOPackingPlace.ValueText = ""
        '
        'TextDataIOSignatoryCompanyName
        '
        Me.TextDataIOSignatoryCompanyName.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOSignatoryCompanyName, "TextDataIOSignatoryCompanyName")
        Me.TextDataIOSignatoryCompanyName.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOSignatoryCompanyName.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOSignatoryCompanyName.LabelRatio = 100.0!
        Me.TextDataIOSignatoryCompanyName.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOSignatoryCompanyName.LabelText = "Unternehmen:"
        Me.TextDataIOSignatoryCompanyName.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOSignatoryCompanyName.MandatoryField = False
        Me.TextDataIOSignatoryCompanyName.Name = "TextDataIOSignatoryCompanyName"
        Me.TextDataIOSignatoryCompanyName.ValueNumber = 0R
        Me.TextDataIOSignatoryCompanyName.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOSignatoryCompanyName.ValueReadOnly = False
        Me.TextDataIOSignatoryCompanyName.ValueText = ""
        '
        'TextDataIOSignatoryName
        '
        Me.TextDataIOSignatoryName.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOSignatoryName, "TextDataIOSignatoryName")
        Me.TextDataIOSignatoryName.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOSignatoryName.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOSignatoryName.LabelRatio = 100.0!
        Me.TextDataIOSignatoryName.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOSignatoryName.LabelText = "Unterzeichner:"
        Me.TextDataIOSignatoryName.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOSignatoryName.MandatoryField = False
        Me.TextDataIOSignatoryName.Name = "TextDataIOSignatoryName"
        Me.TextDataIOSignatoryName.ValueNumber = 0R
        Me.TextDataIOSignatoryName.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOSignatoryName.ValueReadOnly = False
        Me.TextDataIOSignatoryName.ValueText = ""
        '
        'TextDataIOContainerVehicleIdentification
        '
        Me.TextDataIOContainerVehicleIdentification.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextDataIOContainerVehicleIdentification, "TextDataIOContainerVehicleIdentification")
        Me.TextDataIOContainerVehicleIdentification.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOContainerVehicleIdentification.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOContainerVehicleIdentification.LabelRatio = 160.0!
        Me.TextDataIOContainerVehicleIdentification.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOContainerVehicleIdentification.LabelText = "Container/Fahrzeug-Nr.:"
        Me.TextDataIOContainerVehicleIdentification.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOContainerVehicleIdentification.MandatoryField = False
        Me.TextDataIOContainerVehicleIdentification.Name = "TextDataIOContainerVehicleIdentification"
        Me.TextDataIOContainerVehicleIdentification.ValueNumber = 0R
        Me.TextDataIOContainerVehicleIdentification.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOContainerVehicleIdentification.ValueReadOnly = False
        Me.TextDataIOContainerVehicleIdentification.ValueText = ""
        '
        'frmSpecific
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmSpecific"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.TableLayoutPanelOutput.ResumeLayout(False)
        Me.TableLayoutPanelOutput.PerformLayout()
        Me.TableLayoutPanelShippingDate.ResumeLayout(False)
        Me.TableLayoutPanelShippingDate.PerformLayout()
        Me.TableLayoutPanelInstructionInWriting.ResumeLayout(False)
        Me.TableLayoutPanelLinkToInstructionInWritingOnline.ResumeLayout(False)
        Me.TableLayoutPanelLinkToInstructionInWritingOnline.PerformLayout()
        Me.TableLayoutPanelShippingPaperPackingCertificate.ResumeLayout(False)
        Me.TableLayoutPanelShippingPaperPackingCertificate.PerformLayout()
        Me.TableLayoutPanelShippingPaperPackingCertificateControls.ResumeLayout(False)
        Me.TableLayoutPanelPackingDate.ResumeLayout(False)
        Me.TableLayoutPanelPackingDate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents TextDataIOReference As TextDataIO
    Friend WithEvents ComboDataIOShippingPortTo As ComboDataIO
    Friend WithEvents TableLayoutPanelShippingDate As TableLayoutPanel
    Friend WithEvents CheckBoxHasUnknownShippingDate As CheckBox
    Friend WithEvents DateTimePickerShippingDate As DateTimePicker
    Friend WithEvents LabelShippingDate As Label
    Friend WithEvents ComboDataIOShippingPortFrom As ComboDataIO
    Friend WithEvents LabelTitleInstructionInWriting As Label
    Friend WithEvents LabelTitleCustomFields As Label
    Friend WithEvents TextDataIOAdditionalHandlingInformation As TextDataIO
    Friend WithEvents TextDataIOCustomField1 As TextDataIO
    Friend WithEvents TextDataIOCustomField0 As TextDataIO
    Friend WithEvents TextDataIOCustomField2 As TextDataIO
    Friend WithEvents TextDataIOCustomField4 As TextDataIO
    Friend WithEvents TextDataIOCustomField3 As TextDataIO
    Friend WithEvents TableLayoutPanelInstructionInWriting As TableLayoutPanel
    Friend WithEvents ButtonShowInstructionWriting As Button
    Friend WithEvents ComboDataIOInstructionWriting As ComboDataIO
    Friend WithEvents TextDataIOCustomField5 As TextDataIO
    Friend WithEvents TableLayoutPanelLinkToInstructionInWritingOnline As TableLayoutPanel
    Friend WithEvents LinkLabelInstructionInWritingOnline As LinkLabel
    Friend WithEvents TableLayoutPanelShippingPaperPackingCertificate As TableLayoutPanel
    Friend WithEvents LabelTitleShippingPaperPackingCertificate As Label
    Friend WithEvents TableLayoutPanelShippingPaperPackingCertificateControls As TableLayoutPanel
    Friend WithEvents TextDataIOContainerVehicleIdentification As TextDataIO
    Friend WithEvents TextDataIOSignatoryName As TextDataIO
    Friend WithEvents TextDataIOSignatoryCompanyName As TextDataIO
    Friend WithEvents TextDataIOPackingPlace As TextDataIO
    Friend WithEvents TableLayoutPanelPackingDate As TableLayoutPanel
    Friend WithEvents DateTimePickerPackingDate As DateTimePicker
    Friend WithEvents LabelPackingDate As Label
    Friend WithEvents TextDataIOSignatoryRole As TextDataIO
    Friend WithEvents CheckBoxHasUnknownPackingDate As CheckBox
    Friend WithEvents TextDataIOContainerGrossMass As TextDataIO
    Friend WithEvents TextDataIOSealNumbers As TextDataIO
    Friend WithEvents ButtonSetTextTemplateReference As Button
    Friend WithEvents ButtonSetTemplateTextCustomField5 As Button
    Friend WithEvents ButtonSetTemplateTextCustomField4 As Button
    Friend WithEvents ButtonSetTemplateTextCustomField3 As Button
    Friend WithEvents ButtonSetTemplateTextCustomField2 As Button
    Friend WithEvents ButtonSetTemplateTextCustomField1 As Button
    Friend WithEvents ButtonSetTemplateTextCustomField0 As Button
    Friend WithEvents ButtonSetTextTemplateAdditionalHandlingInformation As Button
    Friend WithEvents TableLayoutPanelOutput As TableLayoutPanel
    Friend WithEvents ComboDataIOShippingPaperLanguage As ComboDataIO
    Friend WithEvents CheckBoxOriginalElextronicallyReceived As CheckBox
End Class
