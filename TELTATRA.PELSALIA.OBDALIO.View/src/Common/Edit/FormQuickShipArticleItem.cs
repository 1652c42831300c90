/*
 * Provides a modal dialog that edits a shipment article item by binding its controls straight to
 * the passed model, so edits reach the model as the user types. The constructor builds the
 * controls, takes a Copy of the model, then runs the binding setup. That setup fills the combo
 * boxes, binds the fields, applies the stored dangerous good's rules and subscribes to the model's
 * dangerous-good event. Picking a dangerous good through a list dialog updates the id and the
 * technical-name rules, and when the unit type changes it also rebuilds the unit list and its
 * binding. On closing, OK must pass the input checks, and any other result writes the copied
 * values back.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.Collections.Generic;
using System.ComponentModel;

using System.Drawing;
using System.Windows.Forms;
using Message = TELTATRA.PELSALIA.Base.App.Message;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Edits one QuickShipArticleItem in place through bindings and keeps a copy to undo the edits
    /// on cancel.
    /// </summary>
    public class FormQuickShipArticleItem : Form
    {
        /// <summary>
        /// The caller's own object, which the bindings write into directly, so the caller sees the
        /// edits even while the dialog is open.
        /// </summary>
        private QuickShipArticleItem model;

        /// <summary>
        /// Never bound to a control; Restore reads its values back into model.
        /// </summary>
        private QuickShipArticleItem restoreModel;

        #region IContainer
        private IContainer components;

        private TableLayoutPanel tableLayoutPanelMain;

        private Panel panelOkCancel;

        private Button buttonOk;

        private Button buttonCancel;

        private Panel panelFields;

        private TableLayoutPanel tableLayoutPanelFields;

        private Label labelTitle;

        private Label labelNetQuantity;

        private textIO textIONetQuantityValue;

        private ComboBox comboBoxNetQuantityUnit;

        private Label labelDangerousGoodRoad;

        private Label labelPackageType;

        private textIO textIOTechnicalName;

        private textIO textIODescription;

        private Label labelDescription;

        private Button buttonSelectDangerousGoodRoad;

        private textIO textIODangerousGoodRoad;

        private Label labelTechnicalName;

        private ComboBox comboBoxPackageType;

        private Label labelHintNetQuantity;

        private Label labelCountOfPackages;

        private textIO textIOCountOfPackages;

        private Label labelAdditionalProperties;

        private CheckBox checkBoxIsEnvironmentallyHazardous;
        #endregion IContainer

        /// <summary>
        /// InitializeComponent has to run first because every binding step below uses the controls
        /// it creates.
        /// </summary>
        public FormQuickShipArticleItem(QuickShipArticleItem QuickShipArticleItem)
        {
            this.InitializeComponent();
            this.model = QuickShipArticleItem;
            // The copy is taken before any binding can write to the model, so a cancel can put
            // back the values it had on entry.
            restoreModel = QuickShipArticleItem.Copy();
            this.SetDataBinding();
        }

        #region Set Data Binding
        /// <summary>
        /// Order matters: the combo boxes must hold their items before the bindings select one, and
        /// ChangeDangerousGood reads the first unit item, so it would fail on an empty unit list.
        /// </summary>
        private void SetDataBinding()
        {
            this.SetWindowTitle();
            this.SetComboBoxItems();
            this.SetDirectDataBindings();
            this.SetIndirectDataBindings();
            this.SetEventHandler();
        }

        private void SetWindowTitle()
        {
            // With an empty description the title from the resources stays as it is; for example,
            // description "Paint" and title "Article" give "Paint - Article".
            if (this.model.Description != "")
            {
                this.Text = this.model.Description + " - " + this.Text;
            }
        }

        private void SetComboBoxItems()
        {
            // Parse casts the selected item to string, so these items must be strings that match
            // the names Format produces.
            comboBoxPackageType.Items.AddRange(PackageType.GetPackageTypes(TransportMode.Road, false, false, true));
            SetUnitComboBoxItems();
        }

        private void SetDirectDataBindings()
        {
            // Set text or number bindings
            this.textIODescription.DataBindings.Add("Value", this.model, "Description", false, DataSourceUpdateMode.OnPropertyChanged);
            this.textIOTechnicalName.DataBindings.Add("Value", this.model, "TechnicalName", false, DataSourceUpdateMode.OnPropertyChanged);

            // Bound to the NetQuantity object held at this moment, not to the model, so a new
            // NetQuantity later assigned to the model is not followed by this field.
            this.textIONetQuantityValue.DataBindings.Add("Number", this.model.NetQuantity, "Number", false, DataSourceUpdateMode.OnPropertyChanged);
            // Binds to the Unit object itself, not to the model, so replacing NetQuantity.Unit
            // leaves this binding on the old object until it is rebuilt.
            this.comboBoxNetQuantityUnit.DataBindings.Add("SelectedItem", this.model.NetQuantity.Unit, "Symbol", false, DataSourceUpdateMode.OnPropertyChanged);

            // The field edits DefaultCountOfPackages; CountOfPackages has no control and is only
            // written back by Restore.
            this.textIOCountOfPackages.DataBindings.Add("Number", this.model, "DefaultCountOfPackages", false, DataSourceUpdateMode.OnPropertyChanged);

            // Set Binding for Combobox
            // --- PackageType
            Binding PackageTypeBinding = new Binding("SelectedItem", this.model, "PackageTypeID", true, DataSourceUpdateMode.OnPropertyChanged);
            // Items are localized singular names while the model holds the ID. Format turns the ID
            // into a name and Parse looks the name up again, so names must be unique per culture.
            PackageTypeBinding.Format += delegate (Object sender, ConvertEventArgs control) { control.Value = PackageType.Get((int)control.Value).NameSingular.CurrentCulture; };
            PackageTypeBinding.Parse += delegate (Object sender, ConvertEventArgs model) { model.Value = PackageType.Get((string)model.Value).ID; };
            this.comboBoxPackageType.DataBindings.Add(PackageTypeBinding);
        }

        private void SetIndirectDataBindings()
        {
            // Passing the model's own id applies the technical-name and unit rules for the stored
            // good; with id 0 the technical name field ends up disabled and emptied.
            ChangeDangerousGood(this.model.DangerousGoodRoadId);
            SetIsEnvironmentallyHazardousDataBinding();
        }

        private void SetEventHandler()
        {
            // Subscribed last, after the first ChangeDangerousGood call has already set up the
            // checkbox, so each later DangerousGoodRoadChanged rebinds it against the new good.
            this.model.DangerousGoodRoadChanged += OnDangerousGoodRoadChanged;
        }

        private void OnDangerousGoodRoadChanged(Object sender, PropertyChangedEventArgs e)
        {
            SetIsEnvironmentallyHazardousDataBinding();
        }

        /// <summary>
        /// Runs at setup and after each dangerous-good change; for example, a good flagged
        /// hazardous forces the box checked and disabled, while a model flag of true with a
        /// non-hazardous good leaves it checked but editable.
        /// </summary>
        private void SetIsEnvironmentallyHazardousDataBinding()
        {
            DangerousGoodRoad dangerousGoodRoad = GetDangerousGoodRoad();
            // Otherwise no binding is set.
            this.checkBoxIsEnvironmentallyHazardous.DataBindings.Clear();
            this.checkBoxIsEnvironmentallyHazardous.DataBindings.Add("Checked", this.model, "IsEnvironmentallyHazardous", true, DataSourceUpdateMode.OnPropertyChanged);
            // A good that is environmentally hazardous by itself locks the box, so the user cannot
            // clear the flag.
            this.checkBoxIsEnvironmentallyHazardous.Enabled = !dangerousGoodRoad.IsEnvironmentallyHazardous;
            // Set after the binding is added, so with OnPropertyChanged the forced value also
            // reaches the model.
            this.checkBoxIsEnvironmentallyHazardous.Checked = model.IsEnvironmentallyHazardous || dangerousGoodRoad.IsEnvironmentallyHazardous;
        }
        #endregion Set Data Binding

        /// <summary>
        /// OK is refused when a child control fails validation, the net quantity is 0 or no package
        /// type is selected; for example, a quantity of 0 with a valid package type still keeps the
        /// dialog open.
        /// </summary>
        private void FormArticleItem_FormClosing(Object sender, FormClosingEventArgs e)
        {
            // Test if the user has confirmed the Window and made complete entries
            if (DialogResult == DialogResult.OK)
            {
                // Test if correct inputs.
                if (!ValidateChildren() || textIONetQuantityValue.Number == 0 || comboBoxPackageType.SelectedIndex < 0)
                {
                    Message.ShowMissingMandatoryInput();
                    // Cancelling the close keeps the dialog open with the user's edits still in
                    // the model; nothing is restored on this path.
                    e.Cancel = true;
                    return;
                }
            }
            else
            {
                // Every close that is not OK, including the window's close box, undoes the edits.
                Restore();
                return;
            }
        }

        #region Button Click Events
        /// <summary>
        /// Fills the unit list with every symbol of one unit type: the weight type while the id is
        /// not positive, otherwise the type of the good's applicable unit.
        /// </summary>
        private void SetUnitComboBoxItems()
        {
            comboBoxNetQuantityUnit.Items.Clear();
            // Weight units are offered until a dangerous good is chosen.
            Unit applicableUnit = Unit.GetWeight(0);
            DangerousGoodRoad dangerousGoodRoad = GetDangerousGoodRoad();
            if (model.DangerousGoodRoadId > 0)
            {
                applicableUnit = dangerousGoodRoad.ApplicableQuantityUnit;
            }
            // ChangeDangerousGood reads Items[0] to compare unit types, so this list must not come
            // out empty.
            comboBoxNetQuantityUnit.Items.AddRange(Unit.GetSymbolList(applicableUnit.Type));
        }

        private DangerousGoodRoad GetDangerousGoodRoad()
        {
            return DangerousGoodRoad.Get(model.DangerousGoodRoadId);
        }

        private void buttonSelectDangerousGoodRoad_Click(Object sender, EventArgs e)
        {
            // Get index of selected adr.
            FormObjectList form = new FormObjectList(DangerousGoods.GetType(TransportMode.Road), this.model.DangerousGoodRoadId, "", "");
            // The dialog result is not looked at; only SelectedObjectId decides whether anything
            // changes.
            form.ShowDialog();
            // An id of 0 leaves the current dangerous good in place.
            ChangeDangerousGood(form.SelectedObjectId);
            // Disposed only after SelectedObjectId has been read from it.
            form.Dispose();
        }
        #endregion Button Click Events

        /// <summary>
        /// Applies a chosen good to the model and the fields; for example, an id whose unit type
        /// differs from the listed units rebuilds the unit list, sets the model's unit to the
        /// good's unit and rebinds the combo box, while id 0 with a stored good only empties a
        /// disabled technical name field.
        /// </summary>
        private void ChangeDangerousGood(Int32 DangerousGoodId)
        {
            // 0 means none; the model's id is kept, and the technical name field is disabled only
            // when no good is set.
            if (DangerousGoodId != 0)
            {
                this.model.DangerousGoodRoadId = DangerousGoodId;
                DangerousGoodRoad dangerousGood = DangerousGoodRoad.Get(DangerousGoodId);
                // The good's text field is filled here by hand, not through a binding.
                this.textIODangerousGoodRoad.Value = dangerousGood.GetShortDescription();

                // If the Technical Name is not necessary, a text box is deactivated.
                this.textIOTechnicalName.Enabled = dangerousGood.IsTechnicalNameRequired;
                this.textIOTechnicalName.IsMandatoryField = dangerousGood.IsTechnicalNameRequired;
                // The good's applicable unit, compared by type with the units currently listed.
                Unit newUnit = dangerousGood.ApplicableQuantityUnit;
                // The unit list is only rebuilt when the new good's unit type differs from that of
                // the listed units. SetUnitComboBoxItems reads DangerousGoodRoadId, which must
                // already hold the new id.
                if (Unit.Get(comboBoxNetQuantityUnit.Items[0].ToString()).Type != newUnit.Type)
                {
                    // Aktuelles Databinding löschen und neues setzen
                    SetUnitComboBoxItems();
                    // The old binding still targets the replaced Unit object, so it is cleared and
                    // re-added against the new one.
                    comboBoxNetQuantityUnit.DataBindings.Clear();
                    // Add WORKAROUND for the problem, that no applicable
                    // Unit has been added to combobox. The combobox will get as SelectedItem
                    // the same Unit as in the underlying database.
                    model.NetQuantity.Unit = newUnit;
                    // Binds to the Unit just assigned, so the combo box and model.NetQuantity.Unit
                    // refer to the same object again.
                    comboBoxNetQuantityUnit.DataBindings.Add("SelectedItem", model.NetQuantity.Unit, "Symbol", false, DataSourceUpdateMode.OnPropertyChanged);
                }
            }
            else if (this.model.DangerousGoodRoadId == 0)
            {
                textIOTechnicalName.Enabled = false;
                textIOTechnicalName.IsMandatoryField = false;
            }
            // A disabled technical name field is emptied, so no stale name stays in it.
            if (!textIOTechnicalName.Enabled)
                textIOTechnicalName.Value = "";
        }

        /// <summary>
        /// Writes each stored property back one at a time; a property added to the model needs a
        /// line here too, or a cancel will keep its edit.
        /// </summary>
        private void Restore()
        {
            this.model.Description = this.restoreModel.Description;
            this.model.DangerousGoodRoadId = this.restoreModel.DangerousGoodRoadId;
            this.model.TechnicalName = this.restoreModel.TechnicalName;
            this.model.PackageTypeID = this.restoreModel.PackageTypeID;
            this.model.NetQuantity = this.restoreModel.NetQuantity;
            this.model.CountOfPackages = this.restoreModel.CountOfPackages;
            this.model.DefaultCountOfPackages = this.restoreModel.DefaultCountOfPackages;
            this.model.IsEnvironmentallyHazardous = this.restoreModel.IsEnvironmentallyHazardous;
        }

        #region Windows Desinger generte Code
        /// <summary>
        /// Releases the designer container only when disposing explicitly, then hands on to Form.
        /// </summary>
        protected override void Dispose(Boolean disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        /// <summary>
        /// Captions, sizes and positions come from the form's resources; the OK and Cancel buttons
        /// carry the DialogResult values that FormClosing checks, and AcceptButton and CancelButton
        /// tie Enter and Escape to them.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormQuickShipArticleItem));
            this.tableLayoutPanelMain = new System.Windows.Forms.TableLayoutPanel();
            this.panelOkCancel = new System.Windows.Forms.Panel();
            this.buttonOk = new System.Windows.Forms.Button();
            this.buttonCancel = new System.Windows.Forms.Button();
            this.panelFields = new System.Windows.Forms.Panel();
            this.tableLayoutPanelFields = new System.Windows.Forms.TableLayoutPanel();
            this.textIOCountOfPackages = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelCountOfPackages = new System.Windows.Forms.Label();
            this.labelHintNetQuantity = new System.Windows.Forms.Label();
            this.comboBoxPackageType = new System.Windows.Forms.ComboBox();
            this.labelTechnicalName = new System.Windows.Forms.Label();
            this.buttonSelectDangerousGoodRoad = new System.Windows.Forms.Button();
            this.textIODangerousGoodRoad = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.textIODescription = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelDescription = new System.Windows.Forms.Label();
            this.textIOTechnicalName = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelPackageType = new System.Windows.Forms.Label();
            this.labelDangerousGoodRoad = new System.Windows.Forms.Label();
            this.comboBoxNetQuantityUnit = new System.Windows.Forms.ComboBox();
            this.textIONetQuantityValue = new TELTATRA.PELSALIA.OBDALIO.View.Controls.textIO();
            this.labelNetQuantity = new System.Windows.Forms.Label();
            this.labelTitle = new System.Windows.Forms.Label();
            this.labelAdditionalProperties = new System.Windows.Forms.Label();
            this.checkBoxIsEnvironmentallyHazardous = new System.Windows.Forms.CheckBox();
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
            this.buttonOk.Image = TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            resources.ApplyResources(this.buttonCancel, "buttonCancel");
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Image = TELTATRA.PELSALIA.OBDALIO.View.Properties.Resources.X_Mark_18x18;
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
            this.tableLayoutPanelFields.Controls.Add(this.checkBoxIsEnvironmentallyHazardous, 1, 7);
            this.tableLayoutPanelFields.Controls.Add(this.labelAdditionalProperties, 0, 7);
            this.tableLayoutPanelFields.Controls.Add(this.textIOCountOfPackages, 1, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelCountOfPackages, 0, 6);
            this.tableLayoutPanelFields.Controls.Add(this.labelHintNetQuantity, 3, 5);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxPackageType, 1, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelTechnicalName, 0, 3);
            this.tableLayoutPanelFields.Controls.Add(this.buttonSelectDangerousGoodRoad, 5, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIODangerousGoodRoad, 1, 2);
            this.tableLayoutPanelFields.Controls.Add(this.textIODescription, 1, 1);
            this.tableLayoutPanelFields.Controls.Add(this.labelDescription, 0, 1);
            this.tableLayoutPanelFields.Controls.Add(this.textIOTechnicalName, 1, 3);
            this.tableLayoutPanelFields.Controls.Add(this.labelPackageType, 0, 4);
            this.tableLayoutPanelFields.Controls.Add(this.labelDangerousGoodRoad, 0, 2);
            this.tableLayoutPanelFields.Controls.Add(this.comboBoxNetQuantityUnit, 2, 5);
            this.tableLayoutPanelFields.Controls.Add(this.textIONetQuantityValue, 1, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelNetQuantity, 0, 5);
            this.tableLayoutPanelFields.Controls.Add(this.labelTitle, 0, 0);
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // textIOCountOfPackages
            // 
            this.textIOCountOfPackages.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOCountOfPackages.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIOCountOfPackages, "textIOCountOfPackages");
            this.textIOCountOfPackages.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOCountOfPackages.InvalidInput = false;
            this.textIOCountOfPackages.IsMandatoryField = false;
            this.textIOCountOfPackages.MaxLength = 32767;
            this.textIOCountOfPackages.Multiline = false;
            this.textIOCountOfPackages.Name = "textIOCountOfPackages";
            this.textIOCountOfPackages.Number = 0M;
            this.textIOCountOfPackages.PasswordChar = '\0';
            this.textIOCountOfPackages.ReadOnly = false;
            this.textIOCountOfPackages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIOCountOfPackages.Value = "0";
            // 
            // labelCountOfPackages
            // 
            resources.ApplyResources(this.labelCountOfPackages, "labelCountOfPackages");
            this.labelCountOfPackages.Name = "labelCountOfPackages";
            // 
            // labelHintNetQuantity
            // 
            resources.ApplyResources(this.labelHintNetQuantity, "labelHintNetQuantity");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelHintNetQuantity, 2);
            this.labelHintNetQuantity.Name = "labelHintNetQuantity";
            // 
            // comboBoxPackageType
            // 
            this.tableLayoutPanelFields.SetColumnSpan(this.comboBoxPackageType, 3);
            resources.ApplyResources(this.comboBoxPackageType, "comboBoxPackageType");
            this.comboBoxPackageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPackageType.FormattingEnabled = true;
            this.comboBoxPackageType.Name = "comboBoxPackageType";
            // 
            // labelTechnicalName
            // 
            resources.ApplyResources(this.labelTechnicalName, "labelTechnicalName");
            this.labelTechnicalName.Name = "labelTechnicalName";
            // 
            // buttonSelectDangerousGoodRoad
            // 
            resources.ApplyResources(this.buttonSelectDangerousGoodRoad, "buttonSelectDangerousGoodRoad");
            this.buttonSelectDangerousGoodRoad.Name = "buttonSelectDangerousGoodRoad";
            this.buttonSelectDangerousGoodRoad.UseVisualStyleBackColor = true;
            this.buttonSelectDangerousGoodRoad.Click += new System.EventHandler(this.buttonSelectDangerousGoodRoad_Click);
            // 
            // textIODangerousGoodRoad
            // 
            this.textIODangerousGoodRoad.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODangerousGoodRoad.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODangerousGoodRoad, 4);
            resources.ApplyResources(this.textIODangerousGoodRoad, "textIODangerousGoodRoad");
            this.textIODangerousGoodRoad.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODangerousGoodRoad.InvalidInput = false;
            this.textIODangerousGoodRoad.IsMandatoryField = true;
            this.textIODangerousGoodRoad.MaxLength = 32767;
            this.textIODangerousGoodRoad.Multiline = false;
            this.textIODangerousGoodRoad.Name = "textIODangerousGoodRoad";
            this.textIODangerousGoodRoad.Number = 0M;
            this.textIODangerousGoodRoad.PasswordChar = '\0';
            this.textIODangerousGoodRoad.ReadOnly = false;
            this.textIODangerousGoodRoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODangerousGoodRoad.Value = "";
            // 
            // textIODescription
            // 
            this.textIODescription.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIODescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIODescription, 4);
            resources.ApplyResources(this.textIODescription, "textIODescription");
            this.textIODescription.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIODescription.InvalidInput = false;
            this.textIODescription.IsMandatoryField = true;
            this.textIODescription.MaxLength = 32767;
            this.textIODescription.Multiline = false;
            this.textIODescription.Name = "textIODescription";
            this.textIODescription.Number = 0M;
            this.textIODescription.PasswordChar = '\0';
            this.textIODescription.ReadOnly = false;
            this.textIODescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIODescription.Value = "";
            // 
            // labelDescription
            // 
            resources.ApplyResources(this.labelDescription, "labelDescription");
            this.labelDescription.Name = "labelDescription";
            // 
            // textIOTechnicalName
            // 
            this.textIOTechnicalName.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIOTechnicalName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan(this.textIOTechnicalName, 4);
            resources.ApplyResources(this.textIOTechnicalName, "textIOTechnicalName");
            this.textIOTechnicalName.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIOTechnicalName.InvalidInput = false;
            this.textIOTechnicalName.IsMandatoryField = false;
            this.textIOTechnicalName.MaxLength = 32767;
            this.textIOTechnicalName.Multiline = false;
            this.textIOTechnicalName.Name = "textIOTechnicalName";
            this.textIOTechnicalName.Number = 0M;
            this.textIOTechnicalName.PasswordChar = '\0';
            this.textIOTechnicalName.ReadOnly = false;
            this.textIOTechnicalName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left;
            this.textIOTechnicalName.Value = "";
            // 
            // labelPackageType
            // 
            resources.ApplyResources(this.labelPackageType, "labelPackageType");
            this.labelPackageType.Name = "labelPackageType";
            // 
            // labelDangerousGoodRoad
            // 
            resources.ApplyResources(this.labelDangerousGoodRoad, "labelDangerousGoodRoad");
            this.labelDangerousGoodRoad.Name = "labelDangerousGoodRoad";
            // 
            // comboBoxNetQuantityUnit
            // 
            resources.ApplyResources(this.comboBoxNetQuantityUnit, "comboBoxNetQuantityUnit");
            this.comboBoxNetQuantityUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNetQuantityUnit.FormattingEnabled = true;
            this.comboBoxNetQuantityUnit.Name = "comboBoxNetQuantityUnit";
            // 
            // textIONetQuantityValue
            // 
            this.textIONetQuantityValue.AutoValidate = System.Windows.Forms.AutoValidate.Disable;
            this.textIONetQuantityValue.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal;
            resources.ApplyResources(this.textIONetQuantityValue, "textIONetQuantityValue");
            this.textIONetQuantityValue.ForeColor = System.Drawing.SystemColors.ControlText;
            this.textIONetQuantityValue.InvalidInput = false;
            this.textIONetQuantityValue.IsMandatoryField = true;
            this.textIONetQuantityValue.MaxLength = 32767;
            this.textIONetQuantityValue.Multiline = false;
            this.textIONetQuantityValue.Name = "textIONetQuantityValue";
            this.textIONetQuantityValue.Number = 0M;
            this.textIONetQuantityValue.PasswordChar = '\0';
            this.textIONetQuantityValue.ReadOnly = false;
            this.textIONetQuantityValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.textIONetQuantityValue.Value = "0";
            // 
            // labelNetQuantity
            // 
            resources.ApplyResources(this.labelNetQuantity, "labelNetQuantity");
            this.labelNetQuantity.Name = "labelNetQuantity";
            // 
            // labelTitle
            // 
            resources.ApplyResources(this.labelTitle, "labelTitle");
            this.tableLayoutPanelFields.SetColumnSpan(this.labelTitle, 6);
            this.labelTitle.Name = "labelTitle";
            // 
            // labelAdditionalProperties
            // 
            resources.ApplyResources(this.labelAdditionalProperties, "labelAdditionalProperties");
            this.labelAdditionalProperties.Name = "labelAdditionalProperties";
            // 
            // checkBoxIsEnvironmentallyHazardous
            // 
            resources.ApplyResources(this.checkBoxIsEnvironmentallyHazardous, "checkBoxIsEnvironmentallyHazardous");
            this.tableLayoutPanelFields.SetColumnSpan(this.checkBoxIsEnvironmentallyHazardous, 4);
            this.checkBoxIsEnvironmentallyHazardous.Name = "checkBoxIsEnvironmentallyHazardous";
            this.checkBoxIsEnvironmentallyHazardous.UseVisualStyleBackColor = true;
            // 
            // FormQuickShipArticleItem
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add(this.tableLayoutPanelMain);
            this.Name = "FormQuickShipArticleItem";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FormArticleItem_FormClosing);
            this.tableLayoutPanelMain.ResumeLayout(false);
            this.panelOkCancel.ResumeLayout(false);
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.ResumeLayout(false);
            this.tableLayoutPanelFields.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion Windows Desinger generte Code

    }
}
