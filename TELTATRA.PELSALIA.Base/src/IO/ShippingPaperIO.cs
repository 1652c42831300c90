/*
 * Builds shipping papers from two kinds of input. ImportFromPdf extracts the PDF text, finds
 * article numbers and quantities with regular expressions, looks each article up through
 * SimplyShippingIO and chooses the packaging from the article's net quantity. Import loads an XML
 * file and sends it down one of two paths: an Office data export goes to
 * ImportMicrosoftOfficeData, and anything else goes to ImportDefault after validation against a
 * schema. Both XML paths write their result into the static fields xmlDocument and shippingPaper,
 * and Import returns that field. Because this state is shared, the helpers must run only after
 * Import has loaded xmlDocument.
 */
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using Syncfusion.Licensing;
using Syncfusion.Pdf;
using Syncfusion.Pdf.Parsing;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using TELTATRA.PELSALIA.OBDALIO.Data;

namespace TELTATRA.PELSALIA.Base.IO
{
    public class ShippingPaperIO
    {
        /// <summary>
        /// Unit prefixes for the XML "quantity-unit-total" value. GetArticleItems compares them
        /// case-insensitively as prefixes, so "STK" and "stk." both match.
        /// </summary>
        private const string EXPRESSION_PIECES = "Stk";
        private const string EXPRESSION_UNITS = "Unit(s)";

        /// <summary>
        /// Result of the XML import paths. ImportFromPdf declares a local variable with the same
        /// name and never touches this field.
        /// </summary>
        private static IShippingPaper shippingPaper = null;

        /// <summary>
        /// XmlDocument for currently imported shippingpaper
        /// </summary>
        private static XmlDocument xmlDocument = null;
        
        /// <summary>
        /// Makes the library license registration in ImportFromPdf run only on the first PDF import
        /// in the process.
        /// </summary>
        private static  bool licenseRegistered = false;
        
