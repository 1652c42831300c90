/*
 * Tests file and service helpers against a temporary folder, which each test instance makes and
 * deletes with its contents on Dispose. The helpers are FileHandler's CSV reading and writing,
 * XmlHandler's object files, saving and loading of AppConfiguration, and HtmlModifier filling
 * elements by property name. The AppConfiguration collection keeps these tests from running
 * alongside the other tests of that collection, since one test points the configuration at this
 * folder.
 */
using System;
using System.Data;
using System.IO;
using System.Xml;
using TELTATRA.PELSALIA.OBDALIO.Data;
using TELTATRA.PELSALIA.Services.Config;
using TELTATRA.PELSALIA.Services.HTML;
using Xunit;

namespace Tests
{
    [Collection("AppConfiguration")]
    public class DataAndServicesTests : IDisposable
    {
        /// <summary>
        /// The N format gives 32 hex digits without dashes. A new GUID per instance, and so per
        /// test, keeps each test's folder apart.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgtests_" + Guid.NewGuid().ToString("N"));

        public DataAndServicesTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            // The recursive delete also removes the files the test wrote.
            Directory.Delete(folder, true);
        }

        [Fact]
        public void CsvFileIsReadWithBothDelimitersAndQuotesAndWrittenBackQuotedWithCommas()
        {
            string file = Path.Combine(folder, "ADRESS.CSV");
            // The header and first row mix semicolons and commas. The quoted "Muster, AG" keeps
            // its comma as one field, and the last row has no quotes at all.
            File.WriteAllText(file, "\"ID\";\"NAME\",\"DELETED\"\n\"1\";\"Muster, AG\",\"False\"\n2;Beta;True\n");

            // The second argument names the table "ADRESS". The read at the end, without it, still
            // finds the row.
            DataTable table = FileHandler.LoadTableFromCsvFile(file, "ADRESS");

            Assert.Equal("ADRESS", table.TableName);
            Assert.Equal(new[] { "ID", "NAME", "DELETED" }, new[] { table.Columns[0].ColumnName, table.Columns[1].ColumnName, table.Columns[2].ColumnName });
            Assert.Equal(2, table.Rows.Count);
            Assert.Equal("Muster, AG", table.Rows[0]["NAME"]);
            // Values are read as text: "True" is a string, not a bool.
            Assert.Equal("True", table.Rows[1]["DELETED"]);

            table.TableName = "COPY";
            // Writes folder/COPY.csv, named from TableName. The file has only commas and quotes
            // every field, and reading it back keeps the comma inside "Muster, AG".
            FileHandler.SaveTableToCsvFile(folder, table);
            string[] lines = File.ReadAllLines(Path.Combine(folder, "COPY.csv"));
            Assert.Equal("\"ID\",\"NAME\",\"DELETED\"", lines[0]);
            Assert.Equal("\"1\",\"Muster, AG\",\"False\"", lines[1]);
            Assert.Equal("Muster, AG", FileHandler.LoadTableFromCsvFile(Path.Combine(folder, "COPY.csv")).Rows[0]["NAME"]);
        }

        [Fact]
        public void MissingCsvFileGivesNoTable()
        {
            // A missing file gives null rather than an exception.
            Assert.Null(FileHandler.LoadTableFromCsvFile(Path.Combine(folder, "NONE.CSV")));
        }

        public class Item
        {
            public string Name { get; set; }
            public int Count { get; set; }
        }

        [Fact]
        public void XmlHandlerWritesAndReadsAnObject()
        {
            string file = Path.Combine(folder, "item.xml");
            XmlHandler.WriteObjectToXML(file, new Item { Name = "UN 1203", Count = 3 });
            // The second write goes to the file the first made. The read must then give the second
            // object's values.
            XmlHandler.WriteObjectToExistingXml(file, new Item { Name = "UN 1090", Count = 2 });

            Item item = XmlHandler.ReadObjectFromXML<Item>(file);

            Assert.Equal("UN 1090", item.Name);
            Assert.Equal(2, item.Count);
        }

        [Fact]
        public void AppConfigurationIsDefaultWithoutFileAndKeepsWhatWasSaved()
        {
            // The folder has no appconfig.xml, so Load leaves the defaults (StartupFirstTime true)
            // and creates no file.
            Configuration<AppConfiguration>.SetFilepath(folder);
            AppConfiguration.GetInstance().Load();
            Assert.True(AppConfiguration.GetInstance().StartupFirstTime);
            Assert.False(File.Exists(Path.Combine(folder, "appconfig.xml")));

            AppConfiguration.GetInstance().StartupFirstTime = false;
            AppConfiguration.GetInstance().DataPath = folder;
            AppConfiguration.GetInstance().Save();
            // DataPath is changed after Save. Load must bring back folder, which shows that Save
            // wrote the file and Load read it.
            AppConfiguration.GetInstance().DataPath = "changed";
            AppConfiguration.GetInstance().Load();

            Assert.False(AppConfiguration.GetInstance().StartupFirstTime);
            Assert.Equal(folder, AppConfiguration.GetInstance().DataPath);
        }

        public class PackingData
        {
            public string UnNumber { get; set; }
            public decimal Quantity { get; set; }
            public bool IsAllowed { get; set; }
            public bool IsForbidden { get; set; }
            public string[] Lines { get; set; }
        }

        [Fact]
        public void HtmlModifierWritesPropertiesIntoTheElementsOfTheirNames()
        {
            var modifier = new HtmlModifier();
            // Each id matches a property of PackingData. Lines_1 names index 1 of the Lines array,
            // and the img with id Label is filled through AddToInnerHtml.
            modifier.LoadHtmlFromString("<html><body><p id='UnNumber'>UN </p><p id='Quantity'></p><p id='IsAllowed'></p><p id='IsForbidden'></p><p id='Lines_1'></p><p><img id='Label' src='' alt=''/></p></body></html>");

            // Traced by the assertions: "1203" is added after the existing "UN ", and the decimal
            // is written as 2.5m.ToString() in the current culture. True gives the tick icon,
            // false gives the cross, and Lines_1 gets "b".
            modifier.SetElementInnerHtmlByPropertyNamesAndTypes(new PackingData { UnNumber = "1203", Quantity = 2.5m, IsAllowed = true, IsForbidden = false, Lines = new[] { "a", "b" } });
            modifier.AddToInnerHtml("Label", "3");

            Assert.Equal("UN 1203", modifier.HtmlDocument.GetElementbyId("UnNumber").InnerHtml);
            Assert.Equal(2.5m.ToString(), modifier.HtmlDocument.GetElementbyId("Quantity").InnerHtml);
            Assert.Contains("Images.IconTick.png", modifier.HtmlDocument.GetElementbyId("IsAllowed").InnerHtml);
            Assert.Contains("Images.IconCross.png", modifier.HtmlDocument.GetElementbyId("IsForbidden").InnerHtml);
            Assert.Equal("b", modifier.HtmlDocument.GetElementbyId("Lines_1").InnerHtml);
            // The Label image is checked through the whole document's OuterHtml, as an
            // obdalio-resource attribute naming Images.3.png.
            Assert.Contains("obdalio-resource='Images.3.png'", modifier.HtmlDocument.DocumentNode.OuterHtml);

            string file = Path.Combine(folder, "out.html");
            // The saved file must hold the changed document, not the loaded string.
            modifier.SaveToFile(file);
            Assert.Contains("UN 1203", File.ReadAllText(file));
        }
    }
}
