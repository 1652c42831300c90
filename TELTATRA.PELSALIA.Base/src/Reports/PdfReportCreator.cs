/*
 * Builds MigraDoc documents and PdfSharp layout values from templates embedded in the assembly. A
 * creator either starts an empty document configured from an XML template (meta data and base
 * styles), or reads a complete document from a DDL resource. Reports then append rows to the
 * document's last table with AddDataRow, and SavePdf renders and writes it. The static helpers
 * read page, margin, padding, border, position, size, pen and font settings from XML template
 * nodes. GetPageSize, GetPageOrientation and the Document branch of AddPage read this.XmlTemplate,
 * so they need the XML constructor.
 */
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Services.Config;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.IO;
using MigraDoc.DocumentObjectModel.Shapes;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.Rendering;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Xml;

namespace TELTATRA.PELSALIA.Base.Reports
{
    public class PdfReportCreator
    {
        #region Constants

        private const string RESSOURCE_BASE_DIRECTORY = "Templates";

        private const string FILEEXTENSION_XML_DOCUMENT = "XML";

        /// <summary>
        /// Height given to every dangerous good label image in AddDataRow.
        /// </summary>
        private const double DEFAULT_LABEL_HEIGHT_MM = 16;

        /// <summary>
        /// Factor applied to the first pen value in GetPen, e.g. 0.5 becomes about 1.415.
        /// </summary>
        private const double POINT_TO_MILIMETER = 2.83f;

        private const string XML_PAGE = "page";
        private const string XML_ATTRIBUTE_SIZE = "size";
        private const string XML_ATTRIBUTE_ORIENTATION = "orientation";
        private const string XML_ATTRIBUTE_MARGIN = "margin";
        private const string XML_ATTRIBUTE_PADDING = "padding";
        private const string XML_ATTRIBUTE_POSITION = "position";
        private const string XML_ATTRIBUTE_HEIGHT = "height";
        private const string XML_ATTRIBUTE_BORDER = "border";

        #endregion

        #region Enums

        /// <summary>
        /// The values are bit flags, so combinations add up: Top and Bottom give 5, and All is
        /// 1+2+4+8 = 15.
        /// </summary>
        public enum Border
        {
            None = 0,
            Top = 1,
            Right = 2,
            Bottom = 4,
            Left = 8,
            All = 15
        }

        /// <summary>
        /// The constructor takes Top, Bottom, Right, Left, but the XML attribute lists the values
        /// as top;right;bottom;left (see GetMargin).
        /// </summary>
        public struct Margin
        {
            public double Top;
            public double Bottom;
            public double Right;
            public double Left;

            public Margin(double Top, double Bottom, double Right, double Left)
            {
                this.Top = Top;
                this.Bottom = Bottom;
                this.Right = Right;
                this.Left = Left;
            }
        }

        public struct Padding
        {
            public double Top;
            public double Bottom;
            public double Right;
            public double Left;

            public Padding(double Top, double Bottom, double Right, double Left)
            {
                this.Top = Top;
                this.Bottom = Bottom;
                this.Right = Right;
                this.Left = Left;
            }
        }

        #endregion

        #region Properties

        /// <summary>
        /// The MigraDoc document that AddDataRow fills and SavePdf renders.
        /// </summary>
        public Document Document { get; private set; }

        /// <summary>
        /// Stays null when the creator is built from a DDL resource.
        /// </summary>
        public XmlDocument XmlTemplate { get; private set; }

        /// <summary>
        /// When set, AddPage hands out its first page instead of building a new one.
        /// </summary>
        public PdfDocument PdfTemplate { get; private set; }

        #endregion

        #region "Constructor"

        /// <summary>
        /// Document information and styles are applied right after the empty document exists,
        /// because both methods write into it.
        /// </summary>
        public PdfReportCreator(XmlDocument XmlTemplate, PdfDocument PdfTemplate)
        {
            Document = new Document();

            this.XmlTemplate = XmlTemplate;
            this.PdfTemplate = PdfTemplate;

            SetDocumentInformation();
            SetStyles();
        }

        /// <summary>
        /// The name is resolved below the Templates namespace, so "Reports.articlereport.mdddl"
        /// becomes "CH.PELSALIA.Base.Templates.Reports.articlereport.mdddl".
        /// </summary>
        public PdfReportCreator(string TemplateFilename)
        {
            // Only the document is set here: XmlTemplate and PdfTemplate stay null, and SetStyles
            // is not applied, so all styles come from the DDL file.
            DdlReader ddlReader = new DdlReader(GetResourceStream(TemplateFilename));
            Document = ddlReader.ReadDocument();
            ddlReader.Close();
        }

