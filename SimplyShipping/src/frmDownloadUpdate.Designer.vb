<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadUpdate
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
        Me.panMain = New System.Windows.Forms.Panel()
        Me.ButtonCancelDownload = New System.Windows.Forms.Button()
        Me.ProgressBarDownloadStatus = New System.Windows.Forms.ProgressBar()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.pbxImage = New System.Windows.Forms.PictureBox()
        Me.panMain.SuspendLayout()
        CType(Me.pbxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panMain
        '
        Me.panMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMain.Controls.Add(Me.ButtonCancelDownload)
        Me.panMain.Controls.Add(Me.ProgressBarDownloadStatus)
        Me.panMain.Controls.Add(Me.lblComment)
        Me.panMain.Controls.Add(Me.pbxImage)
        Me.panMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.panMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panMain.Location = New System.Drawing.Point(0, 0)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(320, 120)
        Me.panMain.TabIndex = 0
        '
        'ButtonCancelDownload
        '
        Me.ButtonCancelDownload.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancelDownload.Location = New System.Drawing.Point(120, 83)
        Me.ButtonCancelDownload.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.ButtonCancelDownload.Name = "ButtonCancelDownload"
        Me.ButtonCancelDownload.Size = New System.Drawing.Size(174, 24)
        Me.ButtonCancelDownload.TabIndex = 3
        Me.ButtonCancelDownload.Text = "Update abbrechen"
        Me.ButtonCancelDownload.UseVisualStyleBackColor = True
        '
        'ProgressBarDownloadStatus
        '
        Me.ProgressBarDownloadStatus.Location = New System.Drawing.Point(120, 44)
        Me.ProgressBarDownloadStatus.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.ProgressBarDownloadStatus.Name = "ProgressBarDownloadStatus"
        Me.ProgressBarDownloadStatus.Size = New System.Drawing.Size(174, 25)
        Me.ProgressBarDownloadStatus.TabIndex = 2
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.Location = New System.Drawing.Point(117, 11)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(136, 15)
        Me.lblComment.TabIndex = 1
        Me.lblComment.Text = "Lädt Update herunter..."
        '
        'pbxImage
        '
        Me.pbxImage.Image = My.Resources.download
        Me.pbxImage.Location = New System.Drawing.Point(11, 11)
        Me.pbxImage.Name = "pbxImage"
        Me.pbxImage.Size = New System.Drawing.Size(100, 96)
        Me.pbxImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbxImage.TabIndex = 0
        Me.pbxImage.TabStop = False
        '
        'frmDownloadUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancelDownload
        Me.ClientSize = New System.Drawing.Size(320, 120)
        Me.Controls.Add(Me.panMain)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDownloadUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Update"
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        CType(Me.pbxImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panMain As Panel
    Friend WithEvents pbxImage As PictureBox
    Friend WithEvents lblComment As Label
    Friend WithEvents ProgressBarDownloadStatus As ProgressBar
    Friend WithEvents ButtonCancelDownload As Button
End Class
