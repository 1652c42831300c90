<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCountryList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCountryList))
        Me.TableLayoutPanelControls = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCopyToClipboard = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewCountryList = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TwoLetterCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EnglishName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CountryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanelFullTextSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelFullTextSearch = New System.Windows.Forms.Label()
        Me.TextBoxFullTextSearch = New System.Windows.Forms.TextBox()
        Me.UserListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanelControls.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        CType(Me.DataGridViewCountryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelFullTextSearch.SuspendLayout()
        CType(Me.UserListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanelControls
        '
        resources.ApplyResources(Me.TableLayoutPanelControls, "TableLayoutPanelControls")
        Me.TableLayoutPanelControls.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanelControls.Controls.Add(Me.DataGridViewCountryList, 1, 3)
        Me.TableLayoutPanelControls.Controls.Add(Me.TableLayoutPanelFullTextSearch, 1, 2)
        Me.TableLayoutPanelControls.Name = "TableLayoutPanelControls"
        '
        'TableLayoutPanelHeader
        '
        resources.ApplyResources(Me.TableLayoutPanelHeader, "TableLayoutPanelHeader")
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonCopyToClipboard, 1, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        '
        'ButtonCopyToClipboard
        '
        Me.ButtonCopyToClipboard.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonCopyToClipboard, "ButtonCopyToClipboard")
        Me.ButtonCopyToClipboard.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCopyToClipboard.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyToClipboard.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonCopyToClipboard.Image = Global.SimplyShipping.My.Resources.Resources.Copy_18x18
        Me.ButtonCopyToClipboard.Name = "ButtonCopyToClipboard"
        Me.ButtonCopyToClipboard.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        resources.ApplyResources(Me.LabelTitle, "LabelTitle")
        Me.LabelTitle.Name = "LabelTitle"
        '
        'DataGridViewCountryList
        '
        Me.DataGridViewCountryList.AllowUserToAddRows = False
        Me.DataGridViewCountryList.AllowUserToResizeRows = False
        Me.DataGridViewCountryList.AutoGenerateColumns = False
        Me.DataGridViewCountryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCountryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.TwoLetterCode, Me.EnglishName})
        Me.DataGridViewCountryList.DataSource = Me.CountryBindingSource
        resources.ApplyResources(Me.DataGridViewCountryList, "DataGridViewCountryList")
        Me.DataGridViewCountryList.MultiSelect = False
        Me.DataGridViewCountryList.Name = "DataGridViewCountryList"
        Me.DataGridViewCountryList.ReadOnly = True
        Me.DataGridViewCountryList.RowHeadersVisible = False
        Me.DataGridViewCountryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'TwoLetterCode
        '
        Me.TwoLetterCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.TwoLetterCode.DataPropertyName = "TwoLetterCode"
        resources.ApplyResources(Me.TwoLetterCode, "TwoLetterCode")
        Me.TwoLetterCode.Name = "TwoLetterCode"
        Me.TwoLetterCode.ReadOnly = True
        '
        'EnglishName
        '
        Me.EnglishName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EnglishName.DataPropertyName = "EnglishName"
        resources.ApplyResources(Me.EnglishName, "EnglishName")
        Me.EnglishName.Name = "EnglishName"
        Me.EnglishName.ReadOnly = True
        '
        'CountryBindingSource
        '
        Me.CountryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.Client.Country)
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
        'UserListEntryBindingSource
        '
        Me.UserListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.App.UserListEntry)
        '
        'frmCountryList
        '
        Me.AcceptButton = Me.ButtonCopyToClipboard
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanelControls)
        Me.MinimizeBox = False
        Me.Name = "frmCountryList"
        Me.TableLayoutPanelControls.ResumeLayout(False)
        Me.TableLayoutPanelControls.PerformLayout()
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        CType(Me.DataGridViewCountryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelFullTextSearch.ResumeLayout(False)
        Me.TableLayoutPanelFullTextSearch.PerformLayout()
        CType(Me.UserListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelControls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewCountryList As System.Windows.Forms.DataGridView
    Friend WithEvents UserListEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Filter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsAdmin As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Login As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanelHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents CountryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanelFullTextSearch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelFullTextSearch As System.Windows.Forms.Label
    Friend WithEvents TextBoxFullTextSearch As System.Windows.Forms.TextBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TwoLetterCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnglishName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
