/*
 * Shows a dialog that edits one Person and saves it only when it closes with OK. Each constructor
 * gets the Person, then SetDataBinding binds the controls to its properties, fills the title, type
 * and function lists, and calls HideUnusedFields, which acts only in simple mode. The text
 * controls write into Person as they change, while the type and function lists write through their
 * SelectedIndexChanged handlers. When the form closes with OK, FormPerson_FormClosing validates
 * the child controls, fixes the birthdate, saves and disposes; if validation fails, the dialog
 * stays open.
 */
namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit {
    using TELTATRA.PELSALIA.Base.App;
    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.Base.Common;
    using TELTATRA.PELSALIA.OBDALIO.View.Properties;
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using Message = TELTATRA.PELSALIA.Base.App.Message;

    /// <summary>
    /// Edits one Person. Simple mode hides the birthdate, working title, type and function rows.
    /// </summary>
    public class FormPerson : Form
    {
        /// <summary>
        /// Every binding targets the object held here when SetDataBinding runs, so assigning a new
        /// Person after construction leaves the controls bound to the old one.
        /// </summary>
        public Person Person { get; set; }
		/// <summary>
		/// Read by SetDataBinding and HideUnusedFields, so both constructors set it before calling
		/// SetDataBinding.
		/// </summary>
		bool simpleInputFields;

        private IContainer components;
        private TableLayoutPanel tableLayoutPanelMain;
        private Panel panelOkCancel;
        private Button buttonOk;
        private Button buttonCancel;
        private Panel panelFields;
        private TableLayoutPanel tableLayoutPanelFields;
        private Label labelEmailAdress;
        private Label labelBirthdate;
        private Label labelTitle;
        private Label labelForename;
        private Label labelName;
        private Label labelPhoneNumber;
        private Label labelMobileNumber;
        private Label labelFaxNumber;
        private Label labelPersonFunction;
        private Label labelPersonType;
        private Controls.textIO textIOEmailAdress;
        private Controls.textIO textIOForename;
        private Controls.textIO textIOName;
        private Controls.textIO textIOFaxNumber;
        private Controls.textIO textIOMobileNumber;
        private Controls.textIO textIOPhoneNumber;
        private ComboBox comboBoxTitle;
        private DateTimePicker dateTimePickerBirthdate;
        private ComboBox comboBoxPersonType;
        private ComboBox comboBoxPersonFunction;
        private Controls.textIO textIOWorkingTitle;
        private Label labelWorkingTitle;
        private Button buttonSetWorkingTitle;

        /// <summary>
        /// InitializeComponent must run first because SetDataBinding uses the controls it creates;
        /// the Person is looked up through Person.Get.
        /// </summary>
        public FormPerson(int PersonId, bool SimpleInputFields = false) {
			InitializeComponent();
			Person = Person.Get(PersonId);
			simpleInputFields = SimpleInputFields;
			SetDataBinding();
		}

		/// <summary>
		/// The given object is edited directly, so the caller's Person receives every change made
		/// in the dialog.
		/// </summary>
		public FormPerson(Person Person, bool SimpleInputFields = false) {
			InitializeComponent();
			this.Person = Person;
			simpleInputFields = SimpleInputFields;
			SetDataBinding();
		}

		void SetDataBinding() {
			// The suffix needs both names: forename A and name B give "caption - A B". Otherwise
			// it is " - " plus Resources.Expression_New.
			Text = Text + (!string.IsNullOrEmpty(Person.Forename) && !string.IsNullOrEmpty(Person.Name) ? " - " + Person.Forename + " " + Person.Name : " - " + Resources.Expression_New);

			// A new person (ID 0) gets the current client's owner address.
			if (Person.ID == 0)
				Person.AdressID = Client.Get(Settings.Default.CurrentClientId).OwnerAdress.ID;

			comboBoxTitle.DataBindings.Add("Text", Person, "Title", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOName.DataBindings.Add("Value", Person, "Name", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOForename.DataBindings.Add("Value", Person, "Forename", false, DataSourceUpdateMode.OnPropertyChanged);
			// In simple mode the birthdate picker stays unbound and is hidden later.
			if (!simpleInputFields)
				dateTimePickerBirthdate.DataBindings.Add("Value", Person, "Birthdate", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOEmailAdress.DataBindings.Add("Value", Person, "EmailAddress", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOPhoneNumber.DataBindings.Add("Value", Person, "PhoneNumber", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOMobileNumber.DataBindings.Add("Value", Person, "MobileNumber", false, DataSourceUpdateMode.OnPropertyChanged);
			textIOFaxNumber.DataBindings.Add("Value", Person, "FaxNumber", false, DataSourceUpdateMode.OnPropertyChanged);
            // This binding points at the CurrentCulture property of the WorkingTitle object rather
            // than at Person, so the read-only box shows one language only;
            // buttonSetWorkingTitle_Click changes it.
            textIOWorkingTitle.DataBindings.Add("Value", Person.WorkingTitle, "CurrentCulture", false, DataSourceUpdateMode.OnPropertyChanged);

			// comboBoxTitle keeps the default DropDown style, so free text is allowed, and its
			// list only feeds autocomplete; that is why its Text binding can be added before the
			// items.
			comboBoxTitle.Items.AddRange(Title.GetNameList(true));
			comboBoxPersonType.Items.AddRange(PersonType.GetNameList());
			// Items must be added before Text is set, because a DropDownList only accepts text
			// that matches an item. Setting it raises SelectedIndexChanged, which writes the type
			// back to Person.
			comboBoxPersonType.Text = Person.PersonType.Name.CurrentCulture;
            comboBoxPersonFunction.Items.AddRange(PersonFunction.GetNameList());
            // As with the type list, setting Text raises SelectedIndexChanged, which writes the
            // matching PersonFunction back into Person.
            comboBoxPersonFunction.Text = Person.PersonFunction.Name.CurrentCulture;

            HideUnusedFields();
        }

        void HideUnusedFields() {
			// Each hidden row's height is added to hiddenHeight before that row is set to 0, so
			// the form shrinks by exactly the space it removes.
			if (simpleInputFields) {
				labelBirthdate.Visible = false;
				dateTimePickerBirthdate.Visible = false;

				// Rows 3, 8, 9 and 10 hold birthdate, working title, person type and function, as
				// placed in InitializeComponent. Moving one of these controls to another row means
				// changing these indexes too.
				float hiddenHeight = tableLayoutPanelFields.RowStyles[3].Height;
				tableLayoutPanelFields.RowStyles[3].Height = 0;

				labelWorkingTitle.Visible = false;
				textIOWorkingTitle.Visible = false;
                buttonSetWorkingTitle.Visible = false;
				hiddenHeight += tableLayoutPanelFields.RowStyles[8].Height;
				tableLayoutPanelFields.RowStyles[8].Height = 0;

				labelPersonType.Visible = false;
				comboBoxPersonType.Visible = false;
				hiddenHeight += tableLayoutPanelFields.RowStyles[9].Height;
				tableLayoutPanelFields.RowStyles[9].Height = 0;

				labelPersonFunction.Visible = false;
				comboBoxPersonFunction.Visible = false;
				hiddenHeight += tableLayoutPanelFields.RowStyles[10].Height;
				tableLayoutPanelFields.RowStyles[10].Height = 0;

				// MinimumSize must shrink first, because a Size below the old minimum would be
				// clamped back up. Example: four hidden rows of 30 px each give hiddenHeight 120,
				// so both heights drop by 120.
				MinimumSize = new Size(MinimumSize.Width, MinimumSize.Height - Convert.ToInt32(hiddenHeight));
				Size = new Size(Size.Width, Size.Height - Convert.ToInt32(hiddenHeight));
			}
		}

		#region Events
		/// <summary>
		/// The chosen display name is turned back into a PersonType by PersonType.Get, so the names
		/// from GetNameList must be ones Get can resolve.
		/// </summary>
		private void comboBoxType_SelectedIndexChanged(object sender, EventArgs e) {
			Person.PersonType = PersonType.Get(comboBoxPersonType.Text);
        }

		private void comboBoxPersonFunction_SelectedIndexChanged(object sender, EventArgs e) {
			Person.PersonFunction = PersonFunction.Get(comboBoxPersonFunction.Text);
        }

  		/// <summary>
  		/// buttonCancel is also the form's CancelButton, so Escape ends here too; Close raises
  		/// FormClosing, which saves nothing for Cancel.
  		/// </summary>
  		private void buttonCancel_Click(object sender, EventArgs e) {
			DialogResult = DialogResult.Cancel;
			Close();
		}

		/// <summary>
		/// Setting DialogResult on a modally shown form closes it, which leads to
		/// FormPerson_FormClosing, where the save happens.
		/// </summary>
		private void buttonOk_Click(object sender, EventArgs e) {
			DialogResult = DialogResult.OK;
		}

		private void FormPerson_FormClosing(object sender, FormClosingEventArgs e) {
			// Only OK saves. Bound fields write to Person on every change, so after Cancel the
			// in-memory Person still holds the edits.
			switch (DialogResult) {
				case DialogResult.OK:
					// ValidateChildren runs the Validating handlers, including the e-mail check,
					// and on failure e.Cancel keeps the dialog open. An unchecked birthdate picker
					// is stored as MinDate, 1 January 1900.
					if (ValidateChildren()) {
						//Datum zurücksetzen
						if (!dateTimePickerBirthdate.Checked)
							Person.Birthdate = dateTimePickerBirthdate.MinDate;
						// Save runs only after validation has passed and the birthdate has been
						// fixed.
						Person.Save();
						Dispose();
					} else {
						Message.ShowMissingMandatoryInput();
						// Cancelling the close keeps the dialog open with the edits in place, so
						// the user can correct them and press OK again.
						e.Cancel = true;
					}
					break;
			}
		}

		private void buttonSetWorkingTitle_Click(object sender, EventArgs e) {
			var f = new FormMultilingualText(Person.WorkingTitle);
			// The text box is refreshed only on OK; any other result leaves the shown text as it
			// was.
			if (f.ShowDialog() == DialogResult.OK) {
                // DataBindings[0] is the only binding on this read-only box. ReadValue shows the
                // text as edited in the multilingual dialog.
                textIOWorkingTitle.DataBindings[0].ReadValue();
			}
		}

		/// <summary>
		/// The form's AutoValidate is EnableAllowFocusChange, so this check also runs when the user
		/// leaves the field, though focus may still move on after a failure; ValidateChildren runs
		/// it again on OK.
		/// </summary>
		private void TextIOEmailAdress_Validating(object sender, CancelEventArgs e) {
			// An empty address is allowed; only a non-empty one is checked.
			if (!string.IsNullOrEmpty(textIOEmailAdress.Value) && !Services.HtmlMail.IsValidEmailAddress(textIOEmailAdress.Value)) {
				Message.ShowError(Resources.Message_WrongEmailFormat);
				e.Cancel = true;
			}
		}
		#endregion

		protected override void Dispose(bool disposing) {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Layout stays suspended while every control is created and placed in the grid by column
        /// and row, then resumes at the end. textIOName is the one textIO with IsMandatoryField
        /// set, and the type and function lists use the DropDownList style.
        /// </summary>
        private void InitializeComponent() {
			var resources = new System.ComponentModel.ComponentResourceManager(typeof(FormPerson));
			this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
			this.panelOkCancel = new System.Windows.Forms.Panel();
			this.buttonOk = new System.Windows.Forms.Button();
			this.buttonCancel = new System.Windows.Forms.Button();
			this.panelFields = new System.Windows.Forms.Panel();
			this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
			this.buttonSetWorkingTitle = new System.Windows.Forms.Button();
			this.textIOWorkingTitle = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelWorkingTitle = new System.Windows.Forms.Label();
			this.comboBoxPersonFunction = new System.Windows.Forms.ComboBox();
			this.comboBoxPersonType = new System.Windows.Forms.ComboBox();
			this.textIOFaxNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOMobileNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOPhoneNumber = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOEmailAdress = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOForename = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.textIOName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
			this.labelPersonFunction = new System.Windows.Forms.Label();
			this.labelPersonType = new System.Windows.Forms.Label();
			this.labelFaxNumber = new System.Windows.Forms.Label();
			this.labelMobileNumber = new System.Windows.Forms.Label();
			this.labelPhoneNumber = new System.Windows.Forms.Label();
			this.labelEmailAdress = new System.Windows.Forms.Label();
			this.labelBirthdate = new System.Windows.Forms.Label();
			this.labelTitle = new System.Windows.Forms.Label();
			this.labelForename = new System.Windows.Forms.Label();
			this.labelName = new System.Windows.Forms.Label();
			this.comboBoxTitle = new System.Windows.Forms.ComboBox();
			this.dateTimePickerBirthdate = new System.Windows.Forms.DateTimePicker();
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
			this.tableLayoutPanelFields.Controls.Add(this.buttonSetWorkingTitle, 5, 8);
			this.tableLayoutPanelFields.Controls.Add(this.textIOWorkingTitle, 1, 8);
			this.tableLayoutPanelFields.Controls.Add(this.labelWorkingTitle, 0, 8);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxPersonFunction, 1, 10);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxPersonType, 1, 9);
			this.tableLayoutPanelFields.Controls.Add(this.textIOFaxNumber, 1, 7);
			this.tableLayoutPanelFields.Controls.Add(this.textIOMobileNumber, 1, 6);
			this.tableLayoutPanelFields.Controls.Add(this.textIOPhoneNumber, 1, 5);
			this.tableLayoutPanelFields.Controls.Add(this.textIOEmailAdress, 1, 4);
			this.tableLayoutPanelFields.Controls.Add(this.textIOForename, 1, 2);
			this.tableLayoutPanelFields.Controls.Add(this.textIOName, 1, 1);
			this.tableLayoutPanelFields.Controls.Add(this.labelPersonFunction, 0, 10);
			this.tableLayoutPanelFields.Controls.Add(this.labelPersonType, 0, 9);
			this.tableLayoutPanelFields.Controls.Add(this.labelFaxNumber, 0, 7);
			this.tableLayoutPanelFields.Controls.Add(this.labelMobileNumber, 0, 6);
			this.tableLayoutPanelFields.Controls.Add(this.labelPhoneNumber, 0, 5);
			this.tableLayoutPanelFields.Controls.Add(this.labelEmailAdress, 0, 4);
			this.tableLayoutPanelFields.Controls.Add(this.labelBirthdate, 0, 3);
			this.tableLayoutPanelFields.Controls.Add(this.labelTitle, 0, 0);
			this.tableLayoutPanelFields.Controls.Add(this.labelForename, 0, 2);
			this.tableLayoutPanelFields.Controls.Add(this.labelName, 0, 1);
			this.tableLayoutPanelFields.Controls.Add(this.comboBoxTitle, 1, 0);
			this.tableLayoutPanelFields.Controls.Add(this.dateTimePickerBirthdate, 1, 3);
			this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
			// 
			// buttonSetWorkingTitle
			// 
			resources.ApplyResources(this.buttonSetWorkingTitle, "buttonSetWorkingTitle");
			this.buttonSetWorkingTitle.Image = global::TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Pencil_18x18;
			this.buttonSetWorkingTitle.Name = "buttonSetWorkingTitle";
			this.buttonSetWorkingTitle.UseVisualStyleBackColor = true;
			this.buttonSetWorkingTitle.Click += new System.EventHandler(this.buttonSetWorkingTitle_Click);
			// 
			// textIOWorkingTitle
			// 
			this.textIOWorkingTitle.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOWorkingTitle.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOWorkingTitle, 4);
			resources.ApplyResources(this.textIOWorkingTitle, "textIOWorkingTitle");
			this.textIOWorkingTitle.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOWorkingTitle.HelpText = "";
			this.textIOWorkingTitle.InvalidInput = false;
			this.textIOWorkingTitle.IsMandatoryField = false;
			this.textIOWorkingTitle.MaxLength = 32767;
			this.textIOWorkingTitle.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOWorkingTitle.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOWorkingTitle.Multiline = false;
			this.textIOWorkingTitle.Name = "textIOWorkingTitle";
			this.textIOWorkingTitle.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOWorkingTitle.PasswordChar = '\0';
			this.textIOWorkingTitle.ReadOnly = true;
			this.textIOWorkingTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOWorkingTitle.Value = "";
			// 
			// labelWorkingTitle
			// 
			resources.ApplyResources(this.labelWorkingTitle, "labelWorkingTitle");
			this.labelWorkingTitle.Name = "labelWorkingTitle";
			// 
			// comboBoxPersonFunction
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxPersonFunction, 3);
			resources.ApplyResources(this.comboBoxPersonFunction, "comboBoxPersonFunction");
			this.comboBoxPersonFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPersonFunction.FormattingEnabled = true;
			this.comboBoxPersonFunction.Name = "comboBoxPersonFunction";
			this.comboBoxPersonFunction.SelectedIndexChanged += new System.EventHandler(this.comboBoxPersonFunction_SelectedIndexChanged);
			// 
			// comboBoxPersonType
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxPersonType, 3);
			resources.ApplyResources(this.comboBoxPersonType, "comboBoxPersonType");
			this.comboBoxPersonType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPersonType.FormattingEnabled = true;
			this.comboBoxPersonType.Name = "comboBoxPersonType";
			this.comboBoxPersonType.SelectedIndexChanged += new System.EventHandler(this.comboBoxType_SelectedIndexChanged);
			// 
			// textIOFaxNumber
			// 
			this.textIOFaxNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOFaxNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOFaxNumber, 3);
			resources.ApplyResources(this.textIOFaxNumber, "textIOFaxNumber");
			this.textIOFaxNumber.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOFaxNumber.HelpText = "";
			this.textIOFaxNumber.InvalidInput = false;
			this.textIOFaxNumber.IsMandatoryField = false;
			this.textIOFaxNumber.MaxLength = 32767;
			this.textIOFaxNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOFaxNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOFaxNumber.Multiline = false;
			this.textIOFaxNumber.Name = "textIOFaxNumber";
			this.textIOFaxNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOFaxNumber.PasswordChar = '\0';
			this.textIOFaxNumber.ReadOnly = false;
			this.textIOFaxNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOFaxNumber.Value = "";
			// 
			// textIOMobileNumber
			// 
			this.textIOMobileNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOMobileNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOMobileNumber, 3);
			resources.ApplyResources(this.textIOMobileNumber, "textIOMobileNumber");
			this.textIOMobileNumber.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOMobileNumber.HelpText = "";
			this.textIOMobileNumber.InvalidInput = false;
			this.textIOMobileNumber.IsMandatoryField = false;
			this.textIOMobileNumber.MaxLength = 32767;
			this.textIOMobileNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOMobileNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOMobileNumber.Multiline = false;
			this.textIOMobileNumber.Name = "textIOMobileNumber";
			this.textIOMobileNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOMobileNumber.PasswordChar = '\0';
			this.textIOMobileNumber.ReadOnly = false;
			this.textIOMobileNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOMobileNumber.Value = "";
			// 
			// textIOPhoneNumber
			// 
			this.textIOPhoneNumber.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOPhoneNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOPhoneNumber, 3);
			resources.ApplyResources(this.textIOPhoneNumber, "textIOPhoneNumber");
			this.textIOPhoneNumber.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOPhoneNumber.HelpText = "";
			this.textIOPhoneNumber.InvalidInput = false;
			this.textIOPhoneNumber.IsMandatoryField = false;
			this.textIOPhoneNumber.MaxLength = 32767;
			this.textIOPhoneNumber.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOPhoneNumber.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOPhoneNumber.Multiline = false;
			this.textIOPhoneNumber.Name = "textIOPhoneNumber";
			this.textIOPhoneNumber.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOPhoneNumber.PasswordChar = '\0';
			this.textIOPhoneNumber.ReadOnly = false;
			this.textIOPhoneNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOPhoneNumber.Value = "";
			// 
			// textIOEmailAdress
			// 
			this.textIOEmailAdress.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOEmailAdress.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOEmailAdress, 4);
			resources.ApplyResources(this.textIOEmailAdress, "textIOEmailAdress");
			this.textIOEmailAdress.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOEmailAdress.HelpText = "";
			this.textIOEmailAdress.InvalidInput = false;
			this.textIOEmailAdress.IsMandatoryField = false;
			this.textIOEmailAdress.MaxLength = 32767;
			this.textIOEmailAdress.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOEmailAdress.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOEmailAdress.Multiline = false;
			this.textIOEmailAdress.Name = "textIOEmailAdress";
			this.textIOEmailAdress.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOEmailAdress.PasswordChar = '\0';
			this.textIOEmailAdress.ReadOnly = false;
			this.textIOEmailAdress.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOEmailAdress.Value = "";
			this.textIOEmailAdress.Validating += new System.ComponentModel.CancelEventHandler(this.TextIOEmailAdress_Validating);
			// 
			// textIOForename
			// 
			this.textIOForename.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOForename.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOForename, 3);
			resources.ApplyResources(this.textIOForename, "textIOForename");
			this.textIOForename.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOForename.HelpText = "";
			this.textIOForename.InvalidInput = false;
			this.textIOForename.IsMandatoryField = false;
			this.textIOForename.MaxLength = 32767;
			this.textIOForename.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOForename.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOForename.Multiline = false;
			this.textIOForename.Name = "textIOForename";
			this.textIOForename.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOForename.PasswordChar = '\0';
			this.textIOForename.ReadOnly = false;
			this.textIOForename.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOForename.Value = "";
			// 
			// textIOName
			// 
			this.textIOName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
			this.textIOName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
			this.tableLayoutPanelFields.SetColumnSpan(this.textIOName, 3);
			resources.ApplyResources(this.textIOName, "textIOName");
			this.textIOName.ForeColor = System.Drawing.SystemColors.ControlText;
			this.textIOName.HelpText = "";
			this.textIOName.InvalidInput = false;
			this.textIOName.IsMandatoryField = true;
			this.textIOName.MaxLength = 32767;
			this.textIOName.MaxValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            0});
			this.textIOName.MinValue = new decimal(new int[] {
            -1,
            -1,
            -1,
            -2147483648});
			this.textIOName.Multiline = false;
			this.textIOName.Name = "textIOName";
			this.textIOName.Number = new decimal(new int[] {
            0,
            0,
            0,
            0});
			this.textIOName.PasswordChar = '\0';
			this.textIOName.ReadOnly = false;
			this.textIOName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
			this.textIOName.Value = "";
			// 
			// labelPersonFunction
			// 
			resources.ApplyResources(this.labelPersonFunction, "labelPersonFunction");
			this.labelPersonFunction.Name = "labelPersonFunction";
			// 
			// labelPersonType
			// 
			resources.ApplyResources(this.labelPersonType, "labelPersonType");
			this.labelPersonType.Name = "labelPersonType";
			// 
			// labelFaxNumber
			// 
			resources.ApplyResources(this.labelFaxNumber, "labelFaxNumber");
			this.labelFaxNumber.Name = "labelFaxNumber";
			// 
			// labelMobileNumber
			// 
			resources.ApplyResources(this.labelMobileNumber, "labelMobileNumber");
			this.labelMobileNumber.Name = "labelMobileNumber";
			// 
			// labelPhoneNumber
			// 
			resources.ApplyResources(this.labelPhoneNumber, "labelPhoneNumber");
			this.labelPhoneNumber.Name = "labelPhoneNumber";
			// 
			// labelEmailAdress
			// 
			resources.ApplyResources(this.labelEmailAdress, "labelEmailAdress");
			this.labelEmailAdress.Name = "labelEmailAdress";
			// 
			// labelBirthdate
			// 
			resources.ApplyResources(this.labelBirthdate, "labelBirthdate");
			this.labelBirthdate.Name = "labelBirthdate";
			// 
			// labelTitle
			// 
			resources.ApplyResources(this.labelTitle, "labelTitle");
			this.labelTitle.Name = "labelTitle";
			// 
			// labelForename
			// 
			resources.ApplyResources(this.labelForename, "labelForename");
			this.labelForename.Name = "labelForename";
			// 
			// labelName
			// 
			resources.ApplyResources(this.labelName, "labelName");
			this.labelName.Name = "labelName";
			// 
			// comboBoxTitle
			// 
			this.comboBoxTitle.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
			this.comboBoxTitle.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
			this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxTitle, 2);
			resources.ApplyResources(this.comboBoxTitle, "comboBoxTitle");
			this.comboBoxTitle.FormattingEnabled = true;
			this.comboBoxTitle.Name = "comboBoxTitle";
			// 
			// dateTimePickerBirthdate
			// 
			this.tableLayoutPanelFields.SetColumnSpan(this.dateTimePickerBirthdate, 2);
			resources.ApplyResources(this.dateTimePickerBirthdate, "dateTimePickerBirthdate");
			this.dateTimePickerBirthdate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.dateTimePickerBirthdate.MinDate = new System.DateTime(1900, 1, 1, 0, 0, 0, 0);
			this.dateTimePickerBirthdate.Name = "dateTimePickerBirthdate";
			this.dateTimePickerBirthdate.ShowCheckBox = true;
			this.dateTimePickerBirthdate.Value = new System.DateTime(1900, 1, 1, 0, 0, 0, 0);
			// 
			// FormPerson
			// 
			this.AcceptButton = this.buttonOk;
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange;
			this.CancelButton = this.buttonCancel;
			this.Controls.Add(this.tableLayoutPanelMain);
			this.Name = "FormPerson";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormPerson_FormClosing);
			this.tableLayoutPanelMain.ResumeLayout(false);
			this.panelOkCancel.ResumeLayout(false);
			this.panelOkCancel.PerformLayout();
			this.panelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.ResumeLayout(false);
			this.tableLayoutPanelFields.PerformLayout();
			this.ResumeLayout(false);

        }
    }
}
