namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
  using System;
  using System.ComponentModel;
  using System.Drawing;
  using System.Net;
  using System.Windows.Forms;

  /// <summary>
  /// Form to display the download status of a file.
  /// </summary>
  /// <seealso cref="System.Windows.Forms.Form" />
  public class FormExecuteActionProgressState : Form
  {
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private IContainer components;

    /// <summary>
    /// The TableLayoutPanel for the main window.
    /// </summary>
    private TableLayoutPanel tableLayoutPanelMain;

    /// <summary>
    /// Panel to hold fhe fields.
    /// </summary>
    private Panel panelFields;

    /// <summary>
    /// The TableLayoutPanel for the fields.
    /// </summary>
    private TableLayoutPanel tableLayoutPanelFields;

    /// <summary>
    /// Indicates the progress of downloading.
    /// </summary>
    private ProgressBar progressBarDownloadStatus;

    /// <summary>
    /// Indicates the label which help to show the progress.
    /// </summary>
    private Label labelDownloadSetup;

    /// <summary>
    /// Initializes a new instance of the <see cref="FormExecuteActionProgressState"/> class.
    /// </summary>
    /// <param name="ActionTitle"> The Action Title. </param>
    public FormExecuteActionProgressState(string ActionTitle)
    {
      this.InitializeComponent();
      this.Text = ActionTitle;
    }

    /// <summary>
    /// Handles the <see cref="WebClient.DownloadProgressChanged" /> event.
    /// </summary>
    /// <param name="sender">
    /// Sender which raised the event.
    /// </param>
    /// <param name="e">
    /// An <see cref="DownloadProgressChangedEventArgs" /> that contains event data.
    /// </param>
    public void OnProgressChanged(object sender, DownloadProgressChangedEventArgs e)
    {
      this.progressBarDownloadStatus.Value = e.ProgressPercentage;
    }

    /// <summary>
    /// Handles the <see cref="WebClient.DownloadFileCompleted" /> event.
    /// </summary>
    /// <param name="sender">
    /// Sender which raised the event.
    /// </param>
    /// <param name="e">
    /// An <see cref="AsyncCompletedEventArgs" /> that contains event data.
    /// </param>
    public void OnAsyncCompleted(object sender, AsyncCompletedEventArgs e)
    {
    }

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    /// <param name="disposing">
    /// True if managed resources should be disposed; otherwise, false.
    /// </param>
    protected override void Dispose(bool disposing)
    {
      if (disposing && this.components != null)
      {
        this.components.Dispose();
      }

      base.Dispose(disposing);
    }

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      ComponentResourceManager resources = new ComponentResourceManager(typeof(FormExecuteActionProgressState));
      this.tableLayoutPanelMain = new TableLayoutPanel();
      this.panelFields = new Panel();
      this.tableLayoutPanelFields = new TableLayoutPanel();
      this.labelDownloadSetup = new Label();
      this.progressBarDownloadStatus = new ProgressBar();
      this.tableLayoutPanelMain.SuspendLayout();
      this.panelFields.SuspendLayout();
      this.tableLayoutPanelFields.SuspendLayout();
      this.SuspendLayout();

      // tableLayoutPanelMain
      this.tableLayoutPanelMain.ColumnCount = 1;
      this.tableLayoutPanelMain.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
      this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 0);
      this.tableLayoutPanelMain.Dock = DockStyle.Fill;
      this.tableLayoutPanelMain.Location = new Point(6, 6);
      this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
      this.tableLayoutPanelMain.RowCount = 1;
      this.tableLayoutPanelMain.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
      this.tableLayoutPanelMain.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
      this.tableLayoutPanelMain.RowStyles.Add(new RowStyle(SizeType.Absolute, 20F));
      this.tableLayoutPanelMain.Size = new Size(392, 128);
      this.tableLayoutPanelMain.TabIndex = 1;

      // panelFields
      this.panelFields.BackColor = Color.WhiteSmoke;
      this.panelFields.BorderStyle = BorderStyle.FixedSingle;
      this.panelFields.Controls.Add(this.tableLayoutPanelFields);
      this.panelFields.Dock = DockStyle.Fill;
      this.panelFields.Location = new Point(3, 3);
      this.panelFields.Name = "panelFields";
      this.panelFields.Padding = new Padding(5);
      this.panelFields.Size = new Size(386, 122);
      this.panelFields.TabIndex = 0;

      // tableLayoutPanelFields
      this.tableLayoutPanelFields.ColumnCount = 1;
      this.tableLayoutPanelFields.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 140F));
      this.tableLayoutPanelFields.Controls.Add(this.labelDownloadSetup, 0, 3);
      this.tableLayoutPanelFields.Controls.Add(this.progressBarDownloadStatus, 0, 1);
      this.tableLayoutPanelFields.Dock = DockStyle.Fill;
      this.tableLayoutPanelFields.Location = new Point(5, 5);
      this.tableLayoutPanelFields.Margin = new Padding(0);
      this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
      this.tableLayoutPanelFields.RowCount = 5;
      this.tableLayoutPanelFields.RowStyles.Add(new RowStyle(SizeType.Absolute, 8F));
      this.tableLayoutPanelFields.RowStyles.Add(new RowStyle(SizeType.Absolute, 28F));
      this.tableLayoutPanelFields.RowStyles.Add(new RowStyle(SizeType.Absolute, 8F));
      this.tableLayoutPanelFields.RowStyles.Add(new RowStyle(SizeType.Absolute, 56F));
      this.tableLayoutPanelFields.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
      this.tableLayoutPanelFields.Size = new Size(374, 110);
      this.tableLayoutPanelFields.TabIndex = 0;

      // labelDownloadSetup
      this.labelDownloadSetup.Dock = DockStyle.Fill;
      this.labelDownloadSetup.Location = new Point(3, 44);
      this.labelDownloadSetup.Name = "labelDownloadSetup";
      this.labelDownloadSetup.Size = new Size(368, 56);
      this.labelDownloadSetup.TabIndex = 34;

      // progressBarDownloadStatus
      this.progressBarDownloadStatus.Dock = DockStyle.Fill;
      this.progressBarDownloadStatus.Location = new Point(3, 14);
      this.progressBarDownloadStatus.Margin = new Padding(3, 6, 3, 6);
      this.progressBarDownloadStatus.Name = "progressBarDownloadStatus";
      this.progressBarDownloadStatus.Size = new Size(368, 16);
      this.progressBarDownloadStatus.TabIndex = 35;

      // FormExecuteActionProgressState
      this.AutoScaleDimensions = new SizeF(6F, 13F);
      this.AutoScaleMode = AutoScaleMode.Font;
      this.ClientSize = new Size(404, 140);
      this.Controls.Add(this.tableLayoutPanelMain);
      this.Font = new Font("Segoe UI", 8.25F);
      this.Icon = ((Icon)(resources.GetObject("$this.Icon")));
      this.MaximizeBox = false;
      this.Name = "FormExecuteActionProgressState";
      this.Padding = new Padding(6);
      this.StartPosition = FormStartPosition.CenterScreen;
      this.tableLayoutPanelMain.ResumeLayout(false);
      this.panelFields.ResumeLayout(false);
      this.tableLayoutPanelFields.ResumeLayout(false);
      this.ResumeLayout(false);
    }
  }
}
