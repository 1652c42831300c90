<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDGItems
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDGItems))
        Me.ButtonBlankPackingList = New System.Windows.Forms.Button()
        Me.ButtonRemovePackingListItem = New System.Windows.Forms.Button()
        Me.ButtonAddPackingListItem = New System.Windows.Forms.Button()
        Me.ButtonCopyPackingListItem = New System.Windows.Forms.Button()
        Me.ButtonEditPackingListItem = New System.Windows.Forms.Button()
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PanelBottom = New System.Windows.Forms.Panel()
        Me.CheckBoxUseExemptionQuantityRule = New System.Windows.Forms.CheckBox()
        Me.pbComment = New System.Windows.Forms.PictureBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.treeViewPackingList = New System.Windows.Forms.TreeView()
        Me.contextMenuPackingList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.toolStripMenuItemShowPackingListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemEditPackingListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemRemovePackingListItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripMenuItemAddArticleItemToOverpack = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCreateOverpack = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemAddToExistingOverpack = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemRemoveOverpack = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.PanelBottom.SuspendLayout()
        CType(Me.pbComment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuPackingList.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBlankPackingList
        '
        resources.ApplyResources(Me.ButtonBlankPackingList, "ButtonBlankPackingList")
        Me.ButtonBlankPackingList.BackColor = System.Drawing.Color.Transparent
        Me.ButtonBlankPackingList.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonBlankPackingList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonBlankPackingList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonBlankPackingList.Image = My.Resources.File_18x18
        Me.ButtonBlankPackingList.Name = "ButtonBlankPackingList"
        Me.ButtonBlankPackingList.Tag = ""
        Me.ButtonBlankPackingList.UseVisualStyleBackColor = False
        '
        'ButtonRemovePackingListItem
        '
        resources.ApplyResources(Me.ButtonRemovePackingListItem, "ButtonRemovePackingListItem")
        Me.ButtonRemovePackingListItem.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRemovePackingListItem.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonRemovePackingListItem.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonRemovePackingListItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonRemovePackingListItem.Image = My.Resources.X_Mark_18x18
        Me.ButtonRemovePackingListItem.Name = "ButtonRemovePackingListItem"
        Me.ButtonRemovePackingListItem.UseVisualStyleBackColor = False
        '
        'ButtonAddPackingListItem
        '
        resources.ApplyResources(Me.ButtonAddPackingListItem, "ButtonAddPackingListItem")
        Me.ButtonAddPackingListItem.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAddPackingListItem.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonAddPackingListItem.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonAddPackingListItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonAddPackingListItem.Image = My.Resources.Plus_18x18
        Me.ButtonAddPackingListItem.Name = "ButtonAddPackingListItem"
        Me.ButtonAddPackingListItem.Tag = ""
        Me.ButtonAddPackingListItem.UseVisualStyleBackColor = False
        '
        'ButtonCopyPackingListItem
        '
        resources.ApplyResources(Me.ButtonCopyPackingListItem, "ButtonCopyPackingListItem")
        Me.ButtonCopyPackingListItem.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyPackingListItem.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCopyPackingListItem.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonCopyPackingListItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonCopyPackingListItem.Image = My.Resources.Copy_18x18
        Me.ButtonCopyPackingListItem.Name = "ButtonCopyPackingListItem"
        Me.ButtonCopyPackingListItem.UseVisualStyleBackColor = False
        '
        'ButtonEditPackingListItem
        '
        resources.ApplyResources(Me.ButtonEditPackingListItem, "ButtonEditPackingListItem")
        Me.ButtonEditPackingListItem.BackColor = System.Drawing.Color.Transparent
        Me.ButtonEditPackingListItem.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditPackingListItem.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditPackingListItem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditPackingListItem.Image = My.Resources.Pencil_18x18
        Me.ButtonEditPackingListItem.Name = "ButtonEditPackingListItem"
        Me.ButtonEditPackingListItem.Tag = ""
        Me.ButtonEditPackingListItem.UseVisualStyleBackColor = False
        '
        'TableLayoutPanelMain
        '
        resources.ApplyResources(Me.TableLayoutPanelMain, "TableLayoutPanelMain")
        Me.TableLayoutPanelMain.Controls.Add(Me.PanelTop, 1, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.PanelBottom, 1, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.treeViewPackingList, 1, 2)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        '
        'PanelTop
        '
        resources.ApplyResources(Me.PanelTop, "PanelTop")
        Me.PanelTop.Controls.Add(Me.ButtonEditPackingListItem)
        Me.PanelTop.Controls.Add(Me.ButtonCopyPackingListItem)
        Me.PanelTop.Controls.Add(Me.ButtonBlankPackingList)
        Me.PanelTop.Controls.Add(Me.ButtonRemovePackingListItem)
        Me.PanelTop.Controls.Add(Me.ButtonAddPackingListItem)
        Me.PanelTop.Controls.Add(Me.lblTitle)
        Me.PanelTop.Name = "PanelTop"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'PanelBottom
        '
        resources.ApplyResources(Me.PanelBottom, "PanelBottom")
        Me.PanelBottom.Controls.Add(Me.CheckBoxUseExemptionQuantityRule)
        Me.PanelBottom.Controls.Add(Me.pbComment)
        Me.PanelBottom.Controls.Add(Me.lblComment)
        Me.PanelBottom.Name = "PanelBottom"
        '
        'CheckBoxUseExemptionQuantityRule
        '
        resources.ApplyResources(Me.CheckBoxUseExemptionQuantityRule, "CheckBoxUseExemptionQuantityRule")
        Me.CheckBoxUseExemptionQuantityRule.Name = "CheckBoxUseExemptionQuantityRule"
        Me.CheckBoxUseExemptionQuantityRule.UseVisualStyleBackColor = True
        '
        'pbComment
        '
        resources.ApplyResources(Me.pbComment, "pbComment")
        Me.pbComment.Name = "pbComment"
        Me.pbComment.TabStop = False
        Me.pbComment.Tag = "ADR"
        '
        'lblComment
        '
        resources.ApplyResources(Me.lblComment, "lblComment")
        Me.lblComment.BackColor = System.Drawing.Color.Transparent
        Me.lblComment.ForeColor = System.Drawing.Color.Black
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Tag = "ADR"
        '
        'treeViewPackingList
        '
        resources.ApplyResources(Me.treeViewPackingList, "treeViewPackingList")
        Me.treeViewPackingList.ContextMenuStrip = Me.contextMenuPackingList
        Me.treeViewPackingList.HideSelection = False
        Me.treeViewPackingList.Name = "treeViewPackingList"
        '
        'contextMenuPackingList
        '
        resources.ApplyResources(Me.contextMenuPackingList, "contextMenuPackingList")
        Me.contextMenuPackingList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemShowPackingListItem, Me.toolStripMenuItemEditPackingListItem, Me.toolStripMenuItemRemovePackingListItem, Me.ToolStripSeparator1, Me.toolStripMenuItemAddArticleItemToOverpack, Me.toolStripMenuItemRemoveOverpack})
        Me.contextMenuPackingList.Name = "contextMenuPackingList"
        '
        'toolStripMenuItemShowPackingListItem
        '
        resources.ApplyResources(Me.toolStripMenuItemShowPackingListItem, "toolStripMenuItemShowPackingListItem")
        Me.toolStripMenuItemShowPackingListItem.Name = "toolStripMenuItemShowPackingListItem"
        '
        'toolStripMenuItemEditPackingListItem
        '
        resources.ApplyResources(Me.toolStripMenuItemEditPackingListItem, "toolStripMenuItemEditPackingListItem")
        Me.toolStripMenuItemEditPackingListItem.Name = "toolStripMenuItemEditPackingListItem"
        '
        'toolStripMenuItemRemovePackingListItem
        '
        resources.ApplyResources(Me.toolStripMenuItemRemovePackingListItem, "toolStripMenuItemRemovePackingListItem")
        Me.toolStripMenuItemRemovePackingListItem.Name = "toolStripMenuItemRemovePackingListItem"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'toolStripMenuItemAddArticleItemToOverpack
        '
        resources.ApplyResources(Me.toolStripMenuItemAddArticleItemToOverpack, "toolStripMenuItemAddArticleItemToOverpack")
        Me.toolStripMenuItemAddArticleItemToOverpack.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemCreateOverpack, Me.toolStripMenuItemAddToExistingOverpack})
        Me.toolStripMenuItemAddArticleItemToOverpack.Name = "toolStripMenuItemAddArticleItemToOverpack"
        '
        'toolStripMenuItemCreateOverpack
        '
        resources.ApplyResources(Me.toolStripMenuItemCreateOverpack, "toolStripMenuItemCreateOverpack")
        Me.toolStripMenuItemCreateOverpack.Name = "toolStripMenuItemCreateOverpack"
        '
        'toolStripMenuItemAddToExistingOverpack
        '
        resources.ApplyResources(Me.toolStripMenuItemAddToExistingOverpack, "toolStripMenuItemAddToExistingOverpack")
        Me.toolStripMenuItemAddToExistingOverpack.Name = "toolStripMenuItemAddToExistingOverpack"
        '
        'toolStripMenuItemRemoveOverpack
        '
        resources.ApplyResources(Me.toolStripMenuItemRemoveOverpack, "toolStripMenuItemRemoveOverpack")
        Me.toolStripMenuItemRemoveOverpack.Name = "toolStripMenuItemRemoveOverpack"
        '
        'frmDGItems
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDGItems"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        CType(Me.pbComment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuPackingList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents PanelTop As Panel
    Friend WithEvents ButtonBlankPackingList As Button
    Friend WithEvents ButtonRemovePackingListItem As Button
    Friend WithEvents ButtonAddPackingListItem As Button
    Friend WithEvents lblTitle As Label
    Friend WithEvents PanelBottom As Panel
    Friend WithEvents pbComment As PictureBox
    Friend WithEvents lblComment As Label
    Friend WithEvents ButtonCopyPackingListItem As Button
    Friend WithEvents treeViewPackingList As TreeView
    Friend WithEvents contextMenuPackingList As ContextMenuStrip
    Friend WithEvents toolStripMenuItemShowPackingListItem As ToolStripMenuItem
    Friend WithEvents toolStripMenuItemEditPackingListItem As ToolStripMenuItem
    Friend WithEvents toolStripMenuItemRemovePackingListItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents toolStripMenuItemAddArticleItemToOverpack As ToolStripMenuItem
    Friend WithEvents toolStripMenuItemCreateOverpack As ToolStripMenuItem
    Friend WithEvents toolStripMenuItemAddToExistingOverpack As ToolStripMenuItem
    Friend WithEvents toolStripMenuItemRemoveOverpack As ToolStripMenuItem
    Friend WithEvents ButtonEditPackingListItem As Button
    Friend WithEvents CheckBoxUseExemptionQuantityRule As CheckBox
End Class
