/*
 * Main MDI window. It builds the window title from the product name, the current client and the
 * license, and it drives a left-hand navigation. Choosing a top-level button highlights it, saves
 * the choice in user settings, rebuilds the sub-navigation from an embedded XML resource, and
 * opens that section's HTML start page in a web-browser child window. Sub-navigation links open
 * further HTML pages or start executables from the application folder, depending on their
 * extension. Menu handlers open article, packaging-limit, transport-rule, license, import and
 * shipping-paper forms, passing the same rule and article instances held in private fields on
 * every call.
 */
#region Using Directives
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;

using TELTATRA.PELSALIA.App.Security;

using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.App;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.IO;

using TELTATRA.PELSALIA.OBDALIO.View.Common;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using TELTATRA.PELSALIA.OBDALIO.View.Common.View;
using static TELTATRA.PELSALIA.OBDALIO.View.Environment;
using TELTATRA.PELSALIA.OBDALIO.View.Tools;
using TELTATRA.PELSALIA.OBDALIO.View.Wizards;

using TELTATRA.PELSALIA.Services.Config;
#endregion

namespace TELTATRA.PELSALIA.OBDALIO.GUI
{
    public partial class FormDangerousGoodsManager : Form
    {
        #region Private Properties
        /// <summary>
        /// Set to the default distributor in the constructor, then replaced in SetDataBindings by a
        /// lookup on "Shortcut" with the configured distributor shortcut.
        /// </summary>
        private Distributor distributor;
        /// <summary>
        /// Loaded from the saved CurrentClientId setting. SetWindowTitle reads client.Name, so this
        /// must be non-null before any title refresh.
        /// </summary>
        private Client client;
        #endregion

        #region Public Properties
        public Distributor Distributor
        {
            get { return distributor; }
            set
            {
                // The title is refreshed only when a different distributor is assigned.
                if (value != distributor)
                {
                    distributor = value;

                    SetWindowTitle();
                }
            }
        }

        /// <summary>
        /// Assigning a different client rebuilds the title, which shows that client's name, so a
        /// null value cannot be assigned here without SetWindowTitle failing.
        /// </summary>
        public Client Client
        {
            get { return client; }
            set
            {
                if (value != client)
                {
                    client = value;

                    SetWindowTitle();
                }
            }
        }

        public User User { get; set; }

        /// <summary>
        /// Static and read only once, from the constructor through
        /// ShowSpecialProgramStartupModeForm, so it must be set before the form is created to have
        /// any effect.
        /// </summary>
        public static ProgramStartupMode ProgramStartupMode { get; set; } = ProgramStartupMode.StartOBDALIO;

        /// <summary>
        /// Starts empty, in which case the title begins with " - ". Set it before constructing the
        /// form, because the constructor already builds the title.
        /// </summary>
        public static string SoftwareProductName { get; set; } = string.Empty;
        #endregion
        #region Private Fields

        /// <summary>
        /// These three instances live as long as the form and are handed to every form the article
        /// and rule menus open, so repeated clicks work on the same objects.
        /// </summary>
        private TransportationRule transportationRule = new TransportationRule();
        private ArticleItem articleItem = ArticleItem.GetNew();
        private ArticleItem articleItemSet = ArticleItem.GetNew();

        #endregion

        #region Constructor
        /// <summary>
        /// Order matters: controls must exist before the navigation touches them, and the client is
        /// loaded before SetDataBindings builds the title. The saved navigation selection then
        /// reopens its section, and the startup-mode form opens last.
        /// </summary>
        public FormDangerousGoodsManager()
        {
            InitializeComponent();

            distributor = Distributor.GetDefault();

            client = Client.Get(View.Properties.Settings.Default.CurrentClientId);

            SetDataBindings();

            SetNavigationLeft(GUI.Properties.Settings.Default.NavigationLeft);

            ShowSpecialProgramStartupModeForm();
        }
        #endregion

        #region DataBindings
        private void SetDataBindings()
        {
            SetWindowTitle();

            distributor = Distributor.Get("Shortcut", Configuration<AppConfiguration>.GetInstance().DistributorShortcut);
        }
        #endregion
        #region Private Methods

        private void SetWindowTitle()
        {
            // Example: product "Demo", client name "Muster", license type "Full" and version 1.2.3
            // give "Demo - Muster ( Full | V 1.2.3 )".
            Text = SoftwareProductName + " - " + client.Name.CurrentCulture + " ( " + License.GetInstance().LicenseType + " | V " + System.Windows.Forms.Application.ProductVersion + " )";
        }

