using System;
using System.IO;
using System.Linq;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.GUI;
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
        private static readonly string folder = Path.Combine(Path.GetTempPath(), "dgmanager_" + Guid.NewGuid().ToString("N"));

        public void Dispose()
        {
            if (Directory.Exists(folder)) Directory.Delete(folder, true);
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

            using (FormDangerousGoodsManager form = Program.Start())
            {
                Assert.StartsWith(folder, Configuration<AppConfiguration>.GetInstance().DataPath);
                Assert.EndsWith("OBDALIO_CLIENT.sdf", Configuration<AppConfiguration>.GetInstance().ClientDataConnectionString);
                Assert.Equal(Configuration<AppConfiguration>.GetInstance().OwnerClientId, form.Client.ID);
                Assert.StartsWith("Dangerous Goods Manager - " + form.Client.Name.CurrentCulture + " ( DEMO | V ", form.Text);
                // The configured "SimplyShipping" is no startup mode of the manager: no wizard.
                Assert.Equal(ProgramStartupMode.SimplyShipping, FormDangerousGoodsManager.ProgramStartupMode);
                Assert.Empty(form.MdiChildren);
            }
        }
    }
}
