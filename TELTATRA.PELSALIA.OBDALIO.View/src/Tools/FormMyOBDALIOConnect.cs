/*
 * A Windows Forms dialog where the user picks a database from a fixed drop-down list and confirms
 * with a connect button or leaves with a cancel button. The constructor builds all controls, with
 * sizes and texts taken from the form's resources.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.OBDALIO.View.Tools
{
	/// <summary>
	///     Formular zum Verbinden  mit einer Datenbanken (siehe Klasse 
	///     <see cref="Runtime.Data.Database"/>)
	/// </summary>
	public class FormMyOBDALIOConnect : Form
	{
		private IContainer components;
		private TableLayoutPanel tableLayoutPanel1;
		private Panel panelOkCancel;
		private Button buttonCancel;
		private Panel panelFields;
		private TableLayoutPanel tableLayoutPanelFields;
		/// <summary>
		/// Its DialogResult is OK, so a click closes a dialog shown with ShowDialog and returns OK
		/// to the caller.
		/// </summary>
		private Button buttonConnect;
		private Label labelDatabase;
		/// <summary>
		/// The DropDownList style lets the user only choose an existing entry, never type a name.
		/// </summary>
		private ComboBox comboBoxDatabase;
		private Button buttonEditDatabaseSettings;

		/// <summary>
		///     Konstruktor.
		/// </summary>
		public FormMyOBDALIOConnect()
		{
			InitializeComponent();
		}

		/// <summary>
		///     Formular soll geschlossen werden.
		/// </summary>
		private void buttonCancel_Click(object sender, EventArgs e)
		{
			// DialogResult.Cancel closes only a modal dialog; this also closes the form when shown
			// with Show.
			Close();
		}

		protected override void Dispose( bool disposing )
		{
			// InitializeComponent never assigns components, so it stays null.
			if( disposing && (components != null))
				components.Dispose();
			base.Dispose( disposing );
		}

		/// <summary>
		/// Sizes and texts come from the resource file; layout stays suspended until all controls
		/// are added.
		/// </summary>
		private void InitializeComponent()
		{
			ComponentResourceManager resources = new ComponentResourceManager(typeof(FormMyOBDALIOConnect));
			tableLayoutPanel1 = new TableLayoutPanel();
			panelOkCancel = new Panel();
			buttonCancel = new Button();
			panelFields = new Panel();
			tableLayoutPanelFields = new TableLayoutPanel();
			buttonConnect = new Button();
			labelDatabase = new Label();
			comboBoxDatabase = new ComboBox();
			buttonEditDatabaseSettings = new Button();
			tableLayoutPanel1.SuspendLayout();
			panelOkCancel.SuspendLayout();
			panelFields.SuspendLayout();
			tableLayoutPanelFields.SuspendLayout();
			SuspendLayout();
			// 
			// tableLayoutPanel1
			// 
			resources.ApplyResources(tableLayoutPanel1, "tableLayoutPanel1");
			tableLayoutPanel1.Controls.Add(panelOkCancel, 0, 2);
			tableLayoutPanel1.Controls.Add(panelFields, 0, 0);
			tableLayoutPanel1.Name = "tableLayoutPanel1";
			// 
			// panelOkCancel
			// 
			panelOkCancel.Controls.Add(buttonCancel);
			resources.ApplyResources(panelOkCancel, "panelOkCancel");
			panelOkCancel.Name = "panelOkCancel";
			// 
			// buttonCancel
			// 
			buttonCancel.DialogResult = DialogResult.Cancel;
			resources.ApplyResources(buttonCancel, "buttonCancel");
			buttonCancel.Name = "buttonCancel";
			buttonCancel.UseVisualStyleBackColor = true;
			buttonCancel.Click += new EventHandler(buttonCancel_Click);
			// 
			// panelFields
			// 
			panelFields.BackColor = Color.WhiteSmoke;
			panelFields.BorderStyle = BorderStyle.FixedSingle;
			panelFields.Controls.Add(tableLayoutPanelFields);
			resources.ApplyResources(panelFields, "panelFields");
			panelFields.Name = "panelFields";
			// 
			// tableLayoutPanelFields
			// 
			resources.ApplyResources(tableLayoutPanelFields, "tableLayoutPanelFields");
			tableLayoutPanelFields.Controls.Add(buttonConnect, 1, 1);
			tableLayoutPanelFields.Controls.Add(labelDatabase, 0, 0);
			tableLayoutPanelFields.Controls.Add(comboBoxDatabase, 1, 0);
			tableLayoutPanelFields.Controls.Add(buttonEditDatabaseSettings, 6, 0);
			tableLayoutPanelFields.Name = "tableLayoutPanelFields";
			// 
			// buttonConnect
			// 
			tableLayoutPanelFields.SetColumnSpan(buttonConnect, 2);
			buttonConnect.DialogResult = DialogResult.OK;
			resources.ApplyResources(buttonConnect, "buttonConnect");
			buttonConnect.Name = "buttonConnect";
			buttonConnect.UseVisualStyleBackColor = true;
			// 
			// labelDatabase
			// 
			resources.ApplyResources(labelDatabase, "labelDatabase");
			labelDatabase.Name = "labelDatabase";
			// 
			// comboBoxDatabase
			// 
			tableLayoutPanelFields.SetColumnSpan(comboBoxDatabase, 4);
			resources.ApplyResources(comboBoxDatabase, "comboBoxDatabase");
			comboBoxDatabase.DropDownStyle = ComboBoxStyle.DropDownList;
			comboBoxDatabase.FormattingEnabled = true;
			comboBoxDatabase.Name = "comboBoxDatabase";
			// 
			// buttonEditDatabaseSettings
			// 
			resources.ApplyResources(buttonEditDatabaseSettings, "buttonEditDatabaseSettings");
			buttonEditDatabaseSettings.Name = "buttonEditDatabaseSettings";
			buttonEditDatabaseSettings.UseVisualStyleBackColor = true;
			// 
			// FormMyOBDALIOConnect
			// 
			resources.ApplyResources(this, "$this");
			AutoScaleMode = AutoScaleMode.Font;
			CancelButton = buttonCancel;
			Controls.Add(tableLayoutPanel1);
			DoubleBuffered = true;
			Name = "FormMyOBDALIOConnect";
			tableLayoutPanel1.ResumeLayout(false);
			panelOkCancel.ResumeLayout(false);
			panelFields.ResumeLayout(false);
			tableLayoutPanelFields.ResumeLayout(false);
			tableLayoutPanelFields.PerformLayout();
			ResumeLayout(false);
		}
	}
}