        private void ShowSpecialProgramStartupModeForm()
        {
            // In wizard startup mode the transport section is selected first, which saves that
            // choice and opens its start page. A wizard created without a shipping paper is then
            // docked to fill the MDI area.
            if (ProgramStartupMode == ProgramStartupMode.StartOBDALIOWizardShippingPaper)
            {
                SetNavigationLeft("transport");

                var wizardClone = new FormShippingPaperWizard()
                {
                    MdiParent = this,
                    Dock = DockStyle.Fill
                };
                wizardClone.Show();
            }
        }
        #endregion

        /// <summary>
        /// Only the button matching the saved selection reacts to hovering: it turns DarkSlateGray
        /// on enter and back to the LightGray that SetNavigationLeft gives a selected button on
        /// leave. The other buttons keep their color.
        /// </summary>
        private void NavigationButton_MouseEnter(object Sender, EventArgs e)
        {
            // Exact type comparison, so a subclass of ToolStripButton is ignored here and in the
            // other handlers.
            if (Sender.GetType().Equals(typeof(ToolStripButton)))
            {
                ToolStripButton toolStripButton = (ToolStripButton)Sender;

                if (toolStripButton.Name == GUI.Properties.Settings.Default.NavigationLeft)
                {
                    toolStripButton.ForeColor = System.Drawing.Color.DarkSlateGray;
                }
            }
        }

        private void NavigationButton_MouseLeave(object Sender, EventArgs e)
        {
            if (Sender.GetType().Equals(typeof(ToolStripButton)))
            {
                ToolStripButton toolStripButton = (ToolStripButton)Sender;

                if (toolStripButton.Name == GUI.Properties.Settings.Default.NavigationLeft)
                {
                    toolStripButton.ForeColor = System.Drawing.Color.LightGray;
                }
            }
        }

        /// <summary>
        /// Clicking the already selected button does nothing, so its start page is not opened a
        /// second time. The new selection gets the hover color because the pointer is still over
        /// it.
        /// </summary>
        private void NavigationLeftButton_Click(object Sender, EventArgs e)
        {
            if (Sender.GetType().Equals(typeof(ToolStripButton)))
            {
                ToolStripButton toolStripButton = (ToolStripButton)Sender;

                if (toolStripButton.Name != GUI.Properties.Settings.Default.NavigationLeft)
                {
                    SetNavigationLeft(toolStripButton.Name);

                    toolStripButton.ForeColor = System.Drawing.Color.DarkSlateGray;
                }
            }
        }

        /// <summary>
        /// Each button on the top strip is either selected or reset. For the selected one the name
        /// is lowercased into a page path, e.g. "transport" gives "html\transport\index.html". If
        /// no button name equals Selection, all buttons are reset and nothing is saved, rebuilt or
        /// opened.
        /// </summary>
        private void SetNavigationLeft(string Selection)
        {
            foreach (ToolStripItem item in toolStripNavigationLeft.Items)
            {
                if (item.GetType().Equals(typeof(ToolStripButton)))
                {
                    ToolStripButton toolStripButton = (ToolStripButton)item;

                    if (toolStripButton.Name == Selection)
                    {
                        toolStripButton.BackgroundImage = GUI.Properties.Resources.Button_Background_Selected;
                        toolStripButton.ForeColor = System.Drawing.Color.LightGray;

                        GUI.Properties.Settings.Default.NavigationLeft = toolStripButton.Name;
                        // Persisting the choice lets the constructor restore the same section on
                        // the next start.
                        GUI.Properties.Settings.Default.Save();

                        SetSubNavigationLeft(toolStripButton.Name);

                        FormWebBrowser webBrowser = new FormWebBrowser("html\\" + toolStripButton.Name.ToLower() + "\\index.html") { MdiParent = this };
                        webBrowser.Show();
                    }
                    else
                    {
                        toolStripButton.BackgroundImage = GUI.Properties.Resources.Button_Background;
                        toolStripButton.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64);
                    }
                }
            }
        }

        private void SetSubNavigationLeft(string Name)
        {
            XmlDocument node = new XmlDocument();
            // The resource name is the form's namespace plus "Navigation.Left.{Name}.xml", so
            // "transport" loads "CH.PELSALIA.OBDALIO.GUI.Navigation.Left.transport.xml". Every
            // navigation button name needs an embedded XML file of exactly that name.
            node.Load(Assembly.GetExecutingAssembly().GetManifestResourceStream(typeof(FormDangerousGoodsManager).Namespace + "." + string.Format("Navigation.Left.{0}.xml", Name)));

            // Old items are removed only after the XML has loaded. If loading throws, the previous
            // sub-navigation stays in place.
            toolStripSubNavigationLeft.Items.Clear();

            foreach (XmlNode childNode in node.DocumentElement)
            {
                AddSubNavigationLeftItem(childNode);
            }
        }