        /// <summary>
        ///     Shipping paper will be imported from a pdf file.
        ///     Article will be detected by pattern and looked up in the database.
        ///     If no article will be detected, then an empty shipping paper object for the given transport mode will be generated.
        /// </summary>
        public static IShippingPaper ImportFromPdf(string PdfFilePath, TransportMode TransportMode, bool UseLimitedQuantityRule)
        {
            // A path that does not exist produces an empty shipping paper for the requested mode
            // (see the else branch) instead of an exception.
            if (File.Exists(PdfFilePath))
            {
                if (!licenseRegistered)
                {
                    SyncfusionLicenseProvider.RegisterLicense("YOUR-SYNCFUSION-LICENSE-KEY");
                    licenseRegistered = true;
                }

                PdfLoadedDocument pdfDocument = new PdfLoadedDocument(PdfFilePath);
                IShippingPaper shippingPaper = ShippingPapers.GetNew(TransportMode);

                // A document without pages skips the parsing and returns the empty paper created
                // on the previous line.
                if (pdfDocument != null && pdfDocument?.Pages.Count > 0)
                {
                    // The extracted text is lowercase with its whitespace runs collapsed, so both
                    // patterns below are written in lowercase only.
                    string pdfContent = GetPdfContent(pdfDocument);
                    // Matches 4–5 alphanumerics, a dot, 4 alphanumerics, a dot and 4
                    // alphanumerics, for example "ab123.4567.89cd".
                    MatchCollection articleMatches = new Regex("([a-z0-9]{4,5}[.][a-z0-9]{4}[.][a-z0-9]{4})").Matches(pdfContent);
                    // The dot after "gb"/"stk" is unescaped and matches any character. For "stk
                    // 12x", group 2 is "12". At most 4 digits are taken, and the match needs one
                    // non-dot character after them.
                    MatchCollection quantityMatches = new Regex("(gb.|stk.)([0-9]{1,4})([^.])").Matches(pdfContent);

                    for (int i = 0; i < articleMatches.Count; i++)
                    {
                        // A pattern that no article resolves to yields null and is skipped. The
                        // code works on the result of Copy().
                        ArticleItem articleItem = SimplyShippingIO.GetArticleFromPattern(articleMatches[i].Value, UseLimitedQuantityRule)?.Copy();

                        if (articleItem != null)
                        {
                            int quantity = 0;
                            // The i-th "gb." or "stk." quantity is paired by position with the
                            // i-th article match. Group 2 holds 1–4 digits, and a failed parse,
                            // a missing quantity or 0 becomes 1.
                            if (i < quantityMatches.Count)
                            {
                                int.TryParse(quantityMatches[i].Groups[2].Value, out quantity);
                            }
                            quantity = quantity > 0 ? quantity : 1;
                            // The per-article net quantity is always taken from the Road rules and
                            // drives both packaging branches below.
                            Quantity netQuantityPerArticle = articleItem.GetApplicableDangerousGoodQuantityPerArticle(TransportMode.Road);

                            // For composite packing or higher, the item becomes 4G outer packages
                            // that hold inner bottles, with the capacity per package set by the
                            // net quantity: up to 0.5 gives 8, up to 1 gives 6, up to 5 gives 4,
                            // and anything larger gives 1.
                            if (articleItem.PackageStateRoad >= PackageState.CompositePacking)
                            {
                                int maxQuantitiesPerInnerPackage = 1;

                                if (netQuantityPerArticle.Number <= 0.5m)
                                {
                                    maxQuantitiesPerInnerPackage = 8;                                    
                                }
                                else if (netQuantityPerArticle.Number <= 1)
                                {
                                    maxQuantitiesPerInnerPackage = 6;
                                }
                                else if (netQuantityPerArticle.Number <= 5)
                                {
                                    maxQuantitiesPerInnerPackage = 4;
                                }

                                if (quantity > maxQuantitiesPerInnerPackage)
                                {
                                    // Counts the full outer packages, with a minimum of 1.
                                    // Example: quantity 14 with net 0.75 gives capacity 6, and 14
                                    // / 6 = 2.33 truncates to 2 packages of 6.
                                    articleItem.CountOfArticles = Convert.ToInt32(Math.Truncate((decimal)quantity / maxQuantitiesPerInnerPackage)) == 0 ? 1 : Convert.ToInt32(Math.Truncate((decimal)quantity / maxQuantitiesPerInnerPackage));
                                }
                                else
                                {
                                    articleItem.CountOfArticles = 1;
                                }

                                Regulations.PackageCode outerPackage = Regulations.PackageCode.Get("4G");
                                // The package type name uses the singular form for exactly one
                                // package and the plural otherwise.
                                articleItem.Packaging.Type.CurrentCulture = articleItem.CountOfArticles == 1 ? outerPackage.PackageType.NameSingular.CurrentCulture : outerPackage.PackageType.NamePlural.CurrentCulture;
                                articleItem.Packaging.UnCode = outerPackage.Code;
                                // Each outer package holds the smaller of the quantity and the
                                // capacity, so 3 bottles with capacity 6 gives one package of 3.
                                articleItem.ChildArticleItems[0].CountOfArticles = quantity < maxQuantitiesPerInnerPackage ? quantity : maxQuantitiesPerInnerPackage;
                                articleItem.ChildArticleItems[0].Packaging.Type.German = "Kunststoffflasche";
                                articleItem.ChildArticleItems[0].Packaging.UnCode = string.Empty;

                                shippingPaper.AddArticleItem(articleItem, true);

                                // Adds one extra package for the remainder. Continuing the
                                // example, 14 % 6 = 2, which gives a third line of 1 package with
                                // 2 inner bottles, 14 in total. A quantity that fits or divides
                                // evenly adds nothing.
                                if (quantity > maxQuantitiesPerInnerPackage && quantity % maxQuantitiesPerInnerPackage > 0)
                                {
                                    ArticleItem missingArticle = articleItem.Copy();

                                    missingArticle.CountOfArticles = 1;
                                    missingArticle.ChildArticleItems[0].CountOfArticles = quantity % maxQuantitiesPerInnerPackage;

                                    shippingPaper.AddArticleItem(missingArticle, true);
                                }
                            }
                            else
                            {
                                // Single packaging is chosen by net quantity: 3H1 up to 60, 1H1
                                // above 60 up to 400, and 31H*1 above 400.
                                Regulations.PackageCode outerPackage = Regulations.PackageCode.Get("3H1");

                                if (netQuantityPerArticle.Number > 60 && netQuantityPerArticle.Number <= 400)
                                {
                                    outerPackage = Regulations.PackageCode.Get("1H1");
                                }
                                else if (netQuantityPerArticle.Number > 400)
                                {
                                    outerPackage = Regulations.PackageCode.Get("31H*1");
                                }

                                // The singular or plural name is picked from the CountOfArticles
                                // the copied item already has. CountOfArticles is set to quantity
                                // only on the line after next.
                                articleItem.Packaging.Type.CurrentCulture = articleItem.CountOfArticles == 1 ? outerPackage.PackageType.NameSingular.CurrentCulture : outerPackage.PackageType.NamePlural.CurrentCulture;
                                articleItem.Packaging.UnCode = outerPackage.Code;
                                articleItem.CountOfArticles = quantity;

                                shippingPaper.AddArticleItem(articleItem, true);
                            }
                        }
                    }
                }

                return shippingPaper;
            }
            else
            {
                return ShippingPapers.GetNew(TransportMode);
            }
        }

