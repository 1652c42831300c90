<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSelection
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelection))
        Me.TableLayoutPanelMain = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCreateMultimodalShippingPaperRoadAir = New System.Windows.Forms.Button()
        Me.ButtonCreateMultimodalShippingPaperRoadSea = New System.Windows.Forms.Button()
        Me.ButtonDangerousGoodsListIata = New System.Windows.Forms.Button()
        Me.ButtonDangerousGoodsListImdg = New System.Windows.Forms.Button()
        Me.ButtonDangerousGoodsListRid = New System.Windows.Forms.Button()
        Me.ButtonDangerousGoodsListAdr = New System.Windows.Forms.Button()
        Me.LinkLabelActivateIata = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelActivateImdg = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelActivateRid = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelActivateAdr = New System.Windows.Forms.LinkLabel()
        Me.ButtonCreateShippingPaperIata = New System.Windows.Forms.Button()
        Me.ButtonCreateShippingPaperImdg = New System.Windows.Forms.Button()
        Me.ButtonCreateShippingPaperRid = New System.Windows.Forms.Button()
        Me.ButtonCreateShippingPaperAdr = New System.Windows.Forms.Button()
        Me.LabelShippingPaperTitle = New System.Windows.Forms.Label()
        Me.LabelDangerousGoodsListTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanelMain
        '
        Me.TableLayoutPanelMain.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TableLayoutPanelMain, "TableLayoutPanelMain")
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateMultimodalShippingPaperRoadAir, 3, 4)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateMultimodalShippingPaperRoadSea, 1, 4)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonDangerousGoodsListIata, 4, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonDangerousGoodsListImdg, 3, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonDangerousGoodsListRid, 2, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonDangerousGoodsListAdr, 1, 7)
        Me.TableLayoutPanelMain.Controls.Add(Me.LinkLabelActivateIata, 4, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.LinkLabelActivateImdg, 3, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.LinkLabelActivateRid, 2, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.LinkLabelActivateAdr, 1, 3)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateShippingPaperIata, 4, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateShippingPaperImdg, 3, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateShippingPaperRid, 2, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.ButtonCreateShippingPaperAdr, 1, 2)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelShippingPaperTitle, 1, 1)
        Me.TableLayoutPanelMain.Controls.Add(Me.LabelDangerousGoodsListTitle, 1, 6)
        Me.TableLayoutPanelMain.Name = "TableLayoutPanelMain"
        '
        'ButtonCreateMultimodalShippingPaperRoadAir
        '
        Me.ButtonCreateMultimodalShippingPaperRoadAir.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelMain.SetColumnSpan(Me.ButtonCreateMultimodalShippingPaperRoadAir, 2)
        resources.ApplyResources(Me.ButtonCreateMultimodalShippingPaperRoadAir, "ButtonCreateMultimodalShippingPaperRoadAir")
        Me.ButtonCreateMultimodalShippingPaperRoadAir.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateMultimodalShippingPaperRoadAir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateMultimodalShippingPaperRoadAir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateMultimodalShippingPaperRoadAir.Image = My.Resources.Resources.adr_iata_demo
        Me.ButtonCreateMultimodalShippingPaperRoadAir.Name = "ButtonCreateMultimodalShippingPaperRoadAir"
        Me.ButtonCreateMultimodalShippingPaperRoadAir.Tag = "Air"
        Me.ButtonCreateMultimodalShippingPaperRoadAir.UseVisualStyleBackColor = False
        '
        'ButtonCreateMultimodalShippingPaperRoadSea
        '
        Me.ButtonCreateMultimodalShippingPaperRoadSea.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelMain.SetColumnSpan(Me.ButtonCreateMultimodalShippingPaperRoadSea, 2)
        resources.ApplyResources(Me.ButtonCreateMultimodalShippingPaperRoadSea, "ButtonCreateMultimodalShippingPaperRoadSea")
        Me.ButtonCreateMultimodalShippingPaperRoadSea.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateMultimodalShippingPaperRoadSea.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateMultimodalShippingPaperRoadSea.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateMultimodalShippingPaperRoadSea.Image = My.Resources.Resources.adr_imdg_demo
        Me.ButtonCreateMultimodalShippingPaperRoadSea.Name = "ButtonCreateMultimodalShippingPaperRoadSea"
        Me.ButtonCreateMultimodalShippingPaperRoadSea.Tag = "Sea"
        Me.ButtonCreateMultimodalShippingPaperRoadSea.UseVisualStyleBackColor = False
        '
        'ButtonDangerousGoodsListIata
        '
        Me.ButtonDangerousGoodsListIata.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonDangerousGoodsListIata, "ButtonDangerousGoodsListIata")
        Me.ButtonDangerousGoodsListIata.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonDangerousGoodsListIata.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonDangerousGoodsListIata.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDangerousGoodsListIata.Name = "ButtonDangerousGoodsListIata"
        Me.ButtonDangerousGoodsListIata.Tag = "Air"
        Me.ButtonDangerousGoodsListIata.UseVisualStyleBackColor = False
        '
        'ButtonDangerousGoodsListImdg
        '
        Me.ButtonDangerousGoodsListImdg.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonDangerousGoodsListImdg, "ButtonDangerousGoodsListImdg")
        Me.ButtonDangerousGoodsListImdg.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonDangerousGoodsListImdg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonDangerousGoodsListImdg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDangerousGoodsListImdg.Name = "ButtonDangerousGoodsListImdg"
        Me.ButtonDangerousGoodsListImdg.Tag = "Sea"
        Me.ButtonDangerousGoodsListImdg.UseVisualStyleBackColor = False
        '
        'ButtonDangerousGoodsListRid
        '
        Me.ButtonDangerousGoodsListRid.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonDangerousGoodsListRid, "ButtonDangerousGoodsListRid")
        Me.ButtonDangerousGoodsListRid.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonDangerousGoodsListRid.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonDangerousGoodsListRid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDangerousGoodsListRid.Name = "ButtonDangerousGoodsListRid"
        Me.ButtonDangerousGoodsListRid.Tag = "Rail"
        Me.ButtonDangerousGoodsListRid.UseVisualStyleBackColor = False
        '
        'ButtonDangerousGoodsListAdr
        '
        Me.ButtonDangerousGoodsListAdr.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonDangerousGoodsListAdr, "ButtonDangerousGoodsListAdr")
        Me.ButtonDangerousGoodsListAdr.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonDangerousGoodsListAdr.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonDangerousGoodsListAdr.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonDangerousGoodsListAdr.Name = "ButtonDangerousGoodsListAdr"
        Me.ButtonDangerousGoodsListAdr.Tag = "Road"
        Me.ButtonDangerousGoodsListAdr.UseVisualStyleBackColor = False
        '
        'LinkLabelActivateIata
        '
        resources.ApplyResources(Me.LinkLabelActivateIata, "LinkLabelActivateIata")
        Me.LinkLabelActivateIata.Name = "LinkLabelActivateIata"
        Me.LinkLabelActivateIata.TabStop = True
        Me.LinkLabelActivateIata.Tag = "ULTIMATE"
        Me.LinkLabelActivateIata.UseCompatibleTextRendering = True
        '
        'LinkLabelActivateImdg
        '
        resources.ApplyResources(Me.LinkLabelActivateImdg, "LinkLabelActivateImdg")
        Me.LinkLabelActivateImdg.Name = "LinkLabelActivateImdg"
        Me.LinkLabelActivateImdg.TabStop = True
        Me.LinkLabelActivateImdg.Tag = "PREMIUM"
        Me.LinkLabelActivateImdg.UseCompatibleTextRendering = True
        '
        'LinkLabelActivateRid
        '
        resources.ApplyResources(Me.LinkLabelActivateRid, "LinkLabelActivateRid")
        Me.LinkLabelActivateRid.Name = "LinkLabelActivateRid"
        Me.LinkLabelActivateRid.TabStop = True
        Me.LinkLabelActivateRid.Tag = "LIGHT"
        Me.LinkLabelActivateRid.UseCompatibleTextRendering = True
        '
        'LinkLabelActivateAdr
        '
        resources.ApplyResources(Me.LinkLabelActivateAdr, "LinkLabelActivateAdr")
        Me.LinkLabelActivateAdr.Name = "LinkLabelActivateAdr"
        Me.LinkLabelActivateAdr.TabStop = True
        Me.LinkLabelActivateAdr.Tag = "LIGHT"
        Me.LinkLabelActivateAdr.UseCompatibleTextRendering = True
        '
        'ButtonCreateShippingPaperIata
        '
        Me.ButtonCreateShippingPaperIata.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonCreateShippingPaperIata, "ButtonCreateShippingPaperIata")
        Me.ButtonCreateShippingPaperIata.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateShippingPaperIata.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateShippingPaperIata.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateShippingPaperIata.Image = My.Resources.Resources.iata_demo
        Me.ButtonCreateShippingPaperIata.Name = "ButtonCreateShippingPaperIata"
        Me.ButtonCreateShippingPaperIata.Tag = "Air"
        Me.ButtonCreateShippingPaperIata.UseVisualStyleBackColor = False
        '
        'ButtonCreateShippingPaperImdg
        '
        Me.ButtonCreateShippingPaperImdg.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonCreateShippingPaperImdg, "ButtonCreateShippingPaperImdg")
        Me.ButtonCreateShippingPaperImdg.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateShippingPaperImdg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateShippingPaperImdg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateShippingPaperImdg.Image = My.Resources.Resources.imdg_demo
        Me.ButtonCreateShippingPaperImdg.Name = "ButtonCreateShippingPaperImdg"
        Me.ButtonCreateShippingPaperImdg.Tag = "Sea"
        Me.ButtonCreateShippingPaperImdg.UseVisualStyleBackColor = False
        '
        'ButtonCreateShippingPaperRid
        '
        Me.ButtonCreateShippingPaperRid.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonCreateShippingPaperRid, "ButtonCreateShippingPaperRid")
        Me.ButtonCreateShippingPaperRid.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateShippingPaperRid.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateShippingPaperRid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateShippingPaperRid.Image = My.Resources.Resources.rid_demo
        Me.ButtonCreateShippingPaperRid.Name = "ButtonCreateShippingPaperRid"
        Me.ButtonCreateShippingPaperRid.Tag = "Rail"
        Me.ButtonCreateShippingPaperRid.UseVisualStyleBackColor = False
        '
        'ButtonCreateShippingPaperAdr
        '
        Me.ButtonCreateShippingPaperAdr.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonCreateShippingPaperAdr, "ButtonCreateShippingPaperAdr")
        Me.ButtonCreateShippingPaperAdr.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonCreateShippingPaperAdr.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButtonCreateShippingPaperAdr.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCreateShippingPaperAdr.Image = My.Resources.Resources.adr_demo
        Me.ButtonCreateShippingPaperAdr.Name = "ButtonCreateShippingPaperAdr"
        Me.ButtonCreateShippingPaperAdr.Tag = "Road"
        Me.ButtonCreateShippingPaperAdr.UseVisualStyleBackColor = False
        '
        'LabelShippingPaperTitle
        '
        resources.ApplyResources(Me.LabelShippingPaperTitle, "LabelShippingPaperTitle")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.LabelShippingPaperTitle, 4)
        Me.LabelShippingPaperTitle.Name = "LabelShippingPaperTitle"
        '
        'LabelDangerousGoodsListTitle
        '
        resources.ApplyResources(Me.LabelDangerousGoodsListTitle, "LabelDangerousGoodsListTitle")
        Me.TableLayoutPanelMain.SetColumnSpan(Me.LabelDangerousGoodsListTitle, 4)
        Me.LabelDangerousGoodsListTitle.Name = "LabelDangerousGoodsListTitle"
        '
        'frmSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TableLayoutPanelMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.[None]
        Me.Name = "frmSelection"
        Me.TableLayoutPanelMain.ResumeLayout(False)
        Me.TableLayoutPanelMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanelMain As TableLayoutPanel
    Friend WithEvents ButtonDangerousGoodsListIata As Button
    Friend WithEvents ButtonDangerousGoodsListImdg As Button
    Friend WithEvents ButtonDangerousGoodsListRid As Button
    Friend WithEvents ButtonDangerousGoodsListAdr As Button
    Friend WithEvents LinkLabelActivateIata As LinkLabel
    Friend WithEvents LinkLabelActivateImdg As LinkLabel
    Friend WithEvents LinkLabelActivateRid As LinkLabel
    Friend WithEvents LinkLabelActivateAdr As LinkLabel
    Friend WithEvents ButtonCreateShippingPaperIata As Button
    Friend WithEvents ButtonCreateShippingPaperImdg As Button
    Friend WithEvents ButtonCreateShippingPaperRid As Button
    Friend WithEvents ButtonCreateShippingPaperAdr As Button
    Friend WithEvents LabelShippingPaperTitle As Label
    Friend WithEvents LabelDangerousGoodsListTitle As Label
    Friend WithEvents ButtonCreateMultimodalShippingPaperRoadSea As Button
    Friend WithEvents ButtonCreateMultimodalShippingPaperRoadAir As Button
End Class
