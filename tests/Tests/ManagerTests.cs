using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Linq;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.GUI;
using TELTATRA.PELSALIA.OBDALIO.View.Common.Edit;
using TELTATRA.PELSALIA.OBDALIO.View.Wizards;
using TELTATRA.PELSALIA.Services.Config;
using Xunit;
using static TELTATRA.PELSALIA.OBDALIO.View.Environment;

namespace Tests
{
    /// <summary>
    /// The manager program (002): its start and its client database, a SQLite file whose tables
    /// Code First Migrations make through the SQL Server Compact stand-in.
    /// </summary>
    [Collection("AppConfiguration")]
    public class ManagerTests : IDisposable
    {
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgmanager_" + Guid.NewGuid().ToString("N"));

        public void Dispose()
        {
            // The next test starts as a new program does: without a client database context.
            typeof(ClientDataContext).GetField("instance", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);
            if (Directory.Exists(folder)) Directory.Delete(folder, true);
        }

        /// <summary>The manager's main window on a client database of its own, with a client made and chosen as its first start does.</summary>
        private FormDangerousGoodsManager StartManager()
        {
            Directory.CreateDirectory(folder);
            Start.CoreData();
            Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString = "Data Source=" + folder + "\\client.sdf";
            ClientDataContext.PersistantData = true;
            ClientDataContext.Refresh();
            Client client = Client.GetNew();
            client.Save();
            TELTATRA.PELSALIA.OBDALIO.View.Properties.Settings.Default.CurrentClientId = client.ID;
            return new FormDangerousGoodsManager();
        }

        /// <summary>The private field Name of Owner (a control or the manager's shared article).</summary>
        private static T Field<T>(object Owner, string Name)
        {
            return (T)Owner.GetType().GetField(Name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(Owner);
        }

        /// <summary>The manager's menu item Name clicked and OK of the editor it shows (modeless) clicked.</summary>
        private static T ConfirmEditor<T>(FormDangerousGoodsManager Manager, string Name) where T : Form
        {
            Field<ToolStripMenuItem>(Manager, Name).PerformClick();
            T editor = Application.OpenForms.OfType<T>().Single();
            Field<Button>(editor, "buttonOk").PerformClick();
            return editor;
        }

        [Fact]
        public void ArticleSavedThroughClientDataContextIsReadBack()
        {
            Directory.CreateDirectory(folder);
            Start.CoreData();
            Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString = "Data Source=" + folder + "\\articles.sdf";
            ClientDataContext.Refresh();

            ArticleItem articleItem = ArticleItem.GetNew();
            articleItem.ArticleNumber = "A-100";
            articleItem.Name.SetAll("Benzinkanister");
            articleItem.SetDangerousGoodAllTransportModes(CoreDataContext.GetInstance().DangerousGoodsRoad.First(dangerousGood => dangerousGood.UnNumber == "1203"));
            articleItem.Save();
            ClientDataContext.Refresh();

            ArticleItem readBack = ArticleItem.Get(articleItem.ID);
            Assert.Equal("A-100", readBack.ArticleNumber);
            Assert.Equal("Benzinkanister", readBack.Name.CurrentCulture);
            Assert.Equal("1203", readBack.TransportationProperty.DangerousGoodRoad.UnNumber);
        }

        [Fact]
        public void StartMakesTheClientAndBuildsTheMainWindowWithClientAndLicenceInItsTitle()
        {
            // The start keeps its configuration and client database under local application data.
            System.Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder);
            TELTATRA.PELSALIA.OBDALIO.View.Environment.APPLICATION_DEFAULT_DATA_DIRECTORY = folder;
            // A first start: the program's configuration file holds no data path yet; the start keeps the one it makes.
            string configurationFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile;
            XDocument configuration = XDocument.Load(configurationFile);
            configuration.Descendants("add").Where(setting => (string)setting.Attribute("key") == "DataPath").Remove();
            configuration.Save(configurationFile);

            using (FormDangerousGoodsManager form = Program.Start())
            {
                Assert.StartsWith(folder, Configuration<AppConfiguration>.GetInstance().DataPath);
                Assert.True(IsConfigurationExisting());
                Assert.EndsWith("OBDALIO_CLIENT.sdf", Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString);
                Assert.Equal(Configuration<AppConfiguration>.GetInstance().OwnerClientId, form.Client.ID);
                Assert.StartsWith("Dangerous Goods Manager - " + form.Client.Name.CurrentCulture + " ( DEMO | V ", form.Text);
                // The configured "SimplyShipping" is no startup mode of the manager: no wizard.
                Assert.Equal(ProgramStartupMode.SimplyShipping, FormDangerousGoodsManager.ProgramStartupMode);
                Assert.Empty(form.MdiChildren);
            }
        }

        [Fact]
        public void OkOfAnEditorTheManagerShowsModelessSavesAndClosesIt()
        {
            using (FormDangerousGoodsManager manager = StartManager())
            {
                ArticleItem article = Field<ArticleItem>(manager, "articleItem");
                article.ArticleNumber = "A-100";
                article.Name.SetAll("Benzinkanister");
                article.HazardSubstance.Quantities.NetWeightText = "5 kg";
                Assert.True(ConfirmEditor<FormArticleItem>(manager, "AddArticleItemToolStripMenuItem").IsDisposed);
                ClientDataContext.Refresh();
                Assert.Equal("A-100", ArticleItem.Get(article.ID).ArticleNumber);
            }
        }

        [Fact]
        public void ASetMadeInTheManagerBelongsToTheCurrentClient()
        {
            using (FormDangerousGoodsManager manager = StartManager())
            {
                ArticleItem set = Field<ArticleItem>(manager, "articleItemSet");
                set.ArticleNumber = "SET-1";
                set.Name.SetAll("Set");
                ConfirmEditor<FormArticleItemSet>(manager, "AddArticleItemSetToolStripMenuItem");
                Assert.Contains("SET-1", ArticleItem.GetViewableEntries().Select(entry => entry.ArticleNumber));
            }
        }

        /// <summary>The manager's shipping paper wizard on a road paper: an article added with its count (FormArticleItemCount) is listed.</summary>
        [Fact]
        public void TheWizardListsTheGoodsAdded()
        {
            using (StartManager())
            using (FormShippingPaperWizard wizard = new FormShippingPaperWizard(ShippingPapers.GetNew(TransportMode.Road)))
            using (Timer confirm = new Timer { Interval = 50 })
            {
                confirm.Tick += (sender, e) => Application.OpenForms.OfType<FormArticleItemCount>().ToList().ForEach(dialog => dialog.DialogResult = DialogResult.OK);
                confirm.Start();
                ArticleItem article = ArticleItem.GetNew();
                article.ArticleNumber = "A-100";
                wizard.GetType().GetMethod("AddArticleItem", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(wizard, new object[] { article });
                Assert.Equal(1, Field<ListBox>(wizard, "listBoxPackingList").Items.Count);
                Assert.True(Field<Button>(wizard, "buttonEditPackingListItem").Enabled);
            }
        }
    }
}
