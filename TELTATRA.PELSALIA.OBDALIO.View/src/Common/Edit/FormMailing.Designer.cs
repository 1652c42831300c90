namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    partial class FormMailing
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Brings the window that opened the mailing back to the front.
        /// </summary>
        private void FocusForm()
        {
            Owner?.Activate();
        }

        private void InitializeComponent()
        {
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.PictureBoxIcon = new System.Windows.Forms.PictureBox();
            this.ucMailing = new TELTATRA.PELSALIA.OBDALIO.View.Controls.UserControlMailing();
            this.labelSubject = new System.Windows.Forms.Label();
            this.TextBoxSubject = new System.Windows.Forms.TextBox();
            this.RichTextBoxMessage = new System.Windows.Forms.RichTextBox();
            this.textIOMessage = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonSave = new System.Windows.Forms.Button();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.tableLayoutPanelMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBoxIcon)).BeginInit();
            this.panelOkCancel.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            this.tableLayoutPanelMain.ColumnCount = 3;
            this.tableLayoutPanelMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56F));
            this.tableLayoutPanelMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90F));
            this.tableLayoutPanelMain.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelMain.Controls.Add(this.PictureBoxIcon, 0, 0);
            this.tableLayoutPanelMain.Controls.Add(this.ucMailing, 1, 0);
            this.tableLayoutPanelMain.Controls.Add(this.labelSubject, 1, 1);
            this.tableLayoutPanelMain.Controls.Add(this.TextBoxSubject, 2, 1);
            this.tableLayoutPanelMain.Controls.Add(this.RichTextBoxMessage, 1, 2);
            this.tableLayoutPanelMain.Controls.Add(this.textIOMessage, 1, 3);
            this.tableLayoutPanelMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            this.tableLayoutPanelMain.Padding = new System.Windows.Forms.Padding(6);
            this.tableLayoutPanelMain.RowCount = 4;
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30F));
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30F));
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanelMain.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F));
            this.tableLayoutPanelMain.TabIndex = 0;
            // 
            // PictureBoxIcon
            // 
            this.PictureBoxIcon.Dock = System.Windows.Forms.DockStyle.Top;
            this.PictureBoxIcon.Name = "PictureBoxIcon";
            this.tableLayoutPanelMain.SetRowSpan(this.PictureBoxIcon, 3);
            this.PictureBoxIcon.Size = new System.Drawing.Size(48, 48);
            this.PictureBoxIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.PictureBoxIcon.TabStop = false;
            // 
            // ucMailing
            // 
            this.tableLayoutPanelMain.SetColumnSpan(this.ucMailing, 2);
            this.ucMailing.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucMailing.Name = "ucMailing";
            this.ucMailing.TabIndex = 0;
            // 
            // labelSubject
            // 
            this.labelSubject.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelSubject.Name = "labelSubject";
            this.labelSubject.Text = "Betreff";
            this.labelSubject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // TextBoxSubject
            // 
            this.TextBoxSubject.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TextBoxSubject.Name = "TextBoxSubject";
            this.TextBoxSubject.TabIndex = 1;
            // 
            // RichTextBoxMessage
            // 
            this.tableLayoutPanelMain.SetColumnSpan(this.RichTextBoxMessage, 2);
            this.RichTextBoxMessage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.RichTextBoxMessage.Name = "RichTextBoxMessage";
            this.RichTextBoxMessage.TabIndex = 2;
            // 
            // textIOMessage
            // 
            this.tableLayoutPanelMain.SetColumnSpan(this.textIOMessage, 2);
            this.textIOMessage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textIOMessage.Multiline = true;
            this.textIOMessage.Name = "textIOMessage";
            this.textIOMessage.TabIndex = 3;
            this.textIOMessage.Visible = false;
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add(this.buttonSave);
            this.panelOkCancel.Controls.Add(this.buttonOk);
            this.panelOkCancel.Controls.Add(this.buttonCancel);
            this.panelOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelOkCancel.Name = "panelOkCancel";
            this.panelOkCancel.Size = new System.Drawing.Size(584, 40);
            this.panelOkCancel.TabIndex = 1;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.Location = new System.Drawing.Point(335, 8);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(75, 25);
            this.buttonSave.TabIndex = 0;
            this.buttonSave.Text = "Speichern";
            this.buttonSave.UseVisualStyleBackColor = true;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // buttonOk
            // 
            this.buttonOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOk.Location = new System.Drawing.Point(416, 8);
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.Size = new System.Drawing.Size(75, 25);
            this.buttonOk.TabIndex = 1;
            this.buttonOk.Text = "Senden";
            this.buttonOk.UseVisualStyleBackColor = true;
            this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.Location = new System.Drawing.Point(497, 8);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(75, 25);
            this.buttonCancel.TabIndex = 2;
            this.buttonCancel.Text = "Abbrechen";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // FormMailing
            // 
            this.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(584, 401);
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Controls.Add(this.panelOkCancel);
            this.MinimizeBox = false;
            this.Name = "FormMailing";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.tableLayoutPanelMain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.PictureBoxIcon)).EndInit();
            this.panelOkCancel.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.TableLayoutPanel tableLayoutPanelMain;
        private System.Windows.Forms.PictureBox PictureBoxIcon;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.UserControlMailing ucMailing;
        private System.Windows.Forms.Label labelSubject;
        private System.Windows.Forms.TextBox TextBoxSubject;
        private System.Windows.Forms.RichTextBox RichTextBoxMessage;
        private TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO textIOMessage;
        private System.Windows.Forms.Panel panelOkCancel;
        private System.Windows.Forms.Button buttonSave;
        private System.Windows.Forms.Button buttonOk;
        private System.Windows.Forms.Button buttonCancel;
    }
}
