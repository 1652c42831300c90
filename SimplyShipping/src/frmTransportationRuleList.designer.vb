<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransportationRuleList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTransportationRuleList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelFullTextSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelFullTextSearch = New System.Windows.Forms.Label()
        Me.TextBoxFullTextSearch = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonNewTransportationRule = New System.Windows.Forms.Button()
        Me.ButtonRemoveTransportationRule = New System.Windows.Forms.Button()
        Me.ButtonEditTransportationRule = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewTransportationRuleEntryList = New System.Windows.Forms.DataGridView()
        Me.TransportationRuleListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilterDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelFullTextSearch.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        CType(Me.DataGridViewTransportationRuleEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TransportationRuleListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelFullTextSearch, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewTransportationRuleEntryList, 1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanelFullTextSearch
        '
        resources.ApplyResources(Me.TableLayoutPanelFullTextSearch, "TableLayoutPanelFullTextSearch")
        Me.TableLayoutPanelFullTextSearch.Controls.Add(Me.LabelFullTextSearch, 0, 0)
        Me.TableLayoutPanelFullTextSearch.Controls.Add(Me.TextBoxFullTextSearch, 1, 0)
        Me.TableLayoutPanelFullTextSearch.Name = "TableLayoutPanelFullTextSearch"
        '
        'LabelFullTextSearch
        '
        resources.ApplyResources(Me.LabelFullTextSearch, "LabelFullTextSearch")
        Me.LabelFullTextSearch.Name = "LabelFullTextSearch"
        '
        'TextBoxFullTextSearch
        '
        resources.ApplyResources(Me.TextBoxFullTextSearch, "TextBoxFullTextSearch")
        Me.TextBoxFullTextSearch.Name = "TextBoxFullTextSearch"
        '
        'TableLayoutPanelHeader
        '
        resources.ApplyResources(Me.TableLayoutPanelHeader, "TableLayoutPanelHeader")
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonNewTransportationRule, 1, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonRemoveTransportationRule, 3, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonEditTransportationRule, 2, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        '
        'ButtonNewTransportationRule
        '
        Me.ButtonNewTransportationRule.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonNewTransportationRule, "ButtonNewTransportationRule")
        Me.ButtonNewTransportationRule.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonNewTransportationRule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonNewTransportationRule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonNewTransportationRule.Image = My.Resources.Resources.Plus_18x18
        Me.ButtonNewTransportationRule.Name = "ButtonNewTransportationRule"
        Me.ButtonNewTransportationRule.UseVisualStyleBackColor = False
        '
        'ButtonRemoveTransportationRule
        '
        Me.ButtonRemoveTransportationRule.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonRemoveTransportationRule, "ButtonRemoveTransportationRule")
        Me.ButtonRemoveTransportationRule.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveTransportationRule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveTransportationRule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveTransportationRule.Image = My.Resources.Resources.Minus_18x18
        Me.ButtonRemoveTransportationRule.Name = "ButtonRemoveTransportationRule"
        Me.ButtonRemoveTransportationRule.UseVisualStyleBackColor = False
        '
        'ButtonEditTransportationRule
        '
        Me.ButtonEditTransportationRule.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonEditTransportationRule, "ButtonEditTransportationRule")
        Me.ButtonEditTransportationRule.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditTransportationRule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditTransportationRule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditTransportationRule.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonEditTransportationRule.Name = "ButtonEditTransportationRule"
        Me.ButtonEditTransportationRule.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        resources.ApplyResources(Me.LabelTitle, "LabelTitle")
        Me.LabelTitle.Name = "LabelTitle"
        '
        'DataGridViewTransportationRuleEntryList
        '
        Me.DataGridViewTransportationRuleEntryList.AllowUserToAddRows = False
        Me.DataGridViewTransportationRuleEntryList.AllowUserToDeleteRows = False
        Me.DataGridViewTransportationRuleEntryList.AllowUserToOrderColumns = True
        Me.DataGridViewTransportationRuleEntryList.AutoGenerateColumns = False
        Me.DataGridViewTransportationRuleEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTransportationRuleEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDataGridViewTextBoxColumn, Me.FilterDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn})
        Me.DataGridViewTransportationRuleEntryList.DataSource = Me.TransportationRuleListEntryBindingSource
        resources.ApplyResources(Me.DataGridViewTransportationRuleEntryList, "DataGridViewTransportationRuleEntryList")
        Me.DataGridViewTransportationRuleEntryList.MultiSelect = False
        Me.DataGridViewTransportationRuleEntryList.Name = "DataGridViewTransportationRuleEntryList"
        Me.DataGridViewTransportationRuleEntryList.ReadOnly = True
        Me.DataGridViewTransportationRuleEntryList.RowHeadersVisible = False
        Me.DataGridViewTransportationRuleEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TransportationRuleListEntryBindingSource
        '
        Me.TransportationRuleListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.Client.TransportationRuleListEntry)
        '
        'IDDataGridViewTextBoxColumn
        '
        Me.IDDataGridViewTextBoxColumn.DataPropertyName = "ID"
        resources.ApplyResources(Me.IDDataGridViewTextBoxColumn, "IDDataGridViewTextBoxColumn")
        Me.IDDataGridViewTextBoxColumn.Name = "IDDataGridViewTextBoxColumn"
        Me.IDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FilterDataGridViewTextBoxColumn
        '
        Me.FilterDataGridViewTextBoxColumn.DataPropertyName = "Filter"
        resources.ApplyResources(Me.FilterDataGridViewTextBoxColumn, "FilterDataGridViewTextBoxColumn")
        Me.FilterDataGridViewTextBoxColumn.Name = "FilterDataGridViewTextBoxColumn"
        Me.FilterDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        resources.ApplyResources(Me.NameDataGridViewTextBoxColumn, "NameDataGridViewTextBoxColumn")
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'frmTransportationRuleList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "frmTransportationRuleList"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelFullTextSearch.ResumeLayout(False)
        Me.TableLayoutPanelFullTextSearch.PerformLayout()
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        CType(Me.DataGridViewTransportationRuleEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TransportationRuleListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents DataGridViewTransportationRuleEntryList As DataGridView
    Friend WithEvents TransportationRuleListEntryBindingSource As BindingSource
    Friend WithEvents TableLayoutPanelHeader As TableLayoutPanel
    Friend WithEvents ButtonNewTransportationRule As Button
    Friend WithEvents ButtonRemoveTransportationRule As Button
    Friend WithEvents ButtonEditTransportationRule As Button
    Friend WithEvents LabelTitle As Label
    Friend WithEvents TableLayoutPanelFullTextSearch As TableLayoutPanel
    Friend WithEvents LabelFullTextSearch As Label
    Friend WithEvents TextBoxFullTextSearch As TextBox
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Filter As DataGridViewTextBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents FilterDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
End Class