        #endregion

        #region Document Methods
        
        private void SetDocumentInformation()
        {
            if(this.XmlTemplate != null)
            {
                // Only meta elements that are direct children of the root are read. Each one needs
                // both a name and a content attribute.
                XmlNodeList XmlMetaNodes = XmlTemplate.DocumentElement.SelectNodes("meta");

                foreach(XmlNode XmlMetaNode in XmlMetaNodes)
                {
                    string Content = XmlMetaNode.Attributes["content"].Value;

                    // Names other than the four below are ignored. A repeated name overwrites the
                    // earlier value.
                    switch(XmlMetaNode.Attributes["name"].Value)
                    {
                        case "title":
                            this.Document.Info.Title = Content;
                            break;
                        case "author":
                            this.Document.Info.Author = Content;
                            break;
                        case "subject":
                            this.Document.Info.Subject = Content;
                            break;
                        case "keywords":
                            this.Document.Info.Keywords = Content;
                            break;
                    }
                }
            }
        }

        private void SetStyles()
        {
            Document.Styles["Normal"].Font.Name = "Arial";
            Document.Styles["Header"].ParagraphFormat.AddTabStop("16cm", TabAlignment.Right);
            Document.Styles["Footer"].ParagraphFormat.AddTabStop("8cm", TabAlignment.Center);

            //Table style
            Style style = Document.Styles.AddStyle("Table", "Normal");
            // The new Table style inherits from Normal and sets Arial at 9 points.
            style.Font.Name = "Arial";
            style.Font.Size = 9;
        }

