<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pbLogin = New System.Windows.Forms.PictureBox()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.CheckBoxRememberMe = New System.Windows.Forms.CheckBox()
        Me.LinkLabelHelp = New System.Windows.Forms.LinkLabel()
        Me.lnkGetNewPassword = New System.Windows.Forms.LinkLabel()
        Me.txtUserPassword = New PELSALIA.ControlsLib.TextDataIO()
        Me.txtUserLogin = New PELSALIA.ControlsLib.TextDataIO()
        Me.tlpMain.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        CType(Me.pbLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.PanelBottom, 1, 4)
        Me.tlpMain.Controls.Add(Me.pbLogin, 1, 1)
        Me.tlpMain.Controls.Add(Me.PanelMain, 1, 3)
        Me.tlpMain.Name = "tlpMain"
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.cmdOK)
        Me.PanelBottom.Controls.Add(Me.cmdCancel)
        resources.ApplyResources(Me.PanelBottom, "PanelBottom")
        Me.PanelBottom.Name = "PanelBottom"
        '
        'cmdOK
        '
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.cmdOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.cmdOK.Image = My.Resources.Tick_18x18
        Me.cmdOK.Name = "cmdOK"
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
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'pbLogin
        '
        Me.pbLogin.Image = My.Resources.login
        resources.ApplyResources(Me.pbLogin, "pbLogin")
        Me.pbLogin.Name = "pbLogin"
        Me.pbLogin.TabStop = False
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.CheckBoxRememberMe)
        Me.PanelMain.Controls.Add(Me.LinkLabelHelp)
        Me.PanelMain.Controls.Add(Me.lnkGetNewPassword)
        Me.PanelMain.Controls.Add(Me.txtUserPassword)
        Me.PanelMain.Controls.Add(Me.txtUserLogin)
        resources.ApplyResources(Me.PanelMain, "PanelMain")
        Me.PanelMain.Name = "PanelMain"
        '
        'CheckBoxRememberMe
        '
        resources.ApplyResources(Me.CheckBoxRememberMe, "CheckBoxRememberMe")
        Me.CheckBoxRememberMe.Name = "CheckBoxRememberMe"
        Me.CheckBoxRememberMe.UseVisualStyleBackColor = True
        '
        'LinkLabelHelp
        '
        resources.ApplyResources(Me.LinkLabelHelp, "LinkLabelHelp")
        Me.LinkLabelHelp.Name = "LinkLabelHelp"
        Me.LinkLabelHelp.TabStop = True
        '
        'lnkGetNewPassword
        '
        resources.ApplyResources(Me.lnkGetNewPassword, "lnkGetNewPassword")
        Me.lnkGetNewPassword.Name = "lnkGetNewPassword"
        Me.lnkGetNewPassword.TabStop = True
        '
        'txtUserPassword
        '
        Me.txtUserPassword.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtUserPassword, "txtUserPassword")
        Me.txtUserPassword.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserPassword.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserPassword.LabelRatio = 100!
        Me.txtUserPassword.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserPassword.LabelText = "Passwort:"
        Me.txtUserPassword.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserPassword.MandatoryField = False
        Me.txtUserPassword.Name = "txtUserPassword"
        Me.txtUserPassword.ValueNumber = 0R
        Me.txtUserPassword.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtUserPassword.ValueReadOnly = False
        Me.txtUserPassword.ValueText = ""
        '
        'txtUserLogin
        '
        Me.txtUserLogin.DefaultColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtUserLogin, "txtUserLogin")
        Me.txtUserLogin.InvalidChar = Global.Microsoft.VisualBasic.ChrW(34)
        Me.txtUserLogin.InvalidColor = System.Drawing.Color.DarkSalmon
        Me.txtUserLogin.LabelRatio = 100!
        Me.txtUserLogin.LabelRatioSizeType = System.Windows.Forms.SizeType.Absolute
        Me.txtUserLogin.LabelText = "Login:"
        Me.txtUserLogin.MandatoryColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtUserLogin.MandatoryField = False
        Me.txtUserLogin.Name = "txtUserLogin"
        Me.txtUserLogin.ValueNumber = 0R
        Me.txtUserLogin.ValuePasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUserLogin.ValueReadOnly = False
        Me.txtUserLogin.ValueText = ""
        '
        'frmLogin
        '
        Me.AcceptButton = Me.cmdOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.Controls.Add(Me.tlpMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.tlpMain.ResumeLayout(False)
        Me.PanelBottom.ResumeLayout(False)
        CType(Me.pbLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pbLogin As System.Windows.Forms.PictureBox
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents txtUserPassword As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents txtUserLogin As PELSALIA.ControlsLib.TextDataIO
    Friend WithEvents lnkGetNewPassword As LinkLabel
    Friend WithEvents LinkLabelHelp As LinkLabel
    Friend WithEvents CheckBoxRememberMe As CheckBox
End Class