        /// <summary>
        /// Joins the text of all pages, removes Environment.NewLine sequences without adding a
        /// space, lowercases the text with the invariant culture, and reduces every whitespace run
        /// longer than one character to a single space.
        /// </summary>
        private static string GetPdfContent(PdfLoadedDocument PdfDocument)
        {
            StringBuilder pdfContent = new StringBuilder();

            foreach (PdfPageBase pdfPage in PdfDocument.Pages)
            {
                pdfContent.Append(pdfPage.ExtractText());
            }

            string result = pdfContent.ToString().Replace(Environment.NewLine, string.Empty).ToLowerInvariant();
            // Runs are replaced from longest to shortest. Replacing "  " first would turn a run of
            // three spaces into two and leave it uncollapsed. A single whitespace character such
            // as a lone tab is left as it is.
            List<string> distinctWhitespaceCombinations = new Regex(@"\s+").Matches(result).Cast<Match>().Select(match => match.Value).Distinct().OrderByDescending(combination => combination.Length).ToList();

            foreach (string distinctCombination in distinctWhitespaceCombinations)
            {
                if (distinctCombination.Length > 1)
                {
                    result = result.Replace(distinctCombination, " ");
                }
            }

            return result;
        }

        /// <summary>
        /// Returns an </see cref="IShippingPaper"/> based on an OBDALIO export XML file
        /// </summary>
        /// <param name="XmlDocumentPath">The path to the XML document to import</param>
        public static IShippingPaper Import(string XmlDocumentPath)
        {
            // The first load is used only to inspect the root element's attributes. The Office
            // data path loads the file again with the second argument set to true.
            xmlDocument = FileHandler.GetExternalXmlDocument(XmlDocumentPath, false);
            // Cleared before each import, so a file that ImportDefault rejects does not return the
            // paper from the previous call.
            shippingPaper = null;

            // A missing "xmlns:od" attribute yields null, which the ?? turns into false, so the
            // file takes the default path.
            if (xmlDocument.DocumentElement.Attributes["xmlns:od"]?.Value.Contains("urn:schemas-microsoft-com:officedata") ?? false)
            {
                xmlDocument = FileHandler.GetExternalXmlDocument(XmlDocumentPath, true);
                ImportMicrosoftOfficeData();
            }
            else
            {
                ImportDefault(XmlDocumentPath);
            }
            // This is the static field. If ImportDefault rejected the file, it is null.
            return shippingPaper;

        }

