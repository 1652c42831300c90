/*
 * A small dialog binds a NumericUpDown two-way to the article's CountOfArticles and shows the
 * article's road-mode reference text read-only. Each change reaches the article as soon as it is
 * made. The FormClosing handler then either validates and saves the article on OK or reloads it on
 * any other close. The caller therefore gets the article back either committed or restored.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Controls;
using Microsoft.WindowsAPICodePack.Dialogs;

namespace TELTATRA.PELSALIA.OBDALIO.View.Common.Edit
{
    /// <summary>
    /// Edits the shipped unit count of one ArticleItem in place; closing either saves the article
    /// or reloads it.
    /// </summary>
    public class FormArticleItemCount : Form
    {
        /// <summary>
        /// The article being edited; the binding changes it directly, and it is never replaced
        /// after construction.
        /// </summary>
        private ArticleItem articleViewModel;

        private IContainer components = null;
        private TableLayoutPanel tableLayoutPanelMain;
        private Panel panelOkCancel;
        private Button buttonOk;
        private Button buttonCancel;
        private Panel panelFields;
        private TableLayoutPanel tableLayoutPanelFields;
        private Label labelCountOfArticles;
        private textIO textIOArticleDescription;
        private NumericUpDown numericUpDownCountOfArticles;
        private Label labelArticleDescription;

        public FormArticleItemCount( ArticleItem ArticleItem )
        {
            // Controls must exist before bindings are attached to them.
            InitializeComponent();
            articleViewModel = ArticleItem;
            SetDataBinding();
        }

        private void SetDataBinding()
        {
            // OnPropertyChanged writes each change into the article at once, so leaving without OK
            // must reload it. The designer limits the count to 1..9999.
            numericUpDownCountOfArticles.DataBindings.Add( "Value", articleViewModel, "CountOfArticles", false, DataSourceUpdateMode.OnPropertyChanged );
            // Filled once here; later changes to the article are not shown.
            textIOArticleDescription.Value = articleViewModel.GetArticleReferenceExpression(TransportMode.Road);
        }

        private void buttonCancel_Click( object sender, EventArgs e )
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void buttonOk_Click( object sender, EventArgs e )
        {
            // No Close call is made here. The designer gives buttonOk DialogResult.OK, and setting
            // the form's DialogResult closes a form shown with ShowDialog, which then runs
            // FormProduct_FormClosing.
            this.DialogResult = DialogResult.OK;
        }

        private void FormProduct_FormClosing( object sender, FormClosingEventArgs e )
        {
            // Every close path other than OK, including Esc and the close box, reverts.
            if( this.DialogResult == DialogResult.OK )
            {
                // ValidateChildren validates every child control. With AutoValidate set to
                // EnableAllowFocusChange, a failing field never holds focus, so this is the point
                // where invalid input blocks the save.
                if( this.ValidateChildren() )
                {
                    articleViewModel.Save();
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
                // Reload discards the counts the binding has already written into the article.
                articleViewModel.Reload();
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
        /// The main table holds the field panel in row 0 and the OK/Cancel panel in row 2, and most
        /// sizes and texts come from the form's resources. AcceptButton and CancelButton map Enter
        /// and Esc to the two buttons.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager( typeof( FormArticleItemCount ) );
            this.tableLayoutPanelMain = new TableLayoutPanel();
            this.panelOkCancel = new Panel();
            this.buttonOk = new Button();
            this.buttonCancel = new Button();
            this.panelFields = new Panel();
            this.tableLayoutPanelFields = new TableLayoutPanel();
            this.labelArticleDescription = new Label();
            this.numericUpDownCountOfArticles = new NumericUpDown();
            this.textIOArticleDescription = new textIO();
            this.labelCountOfArticles = new Label();
            this.tableLayoutPanelMain.SuspendLayout();
            this.panelOkCancel.SuspendLayout();
            this.panelFields.SuspendLayout();
            this.tableLayoutPanelFields.SuspendLayout();
            ( (ISupportInitialize)( this.numericUpDownCountOfArticles ) ).BeginInit();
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
            this.tableLayoutPanelFields.Controls.Add( this.labelArticleDescription, 0, 1 );
            this.tableLayoutPanelFields.Controls.Add( this.numericUpDownCountOfArticles, 1, 0 );
            this.tableLayoutPanelFields.Controls.Add( this.textIOArticleDescription, 1, 1 );
            this.tableLayoutPanelFields.Controls.Add( this.labelCountOfArticles, 0, 0 );
            this.tableLayoutPanelFields.Name = "tableLayoutPanelFields";
            // 
            // labelArticleDescription
            // 
            resources.ApplyResources( this.labelArticleDescription, "labelArticleDescription" );
            this.labelArticleDescription.Name = "labelArticleDescription";
            // 
            // numericUpDownCountOfArticles
            // 
            resources.ApplyResources( this.numericUpDownCountOfArticles, "numericUpDownCountOfArticles" );
            this.numericUpDownCountOfArticles.Maximum = new decimal( new int[] { 9999, 0, 0, 0 } );
            this.numericUpDownCountOfArticles.Minimum = new decimal( new int[] { 1, 0, 0, 0 } );
            this.numericUpDownCountOfArticles.Name = "numericUpDownCountOfArticles";
            this.numericUpDownCountOfArticles.Value = new decimal( new int[] { 1, 0, 0, 0 } );
            // 
            // textIOArticleDescription
            // 
            this.textIOArticleDescription.AutoValidate = AutoValidate.Disable;
            this.textIOArticleDescription.CharacterCasing = CharacterCasing.Normal;
            this.tableLayoutPanelFields.SetColumnSpan( this.textIOArticleDescription, 2 );
            resources.ApplyResources( this.textIOArticleDescription, "textIOArticleDescription" );
            this.textIOArticleDescription.ForeColor = SystemColors.ControlText;
            this.textIOArticleDescription.HelpText = "";
            this.textIOArticleDescription.InvalidInput = false;
            this.textIOArticleDescription.IsMandatoryField = false;
            this.textIOArticleDescription.MaxLength = 32767;
            this.textIOArticleDescription.MaxValue = decimal.MaxValue;
            this.textIOArticleDescription.MinValue = decimal.MinValue;
            this.textIOArticleDescription.Multiline = false;
            this.textIOArticleDescription.Name = "textIOArticleDescription";
            this.textIOArticleDescription.Number = 0m;
            this.textIOArticleDescription.PasswordChar = '\0';
            this.textIOArticleDescription.ReadOnly = true;
            this.textIOArticleDescription.TextAlign = HorizontalAlignment.Left;
            this.textIOArticleDescription.Value = "";
            // 
            // labelCountOfArticles
            // 
            resources.ApplyResources( this.labelCountOfArticles, "labelCountOfArticles" );
            this.labelCountOfArticles.Name = "labelCountOfArticles";
            // 
            // FormArticleItemCount
            // 
            this.AcceptButton = this.buttonOk;
            resources.ApplyResources( this, "$this" );
            this.AutoScaleMode = AutoScaleMode.Font;
            this.AutoValidate = AutoValidate.EnableAllowFocusChange;
            this.CancelButton = this.buttonCancel;
            this.Controls.Add( this.tableLayoutPanelMain );
            this.Name = "FormArticleItemCount";
            this.FormClosing += new FormClosingEventHandler( this.FormProduct_FormClosing );
            this.tableLayoutPanelMain.ResumeLayout( false );
            this.panelOkCancel.ResumeLayout( false );
            this.panelOkCancel.PerformLayout();
            this.panelFields.ResumeLayout( false );
            this.tableLayoutPanelFields.ResumeLayout( false );
            this.tableLayoutPanelFields.PerformLayout();
            ( (ISupportInitialize)( this.numericUpDownCountOfArticles ) ).EndInit();
            this.ResumeLayout( false );
        }
    }
}
