using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.Data;
using TELTATRA.PELSALIA.Services.PDF;
using HtmlAgilityPack;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Xml;
using Margin = TELTATRA.PELSALIA.Base.Reports.PdfReportCreator.Margin;
using Padding = TELTATRA.PELSALIA.Base.Reports.PdfReportCreator.Padding;

namespace TELTATRA.PELSALIA.Base.Client {
    public abstract class ShippingPaper<T> : EntityObject<T> where T : class {

        #region Constants

        private const double ptToMm = 2.8299999237060547;

        /// <summary>
        /// String constant representing the Linefeed character combination.
        /// </summary>
        protected const string LINEFEED = "\r\n";
        protected const string DOUBLE_LINEFEED = "\r\n\r\n";

        /// <summary>
        /// String constant representing the Watermark text.
        /// </summary>
        private const string WATERMARK_TEXT = "INVALID";

        /// <summary>
        /// String constants representing all the available divisions on the pdf shipping paper document <see cref="PdfCreator"/>.
        /// </summary>
        private const string XML_HEADER = "header";
        private const string XML_FOOTER = "footer";
        private const string XML_CONTENT = "content";
        private const string XML_ITEMS = "items";
        private const string XML_ITEMS_HEADER = "head";
        private const string XML_ITEMS_DATA = "data";
        private const string XML_ITEMS_FOOTER = "foot";
        private const string XML_INFO = "info";

        /// <summary>
        /// String constant representing a text with insertable content.
        /// E.g. "text content #SomeText #MoreText"
        /// </summary>
        private const string XML_TEXT = "text";

        /// <summary>
        /// String constants representing insertable content in its andurable string format.
        /// </summary>
        protected const string TEXT_REFERENCE_MARKER = "#";
        private const string XML_ATTRIBUTE_REPEAT = "repeat";
        private const string XML_ATTRIBUTE_VALUE_FIRSTPAGEONLY = "FirstPageOnly";
        private const string XML_ATTRIBUTE_VALUE_LASTPAGEONLY = "LastPageOnly";
        private const string XML_ATTRIBUTE_VALUE_ALLWAYS = "Allways";
        protected const string DATA_COLUMN_EXPRESSION = "#DataColumn";
        private const string SPECIFIC_ATTRIBUTE_EXPRESSION = "#SpecificAttribute_";
        protected const string TOTAL_NET_EXPLOSIVE_MASS_EXPRESSION = "#TotalNetExplosiveMassExpression";
        protected const string QUANTITY_TOTAL_WEIGHT = "#QuantityTotalWeight_";
        protected const string QUANTITY_TOTAL_VOLUME = "#QuantityTotalVolume_";
        protected const string QUANTITY_TOTAL_TITLE = "#QuantityTotalTitle_";
        protected const string EXEMPTION_QUANTITY_TOTAL_VALUE = "#ExemptionQuantityTotalValue_";
        protected const string EXEMPTION_QUANTITY_TOTAL_VALUE_RAIL = "#ExemptionQuantityTotalValueRail";
        protected const string ADDITIONAL_HANDLING_INFORMATION = "#AdditionalHandlingInformation";

        #endregion 

        #region Fields

        private int? clientId;
        private int? userId;
        private List<ArticleItem> articleItems = new List<ArticleItem>();
        private int nameId;
        private int? descriptionId;
        private int? titleId;
        private string shippingDate = DateTime.Today.ToShortDateString();
        private string reference = string.Empty;
        private string additionalHandlingInformation = string.Empty;
        private string specificAttributes = string.Empty;
        private string[] specificAttributeList = new string[0];
        private bool originalReceivedElectronically;
        private int layoutId;
        private ShippingPaperLayout layout;
        private XmlDocument xmlLayout;
        private PdfCreator pdfCreator;
        private string customLogo = string.Empty;
        private string customLogoText = string.Empty;
        private string shipperText = string.Empty;
        private string consigneeText = string.Empty;
        private bool printUnCode;
        private bool printArticleNumber;
        private bool isRadioactive;
        private string totalNetExplosiveMassText = "0 kg";
        private bool hasWatermark = true;
        private bool isCopy;
        private bool printed;
        private bool locked;

        #endregion

        public ShippingPaper() {
            // Sea papers print the UN code by default; all others do not.
            PrintUnCode = this is ShippingPaperSea;
        }

        #region Data Properties

        /// <summary>
        /// Gets or sets the client ID.
        /// </summary>
        /// <value>The client ID.</value>
        [DoNotCopy]
        public int? ClientId {
            get { return clientId; }
            set {
                if (clientId == value)
                    return;
                clientId = value;
                NotifyPropertyChanged("ClientId");
            }
        }

        /// <summary>
        /// Gets or sets the user ID.
        /// </summary>
        /// <value>The user ID.</value>
        [DoNotCopy]
        public int? UserId {
            get { return userId; }
            set {
                if (userId == value)
                    return;
                userId = value;
                NotifyPropertyChanged("UserId");
            }
        }

        /// <summary>
        /// Gets or sets the article items.
        /// </summary>
        /// <value>The article items.</value>
        [DoNotCopy]
        public virtual List<ArticleItem> ArticleItems {
            get { return articleItems; }
            set {
                if (Equals(articleItems, value))
                    return;
                articleItems = value;
                NotifyPropertyChanged("ArticleItems");
            }
        }

        /// <summary>
        /// Gets or sets the name ID.
        /// </summary>
        /// <value>The name ID.</value>
        public int NameId {
            get { return nameId; }
            set {
                if (nameId == value)
                    return;

                nameId = value;
                NotifyPropertyChanged("NameId");
            }
        }

        /// <summary>
        /// Gets or sets the name.
        /// </summary>
        /// <value>The name.</value>
        public virtual ShippingPaperString Name { get; set; }



        /// <summary>
        /// Gets or sets the description ID.
        /// </summary>
        /// <value>The description ID.</value>
        public int? DescriptionId {
            get { return descriptionId; }
            set {
                if (descriptionId == value)
                    return;

                descriptionId = value;
                NotifyPropertyChanged("DescriptionId");
            }
        }

        /// <summary>
        /// Gets or sets the description.
        /// </summary>
        /// <value>The description.</value>
        public virtual ShippingPaperString Description { get; set; }

        /// <summary>
        /// Gets or sets the title ID.
        /// </summary>
        /// <value>The title ID.</value>
        public int? TitleId {
            get { return titleId; }
            set {
                if (titleId == value)
                    return;

                titleId = value;
                NotifyPropertyChanged("TitleId");
            }
        }

        /// <summary>
        /// Gets or sets the title.
        /// </summary>
        /// <value>The title.</value>
        public virtual ShippingPaperString Title { get; set; }

        /// <summary>
        /// Gets or sets the Shipping Paper creation date.
        /// </summary>
        /// <value>
        /// The creation date.
        /// </value>
        public string ShippingDate {
            get { return shippingDate; }
            set {
                if (string.Equals(shippingDate, value))
                    return;

                shippingDate = value;
                NotifyPropertyChanged("ShippingDate");
            }
        }

        /// <summary>
        /// Gets or sets the reference.
        /// </summary>
        /// <value>The reference.</value>
        public string Reference {
            get { return reference; }
            set {
                if (string.Equals(reference, value))
                    return;

                reference = value;
                NotifyPropertyChanged("Reference");
            }
        }

        /// <summary>
        /// Gets or sets the additional handling information.
        /// </summary>
        /// <value>The additional handling information.</value>
        public string AdditionalHandlingInformation {
            get { return additionalHandlingInformation; }
            set {
                if (string.Equals(additionalHandlingInformation, value))
                    return;

                additionalHandlingInformation = value;
                NotifyPropertyChanged("AdditionalHandlingInformation");

            }
        }

        /// <summary>
        /// Gets or sets the specific attributes.
        /// </summary>
        /// <value>The specific attributes.</value>
        public string SpecificAttributes {
            get { return specificAttributes; }
            set {
                if (string.Equals(specificAttributes, value))
                    return;

                if (value != specificAttributes) {
                    specificAttributes = value;
                    NotifyPropertyChanged("SpecificAttributes");

                    //Notify the specific attribute list change.
                    SpecificAttributeList = value.Split(new[] { ';' });
                }
            }
        }

