<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShippingPaperList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShippingPaperList))
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonApplyShippingPaper = New System.Windows.Forms.Button()
        Me.ButtonRemoveShippingPaper = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.CheckBoxAllUsers = New System.Windows.Forms.CheckBox()
        Me.TextDataIOFullTextSearch = New PELSALIA.ControlsLib.TextDataIO()
        Me.DataGridViewShippingPaperEntryList = New System.Windows.Forms.DataGridView()
        Me.ShippingPaperListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameShippingPaper = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ShippingDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        CType(Me.DataGridViewShippingPaperEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShippingPaperListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.ColumnCount = 3
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.TextDataIOFullTextSearch, 1, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.DataGridViewShippingPaperEntryList, 1, 3)
        Me.TableLayoutPanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelMain.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        Me.TableLayoutPanelMain.RowCount = 5
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelMain.Size = New System.Drawing.Size(1008, 521)
        Me.TableLayoutPanelMain.TabIndex = 0
        '
        'TableLayoutPanelHeader
        '
        Me.TableLayoutPanelHeader.ColumnCount = 4
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonApplyShippingPaper, 3, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonRemoveShippingPaper, 2, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.CheckBoxAllUsers, 1, 0)
        Me.TableLayoutPanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHeader.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanelHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        Me.TableLayoutPanelHeader.RowCount = 1
        Me.TableLayoutPanelHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.Size = New System.Drawing.Size(992, 34)
        Me.TableLayoutPanelHeader.TabIndex = 5
        '
        'ButtonApplyShippingPaper
        '
        Me.ButtonApplyShippingPaper.BackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyShippingPaper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonApplyShippingPaper.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonApplyShippingPaper.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyShippingPaper.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonApplyShippingPaper.Image = My.Resources.Resources.Tick_18x18
        Me.ButtonApplyShippingPaper.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonApplyShippingPaper.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonApplyShippingPaper.Location = New System.Drawing.Point(875, 3)
        Me.ButtonApplyShippingPaper.Name = "ButtonApplyShippingPaper"
        Me.ButtonApplyShippingPaper.Size = New System.Drawing.Size(114, 28)
        Me.ButtonApplyShippingPaper.TabIndex = 4
        Me.ButtonApplyShippingPaper.Text = "Verwenden"
        Me.ButtonApplyShippingPaper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonApplyShippingPaper.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonApplyShippingPaper.UseVisualStyleBackColor = False
        '
        'ButtonRemoveShippingPaper
        '
        Me.ButtonRemoveShippingPaper.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveShippingPaper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRemoveShippingPaper.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveShippingPaper.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveShippingPaper.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveShippingPaper.Image = My.Resources.Resources.X_Mark_18x18
        Me.ButtonRemoveShippingPaper.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonRemoveShippingPaper.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonRemoveShippingPaper.Location = New System.Drawing.Point(755, 3)
        Me.ButtonRemoveShippingPaper.Name = "ButtonRemoveShippingPaper"
        Me.ButtonRemoveShippingPaper.Size = New System.Drawing.Size(114, 28)
        Me.ButtonRemoveShippingPaper.TabIndex = 3
        Me.ButtonRemoveShippingPaper.Text = "Löschen"
        Me.ButtonRemoveShippingPaper.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRemoveShippingPaper.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonRemoveShippingPaper.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(597, 34)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Übersicht Beförderungspapiere"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxAllUsers
        '
        Me.CheckBoxAllUsers.AutoSize = True
        Me.CheckBoxAllUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxAllUsers.Location = New System.Drawing.Point(606, 3)
        Me.CheckBoxAllUsers.Name = "CheckBoxAllUsers"
        Me.CheckBoxAllUsers.Size = New System.Drawing.Size(143, 28)
        Me.CheckBoxAllUsers.TabIndex = 5
        Me.CheckBoxAllUsers.Text = "Alle Benutzer anzeigen"
        Me.CheckBoxAllUsers.UseVisualStyleBackColor = True
        '
        'TextDataIOFullTextSearch
        '
        Me.TextDataIOFullTextSearch.DefaultColor = System.Drawing.SystemColors.Window
        Me.TextDataIOFullTextSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextDataIOFullTextSearch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDataIOFullTextSearch.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOFullTextSearch.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOFullTextSearch.LabelRatio = 30.0!
        Me.TextDataIOFullTextSearch.LabelRatioSizeType = System.Windows.Forms.SizeType.AutoSize
        Me.TextDataIOFullTextSearch.LabelText = "Volltextsuche:"
        Me.TextDataIOFullTextSearch.Location = New System.Drawing.Point(8, 42)
        Me.TextDataIOFullTextSearch.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOFullTextSearch.MandatoryField = False
        Me.TextDataIOFullTextSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.TextDataIOFullTextSearch.Name = "TextDataIOFullTextSearch"
        Me.TextDataIOFullTextSearch.Size = New System.Drawing.Size(992, 28)
        Me.TextDataIOFullTextSearch.TabIndex = 4
        Me.TextDataIOFullTextSearch.ValueNumber = 0.0R
        Me.TextDataIOFullTextSearch.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOFullTextSearch.ValueReadOnly = False
        Me.TextDataIOFullTextSearch.ValueText = ""
        '
        'DataGridViewShippingPaperEntryList
        '
        Me.DataGridViewShippingPaperEntryList.AllowUserToAddRows = False
        Me.DataGridViewShippingPaperEntryList.AllowUserToDeleteRows = False
        Me.DataGridViewShippingPaperEntryList.AutoGenerateColumns = False
        Me.DataGridViewShippingPaperEntryList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridViewShippingPaperEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewShippingPaperEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.User, Me.Filter, Me.NameShippingPaper, Me.Description, Me.ShippingDate, Me.Reference})
        Me.DataGridViewShippingPaperEntryList.DataSource = Me.ShippingPaperListEntryBindingSource
        Me.DataGridViewShippingPaperEntryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewShippingPaperEntryList.Location = New System.Drawing.Point(11, 73)
        Me.DataGridViewShippingPaperEntryList.MultiSelect = False
        Me.DataGridViewShippingPaperEntryList.Name = "DataGridViewShippingPaperEntryList"
        Me.DataGridViewShippingPaperEntryList.ReadOnly = True
        Me.DataGridViewShippingPaperEntryList.RowHeadersVisible = False
        Me.DataGridViewShippingPaperEntryList.RowHeadersWidth = 20
        Me.DataGridViewShippingPaperEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewShippingPaperEntryList.Size = New System.Drawing.Size(986, 437)
        Me.DataGridViewShippingPaperEntryList.TabIndex = 1
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'User
        '
        Me.User.DataPropertyName = "User"
        Me.User.HeaderText = "Benutzer"
        Me.User.Name = "User"
        Me.User.ReadOnly = True
        Me.User.Visible = False
        '
        'Filter
        '
        Me.Filter.DataPropertyName = "Filter"
        Me.Filter.HeaderText = "Filter"
        Me.Filter.Name = "Filter"
        Me.Filter.ReadOnly = True
        Me.Filter.Visible = False
        '
        'NameShippingPaper
        '
        Me.NameShippingPaper.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NameShippingPaper.DataPropertyName = "Name"
        Me.NameShippingPaper.HeaderText = "Name"
        Me.NameShippingPaper.MinimumWidth = 200
        Me.NameShippingPaper.Name = "NameShippingPaper"
        Me.NameShippingPaper.ReadOnly = True
        Me.NameShippingPaper.Width = 200
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Description.DataPropertyName = "Description"
        Me.Description.HeaderText = "Beschreibung"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'ShippingDate
        '
        Me.ShippingDate.DataPropertyName = "ShippingDate"
        Me.ShippingDate.HeaderText = "Datum"
        Me.ShippingDate.MinimumWidth = 100
        Me.ShippingDate.Name = "ShippingDate"
        Me.ShippingDate.ReadOnly = True
        '
        'Reference
        '
        Me.Reference.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Reference.DataPropertyName = "Reference"
        Me.Reference.HeaderText = "Referenz"
        Me.Reference.MinimumWidth = 200
        Me.Reference.Name = "Reference"
        Me.Reference.ReadOnly = True
        Me.Reference.Width = 200
        '
        'frmShippingPaperList
        '
        Me.AcceptButton = Me.ButtonApplyShippingPaper
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1008, 521)
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 560)
        Me.Name = "frmShippingPaperList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Beförderungspapiere"
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        CType(Me.DataGridViewShippingPaperEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShippingPaperListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents DataGridViewShippingPaperEntryList As DataGridView
    Friend WithEvents TextDataIOFullTextSearch As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents ShippingPaperListEntryBindingSource As BindingSource
    Friend WithEvents ShippingPaperName As DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanelHeader As TableLayoutPanel
    Friend WithEvents ButtonApplyShippingPaper As Button
    Friend WithEvents ButtonRemoveShippingPaper As Button
    Friend WithEvents LabelTitle As Label
    Friend WithEvents CheckBoxAllUsers As CheckBox
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents User As DataGridViewTextBoxColumn
    Friend WithEvents Filter As DataGridViewTextBoxColumn
    Friend WithEvents NameShippingPaper As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents ShippingDate As DataGridViewTextBoxColumn
    Friend WithEvents Reference As DataGridViewTextBoxColumn
End Class