        /// <summary>
        /// Each XML child element needs a "type" attribute of label, link or separator. Labels are
        /// bold, and links are indented 20 px with their "href" kept in Tag for the click handler.
        /// Every non-separator also needs a "name" attribute; ImageKey defaults to that name unless
        /// an "imagekey" attribute overrides it.
        /// </summary>
        private void AddSubNavigationLeftItem(XmlNode Node)
        {
            ToolStripItem item = null;

            switch (Node.Attributes["type"].Value)
            {
                case "label":
                    item = new ToolStripLabel(Node.InnerText);
                    item.Font = new System.Drawing.Font(item.Font.FontFamily, item.Font.Size, System.Drawing.FontStyle.Bold);
                    break;

                case "link":
                    item = new ToolStripLabel(Node.InnerText, null, true);
                    item.Margin = new Padding(20, 4, 4, 4);
                    ((ToolStripLabel)item).LinkBehavior = LinkBehavior.NeverUnderline;
                    item.Tag = Node.Attributes["href"].Value;
                    item.Click += new EventHandler(SubNavigationLeftLink_Clicked);
                    break;

                case "separator":
                    item = new ToolStripSeparator();
                    break;
            }

            if (!item.GetType().Equals(typeof(ToolStripSeparator)))
            {
                item.Name = Node.Attributes["name"].Value;
                item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
                item.ImageKey = item.Name;

                if (Node.Attributes["imagekey"] != null)
                {
                    item.ImageKey = Node.Attributes["imagekey"].Value;
                }
            }

            toolStripSubNavigationLeft.Items.Add(item);
        }

        /// <summary>
        /// Dispatches on the href in Tag. A Tag ending in the configured web extension opens a
        /// browser window, and one ending in the executable extension is started from the
        /// application base directory only if the file exists. Any other Tag is read as a
        /// semicolon-separated form description: form name first, then an argument part.
        /// </summary>
        private void SubNavigationLeftLink_Clicked(object Sender, EventArgs e)
        {
            if (Sender.GetType().Equals(typeof(ToolStripLabel)))
            {
                ToolStripLabel toolStripLabel = (ToolStripLabel)Sender;

                // The Tag is lowercased before comparing, so it matches only if the configured
                // extension is itself lowercase.
                if (toolStripLabel.Tag.ToString().ToLower().EndsWith(GUI.Properties.Settings.Default.WebResourceExtension))
                {
                    FormWebBrowser webBrowser = new FormWebBrowser(toolStripLabel.Tag.ToString()) { MdiParent = this };
                    webBrowser.Show();
                }
                else if (toolStripLabel.Tag.ToString().ToLower().EndsWith(GUI.Properties.Settings.Default.ExeResourceExtension))
                {
                    string filePath = AppDomain.CurrentDomain?.BaseDirectory + toolStripLabel.Tag.ToString();

                    if (System.IO.File.Exists(filePath))
                    {
                        System.Diagnostics.Process.Start(filePath);
                    }
                }
                else
                {
                    object[] attribues = ((string)toolStripLabel.Tag).Split(';');

                    string FormName = attribues[0].ToString();

                    if (attribues.Length >= 3)
                    {
                        bool isModal = Convert.ToBoolean(attribues[2]);
                    }

                    if (attribues.Length >= 2)
                    {
                        if (attribues[1].ToString().StartsWith("["))
                        {
                            object value = null;

                            // Drops the first and last character, e.g. "[Client.ContactPerson]"
                            // becomes "Client.ContactPerson". Any other bracketed name yields 0.
                            string modalAttribute = attribues[1].ToString().Substring(1, attribues[1].ToString().Length - 2);

                            if (modalAttribute == "Client.OwnerAddress")
                            {
                                value = client.OwnerAdressId;
                            }
                            else if (modalAttribute == "Client.ContactPerson")
                            {
                                value = client.ContactPersonId;
                            }
                            else
                            {
                                value = 0;
                            }
                            attribues = new object[] { value };
                        }
                        else if (attribues[1].ToString().StartsWith("("))
                        {
                            // A "(TypeName)" part becomes a Type plus 0 and an empty string.
                            // Type.GetType returns null for a name it cannot resolve without an
                            // assembly-qualified name.
                            attribues = new object[] { Type.GetType(attribues[1].ToString().Substring(1, attribues[1].ToString().Length - 2)), 0, string.Empty };
                        }
                        else if (attribues[1].ToString().Equals(""))
                        {
                            attribues = null;
                        }
                        else
                        {
                            // Boolean.Parse accepts only "true" or "false", ignoring case and
                            // surrounding whitespace, and throws FormatException otherwise.
                            attribues = new object[] { Boolean.Parse(attribues[1].ToString()) };
                        }
                    }
                    else
                    {
                        attribues = null;
                    }
                }
            }
        }

