<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTemplateText
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditTemplateText))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTemplateTextContent = New System.Windows.Forms.Label()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TextDataIOTemplateTextName = New PELSALIA.ControlsLib.TextDataIO()
        Me.PanelFooter = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.RichTextBoxTemplateTextContent = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTemplateTextContent, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextDataIOTemplateTextName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelFooter, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.RichTextBoxTemplateTextContent, 2, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 241)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelTemplateTextContent
        '
        Me.LabelTemplateTextContent.AutoSize = True
        Me.LabelTemplateTextContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTemplateTextContent.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemplateTextContent.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTemplateTextContent.Location = New System.Drawing.Point(11, 70)
        Me.LabelTemplateTextContent.Name = "LabelTemplateTextContent"
        Me.LabelTemplateTextContent.Size = New System.Drawing.Size(114, 28)
        Me.LabelTemplateTextContent.TabIndex = 2
        Me.LabelTemplateTextContent.Text = "Text (Vorlage):"
        Me.LabelTemplateTextContent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.LabelTitle, 8)
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle.Location = New System.Drawing.Point(11, 8)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(762, 34)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Vorlagentext"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextDataIOTemplateTextName
        '
        Me.TextDataIOTemplateTextName.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextDataIOTemplateTextName, 7)
        Me.TextDataIOTemplateTextName.DefaultColor = System.Drawing.SystemColors.Window
        Me.TextDataIOTemplateTextName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextDataIOTemplateTextName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDataIOTemplateTextName.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOTemplateTextName.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOTemplateTextName.LabelRatio = 120!
        Me.TextDataIOTemplateTextName.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.TextDataIOTemplateTextName.LabelText = "Name:"
        Me.TextDataIOTemplateTextName.Location = New System.Drawing.Point(8, 42)
        Me.TextDataIOTemplateTextName.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOTemplateTextName.MandatoryField = True
        Me.TextDataIOTemplateTextName.Margin = New System.Windows.Forms.Padding(0)
        Me.TextDataIOTemplateTextName.Name = "TextDataIOTemplateTextName"
        Me.TextDataIOTemplateTextName.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TextDataIOTemplateTextName.Size = New System.Drawing.Size(480, 28)
        Me.TextDataIOTemplateTextName.TabIndex = 1
        Me.TextDataIOTemplateTextName.ValueNumber = 0.0R
        Me.TextDataIOTemplateTextName.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOTemplateTextName.ValueReadOnly = False
        Me.TextDataIOTemplateTextName.ValueText = ""
        '
        'PanelFooter
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PanelFooter, 8)
        Me.PanelFooter.Controls.Add(Me.cmdOK)
        Me.PanelFooter.Controls.Add(Me.cmdCancel)
        Me.PanelFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFooter.Location = New System.Drawing.Point(8, 201)
        Me.PanelFooter.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelFooter.Name = "PanelFooter"
        Me.PanelFooter.Size = New System.Drawing.Size(768, 32)
        Me.PanelFooter.TabIndex = 4
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdOK.Image = My.Resources.Resources.Tick_18x18
        Me.cmdOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdOK.Location = New System.Drawing.Point(654, 0)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(114, 32)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "Übernehmen"
        Me.cmdOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdCancel.Image = My.Resources.Resources.X_Mark_18x18
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(0, 0)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(114, 32)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'RichTextBoxTemplateTextContent
        '
        Me.RichTextBoxTemplateTextContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.RichTextBoxTemplateTextContent, 7)
        Me.RichTextBoxTemplateTextContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxTemplateTextContent.Location = New System.Drawing.Point(134, 73)
        Me.RichTextBoxTemplateTextContent.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.RichTextBoxTemplateTextContent.Name = "RichTextBoxTemplateTextContent"
        Me.TableLayoutPanel1.SetRowSpan(Me.RichTextBoxTemplateTextContent, 2)
        Me.RichTextBoxTemplateTextContent.Size = New System.Drawing.Size(639, 117)
        Me.RichTextBoxTemplateTextContent.TabIndex = 3
        Me.RichTextBoxTemplateTextContent.Text = ""
        '
        'frmEditTemplateText
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(784, 241)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 280)
        Me.Name = "frmEditTemplateText"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vorlagentext verwalten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PanelFooter As Panel
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents TextDataIOTemplateTextName As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents LabelTitle As Label
    Friend WithEvents LabelTemplateTextContent As Label
    Friend WithEvents RichTextBoxTemplateTextContent As RichTextBox
End Class