        /// <summary>
        /// Returns an </see cref="IShippingPaper"/> based on an common OBDALIO export XML schema
        /// </summary>
        /// <param name="XmlDocumentPath">The path to the XML document to import</param>
        private static void ImportDefault(string XmlDocumentPath)
        {
            List<string> schemaValidationErrors = new List<string>();
            // Validation errors are collected into the list rather than thrown. Any error leaves
            // shippingPaper null.
            FileHandler.ValidateExternalXmlDocument(XmlDocumentPath, ref schemaValidationErrors, FileHandler.GetInternalXmlSchema("DataExport.obdalio-export.xsd"));

            if (schemaValidationErrors.Count == 0 && xmlDocument.DocumentElement.SelectNodes("client/shippingpaper").Count > 0)
            {

                // Only the first client/shippingpaper node is imported, even when the file
                // contains several.
                XmlNode xmlNodeShippingPaper = xmlDocument.DocumentElement.SelectNodes("client/shippingpaper")[0];

                // An unparsable transport-way text falls back to the enum's default value, and
                // GetDefaultShippingPaper turns any unlisted mode into a road paper.
                shippingPaper = GetDefaultShippingPaper(GetTransportMode(xmlNodeShippingPaper.SelectSingleNode("shippingpaperlayout-transportway").InnerText));                
                // The name is the import resource text followed by the file name in brackets, for
                // example "... [export01]" for export01.xml.
                shippingPaper.Name.CurrentCulture = Resources.ImportExpression + " [" + Path.GetFileNameWithoutExtension(XmlDocumentPath) + "]";
                // The "reference" node fills both Description and Reference. A missing title node
                // keeps the default title of the new paper.
                shippingPaper.Description.CurrentCulture = xmlNodeShippingPaper.SelectSingleNode("reference")?.InnerText ?? string.Empty;
                shippingPaper.Title.CurrentCulture = xmlNodeShippingPaper.SelectSingleNode("title")?.InnerText ?? shippingPaper.Title.CurrentCulture;
                shippingPaper.ShipperText = AddressIO.Import(xmlNodeShippingPaper.SelectSingleNode("shipper")).FullPostAdress;
                shippingPaper.ConsigneeText = AddressIO.Import(xmlNodeShippingPaper.SelectSingleNode("consignee")).FullPostAdress;
                shippingPaper.Reference = xmlNodeShippingPaper.SelectSingleNode("reference")?.InnerText ?? string.Empty;

                // Item nodes that have an articlenumber are expanded from the article catalog.
                // Nodes without one are rebuilt from their own fields in the else branch.
                XmlNodeList xmlNodeListArticleItems = xmlNodeShippingPaper.SelectNodes("item");
                int skipNextArticleItemsCounter = 0;

                for (int i = 0; i < xmlNodeListArticleItems.Count; i++)
                {
                    XmlNode xmlNodeArticleItem = xmlNodeListArticleItems[i];

                    if (xmlNodeArticleItem.SelectSingleNode("articlenumber") != null)
                    {
                        foreach (ArticleItem articleItem in GetArticleItems(xmlNodeArticleItem, shippingPaper.GetTransportMode(), out skipNextArticleItemsCounter))
                        {
                            shippingPaper.AddArticleItem(articleItem.Copy(), true);
                        }
                    }
                    else
                    {
                        ArticleItem missingArticleItem = ArticleItem.GetNew();
                        missingArticleItem.TransportationProperty.TechnicalName = new LanguageStringClient4(xmlNodeArticleItem.SelectSingleNode("article-technicalname")?.InnerText ?? string.Empty);

                        int dangerousGoodId;

                        // A purely numeric id sets the dangerous good directly. Otherwise the text
                        // is split on ';', the first two characters of the first part are dropped
                        // and the second part becomes the sub-number. For example, "ab1234;2"
                        // gives "1234" and 2, and a missing or invalid sub-number stays 0.
                        if (int.TryParse(xmlNodeArticleItem.SelectSingleNode("dangerousgood-id").InnerText, out dangerousGoodId))
                        {
                            missingArticleItem.SetDangerousGood(shippingPaper.Layout.TransportMode, dangerousGoodId, missingArticleItem.TransportationProperty.TechnicalName.Get(shippingPaper.Layout.TransportMode));
                        }
                        else
                        {
                            int dangerousGoodSubNumber = 0;
                            string[] dangerousGoodNumberSubNumber = xmlNodeArticleItem.SelectSingleNode("dangerousgood-id").InnerText.Split(';');

                            if(dangerousGoodNumberSubNumber.Length > 1)
                            {
                                int.TryParse(dangerousGoodNumberSubNumber[1], out dangerousGoodSubNumber);
                            }

                            missingArticleItem.SetDangerousGood(shippingPaper.Layout.TransportMode, dangerousGoodNumberSubNumber[0].Remove(0, 2), dangerousGoodSubNumber, missingArticleItem.TransportationProperty.TechnicalName.Get(shippingPaper.Layout.TransportMode));
                        }

                        // int.Parse throws when the count node is missing or not an integer.
                        missingArticleItem.CountOfArticles = int.Parse(xmlNodeArticleItem.SelectSingleNode("articleitem-countofarticle").InnerText);

                        if (!string.IsNullOrEmpty(xmlNodeArticleItem.SelectSingleNode("article-packagetype")?.InnerText))
                        {
                            // A type that starts with a digit is treated as a package code, which
                            // also supplies the singular or plural name. Any other text is used
                            // verbatim as the type, and UseAlternativeType is set when no package
                            // type with a positive ID matches that text.
                            if (char.IsDigit(xmlNodeArticleItem.SelectSingleNode("article-packagetype").InnerText.FirstOrDefault()))
                            {
                                Regulations.PackageCode packageCode = Regulations.PackageCode.Get(xmlNodeArticleItem.SelectSingleNode("article-packagetype").InnerText);

                                missingArticleItem.Packaging.UnCode = packageCode.Code;
                                missingArticleItem.Packaging.Type.CurrentCulture = missingArticleItem.CountOfArticles == 1 ? packageCode.PackageType.NameSingular.CurrentCulture : packageCode.PackageType.NamePlural.CurrentCulture;
                            }
                            else
                            {
                                missingArticleItem.Packaging.Type.CurrentCulture = xmlNodeArticleItem.SelectSingleNode("article-packagetype").InnerText;
                                missingArticleItem.Packaging.UseAlternativeType = Regulations.PackageType.Get(xmlNodeArticleItem.SelectSingleNode("article-packagetype").InnerText).ID <= 0;
                            }
                        }

                        decimal netQuantity;
                        // Only digits and a decimal point are accepted with the invariant culture,
                        // so "12.5" parses and "1,000" or "-3" do not. A failed parse leaves the
                        // quantity unset.
                        if (decimal.TryParse(xmlNodeArticleItem.SelectSingleNode("article-netquantity")?.InnerText, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out netQuantity))
                        {
                            if (missingArticleItem.GetApplicableDangerousGoodQuantityType(shippingPaper.Layout.TransportMode) == QuantityType.NetVolume)
                            {
                                missingArticleItem.HazardSubstance.Quantities.NetVolume.Number = netQuantity;
                            }
                            else
                            {
                                missingArticleItem.HazardSubstance.Quantities.NetWeight.Number = netQuantity;
                            }
                        }
                        shippingPaper.AddArticleItem(missingArticleItem, true);
                    }

                    // When GetArticleItems measured the quantity in "Unit(s)", the counter equals
                    // the number of articles found, and that many following item nodes are
                    // skipped. Example: at i = 2 with 3 articles, i becomes 5 and the loop
                    // continues at 6.
                    i += skipNextArticleItemsCounter;
                }
            }
        }