        public void AddDataRow(object[] DataRow)
        {
            // Rows always go to the last table of the first section. If there is no such table,
            // the call does nothing.
            Table table = Document.Sections[0]?.LastTable;

            if(table != null)
            {
                Row row = table.AddRow();
                row.HeadingFormat = false;
                row.TopPadding = "2mm";
                row.BottomPadding = "2mm";

                // Add the data
                for (int i = 0; i < table.Columns.Count; i++)
                {
                    Paragraph paragraph = row.Cells[i].AddParagraph();

                    // Assign the alignment same as the heading row
                    if(table.Rows[0]?.HeadingFormat ?? false)
                    {
                        paragraph.Format.Alignment = table.Rows[0].Cells[i].Format.Alignment;
                    }
                    else
                    {
                        paragraph.Format.Alignment = ParagraphAlignment.Left;
                    }

                    // Strings become text and label lists become images. Values of any other type,
                    // including null, leave the cell with an empty paragraph.
                    if(DataRow[i] is string)
                    {
                        paragraph.AddText(DataRow[i].ToString());
                    }
                    else if(DataRow[i] is List<DangerousGoodLabel>)
                    {
                        // Create image for each dangerous good label
                        foreach (DangerousGoodLabel dangerousGoodLabel in (DataRow[i] as List<DangerousGoodLabel>))
                        {
                            // Each label image is loaded from an Images folder below the
                            // application base directory, using the label's image file name plus
                            // ".png".
                            Image image = paragraph.AddImage(AppDomain.CurrentDomain.BaseDirectory + @"\Images\" + dangerousGoodLabel.ImageFileName + ".png");
                            image.Height = Unit.FromMillimeter(DEFAULT_LABEL_HEIGHT_MM);
                        }
                    }
                }
            }
        }

        #endregion

        #region XML-Methoden

        public static XmlDocument GetXmlTemplate(string FileName)
        {
            // The language-specific resource is tried first. For example, "labels.xml" becomes
            // "labels_de.xml" when the configured language code is "DE". The plain name is used
            // only if that attempt gives null.
            XmlDocument template = GetXmlDocumentFromRessource(GetCultureSpecificFilename(FileName));

            if(template == null)
            {
                template = GetXmlDocumentFromRessource(FileName);
            }

            return template;
        }

        private static XmlDocument GetXmlDocumentFromRessource(string ResourceName)
        {
            XmlDocument xmlDocument = new XmlDocument();

            // The name must end in "XML", checked without regard to case. Any other name returns
            // an empty, non-null document, so GetXmlTemplate does not fall back for it.
            if(ResourceName.ToUpper().EndsWith(FILEEXTENSION_XML_DOCUMENT))
            {
                try
                {
                    xmlDocument.Load(GetResourceStream(ResourceName));
                }
                catch { xmlDocument = null; }
            }

            return xmlDocument;
        }

        private static Stream GetResourceStream(string ResourceName)
        {
            string resourceName = GetFullResourceName(ResourceName);
            // The resource info is checked first so that an unknown name returns null rather than
            // going on to load it.
            if (Assembly.GetExecutingAssembly().GetManifestResourceInfo(resourceName) != null)
            {
                return Assembly.GetExecutingAssembly().GetManifestResourceStream(GetFullResourceName(ResourceName));
            }
            // Resource not exists!
            return null;
        }

        private static string GetFullResourceName(string ResourceName)
        {
            // There is no sub-folder here, unlike mailings. "X.xml" becomes
            // "CH.PELSALIA.Base.Templates.X.xml".
            return typeof(PdfReportCreator).Namespace.Substring(0, typeof(PdfReportCreator).Namespace.LastIndexOf('.')) + "." + RESSOURCE_BASE_DIRECTORY + "." + ResourceName;
        }

        private static string GetCultureSpecificFilename(string FileName)
        {
            // Sprachabhängiges Reglement wenn vorhanden verwenden
            return FileName.Replace(".xml", "_" + Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode.ToLower() + ".xml");
        }

        public PageSize GetPageSize()
        {
            PageSize ps = PageSize.A4;
            XmlNode XmlPage = this.XmlTemplate.DocumentElement.SelectSingleNode(XML_PAGE);

            // If the page node, its size attribute or a matching enum name is missing, the result
            // is A4.
            if (!Enum.TryParse(GetAttributeValue(XmlPage, XML_ATTRIBUTE_SIZE), out ps))
            {
                ps = PageSize.A4;
            }

            return ps;
        }

        public PageOrientation GetPageOrientation()
        {
            PageOrientation po = PageOrientation.Portrait;
            XmlNode XmlPage = this.XmlTemplate.DocumentElement.SelectSingleNode(XML_PAGE);

            // If parsing fails, TryParse writes the enum's default value into po, replacing the
            // Portrait set above.
            Enum.TryParse(GetAttributeValue(XmlPage, XML_ATTRIBUTE_ORIENTATION), out po);

            return po;
        }

        public static Margin GetMargin(XmlNode Element)
        {
            // The attribute has the form "top;right;bottom;left". For example, "1;2;3;4" gives Top
            // 1, Right 2, Bottom 3, Left 4. A missing attribute gives all zeros, and fewer than
            // four parts throws.
            string[] margin = (GetAttributeValue(Element, XML_ATTRIBUTE_MARGIN) ?? "0;0;0;0").Split(';');

            return new Margin(
                        Convert.ToDouble(margin[0], CultureInfo.InvariantCulture),
                        Convert.ToDouble(margin[2], CultureInfo.InvariantCulture),
                        Convert.ToDouble(margin[1], CultureInfo.InvariantCulture),
                        Convert.ToDouble(margin[3], CultureInfo.InvariantCulture));
        }

        public static Padding GetPadding(XmlNode Element)
        {
            // The attribute uses the same "top;right;bottom;left" order and the same zero default
            // as GetMargin.
            string[] padding = (GetAttributeValue(Element, XML_ATTRIBUTE_PADDING) ?? "0;0;0;0").Split(';');

            return new Padding(
                        Convert.ToDouble(padding[0], CultureInfo.InvariantCulture),
                        Convert.ToDouble(padding[2], CultureInfo.InvariantCulture),
                        Convert.ToDouble(padding[1], CultureInfo.InvariantCulture),
                        Convert.ToDouble(padding[3], CultureInfo.InvariantCulture));
        }

        public static Border GetBorder(XmlNode Element)
        {
            Border borderAttribute = Border.None;
            // TryParse accepts names, comma-separated names and numbers: "Top, Bottom" and "5"
            // both give 5. Anything else gives None.
            Enum.TryParse(GetAttributeValue(Element, XML_ATTRIBUTE_BORDER), out borderAttribute);
            return borderAttribute;
        }

        public static XPoint GetPosition(XmlNode Element)
        {
            // The attribute has the form "x;y" in invariant culture. A missing attribute gives
            // 0;0.
            string[] position = (GetAttributeValue(Element, XML_ATTRIBUTE_POSITION) ?? "0;0").Split(';');

            return new XPoint(
                        Convert.ToDouble(position[0], CultureInfo.InvariantCulture),
                        Convert.ToDouble(position[1], CultureInfo.InvariantCulture));
        }

        public static XSize GetSize(XSize MaxSize, XmlNode Element)
        {
            // A missing size attribute means the full MaxSize. Each part goes through
            // GetAbsolutValue: with MaxSize 200x100, "50%;" gives 100 for the width and 100 for
            // the height, because the empty height part means the full height.
            string[] size = (GetAttributeValue(Element, XML_ATTRIBUTE_SIZE) ?? MaxSize.Width.ToString(CultureInfo.InvariantCulture) + ";" + MaxSize.Height.ToString(CultureInfo.InvariantCulture)).Split(';');

            return new XSize(
                        GetAbsolutValue(MaxSize.Width, size[0]),
                        GetAbsolutValue(MaxSize.Height, size[1]));
        }

        public static double GetHeight(XmlNode Element)
        {
            // A missing attribute counts as 0. The value is parsed with invariant culture, so
            // "12.5" reads as twelve and a half.
            return Convert.ToDouble(GetAttributeValue(Element, XML_ATTRIBUTE_HEIGHT) ?? "0", CultureInfo.InvariantCulture);
        }

        public static XPen GetPen(string[] Pen)
        {
            // Pen is [width, style, color]. For example, "0.5", "Dash", "Red" gives a red dashed
            // pen about 1.415 wide. Only "Dash" changes the dash style.
            XPen xPen = new XPen(XColor.FromName(Pen[2]), Convert.ToDouble(Pen[0], CultureInfo.InvariantCulture) * POINT_TO_MILIMETER);
            if(Pen[1].Equals("Dash"))
            {
                xPen.DashStyle = XDashStyle.Dash;
                xPen.DashOffset = 10;
            }

            return xPen;
        }

        public static XFont GetFont(string[] Font)
        {
            XFontStyleEx xFontStyle = XFontStyleEx.Regular;
                    // Font is [name, size, style]. Only the exact strings "Bold" and "Italic"
                    // change the style; anything else stays Regular.
                    if (Font[2].Equals("Bold"))
            {
                xFontStyle = XFontStyleEx.Bold;
            }
            else if (Font[2].Equals("Italic"))
            {
                xFontStyle = XFontStyleEx.Italic;
            }

            return new XFont(Font[0], Convert.ToDouble(Font[1], CultureInfo.InvariantCulture), xFontStyle, new XPdfFontOptions(PdfFontEncoding.Unicode));
        }

        private static string GetAttributeValue(XmlNode XmlNode, string AttributeName)
        {
            // Returns null both for a null node and for a missing attribute.
            return XmlNode?.Attributes[AttributeName]?.Value ?? null;
        }

        // Falls der Wert prozentual angegeben ist, wird der Prozentwert zurückgegeben. Die Prozentangabe
        // wird auf Grundlage des angegeben Gesamtwertes (MaxValue) errechnet.
        private static double GetAbsolutValue(double MaxValue, string Value)
        {
            double AbsolutValue = 0;
            // An empty part means the full value. Non-percent text that does not parse leaves 0.
            // For example, with MaxValue 200, "25%" gives 50, "30" gives 30 and "abc" gives 0.
            if(Value.Equals(""))
            {
                AbsolutValue = MaxValue;
            }
            else if(Value.EndsWith("%"))
            {
                AbsolutValue = MaxValue * (Convert.ToDouble(Value.Replace("%", ""), CultureInfo.InvariantCulture) / 100);
            }
            else
            {
                double.TryParse(Value, NumberStyles.Float, CultureInfo.InvariantCulture, out AbsolutValue);
            }

            return AbsolutValue;
        }

        #endregion

        #region Label Print

        public PdfPage AddPage()
        {
            PdfPage page = null;
            if(this.PdfTemplate != null)
            {
                // Every call returns the same first page of the PDF template. It does not create a
                // copy.
                page = this.PdfTemplate.Pages[0];
            }
            else if(this.Document != null)
            {
                // Without a PDF template, a new page gets its size and orientation from the XML
                // page node. If both the template and the document are null, the result is null.
                page = new PdfPage();
                page.Size = this.GetPageSize();
                page.Orientation = this.GetPageOrientation();
            }

            return page;
        }

        public void SavePdf(string Filename, bool ShowPdf = false)
        {
            // The document is rendered at the moment SavePdf is called, so every AddDataRow call
            // has to come before it.
            PdfDocumentRenderer pdfDocumentRenderer = new PdfDocumentRenderer(false)
            {
                Document = this.Document
            };

            pdfDocumentRenderer.RenderDocument();
            pdfDocumentRenderer.PdfDocument.Save(Filename);

            if(ShowPdf)
            {
                // The saved file name is passed to Process.Start to open it.
                Process.Start(Filename);
            }
        }

        #endregion
    }
}
