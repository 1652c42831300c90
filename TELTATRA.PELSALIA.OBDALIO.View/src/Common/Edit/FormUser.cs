/*
 * A Windows Forms dialog edits one User loaded by ID, where an ID of 0 marks a new user. Login and
 * admin flag are bound to the user object, the stored password is shown read-only, and the linked
 * Person is picked from a list dialog. Closing with OK validates the child controls, checks that
 * the two new-password entries match, encrypts and stores any new password, then saves the user. A
 * mismatch or missing mandatory input cancels the close.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.App;
using TELTATRA.PELSALIA.App.Security;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
	public class FormUser : Form
	{
		#region Properties

		public User User { get; set; }

		#endregion

		#region Constructor

		public FormUser(int UserId)
		{
			InitializeComponent();

			// Must run before SetDataBinding, which binds to and reads this object.
			User = User.Get(UserId);

			SetDataBinding();
		}

		#endregion

		#region Formular

		private void SetDataBinding()
		{
			string TitleAndName = Resources.Expression_New;

			// New users keep the "new" caption; existing users show their login, or no suffix when
			// the login is empty.
			if (User.ID != 0)
			{
				if (!string.IsNullOrEmpty(User.Login))
					TitleAndName = User.Login ?? "";
				else
					TitleAndName = string.Empty;
			}

			if (!string.IsNullOrEmpty(TitleAndName))
				Text = Text + " - " + TitleAndName;

			// OnPropertyChanged writes each edit straight into User, so Cancel leaves the object
			// changed in memory, though this form saves it only on OK.
			textIOLogin.DataBindings.Add("Value", User, "Login", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOPassword.Value = User.GetPlaintextPassword();
			checkBoxIsAdmin.DataBindings.Add("Checked", User, "IsAdmin", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOPerson.Value = User.Person?.TitleAndName ?? string.Empty;
			// A new user cannot be saved without a new password.
			textIONewPassword.IsMandatoryField = User.ID == 0;
			textIONewPasswordConfirmation.IsMandatoryField = User.ID == 0;
		}

		private void buttonSetPerson_Click(object sender, EventArgs e)
		{
			// Passes the current person ID, or 0 when none is linked.
			FormObjectList formObjectList = new FormObjectList(typeof(Person), User.Person?.ID ?? 0, "", "");
			if (formObjectList.ShowDialog() == DialogResult.OK)
			{
				// Reloads the person only when the selection actually changed.
				if (formObjectList.SelectedObjectId != (User.Person?.ID ?? 0))
				{
					User.Person = Person.Get(formObjectList.SelectedObjectId);
					textIOPerson.Value = User.Person.TitleAndName;
				}
			}

			formObjectList.Dispose();
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			DialogResult = DialogResult.Cancel;
			Close();
		}

		private void buttonOk_Click(object sender, EventArgs e)
		{
			// All checks and saving happen later in the FormClosing handler.
			DialogResult = DialogResult.OK;
		}

		private void FormPerson_FormClosing(object sender, FormClosingEventArgs e)
		{
			if (DialogResult == DialogResult.OK)
			{
				if (ValidateChildren())
				{
					// When both new-password fields are empty, the stored password is left
					// unchanged and saving proceeds.
					if (!string.IsNullOrEmpty(textIONewPassword.Value) || !string.IsNullOrEmpty(textIONewPasswordConfirmation.Value))
					{
						// For example, "abc" against "abd" cancels the close, so the form stays
						// open for correction.
						e.Cancel = textIONewPassword.Value != textIONewPasswordConfirmation.Value;
						if (e.Cancel)
							MessageBox.Show(Resources.Message_NewPasswordNotMatching, Resources.MessageBoxCaption_Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
						else
						{
							User.Password = Crypto.Encrypt(textIONewPassword.Value);
							DialogResult = DialogResult.OK;
						}
					}

					if (!e.Cancel)
					{
						User.Save();
						Dispose();
					}
				}
				else
				{
					// Keeps the dialog open so the user can fill in the missing fields.
					TELTATRA.PELSALIA.Base.App.Message.ShowMissingMandatoryInput();
					e.Cancel = true;
				}
			}
		}

		#endregion

		#region Designer Support

		#region Variablen

		private IContainer components;
		private TableLayoutPanel tableLayoutPanelMain;
		private Panel panelOkCancel;
		private Button buttonOk;
		private Button buttonCancel;

		private Panel panelFields;
		private TableLayoutPanel tableLayoutPanelFields;
		private Label labelPrivilegs;
		private Label labelPassword;
		private Label labelLogin;
		private Label labelNewPassword;
		private Label labelNewPasswordConfirmation;
		private textIO textIOLogin;
		private textIO textIOPerson;
		private Label labelPerson;
		private Button buttonSetPerson;
		private CheckBox checkBoxIsAdmin;
		private Label labelTitleNewPassword;
		private textIO textIONewPassword;
		private textIO textIONewPasswordConfirmation;
		private textIO textIOPassword;

		#endregion

		#region Methoden

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormUser));
			this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.buttonOk = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.panelFields = new System.Windows.Forms.Panel();
			this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
			this.labelTitleNewPassword = new System.Windows.Forms.Label();
			this.buttonSetPerson = new System.Windows.Forms.Button();
			this.textIOPerson = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelPerson = new System.Windows.Forms.Label();
			this.textIOLogin = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelNewPasswordConfirmation = new System.Windows.Forms.Label();
			this.labelNewPassword = new System.Windows.Forms.Label();
			this.labelPrivilegs = new System.Windows.Forms.Label();
			this.labelPassword = new System.Windows.Forms.Label();
			this.labelLogin = new System.Windows.Forms.Label();
			this.checkBoxIsAdmin = new System.Windows.Forms.CheckBox();
			this.textIONewPassword = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOPassword = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIONewPasswordConfirmation = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.tableLayoutPanelMain.SuspendLayout();
			this.panelOkCancel.SuspendLayout();
			this.panelFields.SuspendLayout();
			this.tableLayoutPanelFields.SuspendLayout();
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
			this.panelOkCancel.Controls.Add(this.buttonOk);
			this.panelOkCancel.Controls.Add(this.buttonCancel);
			resources.ApplyResources(this.panelOkCancel, "panelOkCancel");
			this.panelOkCancel.Name = "panelOkCancel";
			// 
			// buttonOk
			// 
			resources.ApplyResources(this.buttonOk, "buttonOk");
			this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOk.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.UseVisualStyleBackColor = true;
			this.buttonOk.Click += new System.EventHandler(this.buttonOk_Click);
			// 
			// buttonCancel
			// 
			resources.ApplyResources(this.buttonCancel, "buttonCancel");
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.UseVisualStyleBackColor = true;
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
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
			this.tableLayoutPanelFields.Controls.Add(this.textIONewPasswordConfirmation, 1, 6);
			this.tableLayoutPanelFields.Controls.Add(this.textIOPassword, 1, 1);
			this.tableLayoutPanelFields.Controls.Add(this.textIONewPassword, 1, 5);
			this.tableLayoutPanelFields.Controls.Add(this.labelTitleNewPassword, 0, 4);
			this.tableLayoutPanelFields.Controls.Add(this.buttonSetPerson, 5, 3);
			this.tableLayoutPanelFields.Controls.Add(this.textIOPerson, 1, 3);
			this.tableLayoutPanelFields.Controls.Add(this.labelPerson, 0, 3);
			this.tableLayoutPanelFields.Controls.Add(this.textIOLogin, 1, 0);
			this.tableLayoutPanelFields.Controls.Add(this.labelNewPasswordConfirmation, 0, 6);
			this.tableLayoutPanelFields.Controls.Add(this.labelNewPassword, 0, 5);
			this.tableLayoutPanelFields.Controls.Add(this.labelPrivilegs, 0, 2);
			this.tableLayoutPanelFields.Controls.Add(this.labelPassword, 0, 1);
			this.tableLayoutPanelFields.Controls.Add(this.labelLogin, 0, 0);
			this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsAdmin, 1, 2);
			this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
			// 
			// labelTitleNewPassword
			// 
			resources.ApplyResources(this.labelTitleNewPassword, "labelTitleNewPassword");
			this.tableLayoutPanelFields.SetColumnSpan(this.labelTitleNewPassword, 6);
			this.labelTitleNewPassword.Name = "labelTitleNewPassword";
			// 
			// buttonSetPerson
			// 
			resources.ApplyResources(this.buttonSetPerson, "buttonSetPerson");
			this.buttonSetPerson.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonSetPerson.Name = "buttonSetPerson";
			this.buttonSetPerson.UseVisualStyleBackColor = true;
			this.buttonSetPerson.Click += new System.EventHandler(this.buttonSetPerson_Click);
			// 
			// textIOPerson
			// 
			this.textIOPerson.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOPerson.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOPerson, 4);
			resources.ApplyResources(this.textIOPerson, "textIOPerson");
			this.textIOPerson.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOPerson.HelpText = "";
			this.textIOPerson.InvalidInput = false;
			this.textIOPerson.IsMandatoryField = false;
			this.textIOPerson.MaxLength = 32767;
			this.textIOPerson.Multiline = false;
			this.textIOPerson.Name = "textIOPerson";
			this.textIOPerson.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOPerson.PasswordChar = '\0';
			this.textIOPerson.ReadOnly = true;
			this.textIOPerson.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOPerson.Value = "";
			// 
			// labelPerson
			// 
			resources.ApplyResources(this.labelPerson, "labelPerson");
			this.labelPerson.Name = "labelPerson";
			// 
			// textIOLogin
			// 
			this.textIOLogin.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOLogin.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOLogin, 3);
			resources.ApplyResources(this.textIOLogin, "textIOLogin");
			this.textIOLogin.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOLogin.HelpText = "";
			this.textIOLogin.InvalidInput = false;
			this.textIOLogin.IsMandatoryField = true;
			this.textIOLogin.MaxLength = 32767;
			this.textIOLogin.Multiline = false;
			this.textIOLogin.Name = "textIOLogin";
			this.textIOLogin.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOLogin.PasswordChar = '\0';
			this.textIOLogin.ReadOnly = false;
			this.textIOLogin.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOLogin.Value = "";
			// 
			// labelNewPasswordConfirmation
			// 
			resources.ApplyResources(this.labelNewPasswordConfirmation, "labelNewPasswordConfirmation");
			this.labelNewPasswordConfirmation.Name = "labelNewPasswordConfirmation";
			// 
			// labelNewPassword
			// 
			resources.ApplyResources(this.labelNewPassword, "labelNewPassword");
			this.labelNewPassword.Name = "labelNewPassword";
			// 
			// labelPrivilegs
			// 
			resources.ApplyResources(this.labelPrivilegs, "labelPrivilegs");
			this.labelPrivilegs.Name = "labelPrivilegs";
			// 
			// labelPassword
			// 
			resources.ApplyResources(this.labelPassword, "labelPassword");
			this.labelPassword.Name = "labelPassword";
			// 
			// labelLogin
			// 
			resources.ApplyResources(this.labelLogin, "labelLogin");
			this.labelLogin.Name = "labelLogin";
			// 
			// checkBoxIsAdmin
			// 
			resources.ApplyResources(this.checkBoxIsAdmin, "checkBoxIsAdmin");
			this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsAdmin, 4);
			this.checkBoxIsAdmin.Name = "checkBoxIsAdmin";
			this.checkBoxIsAdmin.UseVisualStyleBackColor = true;
			// 
			// textIONewPassword
			// 
			this.textIONewPassword.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIONewPassword.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIONewPassword, 3);
			resources.ApplyResources(this.textIONewPassword, "textIONewPassword");
			this.textIONewPassword.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIONewPassword.HelpText = "";
			this.textIONewPassword.InvalidInput = false;
			this.textIONewPassword.IsMandatoryField = false;
			this.textIONewPassword.MaxLength = 32767;
			this.textIONewPassword.Multiline = false;
			this.textIONewPassword.Name = "textIONewPassword";
			this.textIONewPassword.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIONewPassword.PasswordChar = '•';
			this.textIONewPassword.ReadOnly = false;
			this.textIONewPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIONewPassword.Value = "";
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
			this.textIOPassword.IsMandatoryField = false;
			this.textIOPassword.MaxLength = 32767;
			this.textIOPassword.Multiline = false;
			this.textIOPassword.Name = "textIOPassword";
			this.textIOPassword.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOPassword.PasswordChar = '•';
			this.textIOPassword.ReadOnly = true;
			this.textIOPassword.TabStop = false;
			this.textIOPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOPassword.Value = "";
			// 
			// textIONewPasswordConfirmation
			// 
			this.textIONewPasswordConfirmation.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIONewPasswordConfirmation.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIONewPasswordConfirmation, 3);
			resources.ApplyResources(this.textIONewPasswordConfirmation, "textIONewPasswordConfirmation");
			this.textIONewPasswordConfirmation.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIONewPasswordConfirmation.HelpText = "";
			this.textIONewPasswordConfirmation.InvalidInput = false;
			this.textIONewPasswordConfirmation.IsMandatoryField = false;
			this.textIONewPasswordConfirmation.MaxLength = 32767;
			this.textIONewPasswordConfirmation.Multiline = false;
			this.textIONewPasswordConfirmation.Name = "textIONewPasswordConfirmation";
			this.textIONewPasswordConfirmation.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIONewPasswordConfirmation.PasswordChar = '•';
			this.textIONewPasswordConfirmation.ReadOnly = false;
			this.textIONewPasswordConfirmation.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIONewPasswordConfirmation.Value = "";
			// 
			// FormUser
			// 
			this.AcceptButton = this.buttonOk;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
			this.CancelButton = this.buttonCancel;
			this.Controls.Add(this.tableLayoutPanelMain);
			this.Name = "FormUser";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormPerson_FormClosing);
			this.tableLayoutPanelMain.ResumeLayout(false);
			this.panelOkCancel.ResumeLayout(false);
			this.panelOkCancel.PerformLayout();
			this.panelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.PerformLayout();
			this.ResumeLayout(false);

		}

		#endregion

		#endregion
	}
}
