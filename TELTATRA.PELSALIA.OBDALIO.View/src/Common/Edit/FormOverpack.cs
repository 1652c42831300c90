/*
 * A dialog turns an article into an overpack and edits the overpack count, outer packaging type
 * and identification marking. The constructor sets the overpack flag on the article and wraps the
 * article, transport mode and parent shipping paper in an OverpackViewModel. It then binds the
 * controls to that view model two-way, so each change reaches the view model as it is made. The
 * FormClosing handler saves the changes after validation on OK, or undoes them on any other close.
 * A link label opens the glossary entry named by its linked text.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Models;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using Microsoft.WindowsAPICodePack.Dialogs;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Marks an article as an overpack and edits the overpack count, outer packaging type and
    /// identification marking through an OverpackViewModel.
    /// </summary>
    public class FormOverpack : Form
    {
        /// <summary>
        /// Holds every pending edit; the choice at close between SaveChanges and UndoChanges
        /// decides whether they are kept.
        /// </summary>
        private OverpackViewModel overpackViewModel;

        private IContainer components = null;
        private TableLayoutPanel tableLayoutPanelMain;
        private Panel panelOkCancel;
        private Button buttonOk;
        private Button buttonCancel;
        private Panel panelFields;
        private TableLayoutPanel tableLayoutPanelFields;
        private Label labelIdentificationMarking;
        private textIO textIOIdentificationMarking;
        private LinkLabel linkLabelOverpackCountAndType;
        private ComboBox comboBoxOverpackTypeName;
        private NumericUpDown numericUpDownCountOfOverpacks;

        public FormOverpack( ArticleItem ArticleItem, TransportMode TransportMode, IShippingPaper ParentShippingPaper )
        {
            // Controls must exist before SetDataBinding attaches bindings to them.
            InitializeComponent();
            // Set before the view model is built, so the view model is created from the overpack
            // state.
            ArticleItem.Packaging.IsOverpack = true;
            overpackViewModel = new OverpackViewModel( ArticleItem, TransportMode, ParentShippingPaper );
            SetDataBinding();
        }

        private void SetDataBinding()
        {
            // OnPropertyChanged pushes each edit into the view model immediately, so closing
            // without OK has to call UndoChanges. The designer limits the count to 1..9999.
            numericUpDownCountOfOverpacks.DataBindings.Add("Value", overpackViewModel, "CountOfOverpacks", false, DataSourceUpdateMode.OnPropertyChanged);

            // The item list is bound before Text, so the text is applied to a list that is already
            // filled.
            comboBoxOverpackTypeName.DataBindings.Add("DataSource", overpackViewModel, "OuterPackagingTypes", false, DataSourceUpdateMode.OnPropertyChanged);
            // The designer gives this box the Simple style, so the user can type a name that is
            // not in the list. Binding Text passes whatever is typed on to OuterPackingType.
            comboBoxOverpackTypeName.DataBindings.Add("Text", overpackViewModel, "OuterPackingType", false, DataSourceUpdateMode.OnPropertyChanged);

            textIOIdentificationMarking.DataBindings.Add("Value", overpackViewModel, "Identification", false, DataSourceUpdateMode.OnPropertyChanged);
            // The mandatory flag follows the view model, so the marking's mandatory state can
            // change while the dialog is open.
            textIOIdentificationMarking.DataBindings.Add("IsMandatoryField", overpackViewModel, "IsIdentificationMandatory", false, DataSourceUpdateMode.OnPropertyChanged);
        }

        /// <summary>
        /// For example, with label text "Count and type" and a LinkArea of start 10 and length 4,
        /// the key passed to GlossaryItem.Get is "type".
        /// </summary>
        private void linkLabelOverpackCountAndType_LinkClicked( object sender, LinkLabelLinkClickedEventArgs e )
        {
            // Only the linked part of the label text is used as the glossary key.
            FormGlossaryItem form = new FormGlossaryItem( GlossaryItem.Get( ( sender as LinkLabel ).Text.Substring( ( sender as LinkLabel ).LinkArea.Start, (sender as LinkLabel).LinkArea.Length ) ) );
            form.ShowDialog();
            // A form closed after ShowDialog is only hidden, so it is disposed here explicitly.
            form.Dispose();
        }

        private void buttonCancel_Click( object sender, EventArgs e )
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void buttonOk_Click( object sender, EventArgs e )
        {
            // The designer gives buttonOk DialogResult.OK, and Enter reaches this button through
            // AcceptButton. Either way, closing runs FormOverpack_FormClosing.
            this.DialogResult = DialogResult.OK;
        }

        private void FormOverpack_FormClosing( object sender, FormClosingEventArgs e )
        {
            if( this.DialogResult == DialogResult.OK )
            {
                // If any child control fails validation, SaveChanges is not called.
                if( this.ValidateChildren() )
                {
                    overpackViewModel.SaveChanges();
                }
                else
                {
                    Base.App.Message.ShowMissingMandatoryInput();

                    // Keeps the dialog open with the edits still pending.
                    e.Cancel = true;
                }
            }
            else
            {
                // Cancel, Esc and the close box all end up here.
                overpackViewModel.UndoChanges();
            }
        }

        protected override void Dispose( bool disposing )
        {
            if( disposing && ( components != null ) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        /// <summary>
        /// Row 0 holds the link label, the count and the type combo box, which spans three columns.
        /// Row 1 holds the marking label and the marking field, which spans four columns. Enter and
        /// Esc map to OK and Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager( typeof( FormOverpack ) );
            this.tableLayoutPanelMain = new TableLayoutPanel();
            this.panelOkCancel = new Panel();
            this.buttonOk = new Button();
            this.buttonCancel = new Button();
            this.panelFields = new Panel();
            this.tableLayoutPanelFields = new TableLayoutPanel();
            this.comboBoxOverpackTypeName = new ComboBox();
            this.numericUpDownCountOfOverpacks = new NumericUpDown();
            this.linkLabelOverpackCountAndType = new LinkLabel();
            this.textIOIdentificationMarking = new textIO();
            this.labelIdentificationMarking = new Label();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ( (ISupportInitialize)( this.numericUpDownCountOfOverpacks ) ).BeginInit();
            this.SuspendLayout();
            // 
            // tableLayoutPanelMain
            // 
            resources.ApplyResources( this.tableLayoutPanelMain, "tableLayoutPanelMain" );
            this.tableLayoutPanelMain.Controls.Add( this.panelOkCancel, 0, 2 );
            this.tableLayoutPanelMain.Controls.Add( this.panelFields, 0, 0 );
            this.tableLayoutPanelMain.Name = "tableLayoutPanelMain";
            // 
            // panelOkCancel
            // 
            this.panelOkCancel.Controls.Add( this.buttonOk );
            this.panelOkCancel.Controls.Add( this.buttonCancel );
            resources.ApplyResources( this.panelOkCancel, "panelOkCancel" );
            this.panelOkCancel.Name = "panelOkCancel";
            // 
            // buttonOk
            // 
            resources.ApplyResources( this.buttonOk, "buttonOk" );
            this.buttonOk.DialogResult = DialogResult.OK;
            this.buttonOk.Image = Properties.Resources.Tick_18x18;
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.UseVisualStyleBackColor = true;
            this.buttonOk.Click += new EventHandler( this.buttonOk_Click );
            // 
            // buttonCancel
            // 
            resources.ApplyResources( this.buttonCancel, "buttonCancel" );
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.buttonCancel.Image = Properties.Resources.X_Mark_18x18;
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.UseVisualStyleBackColor = true;
            this.buttonCancel.Click += new EventHandler( this.buttonCancel_Click );
            // 
            // panelFields
            // 
            this.panelFields.BackColor = Color.WhiteSmoke;
            this.panelFields.BorderStyle = BorderStyle.FixedSingle;
            this.panelFields.Controls.Add( this.tableLayoutPanelFields );
            resources.ApplyResources( this.panelFields, "panelFields" );
            this.panelFields.Name = "panelFields";
            // 
            // tableLayoutPanelFields
            // 
            resources.ApplyResources( this.tableLayoutPanelFields, "tableLayoutPanelFields" );
            this.tableLayoutPanelFields.Controls.Add( this.comboBoxOverpackTypeName, 2, 0 );
            this.tableLayoutPanelFields.Controls.Add( this.numericUpDownCountOfOverpacks, 1, 0 );
            this.tableLayoutPanelFields.Controls.Add( this.linkLabelOverpackCountAndType, 0, 0 );
            this.tableLayoutPanelFields.Controls.Add( this.textIOIdentificationMarking, 1, 1 );
            this.tableLayoutPanelFields.Controls.Add( this.labelIdentificationMarking, 0, 1 );
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // comboBoxOverpackTypeName
            // 
            this.comboBoxOverpackTypeName.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
            this.comboBoxOverpackTypeName.AutoCompleteSource = AutoCompleteSource.ListItems;
            this.tableLayoutPanelFields.SetColumnSpan( this.comboBoxOverpackTypeName, 3 );
            resources.ApplyResources( this.comboBoxOverpackTypeName, "comboBoxOverpackTypeName" );
            this.comboBoxOverpackTypeName.DropDownStyle = ComboBoxStyle.Simple;
            this.comboBoxOverpackTypeName.FormattingEnabled = true;
            this.comboBoxOverpackTypeName.Name = "comboBoxOverpackTypeName";
            // 
            // numericUpDownCountOfOverpacks
            // 
            resources.ApplyResources( this.numericUpDownCountOfOverpacks, "numericUpDownCountOfOverpacks" );
            this.numericUpDownCountOfOverpacks.Maximum = new decimal( new int[] { 9999, 0, 0, 0 } );
            this.numericUpDownCountOfOverpacks.Minimum = new decimal( new int[] { 1, 0, 0, 0 } );
            this.numericUpDownCountOfOverpacks.Name = "numericUpDownCountOfOverpacks";
            this.numericUpDownCountOfOverpacks.Value = new decimal( new int[] { 1, 0, 0, 0 } );
            // 
            // linkLabelOverpackCountAndType
            // 
            resources.ApplyResources( this.linkLabelOverpackCountAndType, "linkLabelOverpackCountAndType" );
            this.linkLabelOverpackCountAndType.Name = "linkLabelOverpackCountAndType";
            this.linkLabelOverpackCountAndType.TabStop = true;
            this.linkLabelOverpackCountAndType.UseCompatibleTextRendering = true;
            this.linkLabelOverpackCountAndType.LinkClicked += new LinkLabelLinkClickedEventHandler( this.linkLabelOverpackCountAndType_LinkClicked );
            // 
            // textIOIdentificationMarking
            // 
            this.textIOIdentificationMarking.AutoValidate = AutoValidate.Disable;
            this.textIOIdentificationMarking.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan( this.textIOIdentificationMarking, 4 );
            resources.ApplyResources( this.textIOIdentificationMarking, "textIOIdentificationMarking" );
            this.textIOIdentificationMarking.ForeColor = SystemColors.ControlText;
            this.textIOIdentificationMarking.HelpText = "";
            this.textIOIdentificationMarking.InvalidInput = false;
            this.textIOIdentificationMarking.IsMandatoryField = false;
            this.textIOIdentificationMarking.MaxLength = 32767;
            this.textIOIdentificationMarking.Multiline = false;
            this.textIOIdentificationMarking.Name = "textIOIdentificationMarking";
            this.textIOIdentificationMarking.Number = 0m;
            this.textIOIdentificationMarking.PasswordChar = '\0';
            this.textIOIdentificationMarking.ReadOnly = false;
            this.textIOIdentificationMarking.TextAlign = HorizontalAlignment.Left;
            this.textIOIdentificationMarking.Value = "";
            // 
            // labelIdentificationMarking
            // 
            resources.ApplyResources( this.labelIdentificationMarking, "labelIdentificationMarking" );
            this.labelIdentificationMarking.Name = "labelIdentificationMarking";
            // 
            // FormOverpack
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources( this, "$this" );
            this.AutoScaleMode = AutoScaleMode.Font;
            this.AutoValidate = AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add( this.tableLayoutPanelMain );
            this.Name = "FormOverpack";
            this.FormClosing += new FormClosingEventHandler( this.FormOverpack_FormClosing );
            this.tableLayoutPanelMain.ResumeLayout( false );
            this.panelOkCancel.ResumeLayout( false );
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout( false );
            this.tableLayoutPanelFields.ResumeLayout( false );
            this.tableLayoutPanelFields.PerformLayout();
            ( (ISupportInitialize)( this.numericUpDownCountOfOverpacks ) ).EndInit();
            this.ResumeLayout( false );
        }
    }
}
