<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogHint
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogHint))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelHint = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.CheckBoxDontShowHintAgain = New System.Windows.Forms.CheckBox()
        Me.tlpMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.LabelHint, 1, 1)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanel1, 1, 3)
        Me.tlpMain.Name = "tlpMain"
        '
        'LabelHint
        '
        resources.ApplyResources(Me.LabelHint, "LabelHint")
        Me.LabelHint.Name = "LabelHint"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonOk, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxDontShowHintAgain, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ButtonOk
        '
        resources.ApplyResources(Me.ButtonOk, "ButtonOk")
        Me.ButtonOk.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOk.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonOk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonOk.Image = My.Resources.Tick_18x18
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.UseVisualStyleBackColor = False
        '
        'CheckBoxDontShowHintAgain
        '
        resources.ApplyResources(Me.CheckBoxDontShowHintAgain, "CheckBoxDontShowHintAgain")
        Me.CheckBoxDontShowHintAgain.Name = "CheckBoxDontShowHintAgain"
        Me.CheckBoxDontShowHintAgain.UseVisualStyleBackColor = True
        '
        'DialogHint
        '
        Me.AcceptButton = Me.ButtonOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.ButtonOk
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogHint"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelHint As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDontShowHintAgain As System.Windows.Forms.CheckBox
End Class
