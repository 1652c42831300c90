<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditUser))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.CheckBoxUserIsAdmin = New System.Windows.Forms.CheckBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.txtUserConfirmPassword = New PELSALIA.ControlsLib.TextDataIO()
        Me.txtUserNewPassword = New PELSALIA.ControlsLib.TextDataIO()
        Me.txtUserPassword = New PELSALIA.ControlsLib.TextDataIO()
        Me.txtUserLogin = New PELSALIA.ControlsLib.TextDataIO()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelMain, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelTop, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(384, 282)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(8, 240)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 34)
        Me.Panel1.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdOK.Image = My.Resources.Tick_18x18
        Me.cmdOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdOK.Location = New System.Drawing.Point(264, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 28)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "Übernehmen"
        Me.cmdOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdCancel.Image = My.Resources.X_Mark_18x18
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(4, 3)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 28)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Abbrechen"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.CheckBoxUserIsAdmin)
        Me.PanelMain.Controls.Add(Me.lblComment)
        Me.PanelMain.Controls.Add(Me.txtUserConfirmPassword)
        Me.PanelMain.Controls.Add(Me.txtUserNewPassword)
        Me.PanelMain.Controls.Add(Me.txtUserPassword)
        Me.PanelMain.Controls.Add(Me.txtUserLogin)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(8, 42)
        Me.PanelMain.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(368, 198)
        Me.PanelMain.TabIndex = 4
        '
        'CheckBoxUserIsAdmin
        '
        Me.CheckBoxUserIsAdmin.AutoSize = True
        Me.CheckBoxUserIsAdmin.Location = New System.Drawing.Point(186, 113)
        Me.CheckBoxUserIsAdmin.Name = "CheckBoxUserIsAdmin"
        Me.CheckBoxUserIsAdmin.Size = New System.Drawing.Size(159, 17)
        Me.CheckBoxUserIsAdmin.TabIndex = 7
        Me.CheckBoxUserIsAdmin.Text = "Benutzer ist Administrator"
        Me.CheckBoxUserIsAdmin.UseVisualStyleBackColor = True
        '
        'lblComment
        '
        Me.lblComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.DimGray
        Me.lblComment.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblComment.Location = New System.Drawing.Point(3, 133)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(361, 65)
        Me.lblComment.TabIndex = 6
        Me.lblComment.Tag = "ADR"
        Me.lblComment.Text = "*) Lassen Sie diese Felder leer, wenn Sie das Passwort unverändert beibehalten mö" &
    "chten."
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUserConfirmPassword
        '
        Me.txtUserConfirmPassword.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.txtUserConfirmPassword.DefaultColor = System.Drawing.SystemColors.Window
        Me.txtUserConfirmPassword.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserConfirmPassword.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserConfirmPassword.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserConfirmPassword.LabelRatio = 180.0!
        Me.txtUserConfirmPassword.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserConfirmPassword.LabelText = "Passwort wiederholen: *"
        Me.txtUserConfirmPassword.Location = New System.Drawing.Point(3, 80)
        Me.txtUserConfirmPassword.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserConfirmPassword.MandatoryField = False
        Me.txtUserConfirmPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUserConfirmPassword.Name = "txtUserConfirmPassword"
        Me.txtUserConfirmPassword.Size = New System.Drawing.Size(364, 26)
        Me.txtUserConfirmPassword.TabIndex = 5
        Me.txtUserConfirmPassword.ValueNumber = 0R
        Me.txtUserConfirmPassword.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtUserConfirmPassword.ValueReadOnly = False
        Me.txtUserConfirmPassword.ValueText = ""
        '
        'txtUserNewPassword
        '
        Me.txtUserNewPassword.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.txtUserNewPassword.DefaultColor = System.Drawing.SystemColors.Window
        Me.txtUserNewPassword.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserNewPassword.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserNewPassword.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserNewPassword.LabelRatio = 180.0!
        Me.txtUserNewPassword.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserNewPassword.LabelText = "Neues Passwort: *"
        Me.txtUserNewPassword.Location = New System.Drawing.Point(3, 54)
        Me.txtUserNewPassword.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserNewPassword.MandatoryField = False
        Me.txtUserNewPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUserNewPassword.Name = "txtUserNewPassword"
        Me.txtUserNewPassword.Size = New System.Drawing.Size(364, 26)
        Me.txtUserNewPassword.TabIndex = 4
        Me.txtUserNewPassword.ValueNumber = 0R
        Me.txtUserNewPassword.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtUserNewPassword.ValueReadOnly = False
        Me.txtUserNewPassword.ValueText = ""
        '
        'txtUserPassword
        '
        Me.txtUserPassword.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.txtUserPassword.DefaultColor = System.Drawing.SystemColors.Window
        Me.txtUserPassword.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserPassword.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserPassword.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserPassword.LabelRatio = 180.0!
        Me.txtUserPassword.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserPassword.LabelText = "Benutzer-Passwort:"
        Me.txtUserPassword.Location = New System.Drawing.Point(3, 27)
        Me.txtUserPassword.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserPassword.MandatoryField = True
        Me.txtUserPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.Size = New System.Drawing.Size(364, 27)
        Me.txtUserPassword.TabIndex = 2
        Me.txtUserPassword.ValueNumber = 0R
        Me.txtUserPassword.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtUserPassword.ValueReadOnly = False
        Me.txtUserPassword.ValueText = ""
        '
        'txtUserLogin
        '
        Me.txtUserLogin.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.txtUserLogin.DefaultColor = System.Drawing.SystemColors.Window
        Me.txtUserLogin.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserLogin.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserLogin.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserLogin.LabelRatio = 180.0!
        Me.txtUserLogin.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserLogin.LabelText = "Benutzer-Login:"
        Me.txtUserLogin.Location = New System.Drawing.Point(3, 0)
        Me.txtUserLogin.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserLogin.MandatoryField = True
        Me.txtUserLogin.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.Size = New System.Drawing.Size(364, 27)
        Me.txtUserLogin.TabIndex = 1
        Me.txtUserLogin.ValueNumber = 0R
        Me.txtUserLogin.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserLogin.ValueReadOnly = False
        Me.txtUserLogin.ValueText = ""
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.lblTitle)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(8, 8)
        Me.PanelTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(368, 34)
        Me.PanelTop.TabIndex = 3
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(3, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(97, 17)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Benutzerdaten"
        '
        'frmEditUser
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(384, 282)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 320)
        Me.Name = "frmEditUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzer verwalten"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdCancel As Button
    Friend WithEvents PanelMain As Panel
    Friend WithEvents PanelTop As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents txtUserPassword As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents txtUserLogin As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents txtUserConfirmPassword As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents txtUserNewPassword As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents lblComment As Label
    Friend WithEvents CheckBoxUserIsAdmin As CheckBox
End Class
