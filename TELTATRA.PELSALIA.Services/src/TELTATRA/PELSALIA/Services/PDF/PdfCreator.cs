namespace TELTATRA.PELSALIA.Services.PDF
{
    using System;
    using System.IO;
    using System.Xml;
    using PdfSharp;
    using PdfSharp.Drawing;
    using PdfSharp.Fonts;
    using PdfSharp.Pdf;

    /// <summary>
    /// Builds a PDF document page by page with PDFsharp and draws the marks that go on every page:
    /// cell borders, hatched frames, watermark and copy mark. Lengths are in points.
    /// </summary>
    public class PdfCreator
    {
        private const string COPY_TEXT = "COPY";
        private const string FONT_FAMILY = "Arial";
        /// <summary>
        /// Width of each hatched frame at the left and right page edges, and the distance between
        /// its stripes.
        /// </summary>
        private const double SHADED_FRAME_WIDTH = 22.0;
        private const double SHADED_FRAME_STRIPE_DISTANCE = 12.0;

        public PdfDocument PdfDocument { get; set; }

        static PdfCreator()
        {
            SetFallbackFontResolver();
        }

        /// <summary>
        /// Where the system has no fonts for PDFsharp (Linux), its fail-safe resolver serves every
        /// family. It may be set only once, before the first font is made.
        /// </summary>
        internal static void SetFallbackFontResolver()
        {
            if (GlobalFontSettings.FallbackFontResolver == null)
                GlobalFontSettings.FallbackFontResolver = new PdfSharp.Snippets.Font.FailsafeFontResolver();
        }

        /// <summary>
        /// Starts an empty document carrying the given title, author, subject and keywords.
        /// </summary>
        public PdfCreator(PdfDocumentInformation DocumentInformation)
        {
            PdfDocument = new PdfDocument();
            if (DocumentInformation != null)
            {
                PdfDocument.Info.Title = DocumentInformation.Title;
                PdfDocument.Info.Author = DocumentInformation.Author;
                PdfDocument.Info.Subject = DocumentInformation.Subject;
                PdfDocument.Info.Keywords = DocumentInformation.Keywords;
            }
        }

        /// <summary>
        /// Reads the root's "meta" children, each with "name" (title, author, subject or keywords)
        /// and "content"; other names are ignored.
        /// </summary>
        public static PdfDocumentInformation GetPdfDocumentInformationFromXml(XmlDocument XmlDocument)
        {
            PdfDocumentInformation documentInformation = new PdfDocument().Info;
            XmlNodeList metaNodes = XmlDocument?.DocumentElement?.SelectNodes("meta");
            if (metaNodes == null)
                return documentInformation;

            foreach (XmlNode metaNode in metaNodes)
            {
                string content = metaNode.Attributes?["content"]?.Value ?? string.Empty;
                switch (metaNode.Attributes?["name"]?.Value)
                {
                    case "title":
                        documentInformation.Title = content;
                        break;
                    case "author":
                        documentInformation.Author = content;
                        break;
                    case "subject":
                        documentInformation.Subject = content;
                        break;
                    case "keywords":
                        documentInformation.Keywords = content;
                        break;
                }
            }
            return documentInformation;
        }

        /// <summary>
        /// Appends a page. With a template holding pages its first page is copied in as the
        /// background and keeps its own size; otherwise an empty page of the given size and
        /// orientation is added.
        /// </summary>
        public PdfPage AddPage(PdfDocument Template, PageSize PageSize, PageOrientation PageOrientation)
        {
            if (Template != null && Template.PageCount > 0)
                return PdfDocument.AddPage(Template.Pages[0]);

            PdfPage page = PdfDocument.AddPage();
            page.Size = PageSize;
            page.Orientation = PageOrientation;
            return page;
        }

        /// <summary>
        /// The whole document, saved into a stream that is positioned at its start.
        /// </summary>
        public Stream GetPdfAsStream()
        {
            MemoryStream stream = new MemoryStream();
            PdfDocument.Save(stream, false);
            stream.Position = 0;
            return stream;
        }

        /// <summary>
        /// Draws the sides of the cell that Border names, e.g. Top | Bottom draws two lines.
        /// </summary>
        public static void CellRect(XGraphics Graphics, XRect Rect, XPen Pen, Border Border)
        {
            if ((Border & Border.Top) == Border.Top)
                Graphics.DrawLine(Pen, Rect.TopLeft, Rect.TopRight);
            if ((Border & Border.Right) == Border.Right)
                Graphics.DrawLine(Pen, Rect.TopRight, Rect.BottomRight);
            if ((Border & Border.Bottom) == Border.Bottom)
                Graphics.DrawLine(Pen, Rect.BottomLeft, Rect.BottomRight);
            if ((Border & Border.Left) == Border.Left)
                Graphics.DrawLine(Pen, Rect.TopLeft, Rect.BottomLeft);
        }

        /// <summary>
        /// Fills diagonal stripes into a frame along the left and the right page edge, as the
        /// hatched margins of a dangerous goods declaration.
        /// </summary>
        public static void DrawShadedFrames(XGraphics Graphics, XSolidBrush Brush)
        {
            XSize pageSize = Graphics.PageSize;
            DrawStripes(Graphics, Brush, new XRect(0, 0, SHADED_FRAME_WIDTH, pageSize.Height));
            DrawStripes(Graphics, Brush, new XRect(pageSize.Width - SHADED_FRAME_WIDTH, 0, SHADED_FRAME_WIDTH, pageSize.Height));
        }

        /// <summary>
        /// Writes the text large and diagonally across the middle of the page, from bottom left
        /// to top right: filled in half-transparent red, or as a red outline.
        /// </summary>
        public static void DrawWatermark(XGraphics Graphics, PdfPage Page, string Text, bool AsOutline)
        {
            double width = Page.Width.Point;
            double height = Page.Height.Point;
            double emSize = Math.Min(width, height) / Math.Max(Text.Length, 1) * 1.2;
            XFont font = new XFont(FONT_FAMILY, emSize, XFontStyleEx.Bold);

            XGraphicsState state = Graphics.Save();
            Graphics.TranslateTransform(width / 2, height / 2);
            Graphics.RotateTransform(-Math.Atan(height / width) * 180 / Math.PI);
            if (AsOutline)
            {
                XGraphicsPath path = new XGraphicsPath();
                path.AddString(Text, font.FontFamily, XFontStyleEx.Bold, emSize, new XPoint(0, 0), XStringFormats.Center);
                Graphics.DrawPath(new XPen(XColors.Red, 2), path);
            }
            else
            {
                Graphics.DrawString(Text, font, new XSolidBrush(XColor.FromArgb(96, 255, 0, 0)), new XPoint(0, 0), XStringFormats.Center);
            }
            Graphics.Restore(state);
        }

        /// <summary>
        /// Marks the page as a copy in its top right corner.
        /// </summary>
        public static void DrawCopy(XGraphics Graphics, PdfPage Page)
        {
            XFont font = new XFont(FONT_FAMILY, 16, XFontStyleEx.Bold);
            XRect box = new XRect(Page.Width.Point - 150, 8, 120, 24);
            Graphics.DrawRectangle(new XPen(XColors.Red, 1.5), box);
            Graphics.DrawString(COPY_TEXT, font, XBrushes.Red, box, XStringFormats.Center);
        }

        private static void DrawStripes(XGraphics Graphics, XSolidBrush Brush, XRect Frame)
        {
            XGraphicsState state = Graphics.Save();
            Graphics.IntersectClip(Frame);
            double stripeWidth = SHADED_FRAME_STRIPE_DISTANCE / 2;
            // Each stripe is a parallelogram rising by the frame's width; the loop starts one
            // frame width above the top so the corners are covered too.
            for (double y = Frame.Top - Frame.Width; y < Frame.Bottom + Frame.Width; y += SHADED_FRAME_STRIPE_DISTANCE)
            {
                Graphics.DrawPolygon(Brush, new[]
                {
                    new XPoint(Frame.Left, y + Frame.Width),
                    new XPoint(Frame.Right, y),
                    new XPoint(Frame.Right, y + stripeWidth),
                    new XPoint(Frame.Left, y + Frame.Width + stripeWidth)
                }, XFillMode.Winding);
            }
            Graphics.Restore(state);
        }
    }
}
