namespace TELTATRA.PELSALIA.OBDALIO.View.Common
{
  using System;
  using System.Collections.Generic;
  using System.ComponentModel;
  using System.Diagnostics;
  using System.Drawing;
  using System.Linq;
  using System.Windows.Forms;
  using TELTATRA.PELSALIA.Base.App;
  using TELTATRA.PELSALIA.OBDALIO.View.Properties;

  /// <summary>
  /// Dialog to log on as an existing <see cref="User" />.
  /// </summary>
  /// <seealso cref="Form" />
  public class FormLogin : Form
  {
    /// <summary>
    /// List of all existing users.
    /// </summary>
    private List<User> userList;

    /// <summary>
    /// Required designer variable.
    /// </summary>
    private IContainer components;

    /// <summary>
    /// TableLayoutPanel for the <see cref="Form" />.
    /// </summary>
    private TableLayoutPanel tableLayoutPanelMain;

    /// <summary>
    /// Panel which holds the Buttons for ok or cancel.
    /// </summary>
    private Panel panelOkCancel;

    /// <summary>
    /// Button to press for ok.
    /// </summary>
    private Button buttonLogin;

    /// <summary>
    /// Button to press for cancel.
    /// </summary>
    private Button buttonCancel;

    /// <summary>
    /// Panel which holds the fields.
    /// </summary>
    private Panel panelFields;

    /// <summary>
    /// TableLayoutPanel which holds the fields.
    /// </summary>
    private TableLayoutPanel tableLayoutPanelFields;

    /// <summary>
    /// Label of password.
    /// </summary>
    private Label labelPassword;

    /// <summary>
    /// Label of user name.
    /// </summary>
    private Label labelUserName;

    /// <summary>
    /// Textbox for user name.
    /// </summary>
    private Controls.textIO textIOUserName;

    /// <summary>
    /// Link to reset the password.
    /// </summary>
    private LinkLabel linkLabelForgotPassword;

    /// <summary>
    /// Label with the title.
    /// </summary>
    private Label labelTitleLogin;

    /// <summary>
    /// PictureBox which show a user icon.
    /// </summary>
    private PictureBox pictureBoxUserIcon;

    /// <summary>
    /// Textbox for password.
    /// </summary>
    private Controls.textIO textIOPassword;

    /// <summary>
    /// Initializes a new instance of the <see cref="FormLogin"/> class.
    /// </summary>
    public FormLogin()
    {
      InitializeComponent();

      this.userList = User.GetList();

      this.linkLabelForgotPassword.Enabled = !string.IsNullOrEmpty(User.GetDefaultAdmin().Person?.EmailAddress ?? string.Empty);
    }