        /// <summary>
        /// The cap per composite package used in GetArticleItems. It is divided by the article's
        /// net weight number to get how many articles fit in one package.
        /// </summary>
        private static int maxGrossWeightPerCompositePackage = 30;

        /// <summary>
        /// Imports ArticleItems or creates a missing ArticleItem from an OBDALIO XML ArticleItem-Node
        /// </summary>
        /// <param name="xmlNodeArticleItem">the Xml ArticleItem node to import from</param>
        /// <param name="TransportMode"></param>
        /// <returns>the found or missing ArticleItem-List</returns>
        private static List<ArticleItem> GetArticleItems(XmlNode xmlNodeArticleItem, TransportMode TransportMode, out int SkipNextArticleItemsCounter)
        {
            // Reset first, so every return path reports 0 unless the "Unit(s)" branch sets it.
            SkipNextArticleItemsCounter = 0;

            // An article number with no catalog match returns the empty list unchanged, and the
            // caller then adds nothing.
            List<ArticleItem> articleItems = SimplyShippingIO.GetArticles(xmlNodeArticleItem.SelectSingleNode("articlenumber").InnerText, null, true);

            if (articleItems.Count > 0)
            {
                int quantityPerArticle = 0;
                Quantity totalNetQuantity = new Quantity();
                string unitTotal = xmlNodeArticleItem.SelectSingleNode("quantity-unit-total")?.InnerText ?? string.Empty;

                // "Stk" means pieces, so the total net quantity is the count times the first
                // article's net weight. A missing value counts as 1 piece.
                if (unitTotal.ToLower().StartsWith(EXPRESSION_PIECES.ToLower()))
                {
                    totalNetQuantity = int.Parse(xmlNodeArticleItem.SelectSingleNode("quantity-value-total")?.InnerText ?? "1") * articleItems[0].GetTotalQuantity(QuantityType.NetWeight, TransportMode);                    
                }
                else if (unitTotal.ToLower().StartsWith(EXPRESSION_UNITS.ToLower()))
                {
                    // "Unit(s)" gives the article count directly. The following item nodes are
                    // then marked for skipping, one per returned article.
                    quantityPerArticle = int.Parse(xmlNodeArticleItem.SelectSingleNode("quantity-value-total")?.InnerText ?? "1");
                    SkipNextArticleItemsCounter = articleItems.Count;
                }
                else
                {
                    // Any other unit is parsed as "value unit", with "0" replacing an empty value
                    // and "kg" replacing an empty unit. For example, "25" with no unit becomes "25
                    // kg".
                    totalNetQuantity = Quantity.FromString((string.IsNullOrEmpty(xmlNodeArticleItem.SelectSingleNode("quantity-value-total")?.InnerText) ? "0" : xmlNodeArticleItem.SelectSingleNode("quantity-value-total").InnerText) + " " + (string.IsNullOrEmpty(unitTotal) ? "kg" : unitTotal));
                }

                // When the total is positive, the divisor is rebuilt from the Reset copy by adding
                // the net weight of every returned article, unless its unit is a volume.
                Quantity totalGrossWeight = totalNetQuantity.Number > 0 ? totalNetQuantity.Copy() : new Quantity();

                if (totalNetQuantity.Number > 0)
                {
                    totalGrossWeight.Reset();

                    foreach (ArticleItem articleItem in articleItems)
                    {
                        if (!totalGrossWeight.Unit.IsVolume())
                        {
                            totalGrossWeight += articleItem.GetTotalQuantity(QuantityType.NetWeight, TransportMode);
                        }
                    }
                }

                List<ArticleItem> additionalArticleItems = new List<ArticleItem>();

                foreach (ArticleItem article in articleItems)
                {
                    if (article.PackageStates[(int)TransportMode] < PackageState.CompositePacking || 
                        article.PackageStates[(int)TransportMode] == PackageState.Overpack)
                    {
                        // Without a unit count, the count is the total divided by the summed
                        // article weight and rounded. For example, 20 kg over 4 kg gives 5.
                        article.CountOfArticles = quantityPerArticle > 0 ? quantityPerArticle : (int)Math.Round(totalNetQuantity / totalGrossWeight);
                    }
                    else
                    {
                        int sumArticleItem = quantityPerArticle > 0 ? quantityPerArticle : (int)Math.Round(totalNetQuantity / totalGrossWeight);
                        Quantity netWeight = article.GetTotalQuantity(QuantityType.NetWeight, TransportMode);
                        // Articles per composite package are floor(30 / net weight), at least 1. A
                        // net weight of 4 gives 7. A zero net weight puts the whole sum into one
                        // package.
                        int maxQuantityPerOverpack = netWeight.Number > 0 ? Math.Max(1, (int)Math.Floor(maxGrossWeightPerCompositePackage / netWeight.Number)) : Math.Max(1, sumArticleItem);
                        int currentQuantity = sumArticleItem > maxQuantityPerOverpack ? maxQuantityPerOverpack : sumArticleItem;

                        foreach (ArticleItem childArticleItem in article.ChildArticleItems)
                        {
                            childArticleItem.CountOfArticles = currentQuantity;
                        }

                        // The item is flagged as a total quantity when it had to be split or when
                        // the article is a limited quantity.
                        article.IsTotalQuantity = sumArticleItem > maxQuantityPerOverpack || article.GetQuantityState(TransportMode) == Regulations.QuantityState.LimitedQuantity;
                        article.TotalQuantities.NetWeight = currentQuantity * netWeight;
                        // Continuing the example, a sum of 17 with 7 per package gives 2 full
                        // packages of 7, and each child's CountOfArticles is 7.
                        article.CountOfArticles = sumArticleItem <= maxQuantityPerOverpack ? 1 : sumArticleItem / maxQuantityPerOverpack;

                        // The remainder 17 % 7 = 3 becomes one extra package whose children count
                        // 3 and whose net weight is 3 × 4. An even split adds no extra package.
                        if ((double)sumArticleItem / maxQuantityPerOverpack > 1 && sumArticleItem % maxQuantityPerOverpack > 0)
                        {
                            ArticleItem missingArticleItem = article.Copy();
                            foreach (ArticleItem childArticleItem in missingArticleItem.ChildArticleItems)
                            {
                                childArticleItem.CountOfArticles = sumArticleItem % maxQuantityPerOverpack;
                            }

                            missingArticleItem.CountOfArticles = 1;
                            missingArticleItem.TotalQuantities.NetWeight = (sumArticleItem % maxQuantityPerOverpack) * netWeight;
                            additionalArticleItems.Add(missingArticleItem);
                        }
                    }
                }

                if (additionalArticleItems.Count > 0)
                {
                    // The remainder items are appended after all the catalog articles, so the
                    // caller adds them last.
                    articleItems.AddRange(additionalArticleItems);
                }
            }

            return articleItems;

        }

