<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonNewUser = New System.Windows.Forms.Button()
        Me.ButtonRemoveUser = New System.Windows.Forms.Button()
        Me.ButtonEditUser = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.LabelUserOfUsers = New System.Windows.Forms.Label()
        Me.DataGridViewUserEntryList = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsAdmin = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Login = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.TextDataIOFullTextSearch = New PELSALIA.ControlsLib.TextDataIO()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelHeader.SuspendLayout()
        CType(Me.DataGridViewUserEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelHeader, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelUserOfUsers, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewUserEntryList, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.panSearch, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(544, 441)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanelHeader
        '
        Me.TableLayoutPanelHeader.ColumnCount = 4
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonNewUser, 1, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonRemoveUser, 3, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.ButtonEditUser, 2, 0)
        Me.TableLayoutPanelHeader.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanelHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelHeader.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanelHeader.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelHeader.Name = "TableLayoutPanelHeader"
        Me.TableLayoutPanelHeader.RowCount = 1
        Me.TableLayoutPanelHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelHeader.Size = New System.Drawing.Size(528, 34)
        Me.TableLayoutPanelHeader.TabIndex = 4
        '
        'ButtonNewUser
        '
        Me.ButtonNewUser.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNewUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonNewUser.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonNewUser.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonNewUser.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonNewUser.Image = Global.SimplyShipping.My.Resources.Resources.Plus_18x18
        Me.ButtonNewUser.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonNewUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonNewUser.Location = New System.Drawing.Point(171, 3)
        Me.ButtonNewUser.Name = "ButtonNewUser"
        Me.ButtonNewUser.Size = New System.Drawing.Size(114, 28)
        Me.ButtonNewUser.TabIndex = 1
        Me.ButtonNewUser.Text = "Hinzufügen"
        Me.ButtonNewUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonNewUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonNewUser.UseVisualStyleBackColor = False
        '
        'ButtonRemoveUser
        '
        Me.ButtonRemoveUser.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonRemoveUser.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveUser.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveUser.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveUser.Image = Global.SimplyShipping.My.Resources.Resources.Minus_18x18
        Me.ButtonRemoveUser.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonRemoveUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonRemoveUser.Location = New System.Drawing.Point(411, 3)
        Me.ButtonRemoveUser.Name = "ButtonRemoveUser"
        Me.ButtonRemoveUser.Size = New System.Drawing.Size(114, 28)
        Me.ButtonRemoveUser.TabIndex = 3
        Me.ButtonRemoveUser.Text = "Entfernen"
        Me.ButtonRemoveUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonRemoveUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonRemoveUser.UseVisualStyleBackColor = False
        '
        'ButtonEditUser
        '
        Me.ButtonEditUser.BackColor = System.Drawing.Color.Transparent
        Me.ButtonEditUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonEditUser.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditUser.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditUser.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditUser.Image = Global.SimplyShipping.My.Resources.Resources.Pencil_18x18
        Me.ButtonEditUser.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonEditUser.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonEditUser.Location = New System.Drawing.Point(291, 3)
        Me.ButtonEditUser.Name = "ButtonEditUser"
        Me.ButtonEditUser.Size = New System.Drawing.Size(114, 28)
        Me.ButtonEditUser.TabIndex = 2
        Me.ButtonEditUser.Text = "Bearbeiten"
        Me.ButtonEditUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonEditUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonEditUser.UseVisualStyleBackColor = False
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(162, 34)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Übersicht Benutzer"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelUserOfUsers
        '
        Me.LabelUserOfUsers.AutoSize = True
        Me.LabelUserOfUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelUserOfUsers.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUserOfUsers.ForeColor = System.Drawing.Color.Blue
        Me.LabelUserOfUsers.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelUserOfUsers.Location = New System.Drawing.Point(11, 405)
        Me.LabelUserOfUsers.Name = "LabelUserOfUsers"
        Me.LabelUserOfUsers.Size = New System.Drawing.Size(522, 28)
        Me.LabelUserOfUsers.TabIndex = 3
        Me.LabelUserOfUsers.Text = "Benutzer x von y"
        Me.LabelUserOfUsers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewUserEntryList
        '
        Me.DataGridViewUserEntryList.AllowUserToAddRows = False
        Me.DataGridViewUserEntryList.AllowUserToResizeRows = False
        Me.DataGridViewUserEntryList.AutoGenerateColumns = False
        Me.DataGridViewUserEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewUserEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Filter, Me.IsAdmin, Me.Login})
        Me.DataGridViewUserEntryList.DataSource = Me.UserListEntryBindingSource
        Me.DataGridViewUserEntryList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewUserEntryList.Location = New System.Drawing.Point(11, 79)
        Me.DataGridViewUserEntryList.MultiSelect = False
        Me.DataGridViewUserEntryList.Name = "DataGridViewUserEntryList"
        Me.DataGridViewUserEntryList.ReadOnly = True
        Me.DataGridViewUserEntryList.RowHeadersVisible = False
        Me.DataGridViewUserEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewUserEntryList.Size = New System.Drawing.Size(522, 315)
        Me.DataGridViewUserEntryList.TabIndex = 2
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
        'IsAdmin
        '
        Me.IsAdmin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IsAdmin.DataPropertyName = "IsAdmin"
        Me.IsAdmin.HeaderText = "Administrator"
        Me.IsAdmin.MinimumWidth = 100
        Me.IsAdmin.Name = "IsAdmin"
        Me.IsAdmin.ReadOnly = True
        '
        'Login
        '
        Me.Login.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Login.DataPropertyName = "Login"
        Me.Login.HeaderText = "Benutzername"
        Me.Login.Name = "Login"
        Me.Login.ReadOnly = True
        '
        'UserListEntryBindingSource
        '
        Me.UserListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.App.UserListEntry)
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.TextDataIOFullTextSearch)
        Me.panSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panSearch.Location = New System.Drawing.Point(8, 42)
        Me.panSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(528, 34)
        Me.panSearch.TabIndex = 2
        '
        'TextDataIOFullTextSearch
        '
        Me.TextDataIOFullTextSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDataIOFullTextSearch.DefaultColor = System.Drawing.SystemColors.Window
        Me.TextDataIOFullTextSearch.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextDataIOFullTextSearch.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.TextDataIOFullTextSearch.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.TextDataIOFullTextSearch.LabelRatio = 30!
        Me.TextDataIOFullTextSearch.LabelRatioSizeType = System.Windows.Forms.SizeType.AutoSize
        Me.TextDataIOFullTextSearch.LabelText = "Volltextsuche:"
        Me.TextDataIOFullTextSearch.Location = New System.Drawing.Point(3, 4)
        Me.TextDataIOFullTextSearch.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextDataIOFullTextSearch.MandatoryField = False
        Me.TextDataIOFullTextSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.TextDataIOFullTextSearch.Name = "TextDataIOFullTextSearch"
        Me.TextDataIOFullTextSearch.Size = New System.Drawing.Size(521, 27)
        Me.TextDataIOFullTextSearch.TabIndex = 0
        Me.TextDataIOFullTextSearch.ValueNumber = 0R
        Me.TextDataIOFullTextSearch.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextDataIOFullTextSearch.ValueReadOnly = False
        Me.TextDataIOFullTextSearch.ValueText = ""
        '
        'frmUserList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(544, 441)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(560, 480)
        Me.Name = "frmUserList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Benutzer"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelHeader.ResumeLayout(False)
        Me.TableLayoutPanelHeader.PerformLayout()
        CType(Me.DataGridViewUserEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewUserEntryList As Windows.Forms.DataGridView
    Friend WithEvents panSearch As Windows.Forms.Panel
    Friend WithEvents TextDataIOFullTextSearch As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents UserListEntryBindingSource As BindingSource
    Friend WithEvents ID As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Filter As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsAdmin As Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Login As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelUserOfUsers As Windows.Forms.Label
    Friend WithEvents TableLayoutPanelHeader As Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonNewUser As Windows.Forms.Button
    Friend WithEvents ButtonRemoveUser As Windows.Forms.Button
    Friend WithEvents ButtonEditUser As Windows.Forms.Button
    Friend WithEvents LabelTitle As Windows.Forms.Label
End Class
