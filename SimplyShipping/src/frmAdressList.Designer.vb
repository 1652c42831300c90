<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdressList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdressList))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxAllUsers = New System.Windows.Forms.CheckBox()
        Me.ButtonCopyAddress = New System.Windows.Forms.Button()
        Me.LabelFullTextSearch = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ButtonNewAddress = New System.Windows.Forms.Button()
        Me.ButtonEditAddress = New System.Windows.Forms.Button()
        Me.ButtonRemoveAddress = New System.Windows.Forms.Button()
        Me.ButtonApplyAddress = New System.Windows.Forms.Button()
        Me.DataGridViewAddressEntryList = New System.Windows.Forms.DataGridView()
        Me.AddressListEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBoxFullTextSearch = New System.Windows.Forms.TextBox()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Filter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyNameAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CompanyAddon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressLine1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressLine2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressLine3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZipCodeAndPlace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Country = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewAddressEntryList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AddressListEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxAllUsers, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCopyAddress, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelFullTextSearch, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonNewAddress, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonEditAddress, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonRemoveAddress, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonApplyAddress, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewAddressEntryList, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxFullTextSearch, 2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'CheckBoxAllUsers
        '
        resources.ApplyResources(Me.CheckBoxAllUsers, "CheckBoxAllUsers")
        Me.CheckBoxAllUsers.Name = "CheckBoxAllUsers"
        Me.CheckBoxAllUsers.UseVisualStyleBackColor = True
        '
        'ButtonCopyAddress
        '
        resources.ApplyResources(Me.ButtonCopyAddress, "ButtonCopyAddress")
        Me.ButtonCopyAddress.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyAddress.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCopyAddress.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyAddress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonCopyAddress.Image = My.Resources.Resources.Copy_18x18
        Me.ButtonCopyAddress.Name = "ButtonCopyAddress"
        Me.ButtonCopyAddress.UseVisualStyleBackColor = False
        '
        'LabelFullTextSearch
        '
        resources.ApplyResources(Me.LabelFullTextSearch, "LabelFullTextSearch")
        Me.LabelFullTextSearch.Name = "LabelFullTextSearch"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 2)
        Me.lblTitle.Name = "lblTitle"
        '
        'ButtonNewAddress
        '
        resources.ApplyResources(Me.ButtonNewAddress, "ButtonNewAddress")
        Me.ButtonNewAddress.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNewAddress.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonNewAddress.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonNewAddress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonNewAddress.Image = My.Resources.Resources.File_18x18
        Me.ButtonNewAddress.Name = "ButtonNewAddress"
        Me.ButtonNewAddress.UseVisualStyleBackColor = False
        '
        'ButtonEditAddress
        '
        resources.ApplyResources(Me.ButtonEditAddress, "ButtonEditAddress")
        Me.ButtonEditAddress.BackColor = System.Drawing.Color.Transparent
        Me.ButtonEditAddress.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditAddress.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditAddress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditAddress.Image = My.Resources.Resources.Pencil_18x18
        Me.ButtonEditAddress.Name = "ButtonEditAddress"
        Me.ButtonEditAddress.UseVisualStyleBackColor = False
        '
        'ButtonRemoveAddress
        '
        resources.ApplyResources(Me.ButtonRemoveAddress, "ButtonRemoveAddress")
        Me.ButtonRemoveAddress.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveAddress.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveAddress.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemoveAddress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemoveAddress.Image = My.Resources.Resources.X_Mark_18x18
        Me.ButtonRemoveAddress.Name = "ButtonRemoveAddress"
        Me.ButtonRemoveAddress.UseVisualStyleBackColor = False
        '
        'ButtonApplyAddress
        '
        resources.ApplyResources(Me.ButtonApplyAddress, "ButtonApplyAddress")
        Me.ButtonApplyAddress.BackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyAddress.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonApplyAddress.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonApplyAddress.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonApplyAddress.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonApplyAddress.Image = My.Resources.Resources.Tick_18x18
        Me.ButtonApplyAddress.Name = "ButtonApplyAddress"
        Me.ButtonApplyAddress.UseVisualStyleBackColor = False
        '
        'DataGridViewAddressEntryList
        '
        Me.DataGridViewAddressEntryList.AllowUserToAddRows = False
        Me.DataGridViewAddressEntryList.AllowUserToOrderColumns = True
        Me.DataGridViewAddressEntryList.AllowUserToResizeRows = False
        Me.DataGridViewAddressEntryList.AutoGenerateColumns = False
        Me.DataGridViewAddressEntryList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAddressEntryList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Filter, Me.User, Me.CustomerNumber, Me.CompanyNameAddress, Me.CompanyAddon, Me.AddressLine1, Me.AddressLine2, Me.AddressLine3, Me.ZipCodeAndPlace, Me.Country})
        Me.TableLayoutPanel1.SetColumnSpan(Me.DataGridViewAddressEntryList, 8)
        Me.DataGridViewAddressEntryList.DataSource = Me.AddressListEntryBindingSource
        resources.ApplyResources(Me.DataGridViewAddressEntryList, "DataGridViewAddressEntryList")
        Me.DataGridViewAddressEntryList.MultiSelect = False
        Me.DataGridViewAddressEntryList.Name = "DataGridViewAddressEntryList"
        Me.DataGridViewAddressEntryList.ReadOnly = True
        Me.DataGridViewAddressEntryList.RowHeadersVisible = False
        Me.DataGridViewAddressEntryList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'AddressListEntryBindingSource
        '
        Me.AddressListEntryBindingSource.DataSource = GetType(TELTATRA.PELSALIA.Base.Client.AddressListEntry)
        '
        'TextBoxFullTextSearch
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBoxFullTextSearch, 7)
        resources.ApplyResources(Me.TextBoxFullTextSearch, "TextBoxFullTextSearch")
        Me.TextBoxFullTextSearch.Name = "TextBoxFullTextSearch"
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Filter
        '
        Me.Filter.DataPropertyName = "Filter"
        resources.ApplyResources(Me.Filter, "Filter")
        Me.Filter.Name = "Filter"
        Me.Filter.ReadOnly = True
        '
        'User
        '
        Me.User.DataPropertyName = "User"
        resources.ApplyResources(Me.User, "User")
        Me.User.Name = "User"
        Me.User.ReadOnly = True
        '
        'CustomerNumber
        '
        Me.CustomerNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CustomerNumber.DataPropertyName = "CustomerNumber"
        resources.ApplyResources(Me.CustomerNumber, "CustomerNumber")
        Me.CustomerNumber.Name = "CustomerNumber"
        Me.CustomerNumber.ReadOnly = True
        '
        'CompanyNameAddress
        '
        Me.CompanyNameAddress.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CompanyNameAddress.DataPropertyName = "CompanyName"
        resources.ApplyResources(Me.CompanyNameAddress, "CompanyNameAddress")
        Me.CompanyNameAddress.Name = "CompanyNameAddress"
        Me.CompanyNameAddress.ReadOnly = True
        '
        'CompanyAddon
        '
        Me.CompanyAddon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CompanyAddon.DataPropertyName = "CompanyAddon"
        Me.CompanyAddon.FillWeight = 20.0!
        resources.ApplyResources(Me.CompanyAddon, "CompanyAddon")
        Me.CompanyAddon.Name = "CompanyAddon"
        Me.CompanyAddon.ReadOnly = True
        '
        'AddressLine1
        '
        Me.AddressLine1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AddressLine1.DataPropertyName = "AddressLine1"
        Me.AddressLine1.FillWeight = 20.0!
        resources.ApplyResources(Me.AddressLine1, "AddressLine1")
        Me.AddressLine1.Name = "AddressLine1"
        Me.AddressLine1.ReadOnly = True
        '
        'AddressLine2
        '
        Me.AddressLine2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AddressLine2.DataPropertyName = "AddressLine2"
        Me.AddressLine2.FillWeight = 20.0!
        resources.ApplyResources(Me.AddressLine2, "AddressLine2")
        Me.AddressLine2.Name = "AddressLine2"
        Me.AddressLine2.ReadOnly = True
        '
        'AddressLine3
        '
        Me.AddressLine3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AddressLine3.DataPropertyName = "AddressLine3"
        resources.ApplyResources(Me.AddressLine3, "AddressLine3")
        Me.AddressLine3.Name = "AddressLine3"
        Me.AddressLine3.ReadOnly = True
        '
        'ZipCodeAndPlace
        '
        Me.ZipCodeAndPlace.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ZipCodeAndPlace.DataPropertyName = "ZipCodeAndPlace"
        Me.ZipCodeAndPlace.FillWeight = 10.0!
        resources.ApplyResources(Me.ZipCodeAndPlace, "ZipCodeAndPlace")
        Me.ZipCodeAndPlace.Name = "ZipCodeAndPlace"
        Me.ZipCodeAndPlace.ReadOnly = True
        '
        'Country
        '
        Me.Country.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Country.DataPropertyName = "Country"
        Me.Country.FillWeight = 10.0!
        resources.ApplyResources(Me.Country, "Country")
        Me.Country.Name = "Country"
        Me.Country.ReadOnly = True
        '
        'frmAdressList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MinimizeBox = False
        Me.Name = "frmAdressList"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.DataGridViewAddressEntryList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AddressListEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewAddressEntryList As System.Windows.Forms.DataGridView
    Friend WithEvents AddressListEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonNewAddress As System.Windows.Forms.Button
    Friend WithEvents ButtonEditAddress As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveAddress As System.Windows.Forms.Button
    Friend WithEvents ButtonApplyAddress As System.Windows.Forms.Button
    Friend WithEvents LabelFullTextSearch As Label
    Friend WithEvents TextBoxFullTextSearch As TextBox
    Friend WithEvents ButtonCopyAddress As Button
    Friend WithEvents CheckBoxAllUsers As CheckBox
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Filter As DataGridViewTextBoxColumn
    Friend WithEvents User As DataGridViewTextBoxColumn
    Friend WithEvents CustomerNumber As DataGridViewTextBoxColumn
    Friend WithEvents CompanyNameAddress As DataGridViewTextBoxColumn
    Friend WithEvents CompanyAddon As DataGridViewTextBoxColumn
    Friend WithEvents AddressLine1 As DataGridViewTextBoxColumn
    Friend WithEvents AddressLine2 As DataGridViewTextBoxColumn
    Friend WithEvents AddressLine3 As DataGridViewTextBoxColumn
    Friend WithEvents ZipCodeAndPlace As DataGridViewTextBoxColumn
    Friend WithEvents Country As DataGridViewTextBoxColumn
End Class