        /// <returns>the parsed TransportMode</returns>
        private static TransportMode GetTransportMode(string TransportMode)
        {
            // This overload is case-sensitive and also accepts numeric strings. On failure it
            // yields the enum's default value rather than throwing.
            Enum.TryParse(TransportMode, out TransportMode transportMode);
            return transportMode;
        }

        /// <summary>
        /// Returns the default </see cref="ShippingPaper"/> for the given </see cref="TransportMode"/>
        /// <param name="TransportMode">The corresponding </see cref="Client.TransportMode"/> for the default shipping paper</param>
        /// </summary>
        private static IShippingPaper GetDefaultShippingPaper(TransportMode TransportMode)
        {
            // Rail, sea and air get their own paper type, and every other value, including an
            // unparsed default, gets a road paper.
            switch (TransportMode)
            {
                case TransportMode.Road:
                    return ShippingPaperRoad.GetNew();
                case TransportMode.Rail:
                    return ShippingPaperRail.GetNew();
                case TransportMode.Sea:
                    return ShippingPaperSea.GetNew();
                case TransportMode.Air:
                    return ShippingPaperAir.GetNew();
                default:
                    return ShippingPaperRoad.GetNew();
            }

        }

        /// <summary>
        /// Returns the previously calculated </see cref="ShippingPaper"/> from Microsoft Office Data
        /// </summary>
        public static void ImportMicrosoftOfficeData()
        {
            // Office data always starts from a road paper. The first child of the root carries the
            // shipper, consignee and common header fields, and every child is then tried as an
            // article row.
            shippingPaper = ShippingPaperRoad.GetNew();
            // A root with no children skips the address import, and the common data that follows
            // falls back to its defaults.
            if (xmlDocument.DocumentElement.ChildNodes[0] != null)
            {
                shippingPaper.ShipperText = AddressIO.ImportMicrosoftOfficeDataShipper(xmlDocument.DocumentElement.ChildNodes[0]).GetFullShippingAdress();
                shippingPaper.ConsigneeText = AddressIO.ImportMicrosoftOfficeDataConsignee(xmlDocument.DocumentElement.ChildNodes[0]).GetFullShippingAdress();
            }
            
            // Must run after the paper is created above, because it assigns Layout, Title,
            // Reference and ShippingDate on the static shippingPaper.
            ImportMicrosoftOfficeCommonShippingPaperData();

            foreach (XmlNode xmlNodeArticle in xmlDocument.DocumentElement)
            {
                // A row whose article number finds no article yields null and is skipped.
                ArticleItem articleItem = SimplyShippingIO.GetArticle(xmlNodeArticle.SelectSingleNode("item_articlenumber")?.InnerText ?? string.Empty, null, false)?.Copy();

                if (articleItem != null)
                {
                    // A missing count means 1, and non-numeric text makes int.Parse throw.
                    articleItem.CountOfArticles = int.Parse(xmlNodeArticle.SelectSingleNode("item_countofarticles")?.InnerText ?? "1");
                    shippingPaper.AddArticleItem(articleItem, true);
                }
            }
        }

