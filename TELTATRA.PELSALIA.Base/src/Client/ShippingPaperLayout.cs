/*
 * Defines a stored shipping paper layout and turns its template and shipment data into inputs for
 * PDF output. Assigning FileName loads an XML layout and a PDF template from embedded resources,
 * preferring names that carry a two-letter language code and falling back to the plain name, and
 * loads a preview bitmap keyed by ID. Static helpers read attributes of the XML template (margin,
 * padding, position, size, height, border, zoom) and parse pen, font and brush specifications into
 * PdfSharp types, always using invariant-culture numbers. GetShippingPaperDataRows turns an
 * article item's shipment info rows into string arrays whose column count and order depend on the
 * transport mode and, for road, rail and air, on the layout ID. Static lookups find stored layouts
 * by name, by default flag or by the configured country and company filters.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Xml;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.Config;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using Image = System.Drawing.Image;
using Margin = TELTATRA.PELSALIA.Base.Reports.PdfReportCreator.Margin;
using Padding = TELTATRA.PELSALIA.Base.Reports.PdfReportCreator.Padding;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Each property setter returns early when the value is unchanged and otherwise raises
    /// NotifyPropertyChanged with the property's name. CompareTo orders layouts by ID, which is
    /// what List.Sort uses in GetPreFilteredList.
    /// </summary>
    [Table("OBDALIO_CLT_SHIPPINGPAPERLAYOUT")]
    public class ShippingPaperLayout : EntityObject<ShippingPaperLayout>, ICoreEntityObject, IComparable<ShippingPaperLayout>
    {
        #region members
        /// <summary>
        /// Prefix joined with "." in front of every resource name passed to TemplateHandler, so
        /// "General.xml" is looked up as "ShippingPaper.General.xml".
        /// </summary>
        private const string TEMPLATES_FOLDERNAME = "ShippingPaper";

        /// <summary>
        /// Names of the child element and attributes read from the XML template. "size" is read
        /// from the page node as a PageSize name by GetPageSize, and from other elements as a
        /// "width;height" pair by GetSize.
        /// </summary>
        public const string XML_PAGE = "page";
        public const string XML_ATTRIBUTE_SIZE = "size";
        public const string XML_ATTRIBUTE_ORIENTATION = "orientation";
        public const string XML_ATTRIBUTE_MARGIN = "margin";
        public const string XML_ATTRIBUTE_PADDING = "padding";
        public const string XML_ATTRIBUTE_POSITION = "position";
        public const string XML_ATTRIBUTE_HEIGHT = "height";
        public const string XML_ATTRIBUTE_BORDER = "border";
        public const string XML_ATTRIBUTE_ZOOM = "zoom";

        private int id;
        private TransportMode transportMode;
        private int nameStringId;
        /// <summary>
        /// The three string entities are tied to their id fields by ForeignKey attributes. Get and
        /// GetNames read Name.CurrentCulture, so a layout whose Name is not loaded can't be found
        /// by name.
        /// </summary>
        private ShippingPaperLayoutString name;
        private int descriptionStringId;
        private ShippingPaperLayoutString description;
        private int defaultTitleStringId;
        private ShippingPaperLayoutString defaultTitle;
        /// <summary>
        /// The three filters start as empty strings rather than null. Only the country and company
        /// filters are used as query keys in GetPreFilteredList.
        /// </summary>
        private string countryFilter = string.Empty;
        private string companyFilter = string.Empty;
        private string dangerousGoodsFilter = string.Empty;
        private string fileName;
        private bool isDefaultLayout;
        /// <summary>
        /// These three fields are not mapped to columns; they are filled only by
        /// SetTemplatesAndPreview.
        /// </summary>
        private XmlDocument xmlTemplate;
        private PdfDocument pdfTemplate;
        private Image previewImage;
        #endregion

        #region EF - properties
        /// <summary>
        /// Gets or sets the id of the ShippingPaperLayout.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_ID")]
        [System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return id; }
            set
            {
                // The early return means assigning the current value raises no notification.
                if (id == value) return;
                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// The TransportMode property.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_TRANSPORT_MODE")]
        public TransportMode TransportMode
        {
            get { return transportMode; }
            set
            {
                if (transportMode == value) return;
                transportMode = value;
                NotifyPropertyChanged("TransportMode");
            }
        }

        /// <summary>
        /// Gets or sets the NameStringId.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_NAME_STRING_ID")]
        public int NameStringId
        {
            get { return nameStringId; }
            set
            {
                if (nameStringId == value) return;
                nameStringId = value;
                NotifyPropertyChanged("NameStringId");
            }
        }

        /// <summary>
        /// Gets or sets the ShippingPaperLayout Name
        /// </summary>
        [ForeignKey("NameStringId")]
        public virtual ShippingPaperLayoutString Name
        {
            get { return name; }
            set
            {
                // object.Equals treats two nulls as equal and otherwise calls the entity's own
                // Equals, so assigning the same or an equal instance raises no notification.
                if (Equals(name, value)) return;
                name = value;
                NotifyPropertyChanged("Name");
            }
        }

        /// <summary>
        /// Gets or sets the DescriptionStringId.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_DESCRIPTION_STRING_ID")]
        public int DescriptionStringId
        {
            get { return descriptionStringId; }
            set
            {
                if (descriptionStringId == value) return;
                descriptionStringId = value;
                NotifyPropertyChanged("DescriptionStringId");
            }
        }

        /// <summary>
        /// Gets or sets the ShippingPaperLayout Description
        /// </summary>
        [ForeignKey("DescriptionStringId")]
        public virtual ShippingPaperLayoutString Description
        {
            get { return description; }
            set
            {
                if (Equals(description, value)) return;
                description = value;
                NotifyPropertyChanged("Description");
            }
        }

        /// <summary>
        /// Gets or sets the DefaultTitleStringId.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_DEFAULT_TITLE_STRING_ID")]
        public int DefaultTitleStringId
        {
            get { return defaultTitleStringId; }
            set
            {
                if (defaultTitleStringId == value) return;
                defaultTitleStringId = value;
                NotifyPropertyChanged("DefaultTitleStringId");
            }
        }

        /// <summary>
        /// Gets or sets the ShippingPaperLayout DefaultTitle
        /// </summary>
        [ForeignKey("DefaultTitleStringId")]
        public virtual ShippingPaperLayoutString DefaultTitle
        {
            get { return defaultTitle; }
            set
            {
                if (Equals(defaultTitle, value)) return;
                defaultTitle = value;
                NotifyPropertyChanged("DefaultTitle");
            }
        }

        /// <summary>
        /// Gets or sets the country filter.
        /// Default: String.Empty.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_COUNTRY_FILTER")]
        public string CountryFilter
        {
            get { return countryFilter; }
            set
            {
                // Ordinal comparison makes a change of letter case alone count as a change.
                if (string.Equals(countryFilter, value, StringComparison.Ordinal)) return;
                countryFilter = value;
                NotifyPropertyChanged("CountryFilter");
            }
        }

        /// <summary>
        /// Gets or sets the company filter.
        /// Default: String.Empty.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_COMPANY_FILTER")]
        public string CompanyFilter
        {
            get { return companyFilter; }
            set
            {
                if (string.Equals(companyFilter, value, StringComparison.Ordinal)) return;
                companyFilter = value;
                NotifyPropertyChanged("CompanyFilter");
            }
        }

        /// <summary>
        /// Gets or sets the dangerous goods filter.
        /// Default: String.Empty.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_DANGEROUS_GOODS_FILTER")]
        public string DangerousGoodsFilter
        {
            get { return dangerousGoodsFilter; }
            set
            {
                if (string.Equals(dangerousGoodsFilter, value, StringComparison.Ordinal)) return;
                dangerousGoodsFilter = value;
                NotifyPropertyChanged("DangerousGoodsFilter");
            }
        }

        /// <summary>
        /// The file name, which contains the xml definition.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_FILENAME")]
        public string FileName
        {
            get { return fileName; }
            set
            {
                // FileName must be non-null once assigned, because every resource-name builder
                // calls Replace on it.
                if (string.Equals(fileName, value, StringComparison.Ordinal)) return;
                fileName = value;
                NotifyPropertyChanged("FileName");
                // Templates and preview are loaded at the moment FileName changes, using the
                // current TransportMode (through the language code) and ID (through the preview
                // key). If ID or TransportMode is set later, the loaded resources reflect the old
                // values until SetTemplatesAndPreview is called again.
                SetTemplatesAndPreview();
            }
        }

        /// <summary>
        /// Marks this layout as default layout of a TransportMode.
        /// </summary>
        [Column("SHIPPINGPAPERLAYOUT_IS_DEFAULT_LAYOUT")]
        public bool IsDefaultLayout
        {
            get { return isDefaultLayout; }
            set
            {
                if (isDefaultLayout == value) return;
                isDefaultLayout = value;
                NotifyPropertyChanged("IsDefaultLayout");
            }
        }

        /// <summary>
        /// Gets the xml template through the linked xml file.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public XmlDocument XmlTemplate
        {
            get { return xmlTemplate; }
            private set
            {
                // The setter is private; XmlTemplate is set only from SetXmlTemplate.
                if (Equals(xmlTemplate, value)) return;
                xmlTemplate = value;
                NotifyPropertyChanged("XmlTemplate");
            }
        }

        /// <summary>
        /// Gets the pdf template through the xml layout file.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public PdfDocument PdfTemplate
        {
            get { return pdfTemplate; }
            private set
            {
                if (Equals(pdfTemplate, value)) return;
                pdfTemplate = value;
                NotifyPropertyChanged("PdfTemplate");
            }
        }

        /// <summary>
        /// Gets the preview image through the xml layout file.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public Image PreviewImage
        {
            get { return previewImage; }
            set
            {
                // Unlike XmlTemplate and PdfTemplate, this setter is public, so callers can
                // replace the preview loaded by SetPreviewImage.
                if (Equals(previewImage, value)) return;
                previewImage = value;
                NotifyPropertyChanged("PreviewImage");
            }
        }
        #endregion

        #region procedures
        /// <summary>
        /// Loads the XML template, the PDF template and the preview image in that order; each step
        /// looks up its own resource and doesn't depend on the others' results.
        /// </summary>
        public void SetTemplatesAndPreview()
        {
            SetXmlTemplate();
            SetPdfTemplate();
            SetPreviewImage();
        }

        /// <summary>
        /// The culture-specific name is tried first; only if that lookup yields null is the
        /// invariant name tried, and its result, null included, becomes XmlTemplate.
        /// </summary>
        private void SetXmlTemplate()
        {
            XmlTemplate = TemplateHandler.GetXmlDocument(GetFullQualifiedCultureSpecificXmlLayoutFilename());
            if (XmlTemplate == null)
                XmlTemplate = TemplateHandler.GetXmlDocument(GetFullQualifiedInvariantXmlLayoutFilename());
        }

        private string GetFullQualifiedCultureSpecificXmlLayoutFilename()
        {
            // Example: FileName "General.xml" with language "de" gives
            // "ShippingPaper.General_de.xml". Replace substitutes every ".xml" occurrence in the
            // name, not just the extension.
            return TEMPLATES_FOLDERNAME + "." + FileName.Replace(".xml", string.Format("_{0}.xml", GetTwoLetterLanguageCode()));
        }

        private string GetFullQualifiedInvariantXmlLayoutFilename()
        {
            // Example: FileName "General.xml" gives "ShippingPaper.General.xml".
            return TEMPLATES_FOLDERNAME + "." + FileName;
        }

        private void SetPdfTemplate()
        {
            // Import mode opens the PDF so its pages can be copied into another document. If
            // neither stream is found, PdfTemplate keeps whatever value it already had.
            var pdfTemplateStream = TemplateHandler.GetResourceStream(GetFullQualifiedCultureSpecificPdfTemplate());
            if (pdfTemplateStream != null)
                PdfTemplate = PdfReader.Open(pdfTemplateStream, PdfDocumentOpenMode.Import);
            else
            {
                pdfTemplateStream = TemplateHandler.GetResourceStream(GetFullQualifiedInvariantPdfTemplate());
                if (pdfTemplateStream != null)
                    PdfTemplate = PdfReader.Open(pdfTemplateStream, PdfDocumentOpenMode.Import);
            }
        }

        private string GetFullQualifiedCultureSpecificPdfTemplate()
        {
            // The PDF template shares the XML file's base name: "General.xml" with language "de"
            // gives "ShippingPaper.General_de.pdf".
            return TEMPLATES_FOLDERNAME + "." +
                   FileName.Replace(".xml", "_" + GetTwoLetterLanguageCode() + ".pdf");
        }

        private string GetFullQualifiedInvariantPdfTemplate()
        {
            // Example: "General.xml" gives "ShippingPaper.General.pdf".
            return TEMPLATES_FOLDERNAME + "." + FileName.Replace(".xml", ".pdf");
        }

        /// <summary>
        /// Static and therefore shared by every layout instance. It only affects Road and Rail
        /// layouts, is used without lowercasing, and must be set before FileName is assigned for it
        /// to affect the loaded templates.
        /// </summary>
        public static string CustomTwoLetterLanguageCode = string.Empty;

        /// <summary>
        /// Returns the code that is appended to template resource names: for Road and Rail a
        /// non-empty CustomTwoLetterLanguageCode wins; otherwise, and for every other mode, the
        /// configured TwoLetterLanguageCode in lower case, so "DE" becomes "de".
        /// </summary>
        private string GetTwoLetterLanguageCode()
        {
            if ((int)TransportMode == (int) TELTATRA.PELSALIA.Base.Client.TransportMode.Road || TransportMode == Base.Client.TransportMode.Rail)
            {
                if (!string.IsNullOrEmpty(CustomTwoLetterLanguageCode)) return CustomTwoLetterLanguageCode;
                return Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode.ToLower();
            }
            else
                return Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode.ToLower();
        }

        private void SetPreviewImage()
        {
            // The resource key is built from the ID, e.g. ID 3 gives
            // "ShippingPaperLayoutPreview_3".
            var imageResource = Resources.ResourceManager.GetObject(string.Format("ShippingPaperLayoutPreview_{0}", ID));
            // The exact type check accepts only a Bitmap instance, not a subclass; when no such
            // resource exists, PreviewImage keeps its previous value.
            if (imageResource != null && imageResource.GetType() == typeof (Bitmap))
                PreviewImage = (Image) imageResource;
        }

        #endregion

        /// <summary>
        /// Orders by ID ascending; a null argument sorts before any layout because this instance
        /// compares as greater.
        /// </summary>
        public int CompareTo(ShippingPaperLayout CompareShippingPaperLayout)
        {
            if (CompareShippingPaperLayout == null) return 1;
            return ID.CompareTo(CompareShippingPaperLayout.ID);
        }

        /// <summary>
        /// Scans every stored layout and returns the first whose Name.CurrentCulture equals the
        /// argument with ordinal, case-sensitive comparison. When none matches, a new instance from
        /// GetNew is returned instead of null, so callers can't detect a miss by a null check.
        /// </summary>
        public static ShippingPaperLayout Get(string Name)
        {
            foreach (var shippingPaperLayout in GetList())
                if (shippingPaperLayout.Name.CurrentCulture == Name)
                    return shippingPaperLayout;

            return GetNew();
        }

        public static ShippingPaperLayout GetDefault(TransportMode TransportMode)
        {
            // Queries by transport mode and default flag and returns the first hit; if no default
            // layout exists for the mode, indexing the empty list throws
            // ArgumentOutOfRangeException.
            return GetList(new Dictionary<string, object>
                {
                    {"TransportMode", TransportMode},
                    {"IsDefaultLayout", true}
                })[0];
        }

        public static List<ShippingPaperLayout> GetPreFilteredList(TransportMode TransportMode)
        {
            // The country and company filters come from the application configuration at the time
            // of the call and are passed to GetList as keys together with the transport mode.
            var shippingPaperLayouts = GetList(new Dictionary<string, object>
            {
                {"TransportMode", TransportMode},
                {"CountryFilter", Configuration<AppConfiguration>.GetInstance().ShippingPaperLayoutCountryFilter},
                {"CompanyFilter", Configuration<AppConfiguration>.GetInstance().ShippingPaperLayoutCompanyFilter},
            });
            // Sort uses CompareTo, so the result is in ascending ID order.
            shippingPaperLayouts.Sort();
            return shippingPaperLayouts;
        }

        public static string[] GetNames(List<ShippingPaperLayout> ShippingPaperLayouts)
        {
            // Keeps list order, so index i of the returned array is the name of
            // ShippingPaperLayouts[i], which lets a selection index map back to its layout.
            return ShippingPaperLayouts.Select(s => s.Name.CurrentCulture).ToArray();
        }

        public PageSize GetPageSize()
        {
            // Requires XmlTemplate to be loaded; a missing page element or size attribute makes
            // GetAttributeValue return null, TryParse fail and A4 be used.
            var pageNode = XmlTemplate.DocumentElement.SelectSingleNode(XML_PAGE);
            return Enum.TryParse(GetAttributeValue(pageNode, XML_ATTRIBUTE_SIZE), out PageSize pageSize) ? pageSize : PageSize.A4;
        }

        public PageOrientation GetPageOrientation()
        {
            var pageNode = XmlTemplate.DocumentElement.SelectSingleNode(XML_PAGE);
            // Enum.TryParse without ignoreCase matches member names case-sensitively; any value
            // that doesn't parse falls back to Portrait.
            return Enum.TryParse(GetAttributeValue(pageNode, XML_ATTRIBUTE_ORIENTATION), out PageOrientation pageOrientation) ? pageOrientation : PageOrientation.Portrait;
        }

        public static Margin GetMargin(XmlNode Element)
        {
            // The attribute holds four semicolon-separated invariant-culture numbers, e.g.
            // "10;20;30;40"; a missing attribute gives all zeros, and fewer than four parts throws
            // IndexOutOfRangeException.
            var margins = GetAttributeValue(Element, XML_ATTRIBUTE_MARGIN)?.Split(';') ?? new[] {"0", "0", "0", "0"};
            // The parts are handed to the Margin constructor in the order first, third, second,
            // fourth: "10;20;30;40" becomes Margin(10, 30, 20, 40).
            return new Margin(Convert.ToDouble(margins[0], CultureInfo.InvariantCulture),
                Convert.ToDouble(margins[2], CultureInfo.InvariantCulture),
                Convert.ToDouble(margins[1], CultureInfo.InvariantCulture),
                Convert.ToDouble(margins[3], CultureInfo.InvariantCulture));
        }

        public static Padding GetPadding(XmlNode Element)
        {
            // Same format and argument order as GetMargin: "1;2;3;4" becomes Padding(1, 3, 2, 4),
            // and a missing attribute gives zeros.
            var paddings = GetAttributeValue(Element, XML_ATTRIBUTE_PADDING)?.Split(';') ?? new[] {"0", "0", "0", "0"};
            return new Padding(Convert.ToDouble(paddings[0], CultureInfo.InvariantCulture),
                Convert.ToDouble(paddings[2], CultureInfo.InvariantCulture),
                Convert.ToDouble(paddings[1], CultureInfo.InvariantCulture),
                Convert.ToDouble(paddings[3], CultureInfo.InvariantCulture));
        }

        public static Services.PDF.Border GetBorder(XmlNode Element)
        {
            // The TryParse result is ignored, so a missing or unknown border name returns the
            // enum's default (zero) value.
            Enum.TryParse(GetAttributeValue(Element, XML_ATTRIBUTE_BORDER), out Services.PDF.Border border);
            return border;
        }

        public static XPoint GetPosition(XmlNode Element)
        {
            // Expects "x;y" in invariant-culture numbers, e.g. "12.5;30" gives XPoint(12.5, 30); a
            // missing attribute gives (0, 0).
            var position = GetAttributeValue(Element, XML_ATTRIBUTE_POSITION)?.Split(';') ??
                           new[] {"0", "0"};
            return new XPoint(Convert.ToDouble(position[0], CultureInfo.InvariantCulture),
                Convert.ToDouble(position[1], CultureInfo.InvariantCulture));
        }

        public static XSize GetSize(XSize MaxSize, XmlNode Element)
        {
            // Without a size attribute the maximum is formatted with "F" (two decimals) and parsed
            // back, so the result equals MaxSize rounded to two decimals.
            var size = GetAttributeValue(Element, XML_ATTRIBUTE_SIZE)?.Split(';') ??
                       new[] {MaxSize.Width.ToString("F", CultureInfo.InvariantCulture),
                           MaxSize.Height.ToString("F", CultureInfo.InvariantCulture)};
            // Each part may be absolute, a percentage of the matching MaxSize dimension, or empty
            // for the full dimension: with MaxSize 500 x 800, "50%;120" gives 250 x 120 and ";25%"
            // gives 500 x 200.
            return new XSize(GetAbsolutValue(MaxSize.Width, size[0]),
                GetAbsolutValue(MaxSize.Height, size[1]));
        }

        public static double GetHeight(XmlNode Element)
        {
            // A missing height attribute gives 0; otherwise the value must be an invariant-culture
            // number.
            return Convert.ToDouble(GetAttributeValue(Element, XML_ATTRIBUTE_HEIGHT) ?? "0", CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Pen holds width, style and color name in that order, e.g. {"0.5", "Dash", "Black"}.
        /// </summary>
        public static XPen GetPen(string[] Pen)
        {
            // The color must name an XKnownColor member exactly or Enum.Parse throws; the width is
            // scaled by 2.83, so 0.5 becomes about 1.415.
            var pen = new XPen(XColor.FromKnownColor((XKnownColor)Enum.Parse(typeof(XKnownColor), Pen[2])),
                Convert.ToDouble(Pen[0], CultureInfo.InvariantCulture) * 2.83f);
            // Only the exact, case-sensitive text "Dash" switches to a dashed line with offset 10;
            // any other style keeps the pen's default solid line.
            if (Pen[1].Equals("Dash"))
            {
                pen.DashStyle = XDashStyle.Dash;
                pen.DashOffset = 10;
            }
            return pen;
        }

        public static XFont GetFont(string[] Font)
        {
            // Font holds family, size and style, e.g. {"Arial", "9", "Bold"}; Unicode encoding is
            // requested for the embedded font.
            var fontOption = new XPdfFontOptions(PdfFontEncoding.Unicode);
            var fontStyle = XFontStyleEx.Regular;
            // Only "Bold" or "Italic" change the style, compared case-sensitively; any other text,
            // including a combined style, gives Regular.
            if (Font[2].Equals("Bold"))
                fontStyle = XFontStyleEx.Bold;
            else if (Font[2].Equals("Italic"))
                fontStyle = XFontStyleEx.Italic;

            return new XFont(Font[0], Convert.ToDouble(Font[1], CultureInfo.InvariantCulture), fontStyle, fontOption);
        }

        public static bool CanZoom(XmlNode Element)
        {
            // Convert.ToBoolean accepts "true" or "false" in any letter case and throws
            // FormatException for other text; a missing attribute means no zoom.
            return Convert.ToBoolean(GetAttributeValue(Element, XML_ATTRIBUTE_ZOOM) ?? "false");
        }

        public static XSolidBrush GetBrush(string Brush)
        {
            // A null or empty name gives a transparent brush; otherwise the name must be an
            // XKnownColor member or Enum.Parse throws.
            var solidBrush = new XSolidBrush(XColors.Transparent);
            if (!string.IsNullOrEmpty(Brush))
                solidBrush = new XSolidBrush(XColor.FromKnownColor((XKnownColor)Enum.Parse(typeof(XKnownColor), Brush)));
            return solidBrush;
        }

        private static string GetAttributeValue(XmlNode XmlNode, string AttributeName)
        {
            // A null node or a missing attribute yields null, which every caller turns into its
            // default. The node must be an element or null, because Attributes is indexed without
            // a null check.
            return XmlNode?.Attributes[AttributeName]?.Value;
        }

        /// <summary>
        /// Converts one size part: empty returns MaxValue, a trailing "%" scales MaxValue, anything
        /// else is parsed as an absolute number. With MaxValue 200, "25%" gives 50 and "75" gives
        /// 75.
        /// </summary>
        private static double GetAbsolutValue(double MaxValue, string Value)
        {
            if (string.IsNullOrEmpty(Value)) return MaxValue;
            // Replace strips every "%" before parsing, and the number is read with invariant
            // culture, so "12.5%" of 200 gives 25.
            if (Value.EndsWith("%"))
                return MaxValue * (Convert.ToDouble(Value.Replace("%", ""), CultureInfo.InvariantCulture) / 100.0);
            return double.Parse(Value, NumberStyles.Float, CultureInfo.InvariantCulture);
        }

        public List<string[]> GetShippingPaperDataRows(ArticleItem ArticleItem, out int SkipNextArticleItemCounter,
            bool AppendPackageUnCode = false, bool AppendArticleReference = false, bool UseExemptionQuantityRule = true)
        {
            // Chooses the row builder by transport mode. Only Road receives
            // UseExemptionQuantityRule, and Air always passes false for AppendArticleReference.
            // SkipNextArticleItemCounter is the value GetShipmentInfoRows sets.
            switch (TransportMode)
            {
                case TransportMode.Road:
                    return GetShippingPaperDataRowsRoad(ArticleItem, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference, UseExemptionQuantityRule);
                case TransportMode.Rail:
                    return GetShippingPaperDataRowsRail(ArticleItem, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference);
                case TransportMode.Sea:
                    return GetShippingPaperDataRowsSea(ArticleItem, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference);
                case TransportMode.Air:
                    return GetShippingPaperDataRowsAir(ArticleItem, out SkipNextArticleItemCounter, AppendPackageUnCode);
                // For any other mode the counter is 0 and the result is null rather than an empty
                // list, so callers must check for null.
                default:
                    SkipNextArticleItemCounter = 0;
                    return null;
            }
        }

        /// <summary>
        /// Builds road rows by layout ID. The layouts General, General_OLD, the two Adr…_OLD
        /// layouts and Adr1992CountriesForArticles each have their own column set; every other ID
        /// uses the four-column fallback at the end. Row types a branch doesn't handle add no row.
        /// </summary>
        private List<string[]> GetShippingPaperDataRowsRoad(ArticleItem ArticleItem, out int SkipNextArticleItemCounter, bool AppendPackageUnCode, bool AppendArticleReference, bool UseExemptionQuantityRule)
        {
            var shippingPaperDataRows = new List<string[]>();
            foreach (var shipmentInfoRow in
                ArticleItem.GetShipmentInfoRows(TransportMode, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference))
            {
                // General layout: six columns (count of packagings, packaging, total quantity,
                // description, transport category, exemption quantity). Article rows are not shown
                // here, and UseExemptionQuantityRule isn't consulted in this branch.
                if (ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.General)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodRoad)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRoad;
                        // The description starts with the UN number; the proper shipping name
                        // follows after a space only when a UN number is present, then each
                        // non-empty part is joined with ", ". Example: "UN 1234", "NAME", labels
                        // "3", packing group "II" give "UN 1234 NAME, 3, II".
                        var description = new StringBuilder(shipmentInfoRowDangerousGood.UnNumber);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.ProperShippingName))
                            description.Append((string.IsNullOrEmpty(shipmentInfoRowDangerousGood.UnNumber) ? string.Empty : " ") +
                                               shipmentInfoRowDangerousGood.ProperShippingName);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                            description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                            description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.TunnelRestrictionCode))
                            description.Append(", " + shipmentInfoRowDangerousGood.TunnelRestrictionCode);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                            description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                        // Special provisions go on their own line after all comma-joined parts.
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                            description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                        // The exemption quantity is rounded to three decimals and written with
                        // invariant culture without trailing zeros: 12.34567 gives "12.346", 5
                        // gives "5".
                        shippingPaperDataRows.Add(new[] { shipmentInfoRowDangerousGood.CountOfPackagings,
                            shipmentInfoRowDangerousGood.Packaging, shipmentInfoRowDangerousGood.TotalQuantity,
                            description.ToString(), shipmentInfoRowDangerousGood.TransportCategory,
                            Math.Round(shipmentInfoRowDangerousGood.ExemptionQuantity, 3).ToString("0.###", CultureInfo.InvariantCulture) });
                        // The overwrite uses index 5, the last of the six columns, which is where
                        // this branch writes the exemption quantity.
                        if (shipmentInfoRowDangerousGood.TransportCategory == "0") //ADR Transport Category 0: exempted under every circumstance and no need to compare with ExemptionQuantity
                            shippingPaperDataRows.Last()[5] = Resources.ShippingPaperText_IsADR;
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        // Additional text goes into the description column (index 3) so it lines
                        // up with the dangerous-good rows.
                        shippingPaperDataRows.Add(new[] { string.Empty, string.Empty, string.Empty, shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty });
                    }
                }
                else if (ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.General_OLD)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodRoad)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRoad;
                        // Parts are joined without empty checks, so a missing field still leaves
                        // its separator, e.g. empty labels give "UN 1234 NAME, , (D/E)". The
                        // quantity and type of packing follow on a new line.
                        shippingPaperDataRows.Add(new[]
                        {
                            shipmentInfoRowDangerousGood.UnNumber + " " +
                            shipmentInfoRowDangerousGood.ProperShippingName + ", " +
                            shipmentInfoRowDangerousGood.Labels + ", " +
                            shipmentInfoRowDangerousGood.TunnelRestrictionCode + "\r\n" +
                            shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking
                        });
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        shippingPaperDataRows.Add(new[] {shipmentInfoRowAdditionalText.Text});
                    }
                }
                else if (ID == (int)TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.Adr1992Countries_OLD || ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.AdrProhibitingCountries_OLD)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodRoad)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRoad;
                        // Here the packaging comes first on its own line, followed by UN number
                        // and proper shipping name joined by a space even when either is empty.
                        var description = new StringBuilder(shipmentInfoRowDangerousGood.Packaging + "\r\n" +
                                                            shipmentInfoRowDangerousGood.UnNumber + " " +
                                                            shipmentInfoRowDangerousGood.ProperShippingName);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                            description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                            description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.TunnelRestrictionCode))
                            description.Append(", " + shipmentInfoRowDangerousGood.TunnelRestrictionCode);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                            description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                            description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                        shippingPaperDataRows.Add(new[] { description.ToString(), shipmentInfoRowDangerousGood.TotalQuantity, shipmentInfoRowDangerousGood.ExemptionQuantityMultiplier , Math.Round(shipmentInfoRowDangerousGood.ExemptionQuantity, 3).ToString("0.###", CultureInfo.InvariantCulture)});
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        // Additional text fills the first column and leaves the other three empty.
                        shippingPaperDataRows.Add(new[] { shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty, string.Empty});
                    }
                }
                else if (ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.Adr1992CountriesForArticles)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodRoad)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRoad;
                        var description = new StringBuilder(shipmentInfoRowDangerousGood.UnNumber);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.ProperShippingName))
                            description.Append((string.IsNullOrEmpty(shipmentInfoRowDangerousGood.UnNumber) ? string.Empty : " ") +
                                               shipmentInfoRowDangerousGood.ProperShippingName);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                            description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                            description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.TunnelRestrictionCode))
                            description.Append(", " + shipmentInfoRowDangerousGood.TunnelRestrictionCode);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                            description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                            description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                        shippingPaperDataRows.Add(new[]
                        {
                            shipmentInfoRowDangerousGood.CountOfPackagings,
                            shipmentInfoRowDangerousGood.Packaging, description.ToString(), shipmentInfoRowDangerousGood.TotalGrossWeight
                        });
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        // Additional text goes into the description column (index 2).
                        shippingPaperDataRows.Add(new[] { string.Empty, string.Empty, shipmentInfoRowAdditionalText.Text, string.Empty});
                    }
                    else if (shipmentInfoRow is ShipmentInfoArticle)
                    {
                        // Article rows use the same four columns, with the article's own
                        // description in place of the dangerous-goods description.
                        var shipmentInfoRowArticle = shipmentInfoRow as ShipmentInfoArticle;
                        shippingPaperDataRows.Add(new[]
                        {
                            shipmentInfoRowArticle.CountOfPackagings, shipmentInfoRowArticle.Packaging,
                            shipmentInfoRowArticle.Description, shipmentInfoRowArticle.TotalGrossWeight
                        });
                    }
                }
                else if (shipmentInfoRow is ShipmentInfoDangerousGoodRoad)
                {
                    var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRoad;
                    var description = new StringBuilder(shipmentInfoRowDangerousGood.UnNumber);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.ProperShippingName))
                        description.Append((string.IsNullOrEmpty(shipmentInfoRowDangerousGood.UnNumber) ? string.Empty : " ") +
                                           shipmentInfoRowDangerousGood.ProperShippingName);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                        description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                        description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.TunnelRestrictionCode))
                        description.Append(", " + shipmentInfoRowDangerousGood.TunnelRestrictionCode);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                        description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                        description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                    shippingPaperDataRows.Add(new[]
                    {
                        description.ToString(),
                        shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking,
                        shipmentInfoRowDangerousGood.TransportCategory,
                        Math.Round(shipmentInfoRowDangerousGood.ExemptionQuantity, 3).ToString("0.###", CultureInfo.InvariantCulture)
                    });
                    // When the exemption quantity rule is off, the calculated-quantity column
                    // shows the "not used" text even for transport category 0, because this check
                    // comes first.
                    if (!UseExemptionQuantityRule)
                        shippingPaperDataRows.Last()[TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutDangerousGoodColumn.CalculatedExemptionQuantity] =
                            Resources.ShippingPaperText_NotUsedShortTerm;
                    else if (shipmentInfoRowDangerousGood.TransportCategory == "0") //ADR Transport Category 0: exempted under every circumstance and no need to compare with ExemptionQuantity
                        shippingPaperDataRows.Last()[TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutDangerousGoodColumn.CalculatedExemptionQuantity] =
                            Resources.ShippingPaperText_IsADR;
                }
                else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                {
                    // Additional text fills the first column and leaves the other three empty.
                    var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                    shippingPaperDataRows.Add(new[] {shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty, string.Empty});
                }
                else if (shipmentInfoRow is ShipmentInfoArticle)
                {
                    var shipmentInfoRowArticle = shipmentInfoRow as ShipmentInfoArticle;
                    // Articles show their description and packing, with "n/a" in the transport
                    // category and exemption quantity columns.
                    shippingPaperDataRows.Add(new[]
                    {
                        shipmentInfoRowArticle.Description, shipmentInfoRowArticle.QuantityAndTypeOfPacking, "n/a", "n/a"
                    });
                }
            }
            return shippingPaperDataRows;
        }

        /// <summary>
        /// Builds rail rows; the two General_RIDEIGeneral IDs use six columns and every other ID
        /// uses two. Article rows add nothing in either case.
        /// </summary>
        private List<string[]> GetShippingPaperDataRowsRail(ArticleItem ArticleItem, out int SkipNextArticleItemCounter, bool AppendPackageUnCode, bool AppendArticleReference)
        {
            var shippingPaperDataRows = new List<string[]>();
            foreach (var shipmentInfoRow in
                ArticleItem.GetShipmentInfoRows(TransportMode, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference))
            {
                if (ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.General_RIDEIGeneral || ID == (int)TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.General_RIDEIGeneral_OLD)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodRail)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRail;
                        // A null proper shipping name becomes "", so the description may start
                        // with ", " when labels follow. The UN number isn't part of this
                        // description because it has its own column.
                        var description = new StringBuilder(shipmentInfoRowDangerousGood.ProperShippingName ?? "");
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                            description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                            description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                            description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                        if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                            description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                        // Labels appear twice: appended to the description and again as their own
                        // column.
                        shippingPaperDataRows.Add(new[]
                        {
                            shipmentInfoRowDangerousGood.CountOfPackagings, shipmentInfoRowDangerousGood.Packaging,
                            shipmentInfoRowDangerousGood.UnNumber, description.ToString(),
                            shipmentInfoRowDangerousGood.Labels,
                            shipmentInfoRowDangerousGood.TotalQuantity
                        });
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        // Additional text goes into the description column (index 3) among six
                        // columns.
                        shippingPaperDataRows.Add(new[] { string.Empty, string.Empty, string.Empty, shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty });
                    }
                }
                else if (shipmentInfoRow is ShipmentInfoDangerousGoodRail)
                {
                    var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodRail;
                    // The UN number and proper shipping name are joined first, the hazard number
                    // is then inserted at the front, and the remaining parts follow. Example:
                    // hazard "33", "UN 1234", "NAME", labels "3" give "33, UN 1234 NAME, 3".
                    var description = new StringBuilder(shipmentInfoRowDangerousGood.UnNumber);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.ProperShippingName))
                        description.Append((string.IsNullOrEmpty(shipmentInfoRowDangerousGood.UnNumber) ? string.Empty : " ") +
                                           shipmentInfoRowDangerousGood.ProperShippingName);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.HazardNumber))
                        description.Insert(0, shipmentInfoRowDangerousGood.HazardNumber + ", ");
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Labels))
                        description.Append(", " + shipmentInfoRowDangerousGood.Labels);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                        description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                        description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                        description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                    // Dangerous-good rows here have two columns, while additional text rows below
                    // are given four.
                    shippingPaperDataRows.Add(new[]
                    {
                        description.ToString(), shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking
                    });
                }
                else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                {
                    var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                    shippingPaperDataRows.Add(new[] { shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty, string.Empty });
                }
            }
            return shippingPaperDataRows;
        }

        /// <summary>
        /// Builds sea rows; every sea layout gets the same two columns, quantity and type of
        /// packing first and description second.
        /// </summary>
        private List<string[]> GetShippingPaperDataRowsSea(ArticleItem ArticleItem, out int SkipNextArticleItemCounter, bool AppendPackageUnCode, bool AppendArticleReference)
        {
            var shippingPaperDataRows = new List<string[]>();
            foreach (var shipmentInfoRow in
                ArticleItem.GetShipmentInfoRows(TransportMode, out SkipNextArticleItemCounter, AppendPackageUnCode, AppendArticleReference))
            {
                if (shipmentInfoRow is ShipmentInfoDangerousGoodSea)
                {
                    var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodSea;
                    var description = new StringBuilder();
                    // UN number, proper shipping name and labels are always joined with ", ", even
                    // when one is empty; later parts are added only when non-empty.
                    description.Append(shipmentInfoRowDangerousGood.UnNumber + ", " +
                                       shipmentInfoRowDangerousGood.ProperShippingName + ", " +
                                       shipmentInfoRowDangerousGood.Labels);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                        description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                    // A flashpoint "23" is appended as ", (23 °C c.c.)".
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.Flashpoint))
                        description.Append(", (" + shipmentInfoRowDangerousGood.Flashpoint + " °C c.c.)");
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EnvironmentallyHazardous))
                        description.Append(", " + shipmentInfoRowDangerousGood.EnvironmentallyHazardous);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SegregationGroup))
                        description.Append(", " + shipmentInfoRowDangerousGood.SegregationGroup);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                        description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);
                    // The EmS code comes last on its own line, after any special provisions.
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.EmsCode))
                        description.Append("\r\nEmS-Code: " + shipmentInfoRowDangerousGood.EmsCode);

                    shippingPaperDataRows.Add(new[] { shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking, description.ToString() });
                }
                else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                {
                    var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                    // Additional text goes into the first column.
                    shippingPaperDataRows.Add(new[] { shipmentInfoRowAdditionalText.Text, string.Empty });
                }
            }
            return shippingPaperDataRows;
        }

        /// <summary>
        /// Builds air rows; the General_ICAO layout uses seven separate columns, while every other
        /// ID puts everything into one multi-line column.
        /// </summary>
        private List<string[]> GetShippingPaperDataRowsAir(ArticleItem ArticleItem, out int SkipNextArticleItemCounter, bool AppendPackageUnCode)
        {
            var shippingPaperDataRows = new List<string[]>();
            foreach (var shipmentInfoRow in
                ArticleItem.GetShipmentInfoRows(TransportMode, out SkipNextArticleItemCounter, AppendPackageUnCode, false))
            {
                if (ID == (int) TELTATRA.PELSALIA.Base.Regulations.ShippingPaperLayoutId.General_ICAO)
                {
                    if (shipmentInfoRow is ShipmentInfoDangerousGoodAir)
                    {
                        var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodAir;
                        // Column order: UN number, proper shipping name, labels, packing group,
                        // quantity and type of packing, packing instruction, special provisions.
                        shippingPaperDataRows.Add(new[]
                        {
                            shipmentInfoRowDangerousGood.UnNumber, shipmentInfoRowDangerousGood.ProperShippingName,
                            shipmentInfoRowDangerousGood.Labels, shipmentInfoRowDangerousGood.PackingGroup,
                            shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking,
                            shipmentInfoRowDangerousGood.PackingInstruction, 
                            shipmentInfoRowDangerousGood.SpecialProvisions
                        });
                    }
                    else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                    {
                        var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                        // Additional text goes into the fifth column (index 4), the quantity and
                        // packing column.
                        shippingPaperDataRows.Add(new[] { string.Empty, string.Empty, string.Empty, string.Empty, shipmentInfoRowAdditionalText.Text, string.Empty, string.Empty });
                    }
                }
                else if (shipmentInfoRow is ShipmentInfoDangerousGoodAir)
                {
                    var shipmentInfoRowDangerousGood = shipmentInfoRow as ShipmentInfoDangerousGoodAir;
                    var description = new StringBuilder();
                    // The first line always joins UN number, proper shipping name and labels with
                    // ", "; quantity and type of packing and packing instruction always follow on
                    // their own lines, even when empty.
                    description.Append(shipmentInfoRowDangerousGood.UnNumber + ", " +
                                       shipmentInfoRowDangerousGood.ProperShippingName + ", " +
                                       shipmentInfoRowDangerousGood.Labels);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.PackingGroup))
                        description.Append(", " + shipmentInfoRowDangerousGood.PackingGroup);
                    description.Append("\r\n" +
                                       shipmentInfoRowDangerousGood.QuantityAndTypeOfPacking +
                                       "\r\n" + shipmentInfoRowDangerousGood.PackingInstruction);
                    if (!string.IsNullOrEmpty(shipmentInfoRowDangerousGood.SpecialProvisions))
                        description.Append("\r\n" + shipmentInfoRowDangerousGood.SpecialProvisions);

                    shippingPaperDataRows.Add(new[] { description.ToString() });
                }
                else if (shipmentInfoRow is ShipmentInfoAdditionalText)
                {
                    var shipmentInfoRowAdditionalText = shipmentInfoRow as ShipmentInfoAdditionalText;
                    // Additional text rows have a single column, matching the dangerous-good rows
                    // of this branch.
                    shippingPaperDataRows.Add(new[] { shipmentInfoRowAdditionalText.Text });
                }
            }
            return shippingPaperDataRows;
        }
    }
}