    /// <summary>
    /// Called when [button ok click].
    /// </summary>
    /// <param name="sender">
    /// The <see cref="System.Object" /> instance containing the event data.
    /// </param>
    /// <param name="e">
    /// The <see cref="EventArgs" /> instance containing the event data.
    /// </param>
    private void buttonLogin_Click(object sender, EventArgs e)
    {
      List<User> users = this.userList.Where(user => user.Login == this.textIOUserName.Value).ToList();

      if (users.Count() > 0)
      {
        if (users[0].GetPlaintextPassword() == this.textIOPassword.Value)
        {
          // LogOn
          Settings.Default.CurrentUserId = users[0].ID;

          this.DialogResult = DialogResult.OK;
          this.Close();
        }
        else
        {
          MessageBox.Show(Resources.Message_WrongPassword, Resources.MessageBoxCaption_Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
      }
      else
      {
        MessageBox.Show(Resources.Message_UserDoesNotExist, Resources.MessageBoxCaption_Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
      }
    }

    /// <summary>
    /// Opens a mail to the administrator to reset the password.
    /// </summary>
    /// <param name="sender">
    /// The <see cref="System.Object" /> instance containing the event data.
    /// </param>
    /// <param name="e">
    /// The <see cref="LinkLabelLinkClickedEventArgs" /> instance containing the event data.
    /// </param>
    private void linkLabelForgotPassword_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
    {
      if (string.IsNullOrEmpty(this.textIOUserName.Value))
      {
        MessageBox.Show(Resources.Message_MandatoryDataMissing, Resources.MessageBoxCaption_Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
      }
      else
      {
        Process.Start(string.Format(Resources.Mailto_ForgotPassword, User.GetDefaultAdmin().Person.EmailAddress, Application.ProductName, this.textIOUserName.Value));
      }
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
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormLogin));
      this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
      this.panelOkCancel = new System.Windows.Forms.Panel();
      this.buttonLogin = new System.Windows.Forms.Button();
      this.buttonCancel = new System.Windows.Forms.Button();
      this.panelFields = new System.Windows.Forms.Panel();
      this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
      this.textIOPassword = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
      this.labelTitleLogin = new System.Windows.Forms.Label();
      this.textIOUserName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
      this.labelPassword = new System.Windows.Forms.Label();
      this.labelUserName = new System.Windows.Forms.Label();
      this.linkLabelForgotPassword = new System.Windows.Forms.LinkLabel();
      this.pictureBoxUserIcon = new System.Windows.Forms.PictureBox();
      this.tableLayoutPanelMain.SuspendLayout();
      this.panelOkCancel.SuspendLayout();
      this.panelFields.SuspendLayout();
      this.tableLayoutPanelFields.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.pictureBoxUserIcon)).BeginInit();
      this.SuspendLayout();
      // 
      // tableLayoutPanelMain
      // 
      resources.ApplyResources(this.tableLayoutPanelMain, "tableLayoutPanelMain");
      this.tableLayoutPanelMain.Controls.Add(this.panelOkCancel, 0, 2);
      this.tableLayoutPanelMain.Controls.Add(this.panelFields, 0, 0);
      this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
      // 
      // panelOkCancel
      // 
      this.panelOkCancel.Controls.Add(this.buttonLogin);
      this.panelOkCancel.Controls.Add(this.buttonCancel);
      resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
      this.panelOkCancel.Name = "panelOkCancel";
      // 
      // buttonLogin
      // 
      resources.ApplyResources(this.buttonLogin, "buttonLogin");
      this.buttonLogin.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
      this.buttonLogin.Name = "buttonLogin";
      this.buttonLogin.UseVisualStyleBackColor = true;
      this.buttonLogin.Click += new System.EventHandler(this.buttonLogin_Click);
      // 
      // buttonCancel
      // 
      this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      resources.ApplyResources(this.buttonCancel, "buttonCancel");
      this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
      this.buttonCancel.Name = "buttonCancel";
      this.buttonCancel.UseVisualStyleBackColor = true;
      // 
      // panelFields
      // 
      this.panelFields.BackColor = System.Drawing.Color.WhiteSmoke;
      this.panelFields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
      this.panelFields.Controls.Add(this.tableLayoutPanelFields);
      resources.ApplyResources(this.panelFields, "panelFields");
      this.panelFields.Name = "panelFields";
      // 
      // tableLayoutPanelFields
      // 
      resources.ApplyResources(this.tableLayoutPanelFields, "tableLayoutPanelFields");
      this.tableLayoutPanelFields.Controls.Add(this.textIOPassword, 3, 2);
      this.tableLayoutPanelFields.Controls.Add(this.labelTitleLogin, 2, 0);
      this.tableLayoutPanelFields.Controls.Add(this.textIOUserName, 3, 1);
      this.tableLayoutPanelFields.Controls.Add(this.labelPassword, 2, 2);
      this.tableLayoutPanelFields.Controls.Add(this.labelUserName, 2, 1);
      this.tableLayoutPanelFields.Controls.Add(this.linkLabelForgotPassword, 3, 3);
      this.tableLayoutPanelFields.Controls.Add(this.pictureBoxUserIcon, 0, 0);
      this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
      // 
      // textIOPassword
      // 
      this.textIOPassword.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
      this.textIOPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
      this.tableLayoutPanelFields.SetColumnSpan(this.textIOPassword, 3);
      resources.ApplyResources(this.textIOPassword, "textIOPassword");
      this.textIOPassword.ForeColor = System.Drawing.SystemColors.ControlText;
      this.textIOPassword.HelpText = "";
      this.textIOPassword.InvalidInput = false;
      this.textIOPassword.IsMandatoryField = true;
      this.textIOPassword.MaxLength = 32767;
      this.textIOPassword.Multiline = false;
      this.textIOPassword.Name = "textIOPassword";
      this.textIOPassword.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
      this.textIOPassword.PasswordChar = '•';
      this.textIOPassword.ReadOnly = false;
      this.textIOPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
      this.textIOPassword.Value = "";
      // 
      // labelTitleLogin
      // 
      resources.ApplyResources(this.labelTitleLogin, "labelTitleLogin");
      this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleLogin, 4);
      this.labelTitleLogin.Name = "labelTitleLogin";
      // 
      // textIOUserName
      // 
      this.textIOUserName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
      this.textIOUserName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
      this.tableLayoutPanelFields.SetColumnSpan(this.textIOUserName, 3);
      resources.ApplyResources(this.textIOUserName, "textIOUserName");
      this.textIOUserName.ForeColor = System.Drawing.SystemColors.ControlText;
      this.textIOUserName.HelpText = "";
      this.textIOUserName.InvalidInput = false;
      this.textIOUserName.IsMandatoryField = true;
      this.textIOUserName.MaxLength = 32767;
      this.textIOUserName.Multiline = false;
      this.textIOUserName.Name = "textIOUserName";
      this.textIOUserName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
      this.textIOUserName.PasswordChar = '\0';
      this.textIOUserName.ReadOnly = false;
      this.textIOUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
      this.textIOUserName.Value = "";
      // 
      // labelPassword
      // 
      resources.ApplyResources(this.labelPassword, "labelPassword");
      this.labelPassword.Name = "labelPassword";
      // 
      // labelUserName
      // 
      resources.ApplyResources(this.labelUserName, "labelUserName");
      this.labelUserName.Name = "labelUserName";
      // 
      // linkLabelForgotPassword
      // 
      resources.ApplyResources(this.linkLabelForgotPassword, "linkLabelForgotPassword");
      this.tableLayoutPanelFields.SetColumnSpan(this.linkLabelForgotPassword, 3);
      this.linkLabelForgotPassword.Name = "linkLabelForgotPassword";
      this.linkLabelForgotPassword.TabStop = true;
      this.linkLabelForgotPassword.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabelForgotPassword_LinkClicked);
      // 
      // pictureBoxUserIcon
      // 
      resources.ApplyResources(this.pictureBoxUserIcon, "pictureBoxUserIcon");
      this.pictureBoxUserIcon.Name = "pictureBoxUserIcon";
      this.tableLayoutPanelFields.SetRowSpan(this.pictureBoxUserIcon, 4);
      this.pictureBoxUserIcon.TabStop = false;
      // 
      // FormLogin
      // 
      this.AcceptButton = this.buttonLogin;
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
      this.CancelButton = this.buttonCancel;
      this.Controls.Add(this.tableLayoutPanelMain);
      this.Name = "FormLogin";
      this.tableLayoutPanelMain.ResumeLayout(false);
      this.panelOkCancel.ResumeLayout(false);
      this.panelFields.ResumeLayout(false);
      this.tableLayoutPanelFields.ResumeLayout(false);
      this.tableLayoutPanelFields.PerformLayout();
      ((System.ComponentModel.ISupportInitialize)(this.pictureBoxUserIcon)).EndInit();
      this.ResumeLayout(false);

    }
  }
}
