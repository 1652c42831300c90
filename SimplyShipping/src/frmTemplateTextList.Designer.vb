<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTemplateTextList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTemplateTextList))
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewTemplateTextEntryList = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateTextName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateTextContent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateTextTwoLetterLanguageCodeDataGridView = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TemplateTextListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.TextDataIOFullTextFilter = New PELSALIA.ControlsLib.TextDataIO()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonApplyTemplateText = New System.Windows.Forms.Button()
        Me.ButtonNewTemplateText = New System.Windows.Forms.Button()
        Me.ButtonRemoveTemplateText = New System.Windows.Forms.Button()
        Me.ButtonEditTemplateText = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelMain.SuspendLayout()
        CType(Me.DataGridViewTemplateTextEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplateTextListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSearch.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.ColumnCount = 3
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.Controls.Add(Me.DataGridViewTemplateTextEntryList, 1, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.panSearch, 1, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 5
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(1008, 521)
        Me.TableLayoutPanelMain.TabIndex = 0
        '
        'DataGridViewTemplateTextEntryList
        '
        Me.DataGridViewTemplateTextEntryList.AllowUserToAddRows = False
        Me.DataGridViewTemplateTextEntryList.AllowUserToResizeRows = False
        Me.DataGridViewTemplateTextEntryList.AutoGenerateColumns = False
        Me.DataGridViewTemplateTextEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTemplateTextEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Filter, Me.TemplateTextName, Me.TemplateTextContent, Me.TemplateTextTwoLetterLanguageCodeDataGridView})
        Me.DataGridViewTemplateTextEntryList.DataSource = Me.TemplateTextListEntryBindingSource
        Me.DataGridViewTemplateTextEntryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewTemplateTextEntryList.Location = New System.Drawing.Point(11, 79)
        Me.DataGridViewTemplateTextEntryList.MultiSelect = False
        Me.DataGridViewTemplateTextEntryList.Name = "DataGridViewTemplateTextEntryList"
        Me.DataGridViewTemplateTextEntryList.ReadOnly = True
        Me.DataGridViewTemplateTextEntryList.RowHeadersVisible = False
        Me.DataGridViewTemplateTextEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewTemplateTextEntryList.Size = New System.Drawing.Size(986, 431)
        Me.DataGridViewTemplateTextEntryList.TabIndex = 2
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Filter
        '
        Me.Filter.DataPropertyName = "Filter"
        Me.Filter.HeaderText = "Filter"
        Me.Filter.Name = "Filter"
        Me.Filter.ReadOnly = True
        Me.Filter.Visible = False
        '
        'TemplateTextName
        '
        Me.TemplateTextName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.TemplateTextName.DataPropertyName = "Name"
        Me.TemplateTextName.HeaderText = "Name"
        Me.TemplateTextName.MinimumWidth = 250
        Me.TemplateTextName.Name = "TemplateTextName"
        Me.TemplateTextName.ReadOnly = True
        Me.TemplateTextName.Width = 250
        '
        'TemplateTextContent
        '
        Me.TemplateTextContent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TemplateTextContent.DataPropertyName = "Content"
        Me.TemplateTextContent.HeaderText = "Textvorlage"
        Me.TemplateTextContent.Name = "TemplateTextContent"
        Me.TemplateTextContent.ReadOnly = True
        '
        'TemplateTextTwoLetterLanguageCodeDataGridView
        '
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.DataPropertyName = "TwoLetterLanguageCode"
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.HeaderText = "Sprache"
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.Name = "TemplateTextTwoLetterLanguageCodeDataGridView"
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.ReadOnly = True
        Me.TemplateTextTwoLetterLanguageCodeDataGridView.Visible = False
        '
        'TemplateTextListEntryBindingSource
        '
        Me.TemplateTextListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.Client.TemplateTextListEntry)
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.TextDataIOFullTextFilter)
        Me.panSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panSearch.Location = New System.Drawing.Point(8, 42)
        Me.panSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(992, 34)
        Me.panSearch.TabIndex = 1
        '
        'TextDataIOFullTextFilter
        '
        Me.TextDataIOFullTextFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDataIOFullTextFilter.DefaultColor = System.Drawing.SystemColors.Window
        Me.TextDataIOFullTextFilter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDataIOFullTextFilter.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOFullTextFilter.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOFullTextFilter.LabelRatio = 30!
        Me.TextDataIOFullTextFilter.LabelRatioSizeType = System.Windows.Forms.SizeType.AutoSize
        Me.TextDataIOFullTextFilter.LabelText = "Volltextsuche:"
        Me.TextDataIOFullTextFilter.Location = New System.Drawing.Point(3, 4)
        Me.TextDataIOFullTextFilter.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOFullTextFilter.MandatoryField = False
        Me.TextDataIOFullTextFilter.Margin = New System.Windows.Forms.Padding(0)
        Me.TextDataIOFullTextFilter.Name = "TextDataIOFullTextFilter"
        Me.TextDataIOFullTextFilter.Size = New System.Drawing.Size(985, 27)
        Me.TextDataIOFullTextFilter.TabIndex = 0
        Me.TextDataIOFullTextFilter.ValueNumber = 0R
        Me.TextDataIOFullTextFilter.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOFullTextFilter.ValueReadOnly = False
        Me.TextDataIOFullTextFilter.ValueText = ""
        '
        'TableLayoutPanelHeader
        '
        Me.TableLayoutPanelHeader.ColumnCount = 5
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonApplyTemplateText, 4, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonNewTemplateText, 1, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonRemoveTemplateText, 3, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonEditTemplateText, 2, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHeader.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanelHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        Me.TableLayoutPanelHeader.RowCount = 1
        Me.TableLayoutPanelHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.Size = New System.Drawing.Size(992, 34)
        Me.TableLayoutPanelHeader.TabIndex = 0
        '
        'ButtonApplyTemplateText
        '
        Me.ButtonApplyTemplateText.BackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyTemplateText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonApplyTemplateText.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonApplyTemplateText.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyTemplateText.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonApplyTemplateText.Image = My.Resources.Resources.Tick_18x18
        Me.ButtonApplyTemplateText.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonApplyTemplateText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonApplyTemplateText.Location = New System.Drawing.Point(875, 3)
        Me.ButtonApplyTemplateText.Name = "ButtonApplyTemplateText"
        Me.ButtonApplyTemplateText.Size = New System.Drawing.Size(114, 28)
        Me.ButtonApplyTemplateText.TabIndex = 4
        Me.ButtonApplyTemplateText.Text = "Verwenden"
        Me.ButtonApplyTemplateText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonApplyTemplateText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonApplyTemplateText.UseVisualStyleBackColor = False
        '
        'ButtonNewTemplateText
        '
        Me.ButtonNewTemplateText.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNewTemplateText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonNewTemplateText.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonNewTemplateText.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonNewTemplateText.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonNewTemplateText.Image = My.Resources.Resources.Plus_18x18
        Me.ButtonNewTemplateText.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonNewTemplateText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonNewTemplateText.Location = New System.Drawing.Point(515, 3)
        Me.ButtonNewTemplateText.Name = "ButtonNewTemplateText"
        Me.ButtonNewTemplateText.Size = New System.Drawing.Size(114, 28)
        Me.ButtonNewTemplateText.TabIndex = 1
        Me.ButtonNewTemplateText.Text = "Hinzufügen"
        Me.ButtonNewTemplateText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNewTemplateText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonNewTemplateText.UseVisualStyleBackColor = False
        '
        'ButtonRemoveTemplateText
        '
        Me.ButtonRemoveTemplateText.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveTemplateText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRemoveTemplateText.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveTemplateText.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveTemplateText.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveTemplateText.Image = My.Resources.Resources.Minus_18x18
        Me.ButtonRemoveTemplateText.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonRemoveTemplateText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonRemoveTemplateText.Location = New System.Drawing.Point(755, 3)
        Me.ButtonRemoveTemplateText.Name = "ButtonRemoveTemplateText"
        Me.ButtonRemoveTemplateText.Size = New System.Drawing.Size(114, 28)
        Me.ButtonRemoveTemplateText.TabIndex = 3
        Me.ButtonRemoveTemplateText.Text = "Entfernen"
        Me.ButtonRemoveTemplateText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRemoveTemplateText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonRemoveTemplateText.UseVisualStyleBackColor = False
        '
        'ButtonEditTemplateText
        '
        Me.ButtonEditTemplateText.BackColor = System.Drawing.Color.Transparent
        Me.ButtonEditTemplateText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonEditTemplateText.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditTemplateText.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditTemplateText.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditTemplateText.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonEditTemplateText.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonEditTemplateText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonEditTemplateText.Location = New System.Drawing.Point(635, 3)
        Me.ButtonEditTemplateText.Name = "ButtonEditTemplateText"
        Me.ButtonEditTemplateText.Size = New System.Drawing.Size(114, 28)
        Me.ButtonEditTemplateText.TabIndex = 2
        Me.ButtonEditTemplateText.Text = "Bearbeiten"
        Me.ButtonEditTemplateText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonEditTemplateText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonEditTemplateText.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(506, 34)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Übersicht Vorlagentext"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTemplateTextList
        '
        Me.AcceptButton = Me.ButtonApplyTemplateText
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 521)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 560)
        Me.Name = "frmTemplateTextList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vorlagentexte"
        Me.TableLayoutPanelMain.ResumeLayout(False)
        CType(Me.DataGridViewTemplateTextEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplateTextListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSearch.ResumeLayout(False)
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents DataGridViewTemplateTextEntryList As DataGridView
    Friend WithEvents panSearch As Panel
    Friend WithEvents TextDataIOFullTextFilter As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents TableLayoutPanelHeader As TableLayoutPanel
    Friend WithEvents ButtonRemoveTemplateText As Button
    Friend WithEvents ButtonEditTemplateText As Button
    Friend WithEvents LabelTitle As Label
    Friend WithEvents ButtonNewTemplateText As Button
    Friend WithEvents ButtonApplyTemplateText As Button
    Friend WithEvents TemplateTextListEntryBindingSource As BindingSource
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Filter As DataGridViewTextBoxColumn
    Friend WithEvents TemplateTextName As DataGridViewTextBoxColumn
    Friend WithEvents TemplateTextContent As DataGridViewTextBoxColumn
    Friend WithEvents TemplateTextTwoLetterLanguageCodeDataGridView As DataGridViewTextBoxColumn
End Class
