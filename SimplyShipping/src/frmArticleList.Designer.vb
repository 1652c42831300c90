<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArticleList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArticleList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelFullTextSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelFullTextSearch = New System.Windows.Forms.Label()
        Me.TextBoxFullTextSearch = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonApplyArticle = New System.Windows.Forms.Button()
        Me.ButtonNewArticle = New System.Windows.Forms.Button()
        Me.ButtonRemoveArticle = New System.Windows.Forms.Button()
        Me.ButtonEditArticle = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewArticleEntryList = New System.Windows.Forms.DataGridView()
        Me.ArticleItemListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.IDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FilterDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticleNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArticleName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Description2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelFullTextSearch.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        CType(Me.DataGridViewArticleEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticleItemListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelFullTextSearch, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewArticleEntryList, 1, 3)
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
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonApplyArticle, 4, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonNewArticle, 1, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonRemoveArticle, 3, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonEditArticle, 2, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        '
        'ButtonApplyArticle
        '
        Me.ButtonApplyArticle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonApplyArticle, "ButtonApplyArticle")
        Me.ButtonApplyArticle.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonApplyArticle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyArticle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonApplyArticle.Image = My.Resources.Resources.Tick_18x18
        Me.ButtonApplyArticle.Name = "ButtonApplyArticle"
        Me.ButtonApplyArticle.UseVisualStyleBackColor = False
        '
        'ButtonNewArticle
        '
        Me.ButtonNewArticle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonNewArticle, "ButtonNewArticle")
        Me.ButtonNewArticle.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonNewArticle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonNewArticle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonNewArticle.Image = My.Resources.Resources.Plus_18x18
        Me.ButtonNewArticle.Name = "ButtonNewArticle"
        Me.ButtonNewArticle.UseVisualStyleBackColor = False
        '
        'ButtonRemoveArticle
        '
        Me.ButtonRemoveArticle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonRemoveArticle, "ButtonRemoveArticle")
        Me.ButtonRemoveArticle.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveArticle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveArticle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveArticle.Image = My.Resources.Resources.Minus_18x18
        Me.ButtonRemoveArticle.Name = "ButtonRemoveArticle"
        Me.ButtonRemoveArticle.UseVisualStyleBackColor = False
        '
        'ButtonEditArticle
        '
        Me.ButtonEditArticle.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonEditArticle, "ButtonEditArticle")
        Me.ButtonEditArticle.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditArticle.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditArticle.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditArticle.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonEditArticle.Name = "ButtonEditArticle"
        Me.ButtonEditArticle.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        resources.ApplyResources(Me.LabelTitle, "LabelTitle")
        Me.LabelTitle.Name = "LabelTitle"
        '
        'DataGridViewArticleEntryList
        '
        Me.DataGridViewArticleEntryList.AllowUserToAddRows = False
        Me.DataGridViewArticleEntryList.AllowUserToDeleteRows = False
        Me.DataGridViewArticleEntryList.AllowUserToOrderColumns = True
        Me.DataGridViewArticleEntryList.AutoGenerateColumns = False
        Me.DataGridViewArticleEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewArticleEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDataGridViewTextBoxColumn, Me.FilterDataGridViewTextBoxColumn, Me.ArticleNumber, Me.ArticleName, Me.Description1, Me.Description2})
        Me.DataGridViewArticleEntryList.DataSource = Me.ArticleItemListEntryBindingSource
        resources.ApplyResources(Me.DataGridViewArticleEntryList, "DataGridViewArticleEntryList")
        Me.DataGridViewArticleEntryList.MultiSelect = False
        Me.DataGridViewArticleEntryList.Name = "DataGridViewArticleEntryList"
        Me.DataGridViewArticleEntryList.ReadOnly = True
        Me.DataGridViewArticleEntryList.RowHeadersVisible = False
        Me.DataGridViewArticleEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ArticleItemListEntryBindingSource
        '
        Me.ArticleItemListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.Client.ArticleItemListEntry)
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
        'ArticleNumber
        '
        Me.ArticleNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ArticleNumber.DataPropertyName = "ArticleNumber"
        Me.ArticleNumber.FillWeight = 20.0!
        resources.ApplyResources(Me.ArticleNumber, "ArticleNumber")
        Me.ArticleNumber.Name = "ArticleNumber"
        Me.ArticleNumber.ReadOnly = True
        '
        'ArticleName
        '
        Me.ArticleName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ArticleName.DataPropertyName = "Name"
        resources.ApplyResources(Me.ArticleName, "ArticleName")
        Me.ArticleName.Name = "ArticleName"
        Me.ArticleName.ReadOnly = True
        '
        'Description1
        '
        Me.Description1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Description1.DataPropertyName = "Description1"
        Me.Description1.FillWeight = 10.0!
        resources.ApplyResources(Me.Description1, "Description1")
        Me.Description1.Name = "Description1"
        Me.Description1.ReadOnly = True
        '
        'Description2
        '
        Me.Description2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Description2.DataPropertyName = "Description2"
        Me.Description2.FillWeight = 10.0!
        resources.ApplyResources(Me.Description2, "Description2")
        Me.Description2.Name = "Description2"
        Me.Description2.ReadOnly = True
        '
        'frmArticleList
        '
        Me.AcceptButton = Me.ButtonApplyArticle
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "frmArticleList"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelFullTextSearch.ResumeLayout(False)
        Me.TableLayoutPanelFullTextSearch.PerformLayout()
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        CType(Me.DataGridViewArticleEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticleItemListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewArticleEntryList As System.Windows.Forms.DataGridView
    Friend WithEvents ArticleItemListEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanelHeader As TableLayoutPanel
    Friend WithEvents ButtonApplyArticle As Button
    Friend WithEvents ButtonNewArticle As Button
    Friend WithEvents ButtonRemoveArticle As Button
    Friend WithEvents ButtonEditArticle As Button
    Friend WithEvents LabelTitle As Label
    Friend WithEvents TableLayoutPanelFullTextSearch As TableLayoutPanel
    Friend WithEvents LabelFullTextSearch As Label
    Friend WithEvents TextBoxFullTextSearch As TextBox
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Filter As DataGridViewTextBoxColumn
    Friend WithEvents IDDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents FilterDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ArticleNumber As DataGridViewTextBoxColumn
    Friend WithEvents ArticleName As DataGridViewTextBoxColumn
    Friend WithEvents Description1 As DataGridViewTextBoxColumn
    Friend WithEvents Description2 As DataGridViewTextBoxColumn
End Class