        private void ToolStripMenuItemImportAdressdata_Click(object sender, EventArgs e)
        {
            // The import window works on the core data table whose name is derived from the
            // Address entity type.
            ImportData import = new ImportData(DataContextHandler.GetCoreDataTable(EntityInfo.GetDataTableName(typeof(Address))));
            import.Show();
        }

        private void ToolStripMenuItemImportData_Click(object sender, EventArgs e)
        {
            if (OpenFileDialog.ShowDialog() == DialogResult.OK)
            {
                // A null result from the import is treated as a cancellation and reported through
                // the "DataImportCanceled" message key.
                if (ShippingPaperIO.Import(OpenFileDialog.FileName) == null)
                {
                    Base.App.Message.Show("DataImportCanceled");
                }
            }
        }

        /// <summary>
        /// Each transport menu item carries Tag "0" to "3", parsed into TransportMode; a failed
        /// parse leaves the default value. If an MDI child named "FormShippingPaperWizard" already
        /// exists, it is shown and the newly created shipping paper is not passed on.
        /// </summary>
        private void toolStripMenuItemShowShippingPaperWizard_Click(object sender, EventArgs e)
        {
            IShippingPaper shippingPaper = null;
            TransportMode transportMode = 0;

            Enum.TryParse(((ToolStripMenuItem)sender).Tag.ToString(), out transportMode);

            shippingPaper = ShippingPapers.GetNew(transportMode);

            Form existingWizard = MdiChildren.FirstOrDefault(form => form.Name == "FormShippingPaperWizard");

            if (existingWizard != null)
            {
                existingWizard.Show();
            }
            else
            {
                FormShippingPaperWizard wizard = new FormShippingPaperWizard(shippingPaper) { MdiParent = this };
                wizard.Show();
            }
        }

        private void aDRCheckToolStripMenuItem_Click(object sender, EventArgs e)
        {
            FormExemptionQuantityCalculator exemptionQuantityCalculator = new FormExemptionQuantityCalculator();
            exemptionQuantityCalculator.Show();
        }

        /// <summary>
        /// Modal, so the main window is blocked until the license dialog closes.
        /// </summary>
        private void ToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            FormLicense license = new FormLicense();
            license.ShowDialog();
        }

        private void ToolStripMenuItemTransportRules_Click(object sender, EventArgs e)
        {
            FormTransportationRule transportationRule = new FormTransportationRule(this.transportationRule);
            transportationRule.Show();
        }

        private void AddArticleItemToolStripMenuItem_Click(object sender, EventArgs e)
        {
            FormArticleItem form = new FormArticleItem(articleItem, false);
            form.Show();
        }

        private void AddArticleItemSetToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The shared article is added as the set's child only while the set has none, so later
            // clicks reopen the same set unchanged.
            if (articleItemSet.HasChildArticles == false) articleItemSet.AddArticleItem(articleItem);

            FormArticleItemSet form = new FormArticleItemSet(articleItemSet);
            form.Show();
        }

        private void verpackungsdatenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // When the shared article has no number yet, it is replaced by demo inner packing with
            // number "0815" and description "Test". From then on, "Neuer Artikel" opens this
            // replacement as well.
            if (string.IsNullOrEmpty(articleItem.ArticleNumber))
            {
                articleItem = TELTATRA.PELSALIA.Base.Demo.GetInnerPackingIsopropanol(1, true, true);
                articleItem.ArticleNumber = "0815";
                articleItem.Description1.SetAll("Test");
            }

            // Shown modally with a one-element list holding the shared transport rule, the same
            // instance the transport-rules menu edits.
            FormLimitsAndLabeling suggestion = new FormLimitsAndLabeling(articleItem, new List<TransportationRule>() { transportationRule });
            suggestion.ShowDialog();
        }

    }
}