        /// <summary>
        /// Gets or sets the specific attribute list.
        /// (NotMapped - Does not create a table column).
        /// </summary>
        /// <value>The specific attribute list.</value>
        [NotMapped]
        public string[] SpecificAttributeList {
            get { return specificAttributeList; }
            set {
                if (specificAttributeList == value)
                    return;

                specificAttributeList = value;
                NotifyPropertyChanged("SpecificAttributeList");

            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [original received electronically].
        /// </summary>
        /// <value><c>true</c> if [original received electronically]; otherwise, <c>false</c>.</value>
        public bool OriginalReceivedElectronically {
            get { return originalReceivedElectronically; }
            set {
                if (originalReceivedElectronically == value)
                    return;

                originalReceivedElectronically = value;
                NotifyPropertyChanged("OriginalReceivedElectronically");

            }
        }

        /// <summary>
        /// Gets or sets the layout ID.
        /// </summary>
        /// <value>The layout ID.</value>
        public int LayoutId {
            get { return layoutId; }
            set {
                if (layoutId == value)
                    return;

                layoutId = value;
                NotifyPropertyChanged("LayoutId");

                //Update the loaded layout instance
                layout = EntityObject<ShippingPaperLayout>.Get(value);
            }
        }

        /// <summary>
        /// Gets or sets the layout.
        /// </summary>
        /// <value>The layout.</value>
        [NotMapped]
        [DoNotCopy]
        public ShippingPaperLayout Layout {
            get { return layout; }
            set {
                if (layout == value)
                    return;

                layout = value;
                NotifyPropertyChanged("Layout");

                // The title is reset to the new layout's default only when the ID really changes.
                // Title must not be null then, and the layout value must not be null either.
                if (layoutId != value.ID) {
                    layoutId = value.ID;

                    //Update the title with new language string.
                    Title.SetAll(Layout.DefaultTitle);
                }
            }
        }

        /// <summary>
        /// Gets or sets the custom logo file name.
        /// </summary>
        /// <value>The custom logo.</value>
        [NotMapped]
        public string CustomLogo {
            get { return customLogo; }
            set {
                if (string.Equals(customLogo, value))
                    return;

                customLogo = value;
                NotifyPropertyChanged("CustomLogo");

            }
        }

        /// <summary>
        /// Gets or sets the logo text below the customLogo.
        /// </summary>
        /// <value>The logo text.</value>
        [NotMapped]
        public string CustomLogoText {
            get { return customLogoText; }
            set {
                if (string.Equals(customLogoText, value))
                    return;

                customLogoText = value;
                NotifyPropertyChanged("CustomLogoText");
            }
        }


        public string ShipperText {
            get { return shipperText; }
            set {
                if (string.Equals(shipperText, value))
                    return;

                shipperText = value;
                NotifyPropertyChanged("ShipperText");
            }
        }

        public string ConsigneeText {
            get { return consigneeText; }
            set {
                if (string.Equals(consigneeText, value))
                    return;

                consigneeText = value;
                NotifyPropertyChanged("ConsigneeText");

            }
        }

        public bool PrintUnCode {
            get { return printUnCode; }
            set {
                if (printUnCode == value)
                    return;

                printUnCode = value;
                NotifyPropertyChanged("PrintUnCode");
            }
        }

        public bool PrintArticleNumber {
            get { return printArticleNumber; }
            set {
                if (printArticleNumber == value)
                    return;

                printArticleNumber = value;
                NotifyPropertyChanged("PrintArticleNumber");
            }
        }

        public bool IsRadioactive {
            get { return isRadioactive; }
            set {
                if (isRadioactive == value)
                    return;

                isRadioactive = value;
                NotifyPropertyChanged("IsRadioactive");
            }
        }

        public string TotalNetExplosiveMassText {
            get { return totalNetExplosiveMassText; }
            set {
                if (string.Equals(totalNetExplosiveMassText, value))
                    return;

                totalNetExplosiveMassText = value;
                NotifyPropertyChanged("TotalNetExplosiveMass");
                NotifyPropertyChanged("TotalNetExplosiveMassText");
            }
        }

        [NotMapped]
        public Quantity TotalNetExplosiveMass {
            // The mass is stored as text and parsed on every read. Both property names are raised
            // so bindings on either update.
            get { return Quantity.FromString(TotalNetExplosiveMassText); }
            set {
                if (TotalNetExplosiveMass == value)
                    return;

                TotalNetExplosiveMassText = value.ToString();
                NotifyPropertyChanged("TotalNetExplosiveMass");
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [the Shipping Paper document has a watermark].
        /// </summary>
        /// <value><c>true</c> if [has watermark]; otherwise, <c>false</c>.</value>
        [NotMapped]
        public bool HasWatermark {
            get { return hasWatermark; }
            set {
                if (hasWatermark == value)
                    return;

                hasWatermark = value;
                NotifyPropertyChanged("HasWatermark");

            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [the Shipping Paper document is a copy].
        /// </summary>
        /// <value><c>true</c> if [the Shipping Paper document is a copy]; otherwise, <c>false</c>.</value>
        public bool IsCopy {
            get { return isCopy; }
            set {
                if (isCopy == value)
                    return;

                isCopy = value;
                NotifyPropertyChanged("IsCopy");

            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether this instance's Shipping Paper document is printed.
        /// </summary>
        /// <value>
        ///   <c>true</c> if printed; otherwise, <c>false</c>.
        /// </value>
        public bool Printed {
            get { return printed; }
            set {
                if (printed == value)
                    return;

                printed = value;
                NotifyPropertyChanged("Printed");

            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether this instance is locked.
        /// </summary>
        /// <value><c>true</c> if locked; otherwise, <c>false</c>.</value>
        public bool Locked {
            get { return locked; }
            set {
                if (locked == value)
                    return;

                locked = value;
                NotifyPropertyChanged("Locked");

            }
        }

        #endregion

        protected abstract string ReplaceStaticInfoTextReferences(string Text);

        #region Methods

        /// <summary>
        /// Items are deep copied without the load-together check, because the source paper already
        /// holds them.
        /// </summary>
        public IShippingPaper Copy() {
            IShippingPaper copy = FlatCopy();

            //Add the article items
            foreach (var articleItem in ArticleItems)
                copy.AddArticleItem(articleItem.Copy(), false);

            return copy;
        }

        /// <summary>
        /// ClientId and UserId are set by hand since they are marked DoNotCopy. Article items are
        /// not copied here.
        /// </summary>
        public IShippingPaper FlatCopy() {
            var copy = base.Copy() as ShippingPaper<T>;
            copy.ClientId = this.ClientId;
            copy.UserId = this.UserId;
            // base.Copy takes the stored totals along; they start again from the still empty item list.
            copy.OnAfterArticleItemsChanged();
            return copy as IShippingPaper;
        }

        public void SetShipperConsigneeViceVersa() {
            var tempShipperText = ShipperText;
            ShipperText = ConsigneeText;
            ConsigneeText = tempShipperText;
        }

        /// <summary>
        /// Any type that is not road, rail or sea counts as Air.
        /// </summary>
        public TransportMode GetTransportMode() {
            if (this is ShippingPaperRoad)
                return TransportMode.Road;
            if (this is ShippingPaperRail)
                return TransportMode.Rail;
            if (this is ShippingPaperSea)
                return TransportMode.Sea;
            else
                return TransportMode.Air;
        }


        /// <summary>
        /// Saves the Shipping Paper document as a pdf.
        /// </summary>
        /// <param name="FileName">Name of the file.</param>
        /// <returns>The relative filepath of the created pdf document.</returns>
        public string SaveAsPdf(string FileName, bool Append = false) {

            FileName = GetFinalFileName(FileName);

            //Create a XmlDocument object representing the pdf document template.
            SetXmlLayout();

            int shippingPaperItemIndex = 0;
            bool isLastPage = false;

            try {

                if (File.Exists(FileName) & Append)
                    pdfCreator.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(FileName, PdfDocumentOpenMode.Modify);

                // Only pages added after this count get page numbers and marks, which keeps an
                // appended file's earlier pages untouched.
                int PageIndex = pdfCreator.PdfDocument.PageCount;

                //Create and add pdf pages.
                while (CreateNewPdfPage(ref shippingPaperItemIndex, ref isLastPage)) { }


                DrawDynamicPageInformation(pdfCreator.PdfDocument, PageIndex);

                //First create a ShippingPaperRoad
                ShippingPaperRoad shippingPaperRoad = null;
                if (this is ShippingPaperSea && (this as ShippingPaperSea).IncludeRoadShipment ||
                    this is ShippingPaperAir && (this as ShippingPaperAir).IncludeRoadShipment) {
                    shippingPaperRoad = ShippingPaperRoad.GetNew();
                    shippingPaperRoad.Name.CurrentCulture = this.Name.CurrentCulture + " [Road]";
                    shippingPaperRoad.CustomLogo = this.CustomLogo;
                    shippingPaperRoad.CustomLogoText = this.CustomLogoText;
                    shippingPaperRoad.ShipperText = this.ShipperText;
                    shippingPaperRoad.ConsigneeText = this.ConsigneeText;
                    shippingPaperRoad.ShippingDate = this.ShippingDate;
                    shippingPaperRoad.Reference = this.Reference;
                    shippingPaperRoad.AdditionalHandlingInformation = this.AdditionalHandlingInformation;
                    shippingPaperRoad.HasWatermark = this.HasWatermark;
                    foreach (var ai in this.ArticleItems) {
                        shippingPaperRoad.AddArticleItem(ai.Copy(), false);
                    }

                    // For a multimodal paper, the handling text gets the road tunnel restriction
                    // code, and the sheet is rendered a second time as a copy into the same
                    // document. The text change stays on this instance after saving.
                    if (this is ShippingPaperSea && (this as ShippingPaperSea).IsMultimodalShippingPaper || this is ShippingPaperAir && (this as ShippingPaperAir).IsMultimodalShippingPaper) {
                        AdditionalHandlingInformation = AdditionalHandlingInformation + (!string.IsNullOrEmpty(AdditionalHandlingInformation) ? Environment.NewLine : string.Empty) + Resources.ShippingPaperText_MultimodalShipment + " // " + Resources.ShippingPaperText_MostRestrictiveTunnelRestrictionCode + " " + DangerousGoodRoad.TunnelRestrictionCodes[shippingPaperRoad.MostRestrictiveTunnelRestrictionCodeIndex];

                        this.IsCopy = true;

                        // The template must be rebuilt because the previous pass already replaced
                        // its text references. IsCopy is set first so that SetPdfCreator keeps the
                        // current document.
                        SetXmlLayout();

                        //Create a new pdf page.
                        shippingPaperItemIndex = 0;
                        isLastPage = false;
                        PageIndex = pdfCreator.PdfDocument.PageCount;
                        while (CreateNewPdfPage(ref shippingPaperItemIndex, ref isLastPage)) { }

                        DrawDynamicPageInformation(pdfCreator.PdfDocument, PageIndex);

                        this.IsCopy = false;
                    }
                    else {
                        //Insert ShippingPaperRoad into document
                        pdfCreator.PdfDocument.Pages.InsertRange(pdfCreator.PdfDocument.PageCount, PdfReader.Open(shippingPaperRoad.GetPdfAsStream(), PdfDocumentOpenMode.Import));
                    }

                    if (this is ShippingPaperSea)
                        (this as ShippingPaperSea).ShippingPaperRoad = shippingPaperRoad;
                    else
                        (this as ShippingPaperAir).ShippingPaperRoad = shippingPaperRoad;
                }

                // The written instructions are optional. Any failure while loading them is
                // ignored, and the paper is still saved without them.
                if ((this as ShippingPaperRoad)?.AppendInstructionInWriting ?? false) {
                    try {
                        //Insert InstructionInWritingRoad into document
                        pdfCreator.PdfDocument.Pages.InsertRange(pdfCreator.PdfDocument.PageCount, PdfReader.Open(InstructionInWritingRoad.Get((this as ShippingPaperRoad).InstructionInWritingTwoLetterLanguageCode).GetStream(), PdfDocumentOpenMode.Import));
                    }
                    catch { }
                }


                //Save document
                pdfCreator.PdfDocument.Save(FileName);

            }
            catch (Exception ex) {
                // A failure is only reported in a message box, and the file name is still returned
                // whether or not the file was written.
                System.Windows.Forms.MessageBox.Show("Error while creating PDF!\r\nDetailed message: " + ex.Message + "\r\nStack trace: " + ex.StackTrace);
            }
            return FileName;
        }

        public Stream GetPdfAsStream() {
            //Create a XmlDocument object representing the pdf document template.
            SetXmlLayout();

            int shippingPaperItemIndex = 0;
            bool isLastPage = false;

            //Create and add pdf pages.
            while (CreateNewPdfPage(ref shippingPaperItemIndex, ref isLastPage)) { }

            DrawDynamicPageInformation(pdfCreator.PdfDocument);

            return pdfCreator.GetPdfAsStream();
        }

        private string GetFinalFileName(string FileName) {
            int counter = 1;
            string tempFileName = FileName;

            // A locked name gets "-1", "-2" and so on inserted before the last '.' of the original
            // name: "paper.pdf" becomes "paper-1.pdf", then "paper-2.pdf". The name must contain a
            // '.' for the insertion to work.
            while (FileHandler.IsFileLocked(tempFileName)) {
                tempFileName = FileName.Insert(FileName.LastIndexOf('.'), $"-{counter++}");
            }

            return tempFileName;
        }

        /// <summary>
        /// Creates a new Shipping Paper pdf page.
        /// </summary>
        /// <param name="ShippingPaperItemIndex">Index of the next Shipping Paper item to draw.</param>
        /// <param name="IsLastPage">Indicates whether the last page has been reached.</param>
        /// <returns><c>true</c> if another page is needed; otherwise, <c>false</c>.</returns>
        private bool CreateNewPdfPage(ref int ShippingPaperItemIndex, ref bool IsLastPage) {
            //Get page node from xml
            XmlNode pageNode = xmlLayout.DocumentElement.SelectSingleNode("page");

            //Create pdf page with page layout from xml.
            PdfPage page = null;

            page = pdfCreator.AddPage(Layout.PdfTemplate, Layout.GetPageSize(), Layout.GetPageOrientation());

            //--------------------------
            //Draw Content
            //--------------------------

            //Create XGraphics object from a PdfPage.
            XGraphics gfx = XGraphics.FromPdfPage(page);

            //Set the page content position and size.
            Padding pagePadding = ShippingPaperLayout.GetPadding(pageNode);
            XPoint pagePos = new XPoint(pagePadding.Left, pagePadding.Top);
            // Page sizes are in points; layout values are in mm. Example: 595 pt / 2.83 ≈ 210.2
            // mm, minus left and right padding.
            XSize pageSize = new XSize((page.Width / ptToMm) - pagePos.X - pagePadding.Right, (page.Height / ptToMm) - pagePos.Y - pagePadding.Bottom);

            if (pageNode.Attributes["shadedframes"] != null) {
                PdfCreator.DrawShadedFrames(gfx, ShippingPaperLayout.GetBrush(pageNode.Attributes["shadedframes"].Value));
            }

            //Find all the content divisions in the pdf page template
            for (int i = 0; i < pageNode.ChildNodes.Count; i++) {
                XmlNode node = pageNode.ChildNodes[i];

                bool draw;
                Margin margin;
                double eleHeight;

                switch (node.Name) {
                    case XML_HEADER:
                    case XML_FOOTER:
                        draw = false;
                        margin = ShippingPaperLayout.GetMargin(node);
                        eleHeight = ShippingPaperLayout.GetHeight(node);

                        // When a header or footer of non-zero height does not fit in the remaining
                        // height, the page is left as is and true asks for another page.
                        if (eleHeight > 0)
                            if (!HasElementEnoughSpace(pageSize.Height, eleHeight + margin.Top + margin.Bottom)) {
                                gfx.Dispose();
                                return true;
                            }

                        var nodePos = new XPoint(pagePos.X + margin.Left,
                                                 pagePos.Y + margin.Top);
                        var nodeSize = new XSize(pageSize.Width - margin.Right,
                                                 ShippingPaperLayout.GetHeight(node));

                        // FirstPageOnly draws only while the page just added is the document's
                        // only page. LastPageOnly relies on IsLastPage, which the content case
                        // sets. So a last-page footer must follow the content node in the
                        // template.
                        if (node.Attributes[XML_ATTRIBUTE_REPEAT].Value.Equals(XML_ATTRIBUTE_VALUE_FIRSTPAGEONLY) && page.Owner.PageCount == 1) {
                            //Create division content.
                            DrawElements(node, gfx, nodePos, nodeSize);
                            draw = true;
                        }
                        else if (node.Attributes[XML_ATTRIBUTE_REPEAT].Value.Equals(XML_ATTRIBUTE_VALUE_LASTPAGEONLY) & IsLastPage) {
                            //Create division content.
                            DrawElements(node, gfx, nodePos, nodeSize);
                            draw = true;
                        }
                        else if (node.Attributes[XML_ATTRIBUTE_REPEAT].Value.Equals(XML_ATTRIBUTE_VALUE_ALLWAYS)) {
                            DrawElements(node, gfx, nodePos, nodeSize);
                            draw = true;
                        }

                        if (draw) {
                            if (i < pageNode.ChildNodes.Count - 1) {

                                // An info division is not handled in this switch: the default case
                                // throws for it. Each info node must therefore come right after a
                                // header or footer that is drawn. Drawing stops there, and info is
                                // filled in later by DrawDynamicPageInformation.
                                if (pageNode.ChildNodes[i + 1].Name.Equals(XML_INFO)) {
                                    gfx.Dispose();
                                    return false;
                                }
                                else {
                                    pagePos.Y += nodeSize.Height + margin.Top + margin.Bottom;
                                    pageSize.Height -= nodeSize.Height + margin.Top + margin.Bottom;
                                }
                            }
                        }
                        break;

                    case XML_CONTENT:
                        //The items head?
                        var contentItems = node.SelectSingleNode(XML_ITEMS);
                        if (contentItems != null) {
                            var conetentItemHead = contentItems.SelectSingleNode(XML_ITEMS_HEADER);
                            var conetentItemHeaderSize = new XSize(pageSize.Width, 0);
                            var contentItemData = contentItems.SelectNodes(XML_ITEMS_DATA);
                            var conetentItemDataSize = new XSize(pageSize.Width, 0);

                            // The items head is drawn only while rows remain. A page created just
                            // for trailing footers carries no empty table head.
                            if (conetentItemHead != null && ShippingPaperItemIndex < contentItemData.Count) {
                                Margin itemMargin = ShippingPaperLayout.GetMargin(conetentItemHead);
                                pagePos.Y = pagePos.Y + itemMargin.Top;
                                pagePos.X = pagePos.X + itemMargin.Left;

                                conetentItemHeaderSize = ShippingPaperLayout.GetSize(pageSize, conetentItemHead);

                                DrawElements(conetentItemHead, gfx, pagePos, conetentItemHeaderSize);
                                pagePos.Y = pagePos.Y + conetentItemHeaderSize.Height + itemMargin.Bottom;
                                pageSize.Height -= conetentItemHeaderSize.Height + itemMargin.Bottom;
                            }

                            //Write the item data.
                            if (contentItemData.Count > 0) {
                                int firstItemIndexOnPage = ShippingPaperItemIndex;
                                while (ShippingPaperItemIndex < contentItemData.Count) {
                                    Margin itemMargin = ShippingPaperLayout.GetMargin(contentItemData[ShippingPaperItemIndex]);

                                    //Don't use the marigns Top attribute for all items except the first item on the page.
                                    if (ShippingPaperItemIndex > 0)
                                        itemMargin.Top = 0;

                                    pagePos.Y = pagePos.Y + itemMargin.Top;
                                    pagePos.X = pagePos.X + itemMargin.Left;

                                    XmlNode item = contentItemData[ShippingPaperItemIndex];
                                    conetentItemDataSize.Height = GetMinDataRowHeight(ref item, gfx, pageSize);

                                    if (HasElementEnoughSpace(pageSize.Height, conetentItemDataSize.Height)) {
                                        DrawElements(item, gfx, pagePos, conetentItemDataSize);
                                        pagePos.Y = pagePos.Y + conetentItemDataSize.Height;
                                        pageSize.Height -= conetentItemDataSize.Height;
                                    }
                                    else {
                                        //There is not enough space remaining.
                                        gfx.Dispose();

                                        // Returning true starts a new page at this same index,
                                        // since the index only advances after a row is drawn. When
                                        // the first row on a page does not fit, false is returned
                                        // and no further page is made.
                                        if (ShippingPaperItemIndex > firstItemIndexOnPage)
                                            return true;
                                        else
                                            return false;
                                    }

                                    double marginBottom = itemMargin.Bottom;
                                    // The bottom margin is added only after the last row. The
                                    // remaining height is clamped at 0 so it never goes negative.
                                    if (ShippingPaperItemIndex < contentItemData.Count - 1)
                                        marginBottom = 0;

                                    pagePos.Y = pagePos.Y + marginBottom;
                                    if (pageSize.Height >= marginBottom)
                                        pageSize.Height -= marginBottom;
                                    else
                                        pageSize.Height = 0;

                                    ShippingPaperItemIndex++;
                                }
                            }

                            //The items foot?
                            var conetentItemFooter = contentItems.SelectSingleNode(XML_ITEMS_FOOTER);
                            var conetentItemFooterSize = new XSize(pageSize.Width, 0);
                            // The items foot is drawn only on the pass where the last row is
                            // placed, before IsLastPage is set below. If it does not fit, true
                            // moves it to a new page.
                            if (conetentItemFooter != null && !IsLastPage) {
                                Margin itemMargin = ShippingPaperLayout.GetMargin(conetentItemFooter);
                                pagePos.Y = pagePos.Y + itemMargin.Top;
                                pagePos.X = pagePos.X + itemMargin.Left;

                                conetentItemFooterSize = ShippingPaperLayout.GetSize(pageSize, conetentItemFooter);

                                if (!HasElementEnoughSpace(pageSize.Height, conetentItemFooterSize.Height + itemMargin.Bottom)) {
                                    gfx.Dispose();
                                    return true;
                                }

                                DrawElements(conetentItemFooter, gfx, pagePos, conetentItemFooterSize);
                                pagePos.Y = pagePos.Y + conetentItemFooterSize.Height + itemMargin.Bottom;
                                pageSize.Height -= conetentItemFooterSize.Height + itemMargin.Bottom;
                            }
                        }

                        // Once the content node is done, the page counts as last, so later
                        // LastPageOnly divisions on this page are drawn.
                        IsLastPage = true;

                        break;

                    default:
                        throw new Exception($"Invalid divsion '{node.Name}' in layout found!");
                }
            }

            gfx.Dispose();

            return false;
        }


        /// <summary>
        /// Dynamically draws all the pdf pages information's since the static parts has been loaded already.
        /// </summary>
        /// <param name="pdfDocument"></param>
        private void DrawDynamicPageInformation(PdfDocument pdfDocument, int startIndex = 0) {
            //Get page node from xml
            XmlNode pageNode = xmlLayout.DocumentElement.SelectSingleNode("page");

            //Find all the information divisions in the pdf page template
            foreach (XmlNode node in pageNode.SelectNodes(XML_INFO)) {
                // Page numbering starts at startIndex, so pages already in the document are not
                // numbered, watermarked or marked as copies again. Example: with startIndex 3 and
                // 5 pages, pages 4 and 5 show 1 of 2 and 2 of 2.
                int i = startIndex;
                // A LastPageOnly info division is drawn only on the final page of the whole
                // document.
                if (node.Attributes[XML_ATTRIBUTE_REPEAT].Value.Equals(XML_ATTRIBUTE_VALUE_LASTPAGEONLY))
                    i = pdfDocument.Pages.Count - 1;

                for (; i < pdfDocument.Pages.Count; i++) {
                    //Get the page where the information should be inserted
                    PdfPage page = pdfDocument.Pages[i];

                    //Create XGraphics object from a PdfPage.
                    XGraphics gfx = XGraphics.FromPdfPage(page);


                    //Set the page content position and size.
                    Padding pagePadding = ShippingPaperLayout.GetPadding(pageNode);
                    XPoint pagePos = new XPoint(pagePadding.Left, pagePadding.Top);
                    XSize pageSize = new XSize((page.Width / ptToMm) - pagePos.X - pagePadding.Right, (page.Height / ptToMm) - pagePos.Y - pagePadding.Bottom);

                    //Create page item content.
                    XmlNode node1 = node.Clone();
                    DrawElements(node1, gfx, pagePos, pageSize, i - startIndex + 1, pdfDocument.Pages.Count - startIndex);

                    if (HasWatermark)
                        PdfCreator.DrawWatermark(gfx, page, WATERMARK_TEXT, false);

                    if (IsCopy)
                        PdfCreator.DrawCopy(gfx, page);

                    gfx.Dispose();

                }
            }
        }

        /// <summary>
        /// Determins whether a pdf page division has "HasElementEnoughSpace".
        /// </summary>
        /// <param name="MaximumSpace">The remaining space.</param>
        /// <param name="Value">The value.</param>
        /// <returns><c>true</c> if element has enaugh space; otherwise, <c>false</c>.</returns>
        private bool HasElementEnoughSpace(double MaximumSpace, double Value) {
            // A value exactly equal to the remaining space still fits.
            return (Value <= MaximumSpace);
        }

        /// <summary>
        /// Gets the height of the largest data row, this to be able to display the lines in the right possition.
        /// </summary>
        /// <returns>The minmimum height of the article item including lines.</returns>
        private double GetMinDataRowHeight(ref XmlNode DataNode, XGraphics Graphics, XSize MaxRowSize) {
            double minDataRowHeight = 0;

            //If the cell contains a space, it could not be able to calculate the readed cell height correctly!
            var exp = new System.Text.RegularExpressions.Regex(@"[ \t),-]");

            foreach (XmlNode cell in DataNode) {
                if (!string.IsNullOrEmpty(cell.SelectSingleNode(XML_TEXT)?.InnerText ?? cell.InnerText)) {
                    // Both real CRLF and the literal backslash-r-backslash-n text in templates act
                    // as line breaks. They are reduced to '|' and split on it.
                    var text = (cell.SelectSingleNode(XML_TEXT)?.InnerText ?? cell.InnerText)
                        .Replace(LINEFEED, "|").Replace("\\r\\n", "|")
                        //The text parser can't found '0xA0' space in a data cell, 
                        //therfore we need to replace it with '_'.
                        .Replace('\u00A0', '_');
                    
                    Padding cellPadding = ShippingPaperLayout.GetPadding(cell);
                    XSize cellSize = ShippingPaperLayout.GetSize(MaxRowSize, cell);
                    cellSize.Height = 0;

                    //The maximum width of the cell considering the inner padding.
                    var maxCellWidth = cellSize.Width - cellPadding.Left - cellPadding.Right;

                    //Get the font with the cell's attributes.
                    string[] attributes = (cell.SelectSingleNode(XML_TEXT)?.Attributes["font"].Value ?? cell.Attributes["font"]?.Value)?.Split(new[] { ';' });
                    XFont cellFont = ShippingPaperLayout.GetFont(attributes);

                    //Calculate the height of the item
                    double cellHeight = 0;

                    var splitLines = text.Split('|').ToList();

                    for (int s1 = 0; s1 < splitLines.Count; s1++) {

                        //Determine if word wrapping should break into the lines.
                        if (splitLines[s1].Split(' ').Where(line =>
                                Graphics.MeasureString(line, cellFont).Width / ptToMm > maxCellWidth).ToList().Count > 0) {

                            //Split text into lines with existing white spaces.
                            MatchCollection matchCollection = exp.Matches(splitLines[s1]);
                            int beginIndex = 0;
                            int insertedWhiteSpaces = 0;
                            for (int i = 1; i < matchCollection.Count; i++) {
                                var size = Graphics.MeasureString(splitLines[s1].Substring(beginIndex, matchCollection[i].Index - beginIndex), cellFont);
                                if (size.Width / ptToMm > maxCellWidth) {
                                    //only breakout into new line if it is a whitespace
                                    if (matchCollection[i - 1].Value != " ") {
                                        //insert a new whitespace character instead 
                                        var oldsplit = splitLines[s1];
                                        // A space is inserted just after a non-space break
                                        // character such as '-' or ')', so the formatter can wrap
                                        // there. The ++ counter adds one per space already
                                        // inserted, because match indices refer to the line before
                                        // any insertion.
                                        splitLines[s1] = splitLines[s1].Insert(matchCollection[i - 1].Index + ++insertedWhiteSpaces, " ");

                                        //Update the text in the xml data node.
                                        if (cell.SelectSingleNode(XML_TEXT) != null)
                                            cell.SelectSingleNode(XML_TEXT).InnerText = cell.SelectSingleNode(XML_TEXT).InnerText.Replace(oldsplit, splitLines[s1]);
                                        else
                                            cell.InnerText = cell.InnerText.Replace(oldsplit, splitLines[s1]);

                                        beginIndex = matchCollection[i - 1].Index + 1;
                                    }
                                    else {
                                        beginIndex = matchCollection[i - 1].Index + 1;
                                    }
                                }
                                
                            }


                        }

                        //The measured height of the given string.
                        XSize measuredHeight = Graphics.MeasureString(splitLines[s1], cellFont);

                        // Line height comes from the font in points and is turned into mm. A line
                        // still wider than the cell counts as ceil(0.5 + width / cellWidth) lines.
                        // Example: a 95 mm line in a 40 mm cell gives ceil(2.875) = 3 line
                        // heights.
                        var lineheight = cellFont.GetHeight() / ptToMm;
                        var length = measuredHeight.Width / ptToMm;

                        if (length > maxCellWidth)
                            lineheight = Math.Ceiling(0.5 + length / maxCellWidth) * lineheight;

                        cellHeight = cellHeight + lineheight;



                    }

                    //Get the height of the item considering the inner padding.
                    var totalCellHeight = cellHeight + cellPadding.Top + cellPadding.Bottom;
                    // The row height is the tallest cell plus that cell's top and bottom padding.
                    // Empty cells do not count, and a row whose cells are all empty returns 0.
                    if (totalCellHeight > minDataRowHeight)
                        minDataRowHeight = totalCellHeight;
                }
            } //foreach


            return minDataRowHeight;
        }

        /// <summary>
        /// Fills a division pdf pagecontent with content from its nodes.
        /// Nested elements calls this method recursively to add themself on the division pdf page.
        /// </summary>
        /// <param name="Division">The node represents a division with attributes that specifies page item type aswel as its paging position and size.</param>
        /// <param name="Graphics">XGraphics renders to PDF/A or PDF document.</param>
        /// <param name="DivisonPosition">The divison position.</param>
        /// <param name="DivisionSize">Size of the divison.</param>
        /// <param name="Page">The Counter that indicates for which page the sub elements will be attached.</param>
        /// <param name="Pages">The total amount of pages.</param>
        private void DrawElements(XmlNode Division, XGraphics Graphics, XPoint DivisonPosition, XSize DivisionSize, int Page = 0, int Pages = 0) {

            //The helper object that makes it easier to work with formatted text and XGraphics object
            var tf = new XTextFormatter(Graphics);

            Margin margin = ShippingPaperLayout.GetMargin(Division);
            Padding padding = ShippingPaperLayout.GetPadding(Division);
            Border border = ShippingPaperLayout.GetBorder(Division);

            //Set the parent position
            XPoint divPos = new XPoint(DivisonPosition.X + margin.Left, DivisonPosition.Y + margin.Top);
            XSize divSize = new XSize(DivisionSize.Width - padding.Left - padding.Right, DivisionSize.Height - padding.Top - padding.Bottom);

            //Find all the child nodes and fill them with its elements.
            foreach (XmlNode node in Division) {
                bool draw = true;
                XPoint nodePos = ShippingPaperLayout.GetPosition(node);
                nodePos.Offset(divPos.X + padding.Right, divPos.Y + padding.Top);

                XSize nodeSize = ShippingPaperLayout.GetSize(divSize, node);
                XSolidBrush nodeBrush = ShippingPaperLayout.GetBrush(node.Attributes["brush"]?.Value ?? "");
                XPen nodePen = new XPen(XColor.FromName("Transparent"));
                if (node.Attributes["pen"] != null)
                    nodePen = ShippingPaperLayout.GetPen(node.Attributes["pen"].Value.Split(new[] { ';' }));

                //brush="Bold;Black" behind pa-text
                if ((node.Attributes["id"]?.Value ?? "") == "pa-box" || (node.Attributes["id"]?.Value ?? "") == "cao-box") {
                    bool pa = (this as ShippingPaperAir)?.IsCargoAricraftOnly ?? false;

                    if (node.Attributes["id"].Value == "pa-box" && pa)
                        nodeBrush = new XSolidBrush(XColors.Black);
                    else if (node.Attributes["id"].Value == "cao-box" && !pa)
                        nodeBrush = new XSolidBrush(XColors.Black);
                    else
                        draw = false;
                }

                // Only one of nra-box and ra-box is filled, chosen by IsRadioactive; the other is
                // skipped the same way.
                if ((node.Attributes["id"]?.Value ?? "") == "nra-box" || (node.Attributes["id"]?.Value ?? "") == "ra-box") {
                    if (node.Attributes["id"].Value == "nra-box" && IsRadioactive)
                        nodeBrush = new XSolidBrush(XColors.Black);
                    else if (node.Attributes["id"].Value == "ra-box" && !IsRadioactive)
                        nodeBrush = new XSolidBrush(XColors.Black);
                    else
                        draw = false;
                }

                if (draw) {                    

                    //Leave room beside the additional handling information if the original was received electronically.
                    if ((node.Attributes["id"]?.Value ?? "") == "ahi-text" && OriginalReceivedElectronically)
                        nodeSize.Width -= 25;


                    //Draw according to the node's type
                    switch (node.Name) {

                        case "line":
                            //Draw a line using divison position and size and the node size value.
                            XPoint start = new XPoint(nodePos.X * ptToMm, nodePos.Y * ptToMm);
                            XPoint end = new XPoint((nodePos.X + nodeSize.Width) * ptToMm, (nodePos.Y + nodeSize.Height) * ptToMm);
                            Graphics.DrawLine(nodePen, start, end);
                            break;

                        case "box":

                            //Draw a retangle using divison position and size and the node size value.
                            XRect middleBox = new XRect(nodePos.X * ptToMm, nodePos.Y * ptToMm, nodeSize.Width * ptToMm, nodeSize.Height * ptToMm);
                            Graphics.DrawRectangle(nodePen, nodeBrush, middleBox);
                            
                            break;

                        case XML_TEXT:
                            XStringFormat stringFormat = XStringFormats.TopLeft;

                            //Write a text using the string with using the nodes font attribute  and text includeing the nodes text and node inner text values.
                            XFont textFont = ShippingPaperLayout.GetFont(node.Attributes["font"].Value.Split(new[] { ';' }));

                            //Reduce the font only if the node allows zooming.
                            if (ShippingPaperLayout.CanZoom(node)) {
                                var l = node.InnerText.Replace(LINEFEED, "|").Replace("\\r\\n", "|").Split('|').Length;
                                //Reduce the font size untill it fits into the cell.
                                while (Graphics.MeasureString(node.InnerText, textFont).Height / ptToMm * l > nodeSize.Height && textFont.Size > 6) {
                                    textFont = new XFont(textFont.FontFamily.Name, textFont.Size - 0.5, textFont.Style, textFont.PdfOptions);
                                }
                            }

                            XRect partBox = new XRect(nodePos.X * ptToMm, nodePos.Y * ptToMm, nodeSize.Width * ptToMm, nodeSize.Height * ptToMm);

                            // Page numbers are only filled during the dynamic pass, where Page and
                            // Pages are above 0. In the static pass the markers stay in the text.
                            if (Page > 0)
                                node.InnerText = node.InnerText.Replace("#Page", Page.ToString());
                            if (Pages > 0)
                                node.InnerText = node.InnerText.Replace("#TotalPages", Pages.ToString());


                            //Draw the text in the pdf graphics object.
                            tf.DrawString(node.InnerText.Replace("\\r\\n", LINEFEED), textFont, nodeBrush, partBox, stringFormat);

                            break;

                        case "pos":
                        case "col":

                            //Draw a retangle using divison position and size and the node size value.
                            XRect box = new XRect(nodePos.X * ptToMm, nodePos.Y * ptToMm, nodeSize.Width * ptToMm, nodeSize.Height * ptToMm);

                            //Create the cells border style for the current cell.                    
                            PdfCreator.CellRect(Graphics, box, nodePen, border);

                            //Draw the header cell text
                            var textStringFormat = XStringFormats.TopLeft;

                            //Get the nodes font attribute value.
                            Padding textPadding = ShippingPaperLayout.GetPadding(node);
                            var textNodeFont = ShippingPaperLayout.GetFont(node.Attributes["font"].Value.Split(new[] { ';' }));

                            XRect textBox = new XRect((nodePos.X + textPadding.Left) * ptToMm, (nodePos.Y + textPadding.Top) * ptToMm, (nodeSize.Width - textPadding.Left - textPadding.Right) * ptToMm, Math.Ceiling(nodeSize.Height - textPadding.Top - textPadding.Bottom) * ptToMm);
                            tf.DrawString(node.InnerText.Replace("\\r\\n", LINEFEED), textNodeFont, nodeBrush, textBox, textStringFormat);


                            break;

                        case "image":

                            //Draw the image

                            XImage image = null;

                            // Without a custom logo no image is drawn at all, even an internal
                            // one.
                            if (string.IsNullOrEmpty(CustomLogo))
                                break;

                            if (node.Attributes["source"].Value == "internal") {


                                //Get the image from the embedded resources.
                                image = XImage.FromStream(TemplateHandler.GetResourceStream("ShippingPaper.Images." + node.Attributes["name"].Value));
                            }
                            else if (node.Attributes["source"].Value == "external" && !string.IsNullOrEmpty(CustomLogo)) {
                                //Get the image from a custom image file specified in the Shipping Paper control panel
                                image = XImage.FromFile(this.CustomLogo);
                            }


                            if (image != null) {
                                //Draw a retangle using nodePos and nodeSize
                                Graphics.DrawImage(image, nodePos.X * ptToMm, nodePos.Y * ptToMm, nodeSize.Width * ptToMm, nodeSize.Height * ptToMm);
                            }

                            image?.Dispose();

                            break;
                    }
                }
                //Fill the div with inner sub divisons if any.
                if ((node.Name.Equals("box") && node.HasChildNodes))
                    DrawElements(node, Graphics, nodePos, nodeSize, Page, Pages);

            }
        }

        /// <summary>
        /// Draws the specific elements.
        /// </summary>
        /// <param name="Division">The division.</param>
        /// <param name="Graphics">The graphics.</param>
        /// <param name="DivisonPosition">The divison position.</param>
        /// <param name="DivisionSize">Size of the division.</param>
        protected virtual void DrawSpecificElements(XmlNode Division, XGraphics Graphics, XPoint DivisonPosition, XSize DivisionSize) { }

        /// <summary>
        /// Sets the XmlLayout including replaciong all text reference in all its nodes using "ReplaceTextReferences".
        /// </summary>
        public void SetXmlLayout() {
            //Create xml layout
            this.xmlLayout = Layout.XmlTemplate.Clone() as XmlDocument;
            // A road paper that does not use the exemption quantity rule loses the items foot
            // completely. The template must contain page/content/items/foot for this removal to
            // work.
            if ((this as ShippingPaperRoad)?.UseExemptionQuantityRule == false)
                this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items").RemoveChild(this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot"));


            if (!(string.IsNullOrEmpty(this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot")?.Attributes["from"]?.Value ?? string.Empty))) {
                //Summary ExemptionQuatity Display

                int numberOfExemptionQuantites = 0;

                XmlDocument exemptionQuantiyXmlHeaderFooterDocument = TemplateHandler.GetXmlDocument(this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot").Attributes["from"].Value);

                //Get inner XML of head node from exemptionQuantiy.xml
                this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot").InnerXml = exemptionQuantiyXmlHeaderFooterDocument.DocumentElement.SelectSingleNode(XML_HEADER).InnerXml;
                double firstPageListHeight = ShippingPaperLayout.GetHeight(exemptionQuantiyXmlHeaderFooterDocument.DocumentElement.SelectSingleNode(XML_HEADER));

                XmlNode exemptionQuantityColumn = exemptionQuantiyXmlHeaderFooterDocument.DocumentElement.SelectSingleNode("column");
                double exemptionQuantityColumnHeight = ShippingPaperLayout.GetHeight(exemptionQuantityColumn);

                // Categories 0 to 4 are each checked, and only those with a non-zero mass or
                // volume get a column. Each later column moves down by one column height per
                // column already placed. Example: with categories 1 and 3 in use, category 3's
                // cells shift by one column height, and the foot part shifts by two.
                for (int i = 0; i <= 4; i++) {
                    if ((this as ShippingPaperRoad).ExemptionQuantityMasses[i].Number > 0 || (this as ShippingPaperRoad).ExemptionQuantityVolumes[i].Number > 0) {

                        XmlNode newExemptionQuantityColumn = exemptionQuantityColumn.Clone();
                        newExemptionQuantityColumn.InnerXml = newExemptionQuantityColumn.InnerXml.Replace("{TransportCategory}", i.ToString());

                        if (numberOfExemptionQuantites > 0) {
                            
                            //Update column y position if needed.
                            foreach (XmlNode cell in newExemptionQuantityColumn.ChildNodes) {
                                XPoint cellPoint = ShippingPaperLayout.GetPosition(cell);
                                cell.Attributes["position"].Value = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0};{1}", cellPoint.X, cellPoint.Y + (numberOfExemptionQuantites * exemptionQuantityColumnHeight));
                            }

                        }                        
                        numberOfExemptionQuantites++;

                        this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot").InnerXml += newExemptionQuantityColumn.InnerXml;

                    }
                }   
                

                //Write inner XML from foot node
                XmlNode exemtionQuantiyDocFootNode = exemptionQuantiyXmlHeaderFooterDocument.DocumentElement.SelectSingleNode(XML_FOOTER).Clone();
                double exemtionQuantiyDocFootNodeHeight = ShippingPaperLayout.GetHeight(exemtionQuantiyDocFootNode);

                //Update the nodes position from exemptionQuantiy.xml
                foreach (XmlNode node in exemtionQuantiyDocFootNode.ChildNodes) {
                    XPoint nodePoint = ShippingPaperLayout.GetPosition(node);
                    node.Attributes["position"].Value = string.Format(System.Globalization.CultureInfo.InvariantCulture, "{0};{1}", nodePoint.X, nodePoint.Y + (numberOfExemptionQuantites * exemptionQuantityColumnHeight));
                }

                this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot").InnerXml += exemtionQuantiyDocFootNode.InnerXml;

                //Set the size of the table depenting on the number of calculated values.
                this.xmlLayout.DocumentElement.SelectSingleNode("page/content/items/foot").Attributes["size"].Value = string.Format(System.Globalization.CultureInfo.InvariantCulture, ";{0}", firstPageListHeight + (numberOfExemptionQuantites * exemptionQuantityColumnHeight) + exemtionQuantiyDocFootNodeHeight);
                
            }


            SetPdfCreator();
            //Insert text references for each pdf page document division.
            foreach (XmlNode node in this.xmlLayout.DocumentElement.SelectSingleNode("page")) {
                ReplaceTextReferences(node.Name, node);
            }

        }

        private void SetPdfCreator() {
            // A new PdfCreator is made for every layout pass except while IsCopy is set and one
            // already exists. This lets the multimodal copy pass in SaveAsPdf add its pages to the
            // same document instead of starting an empty one.
            if (pdfCreator == null || pdfCreator != null && !IsCopy) {
                pdfCreator = new PdfCreator(PdfCreator.GetPdfDocumentInformationFromXml(this.xmlLayout));
            }
        }

        /// <summary>
        /// Adds a new article item to the shipping paper and shipping paper control panel and updates the pdf..
        /// </summary>
        /// <param name="ArticleItem">The article item.</param>
        public List<string> AddArticleItem(ArticleItem ArticleItem, bool CheckLoadTogether = true) {

            List<string> result = new List<string>();
            if (this is ShippingPaperSea && (this as ShippingPaperSea).IncludeRoadShipment ||
                this is ShippingPaperAir && (this as ShippingPaperAir).IncludeRoadShipment) {
                // When a road part is printed, each item needs a road dangerous good, derived from
                // this paper's mode if missing.
                if (ArticleItem.TransportationProperty.DangerousGoodRoad == null)
                    ArticleItem.SetEquivalentDangerousGood(GetTransportMode(), TransportMode.Road);
            }

            if (CheckLoadTogether) {
                QuantityState state = ArticleItem.GetQuantityState(layout.TransportMode);
                LoadTogether loadTogether = new LoadTogether { TransportMode = layout.TransportMode , ArticleItemsToCheck = this.ArticleItems};
                // The load-together check runs only if items already exist or the new item's state
                // is at least FUL. Otherwise no conflicts are reported.
                if(ArticleItems.Count > 0 || state >= QuantityState.FullDangerousGood)
                    loadTogether.Check(ArticleItem);
                result = loadTogether.ConflictMessages;
            }

            // The item is added only when no conflict message exists. The messages are returned so
            // the caller can show them.
            if (result.Count == 0) {
                ArticleItems.Add(ArticleItem);

                // The A20 note is added to the handling text once, however many items carry that
                // provision.
                if (this is ShippingPaperAir && ArticleItem.HasSpecialProvision(TransportMode.Air, "A20") && !AdditionalHandlingInformation.Contains(Resources.ShippingPaperText_SpecialProvisionA20)) {
                    AdditionalHandlingInformation = AdditionalHandlingInformation + (!string.IsNullOrEmpty(AdditionalHandlingInformation) ? Environment.NewLine : string.Empty) + Resources.ShippingPaperText_SpecialProvisionA20;
                }
                Save();

                if (ArticleItem.GetParentShippingPaper() == null)
                    ArticleItem.SetParentShippingPaper(this as IShippingPaper);

                OnAfterArticleItemAdded(ArticleItem);
                NotifyPropertyChanged("ArticleItems");
            }

            return result;
        }

        public virtual void OnAfterArticleItemAdded(ArticleItem NewArticleItem) {
            
        }

        public void MoveArticleItem(ArticleItem ArticleItem, ArticleItem NewParentArticleItem) {

            ArticleItem formerParent = ArticleItem.ParentArticleItem;
            if (formerParent != null)
                formerParent.RemoveArticleItem(ArticleItem);
            else
                ArticleItems.Remove(ArticleItem);

            if(NewParentArticleItem == null)
                ArticleItems.Add(ArticleItem);
            else
                NewParentArticleItem.AddArticleItem(ArticleItem);

            if (NewParentArticleItem != null) {

                // A new parent that does not yet belong to a paper is added to the top-level list
                // and attached to this paper.
                if (NewParentArticleItem?.GetParentShippingPaper() == null) {
                    ArticleItems.Add(NewParentArticleItem);
                    NewParentArticleItem.SetParentShippingPaper(this as IShippingPaper);
                }
            }            

            // An overpack left without children after the move is removed from the list.
            if (formerParent != null && !formerParent.HasChildArticles && formerParent.PackageStates[(int)Layout.TransportMode] == PackageState.Overpack) {
                ArticleItems.Remove(formerParent);
            }

            ClientDataContext.Save();

            OnAfterArticleItemsChanged();
        }

        /// <summary>
        /// Removes the article item.
        /// </summary>
        /// <param name="ArticleItem">The article item.</param>
        public void RemoveArticleItem(ArticleItem ArticleItem) {

            List<ArticleItem> articles = ArticleItems;

            // Removing the only child of an overpack removes the overpack itself. Otherwise the
            // child is taken from the overpack's child list rather than the top-level list.
            if (ArticleItem.ParentArticleItem?.Packaging.IsOverpack ?? false) {
                if (ArticleItem.ParentArticleItem?.ChildArticleItems.Count == 1) {
                    ArticleItem = ArticleItem.ParentArticleItem;
                }                 
                else { articles = ArticleItem.ParentArticleItem.ChildArticleItems; }
            }

            // Subclasses are notified while the item is still in its list.
            OnBeforeArticleItemRemoved(ArticleItem);

            articles.Remove(ArticleItem);

            ArticleItem.Remove();
            ArticleItem.ParentArticleItem = null;

            ClientDataContext.Save();
            OnAfterArticleItemRemoved();

            NotifyPropertyChanged("ArticleItems");

        }

        public virtual void OnBeforeArticleItemRemoved(ArticleItem RemovedArticleItem) { }

        public virtual void OnAfterArticleItemRemoved() { }

        /// <summary>
        /// Removes all article items.
        /// </summary>
        public void ClearArticleItems() {
            ArticleItems.Clear();

            ClientDataContext.Save();

            OnAfterArticleItemsChanged();
        }

        public virtual void OnAfterArticleItemsChanged() {
            // Items are sorted after every change so positions are numbered in sorted order.
            ArticleItems.Sort();

            NotifyPropertyChanged("ArticleItems");
        }

        /// <summary>
        /// Replaces the reference marked texts with the value its references is pointing for each division (node) in the layout template.
        /// </summary>
        private void ReplaceTextReferences(string Division, XmlNode RootNode) {

            //Content (items data) must be handled individualy since it have layout logic? 
            if (Division == XML_CONTENT) {
                var contentItems = RootNode.SelectSingleNode(XML_ITEMS);
                for (int i = 0; i < contentItems.ChildNodes.Count; i++) {

                    XmlNode node = contentItems.ChildNodes[i];

                    ReplaceDangerousGoodDataTextReferences(node.Name, node, 0);

                    if (node.Name == XML_ITEMS_DATA) {
                        // After the single data node has been expanded into one node per row, the
                        // index jumps past all the generated rows. The jump stops on the foot when
                        // there is one, which assumes the foot is the last child of items. When
                        // there are no article items, the data node was already removed, so the
                        // jump only skips ahead.
                        if (contentItems.SelectNodes(XML_ITEMS_DATA).Count > 0 || this.ArticleItems.Count == 0) {
                            //Skip looping thourgh the remaining item nodes
                            if (contentItems.SelectSingleNode(XML_ITEMS_FOOTER) != null)
                                i = contentItems.ChildNodes.Count - 2;
                            else
                                i = contentItems.ChildNodes.Count - 1;
                        }
                    }
                }
            }
            //Check if the current node is a text node
            else if (RootNode.Name.ToLower() == XML_TEXT && RootNode.InnerText.Contains(TEXT_REFERENCE_MARKER)) {
                switch (Division) {
                    case XML_HEADER:
                        RootNode.InnerText = ReplaceStaticHeaderTextReferences(RootNode.InnerText);
                        break;

                    case XML_FOOTER:
                        RootNode.InnerText = ReplaceStaticFooterTextReferences(RootNode.InnerText);
                        break;

                    case XML_INFO:
                        RootNode.InnerText = ReplaceStaticInfoTextReferences(RootNode.InnerText);
                        break;
                }

            }
            //if the current node contain inner nodes loop in search of a text type node.
            else if (RootNode.HasChildNodes) {
                foreach (XmlNode node in RootNode) {
                    ReplaceTextReferences(Division, node);
                }
            }
        }

        /// <summary>
        /// Replaces the reference marked texts with the value its references is pointing to for the items division.
        /// </summary>
        /// <param name="SubDivision">Name of the items sub division.</param>
        /// <param name="RootNode">The node to update.</param>
        /// <param name="PackageItemIndex">Index of the Shipping Paper item from the XML data file.</param>
        private void ReplaceDangerousGoodDataTextReferences(string SubDivision, XmlNode RootNode, int PackageItemIndex) {
            if (RootNode.Name.ToLower() == XML_ITEMS_DATA) {
                // With no article items, the data node is removed. CreateNewPdfPage then finds no
                // rows, so it draws neither the items head nor any rows.
                if (ArticleItems.Count == 0) {
                    RootNode.ParentNode.RemoveChild(RootNode);
                    return;
                }

                //Get the first child node
                XmlNode currentItemData = RootNode;

                //Loop each article item
                for (int articleItemIndex = 0; articleItemIndex < ArticleItems.Count; articleItemIndex++) {

                    //Get the formated data rows.
                    List<string[]> rowCellValues = Layout.GetShippingPaperDataRows(ArticleItems[articleItemIndex],
                        out int rowCount, PrintUnCode, PrintArticleNumber, (this as ShippingPaperRoad)?.UseExemptionQuantityRule ?? true);

                    //Replace the inner text references with actual values for each data line.
                    for (int rowCountIndex = 0; rowCountIndex < rowCellValues.Count; rowCountIndex++) {
                        // The first row of the first item reuses the template node itself. Every
                        // later row is a clone of it, inserted after the previous row so the rows
                        // keep their order.
                        XmlNode newItem = RootNode;

                        //Create a new node
                        if (articleItemIndex >= 1 || rowCountIndex >= 1) {
                            newItem = RootNode.Clone();
                        }


                        //Change the new nodes borderline style depending on its position in the loop.
                        if (RootNode.Attributes["border"].Value != "0") {
                            // A multi-row item gets borders open between its rows, so the rows
                            // render as one block. A single-row item gets a closed box. A template
                            // border of "0" is left untouched.
                            if (rowCellValues.Count > 1) {
                                if (rowCountIndex == 0) {
                                    newItem.Attributes["border"].Value =
                                        (Border.Left | Border.Top | Border.Right).ToString();
                                }
                                else if (rowCountIndex == rowCellValues.Count - 1) {
                                    newItem.Attributes["border"].Value =
                                        (Border.Left | Border.Bottom | Border.Right).ToString();
                                }
                                else {
                                    newItem.Attributes["border"].Value =
                                        (Border.Left | Border.Right).ToString();
                                }
                            }
                            else {
                                newItem.Attributes["border"].Value =
                                    (Border.Left | Border.Top | Border.Bottom | Border.Right).ToString();
                            }
                        }

                        //Insert the item number in the position cell of the first data line.
                        int skipCount = 0;
                        if (newItem.FirstChild.Name == "pos") {
                            XmlNode positionCell = newItem.FirstChild;
                            // Position numbers step by 10 and are zero-padded to four digits: item
                            // 0 gives "0010" and item 1 gives "0020". Only an item's first row
                            // shows its number.
                            string itemNumber = rowCountIndex == 0 ? ((articleItemIndex + 1) * 10).ToString().PadLeft(4, '0') : string.Empty;
                            positionCell.InnerText = itemNumber;
                            skipCount++;
                        }

                        //Fill the item cell nodes with the formated data rows values.
                        for (int dataItemIndex = skipCount; dataItemIndex < newItem.ChildNodes.Count; dataItemIndex++) {
                            // Cells are filled in document order. Each row array must therefore
                            // hold at least as many values as the node has cells after the
                            // position cell.
                            newItem.ChildNodes[dataItemIndex].InnerText = rowCellValues[rowCountIndex][dataItemIndex - skipCount];
                        }

                        //Change the paging id position
                        if (articleItemIndex >= 1 || rowCountIndex >= 1) {
                            currentItemData.ParentNode.InsertAfter(newItem, currentItemData);
                            currentItemData = newItem;
                        }

                    }

                    articleItemIndex += rowCount;
                }
            }
            else if (RootNode.Name.ToLower() == XML_TEXT && RootNode.InnerText.Contains(TEXT_REFERENCE_MARKER) &&
                     SubDivision == XML_ITEMS_FOOTER && (this.Layout.TransportMode == TransportMode.Road ||
                     this.Layout.TransportMode == TransportMode.Rail)) {

                //Update the string with actual values
                RootNode.InnerText = ReplaceDangerousGoodFooterTextReferences(RootNode.InnerText);

            }
            else if (RootNode.HasChildNodes) {
                //if the current node contain inner nodes loop in search of a text type node.

                foreach (XmlNode node in RootNode) {
                    ReplaceDangerousGoodDataTextReferences(SubDivision, node, PackageItemIndex);
                }
            }
        }

        protected virtual string ReplaceDangerousGoodFooterTextReferences(string Text) {

            return Text;
        }

        /// <summary>
        /// Replaces the static header divison references with actual values from the form.
        /// </summary>
        /// <param name="Text">The text value inside the xml node.</param>
        /// <returns>System.String.</returns>
        protected virtual string ReplaceStaticHeaderTextReferences(string Text) {

            // Templates may hold the literal text backslash-r-backslash-n, which becomes a real
            // line break here.
            if (Text.Contains(@"\r\n"))
                Text = Text.Replace(@"\r\n", LINEFEED);


            if (Title != null)
                Text = Text.Replace("#Title", Title.CurrentCulture);

            Text = Text.Replace("#Shipper", ShipperText);
            Text = Text.Replace("#Consignee", ConsigneeText);

            // The creation date is always today, unlike ShippingDate, which the user sets.
            Text = Text.Replace("#CreationDate", DateTime.Today.ToShortDateString());
            Text = Text.Replace("#Reference", Reference);
            Text = Text.Replace("#ShippingDate", ShippingDate);
            Text = Text.Replace("#CustomLogoText", CustomLogoText);
            

            if (Text.Contains(TOTAL_NET_EXPLOSIVE_MASS_EXPRESSION))
                Text = Text.Replace(TOTAL_NET_EXPLOSIVE_MASS_EXPRESSION, TotalNetExplosiveMass.ToString());

            //Strip away all specific text references containt inside the given string.
            if (Text.Contains(SPECIFIC_ATTRIBUTE_EXPRESSION))
                Text = ReplaceSpecificAttributeTextReferences(Text);

            return Text;
        }

        /// <summary>
        /// Replaces all text references in the text string with values from the form.
        /// </summary>
        /// <param name="Text">The text.</param>
        /// <returns>System.String.</returns>
        private string ReplaceSpecificAttributeTextReferences(string Text) {
            //Recusivly parse the string.
            //Since the attribute string is the same for all branches this insertion must be done recursively!
            do {
                //Find the string containing the attribute reference e.g. "#SpecificAttribute_X" where X is index of the string in an array.
                string searchString = Text.Substring(Text.IndexOf(SPECIFIC_ATTRIBUTE_EXPRESSION), SPECIFIC_ATTRIBUTE_EXPRESSION.Length + 1);
                //Extract the last digit within the text string
                int attributeIndex = Convert.ToInt16(searchString.Substring(searchString.Length - 1, 1));

                //Strip away the attribute reference and insert the actual value
                string attributeRef = "";
                // An index beyond the list removes the marker without putting anything in its
                // place.
                if (attributeIndex < SpecificAttributeList.Length) {
                    attributeRef = SpecificAttributeList[attributeIndex];
                }

                // Each pass replaces every occurrence of one index, so the loop ends once no
                // marker is left.
                Text = Text.Replace(searchString, attributeRef);
            }
            while (Text.Contains(SPECIFIC_ATTRIBUTE_EXPRESSION));

            return Text;
        }

        protected string GetSubstringWithOneMoreCharacter(string Text, string Substring) {
            return Text.Substring(Text.IndexOf(Substring), Substring.Length + 1);
        }

        protected int GetSingleDigitIntFromLastChar(string Text) {
            return Convert.ToInt16(Text[Text.Length - 1].ToString());
        }

        /// <summary>
        /// Gets the specific attribute as a string using the its document index which corresponds to the ID column in Shipping Paper Control Panel's tab item "Additional Handling Information".
        /// </summary>
        /// <param name="Index">Index of the item in fiels document data table containing all the specific attributes.</param>
        /// <returns>System.String.</returns>
        protected string GetSpecificAttribute(int Index) {
            // An index past the end gives an empty string instead of throwing.
            if (SpecificAttributeList.Length <= Index)
                return string.Empty;
            return SpecificAttributeList[Index];
        }

        /// <summary>
        /// Replaces the static footer divison references with actual values from the form.
        /// </summary>
        /// <param name="Text">The text value inside the xml node.</param>
        /// <returns>System.String.</returns>
        protected virtual string ReplaceStaticFooterTextReferences(string Text) { return Text; }

        /// <summary>
        /// Replaces the dynamic pdf data rows divison references with actual values from the form.
        /// </summary>
        /// <param name="Text">The text.</param>
        /// <param name="ShippingPaperItemIndex">Index of the package item.</param>
        /// <param name="ShippingPaperItemLineIndex">Index of the package line.</param>
        /// <returns>System.String.</returns>
        protected virtual string ReplaceDangerousGoodDataTextReferences(string Text, int ShippingPaperItemIndex, int ShippingPaperItemLineIndex = 0) {
            return Text;
        }

        /// <summary>
        /// Reloads the layout.
        /// </summary>
        public void ReloadLayout() {
            this.layout.SetTemplatesAndPreview();
        }

        /// <summary>
        /// Gets the total quantity of all article items for the given quantity type.
        /// </summary>
        /// <param name="QuantityType">The quantity type.</param>
        /// <returns>The total quantity.</returns>
        public Quantity GetTotalQuantity(QuantityType QuantityType) {
            // Starts at zero of the given type, so an empty list yields a zero total. Items are
            // summed for this paper's own transport mode.
            Quantity totalQuantity = new Quantity(QuantityType);

            foreach (var articleItem in ArticleItems)
                totalQuantity += articleItem.GetTotalQuantity(QuantityType, GetTransportMode());

            return totalQuantity;
        }

        #endregion
    }
}
