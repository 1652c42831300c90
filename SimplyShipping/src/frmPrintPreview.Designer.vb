<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintPreview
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPreview))
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonEditShippingPaperRoad = New System.Windows.Forms.Button()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PdfViewer = New PdfiumViewer.PdfViewer()
        Me.tlpMain.SuspendLayout()
        Me.panTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        resources.ApplyResources(Me.tlpMain, "tlpMain")
        Me.tlpMain.Controls.Add(Me.ButtonEditShippingPaperRoad, 2, 1)
        Me.tlpMain.Controls.Add(Me.panTop, 1, 1)
        Me.tlpMain.Controls.Add(Me.PdfViewer, 1, 2)
        Me.tlpMain.Name = "tlpMain"
        '
        'ButtonEditShippingPaperRoad
        '
        resources.ApplyResources(Me.ButtonEditShippingPaperRoad, "ButtonEditShippingPaperRoad")
        Me.ButtonEditShippingPaperRoad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonEditShippingPaperRoad.FlatAppearance.BorderColor = System.Drawing.Color.LightGray
        Me.ButtonEditShippingPaperRoad.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonEditShippingPaperRoad.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.ButtonEditShippingPaperRoad.Image = Global.SimplyShipping.My.Resources.Resources.Pencil_18x18
        Me.ButtonEditShippingPaperRoad.Name = "ButtonEditShippingPaperRoad"
        Me.ButtonEditShippingPaperRoad.UseVisualStyleBackColor = False
        '
        'panTop
        '
        resources.ApplyResources(Me.panTop, "panTop")
        Me.panTop.Controls.Add(Me.lblTitle)
        Me.panTop.Name = "panTop"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'PdfViewer
        '
        resources.ApplyResources(Me.PdfViewer, "PdfViewer")
        Me.tlpMain.SetColumnSpan(Me.PdfViewer, 2)
        Me.PdfViewer.Name = "PdfViewer"
        Me.PdfViewer.ZoomMode = PdfiumViewer.PdfViewerZoomMode.FitWidth
        '
        'frmPrintPreview
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.tlpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmPrintPreview"
        Me.ShowInTaskbar = False
        Me.tlpMain.ResumeLayout(False)
        Me.panTop.ResumeLayout(False)
        Me.panTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents panTop As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents PdfViewer As PdfiumViewer.PdfViewer
    Friend WithEvents ButtonEditShippingPaperRoad As Button
End Class
