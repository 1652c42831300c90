/*
 * Import tests for shipping papers read from XML and PDF and for addresses added from a user CSV
 * file. The constructor loads the core data, keeps client data in memory, and points
 * SimplyShippingIO.InstallFolderPath at a temp folder. There it writes an article table with one
 * row, a header-only article set table and a pattern table with one row. Dispose restores the
 * path, turns persistent client data back on and deletes the folder. The XML and PDF tests take
 * articles and patterns from these tables; the CSV test drives the ImportData form while a timer
 * answers its message boxes.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.IO;
using TELTATRA.PELSALIA.OBDALIO.Data;
using TELTATRA.PELSALIA.OBDALIO.View.Tools;
using Xunit;

namespace Tests
{
    /// <summary>
    /// File › Import: a shipping paper from XML or PDF (ShippingPaperIO), addresses from a CSV file
    /// with the user's column mapping (ImportData). The article tables are read, as SimplyShipping
    /// reads them, from files\default of SimplyShippingIO's install folder.
    /// </summary>
    [Collection("AppConfiguration")]
    public class ImportTests : IDisposable
    {
        private readonly string folder = Path.Combine(Path.GetTempPath(), "dgimport_" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// The install folder in use before the test is kept so Dispose can restore it.
        /// </summary>
        private readonly string installFolderPath = SimplyShippingIO.InstallFolderPath;

        public ImportTests()
        {
            Start.CoreData();
            ClientDataContext.PersistantData = false;
            Directory.CreateDirectory(Path.Combine(folder, "files", "default"));
            SimplyShippingIO.InstallFolderPath = folder;
            // The one article row is the one the XML test finds by its article number
            // LACK1.2023.0005.
            File.WriteAllText(Path.Combine(folder, "files", "default", "ARTICLE_LIST.CSV"),
                "AL_ID,AL_ARTICLE_NUMBER,AL_NAME,AL_DESCRIPTION_1,AL_DESCRIPTION_2,AL_AGGREGATION_STATE,AL_RELATIVE_DENSITY,AL_PH_VALUE,AL_FLASHPOINT,AL_DANGEROUS_GOOD_ROAD_ID,AL_DANGEROUS_GOOD_RAIL_ID,AL_DANGEROUS_GOOD_SEA_ID,AL_DANGEROUS_GOOD_AIR_ID,AL_SEGREGATION_GROUP,AL_ALTERNATIVE_PROPER_SHIPPING_NAME,AL_TECHNICAL_NAME,AL_IS_EHS,AL_IS_WAIST,AL_USE_EQ,AL_USE_LQ,AL_SECTION_IB,AL_USE_PAX,AL_IS_EMPTY,AL_USE_ALTERNATIVE_PACKAGING_TYPE,AL_PACKAGING_TYPE,AL_PACKAGING_UN_CODE,AL_NET_WEIGHT,AL_NET_VOLUME,AL_GROSS_WEIGHT,AL_NET_EXPLOSIVE_MASS,AL_DELETED\n" +
                "1,LACK1.2023.0005,Farbe Rot,,,Liquid,1,-1,-274,5,5,3,3,,,,False,False,False,False,False,True,False,False,Kanister,3H1,0 kg,5 L,6 kg,0 kg,False\n");
            // A table with only its header, so no article has child articles.
            File.WriteAllText(Path.Combine(folder, "files", "default", "ARTICLE_SET.CSV"), "AL_ID,SET_PARENT_ARTICLE_ID,SET_CHILD_ARTICLE_ID,SET_COUNT_OF_CHILD_ARTICLE,SET_DELETED\n");
            // The one pattern row maps the prefix ACET1.2023 to UN 1090, packing group II. Both
            // article numbers in the PDF test start with that prefix.
            File.WriteAllText(Path.Combine(folder, "files", "default", "ARTICLE_LIST_PATTERN.CSV"),
                "ARTICLE_ID,ARTICLE_PATTERN,ARTICLE_UN_NUMBER,ARTICLE_PACKING_GROUP,ARTICLE_TECHNICAL_NAME_DE,ARTICLE_TECHNICAL_NAME_EN,ARTICLE_ENVIRONMENTALLY_HAZRDOUS,ARTICLE_SEGREGATION_GROUP,ARTICLE_FLASHPOINT,ARTICLE_DENSITY\n" +
                "1,ACET1.2023,1090,II,,,False,,-20,0.79\n");
        }

        public void Dispose()
        {
            // The install path is restored before the folder is deleted, so no later code is left
            // pointing at a removed folder.
            SimplyShippingIO.InstallFolderPath = installFolderPath;
            ClientDataContext.PersistantData = true;
            Directory.Delete(folder, true);
        }

        [Fact]
        public void ExportedPaperWithTwoGoodsIsImportedFromXml()
        {
            string xml = Path.Combine(folder, "auftrag.xml");
            // Transport way Road, a shipper and a consignee given by two-letter country codes, and
            // two items. The first item gives dangerous good id 3 with 2 packages of 1A1 and net
            // quantity 20; the second gives an article number with a total of 4 units.
            File.WriteAllText(xml, "<?xml version=\"1.0\"?><obdalio-export><client><shippingpaper>" +
                "<shippingpaperlayout-transportway>Road</shippingpaperlayout-transportway><reference>Auftrag 4711</reference>" +
                "<shipper><companyname>Muster Chemie AG</companyname><adressline1>Hauptstrasse 1</adressline1><zipcode>8000</zipcode><place>Zuerich</place><country-twolettercode>CH</country-twolettercode></shipper>" +
                "<consignee><companyname>Farben Huber GmbH</companyname><zipcode>80331</zipcode><place>Muenchen</place><country-twolettercode>DE</country-twolettercode></consignee>" +
                "<item><dangerousgood-id>3</dangerousgood-id><articleitem-countofarticle>2</articleitem-countofarticle><article-packagetype>1A1</article-packagetype><article-netquantity>20</article-netquantity></item>" +
                "<item><articlenumber>LACK1.2023.0005</articlenumber><quantity-value-total>4</quantity-value-total><quantity-unit-total>Unit(s)</quantity-unit-total></item>" +
                "</shippingpaper></client></obdalio-export>");

            IShippingPaper paper = ShippingPaperIO.Import(xml);

            Assert.IsType<ShippingPaperRoad>(paper);
            Assert.Equal("Auftrag 4711", paper.Reference);
            // Shipper text is split on CR and LF with empty parts dropped, giving four lines: zip
            // code and place on one line, and the code CH written out as Switzerland.
            Assert.Equal(new[] { "Muster Chemie AG", "Hauptstrasse 1", "8000 Zuerich", "Switzerland" }, paper.ShipperText.Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries));
            Assert.EndsWith("Germany", paper.ConsigneeText.TrimEnd());
            // The second item's UN number comes through the article row found by its article
            // number.
            Assert.Equal(new[] { "1090", "1263" }, paper.ArticleItems.Select(item => item.TransportationProperty.DangerousGoodRoad.UnNumber));
            Assert.Equal(new[] { 2, 4 }, paper.ArticleItems.Select(item => item.CountOfArticles));
            Assert.Equal("1A1", paper.ArticleItems[0].Packaging.UnCode);
            // The item's article-netquantity of 20 ends up as its net volume.
            Assert.Equal(20m, paper.ArticleItems[0].HazardSubstance.Quantities.NetVolume.Number);
            Assert.Equal("LACK1.2023.0005", paper.ArticleItems[1].ArticleNumber);
        }

        /// <summary>
        /// A file that the schema refuses, imported after a good one, gives no paper: Import.vb shows
        /// its failure message instead of reopening the previous import.
        /// </summary>
        [Fact]
        public void RefusedXmlAfterAGoodOneGivesNoPaper()
        {
            string good = Path.Combine(folder, "gut.xml"), refused = Path.Combine(folder, "falsch.xml");
            File.WriteAllText(good, "<?xml version=\"1.0\"?><obdalio-export><client><shippingpaper><shippingpaperlayout-transportway>Sea</shippingpaperlayout-transportway>" +
                "<shipper><companyname>Muster Chemie AG</companyname></shipper><consignee><companyname>Farben Huber GmbH</companyname></consignee></shippingpaper></client></obdalio-export>");
            // The refused file has a lieferant element in place of the shipper structure.
            File.WriteAllText(refused, "<?xml version=\"1.0\"?><obdalio-export><client><shippingpaper><lieferant>Muster Chemie AG</lieferant></shippingpaper></client></obdalio-export>");

            Assert.IsType<ShippingPaperSea>(ShippingPaperIO.Import(good));
            // Null is expected right after the good import, so no result of the earlier call may
            // be returned again.
            Assert.Null(ShippingPaperIO.Import(refused));
        }

        [Fact]
        public void PdfOrderIsReadThroughTheStandInIntoArticlesFromTheirPatterns()
        {
            string pdf = Path.Combine(folder, "lieferschein.pdf");
            // PDFsharp needs a font resolver to draw text. A fallback is set only when none is set
            // yet, so a resolver set elsewhere is kept.
            if (GlobalFontSettings.FallbackFontResolver == null)
                GlobalFontSettings.FallbackFontResolver = new PdfSharp.Snippets.Font.FailsafeFontResolver();
            using (PdfDocument document = new PdfDocument())
            {
                PdfPage page = document.AddPage();
                using (XGraphics graphics = XGraphics.FromPdfPage(page))
                {
                    XFont font = new XFont("Arial", 10);
                    // Line i is drawn at y = 60 + 16·i, so the four lines are 16 points apart. The
                    // two order lines carry article numbers, counts and packaging words.
                    string[] lines = { "Lieferschein 4711", "Pos.  Artikel  Bezeichnung  Menge", "1  ACET1.2023.001J  Aceton 0,2 l  Stk 20  Karton", "2  ACET1.2023.0020  Aceton 20 l  Stk 12  Kanister" };
                    for (int i = 0; i < lines.Length; i++)
                        graphics.DrawString(lines[i], font, XBrushes.Black, 40, 60 + 16 * i);
                }
                document.Save(pdf);
            }

            // Import reads the PDF for road transport with true as its third argument, and the
            // articles are built from the pattern table written in the constructor.
            IShippingPaper paper = ShippingPaperIO.ImportFromPdf(pdf, TransportMode.Road, true);

            // 20 bottles of 0.2 l: boxes of 8, so two full boxes and one of 4; 12 cans of 20 l each.
            Assert.Equal(new[] { "ACET1.2023.001J", "ACET1.2023.001J", "ACET1.2023.0020" }, paper.ArticleItems.Select(item => item.ChildArticleItems.FirstOrDefault()?.ArticleNumber ?? item.ArticleNumber));
            // Counts are 2 and 1 for the two box items and 12 for the cans.
            Assert.Equal(new[] { 2, 1, 12 }, paper.ArticleItems.Select(item => item.CountOfArticles));
            Assert.Equal(new[] { 8, 4 }, paper.ArticleItems.Take(2).Select(item => item.ChildArticleItems[0].CountOfArticles));
            // The box items get UN code 4G and the can item 3H1.
            Assert.Equal(new[] { "4G", "4G", "3H1" }, paper.ArticleItems.Select(item => item.Packaging.UnCode));
            // For a box the UN number is read from its first child, for the cans from the item
            // itself; all of them must carry the pattern's 1090.
            Assert.All(paper.ArticleItems, item => Assert.Equal("1090", (item.ChildArticleItems.FirstOrDefault() ?? item).TransportationProperty.DangerousGoodRoad.UnNumber));
        }

        [Fact]
        public void AddressesFromACsvFileAreAddedWithTheUsersColumnMapping()
        {
            string addresses = Path.Combine(folder, "ADRESS.CSV");
            // The target address file has one existing row with ID 1.
            File.WriteAllText(addresses, "ADRESS_ID,ADRESS_NAME_1,ADRESS_ZIP,ADRESS_PLACE,ADRESS_COUNTRY,ADRESS_DELETED\n1,Muster Chemie AG,8000,Zuerich,Switzerland,False\n");
            string userFile = Path.Combine(folder, "kunden.csv");
            // The user file is separated by semicolons, lists its columns in an order different
            // from the target's, and has three rows.
            File.WriteAllText(userFile, "Ort;Firma;PLZ;Land\nBern;Alpha Lacke AG;3011;Switzerland\nWien;Beta Chemie GmbH;1010;Austria\nLyon;Gamma SA;69001;France\n");
            DataTable target = FileHandler.LoadTableFromCsvFile(addresses, "DataTable");
            target.PrimaryKey = new[] { target.Columns["ADRESS_ID"] };
            // The source as the dialog makes it from the chosen file: the target's key column first, numbered from 1.
            DataTable source = FileHandler.LoadTableFromCsvFile(userFile, "DataTable");
            // SetOrdinal(0) moves the new ADRESS_ID column to the front, and the loop numbers the
            // three rows 1 to 3.
            source.Columns.Add("ADRESS_ID", typeof(int)).SetOrdinal(0);
            for (int i = 0; i < source.Rows.Count; i++)
                source.Rows[i][0] = i + 1;
            // The message box that reports the added rows is answered.
            Timer answer = new Timer { Interval = 100 };
            // Every 100 ms, OK is set on each open modal form, so the message box about added rows
            // closes without a user.
            answer.Tick += (sender, e) => Application.OpenForms.Cast<Form>().Where(open => open.Modal).ToList().ForEach(dialog => dialog.DialogResult = DialogResult.OK);
            answer.Start();

            // Import pressed before a file is chosen adds nothing.
            using (ImportData early = new ImportData(target))
            {
                early.Show();
                // This form has no source table, so pressing Import must leave the target with its
                // one original row.
                early.Controls.Find("ButtonImportData", true).OfType<Button>().Single().PerformClick();
            }
            Assert.Equal(1, target.Rows.Count);
            using (ImportData import = new ImportData(target) { SourceDataTable = source })
            {
                import.ColumnMapping = new Dictionary<string, string> { { "ADRESS_NAME_1", "Firma" }, { "ADRESS_ZIP", "PLZ" }, { "ADRESS_PLACE", "Ort" }, { "ADRESS_COUNTRY", "Land" }, { "ADRESS_DELETED", "[False]" } };
                import.Import();
                // The timer is disposed only after Import returns, once its message box has been
                // answered.
                answer.Dispose();
                // The table is saved to the same file and read back, so the assertions check what
                // was written.
                FileHandler.SaveTableToCsvFile(addresses, import.TargetDataTable);
            }

            DataTable saved = FileHandler.LoadTableFromCsvFile(addresses, "DataTable");
            // The imported rows get IDs 2 to 4 after the existing 1, even though the source
            // numbered them 1 to 3. Their names follow in file order.
            Assert.Equal(new[] { "1", "2", "3", "4" }, saved.Rows.Cast<DataRow>().Select(row => row["ADRESS_ID"].ToString()));
            Assert.Equal(new[] { "Muster Chemie AG", "Alpha Lacke AG", "Beta Chemie GmbH", "Gamma SA" }, saved.Rows.Cast<DataRow>().Select(row => row["ADRESS_NAME_1"].ToString()));
            // Row 3 is the third source line. The mapping "[False]" for ADRESS_DELETED writes the
            // literal False rather than a source column.
            Assert.Equal(new[] { "Lyon", "69001", "France", "False" }, new[] { "ADRESS_PLACE", "ADRESS_ZIP", "ADRESS_COUNTRY", "ADRESS_DELETED" }.Select(column => saved.Rows[3][column].ToString()));
        }
    }
}