        /// <summary>
        /// Imports common data from the </see cref="xmlDocument"/> to the </see cref="shippingPaper"/>.
        /// Other methods still rely on this common data.
        /// </summary>
        private static void ImportMicrosoftOfficeCommonShippingPaperData()
        {
            // The transport way is read as an integer, and a missing node gives 0 before the cast.
            // The shipping date keeps the raw text, or today's date in short format for the
            // current culture when the node is missing.
            shippingPaper.Layout = ShippingPaperLayout.GetDefault((TransportMode)int.Parse(xmlDocument.DocumentElement.ChildNodes[0]?.SelectSingleNode("shippingpaperlayout-transportway")?.InnerText ?? "0"));
            shippingPaper.Title.CurrentCulture = xmlDocument.DocumentElement.ChildNodes[0]?.SelectSingleNode("shippingpaper_title")?.InnerText ?? shippingPaper.Title.CurrentCulture;
            shippingPaper.Reference = xmlDocument.DocumentElement.ChildNodes[0]?.SelectSingleNode("reference")?.InnerText ?? "";
            shippingPaper.ShippingDate = xmlDocument.DocumentElement.ChildNodes[0]?.SelectSingleNode("shipping_date")?.InnerText ?? DateTime.Today.ToShortDateString();
        }

       
    }
}
