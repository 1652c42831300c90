/*
 * Loads and saves HtmlAgilityPack documents as UTF-8 files and renders their text and images into
 * a PDFsharp document. The nested PdfWriter walks the node tree depth-first, collecting inline
 * text in one StringBuilder that is written out as a wrapped block whenever a block element or an
 * image starts or a block element ends. One graphics object and a vertical position y are shared
 * by all writing methods; the first page is made only when something is drawn, and a new page
 * begins whenever a line or image would pass the bottom margin. Write must finish before the
 * document is saved.
 */
namespace TELTATRA.PELSALIA.Services.HTML
{
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Text;
    using HtmlAgilityPack;
    using PdfSharp;
    using PdfSharp.Drawing;
    using PdfSharp.Pdf;

    /// <summary>
    /// Reads and writes HTML documents as files, and lays their content out as a PDF.
    /// </summary>
    public static class HtmlConverter
    {
        public static HtmlDocument LoadHtmlDocumentFromFile(string Filename)
        {
            var htmlDocument = new HtmlDocument();
            // UTF-8 is given on both load and save, so a file round-trips in the same encoding.
            htmlDocument.Load(Filename, Encoding.UTF8);
            return htmlDocument;
        }

        public static void SaveHtmlDocumentToFile(HtmlDocument HtmlDocument, string Filename)
        {
            HtmlDocument.Save(Filename, Encoding.UTF8);
        }

        /// <summary>
        /// A plain layout of the document on A4 pages, without style sheets: each heading,
        /// paragraph, list item, table row and line of the body in reading order, headings bold
        /// and larger, text wrapped at the margins; an image whose src names an existing file is
        /// drawn at its size, narrowed to the page width. Scripts and styles are left out.
        /// </summary>
        public static void SaveHtmlDocumentAsPdf(HtmlDocument HtmlDocument, string Filename)
        {
            // Runs before any XFont is created by the writer.
            PDF.PdfCreator.SetFallbackFontResolver();
            var writer = new PdfWriter();
            // A document without a body element is written from its root node.
            writer.Write(HtmlDocument.DocumentNode.SelectSingleNode("//body") ?? HtmlDocument.DocumentNode);
            writer.Document.Save(Filename);
        }

        private class PdfWriter
        {
            /// <summary>
            /// In PDF points (1/72 inch): 56 pt is about 20 mm on each side, so an A4 page (about
            /// 595 by 842 pt) leaves about 483 pt of text width.
            /// </summary>
            private const double MARGIN = 56;
            private const string FONT_FAMILY = "Arial";
            /// <summary>
            /// A skipped element is left out with all its children.
            /// </summary>
            private static readonly HashSet<string> SkippedElements = new HashSet<string> { "head", "script", "style", "title" };
            private static readonly HashSet<string> BlockElements = new HashSet<string> { "h1", "h2", "h3", "h4", "h5", "h6", "p", "div", "li", "tr", "table", "ul", "ol", "br", "hr", "body" };

            /// <summary>
            /// Graphics of the current page, null until the first page exists; y is the top of the
            /// next line in points from the top of the page.
            /// </summary>
            private XGraphics graphics;
            private double y;

            public PdfDocument Document { get; } = new PdfDocument();

            public void Write(HtmlNode Node)
            {
                // One buffer is passed through the whole recursion, so inline text from nested
                // elements joins into the same block.
                StringBuilder text = new StringBuilder();
                WriteNode(Node, text);
                // Writes any text left after the last block.
                WriteText(text, new XFont(FONT_FAMILY, 10));
                // A PDF needs at least one page, and a page's content is complete once its
                // graphics are disposed.
                EnsurePage();
                graphics.Dispose();
            }

            private void WriteNode(HtmlNode Node, StringBuilder Text)
            {
                string name = Node.Name.ToLowerInvariant();
                // Text nodes are named "#text", so they are not caught by the skip list.
                if (SkippedElements.Contains(name) || Node.NodeType == HtmlNodeType.Comment)
                    return;
                if (Node.NodeType == HtmlNodeType.Text)
                {
                    // DeEntitize turns entities back into characters, e.g. "&amp;" into "&".
                    Text.Append(HtmlEntity.DeEntitize(Node.InnerText));
                    return;
                }

                bool isBlock = BlockElements.Contains(name);
                // Gives 18 - 2 × (level - 1) points: h1 18, h2 16, h6 8. "hr" is not a heading
                // because 'r' is not a digit.
                bool isHeading = name.Length == 2 && name[0] == 'h' && char.IsDigit(name[1]);
                // Writes out the text gathered so far, so it stays above the block or image that
                // follows.
                if (isBlock || name == "img")
                    WriteText(Text, new XFont(FONT_FAMILY, 10));

                if (name == "img")
                    WriteImage(Node.GetAttributeValue("src", string.Empty));
                foreach (HtmlNode child in Node.ChildNodes)
                {
                    // WriteText splits on whitespace, so the gap after a cell ends up as a single
                    // space, e.g. cells A and B print as "A B".
                    WriteNode(child, Text);
                    // Cells of a row stay on one line, separated by a gap.
                    if (child.Name == "td" || child.Name == "th")
                        Text.Append("   ");
                }

                // A heading's text is gathered from its children and written in the bold size
                // computed above.
                if (isBlock)
                    WriteText(Text, isHeading ? new XFont(FONT_FAMILY, 18 - 2 * (name[1] - '1'), XFontStyleEx.Bold) : new XFont(FONT_FAMILY, 10));
            }

            /// <summary>
            /// Writes the collected text as one wrapped block and empties it.
            /// </summary>
            private void WriteText(StringBuilder Text, XFont Font)
            {
                // Splitting drops all runs of whitespace; text made only of whitespace writes
                // nothing and makes no page.
                string[] words = Text.ToString().Split(new[] { ' ', '\t', '\r', '\n' }, System.StringSplitOptions.RemoveEmptyEntries);
                Text.Clear();
                if (words.Length == 0)
                    return;

                EnsurePage();
                double lineHeight = Font.GetHeight();
                double width = graphics.PageSize.Width - 2 * MARGIN;
                string line = string.Empty;
                foreach (string word in words)
                {
                    string candidate = line.Length == 0 ? word : line + " " + word;
                    // Only a non-empty line can break, so a single word wider than the text width
                    // still forms a line of its own.
                    if (line.Length > 0 && graphics.MeasureString(candidate, Font).Width > width)
                    {
                        WriteLine(line, Font, lineHeight);
                        candidate = word;
                    }
                    line = candidate;
                }
                WriteLine(line, Font, lineHeight);
                // Leaves half a line of space after each block.
                y += lineHeight / 2;
            }

            private void WriteLine(string Line, XFont Font, double LineHeight)
            {
                // Breaks before a line whose bottom would pass the bottom margin, about 842 - 56 =
                // 786 pt on A4.
                if (y + LineHeight > graphics.PageSize.Height - MARGIN)
                    NewPage();
                graphics.DrawString(Line, Font, XBrushes.Black, new XRect(MARGIN, y, graphics.PageSize.Width - 2 * MARGIN, LineHeight), XStringFormats.TopLeft);
                y += LineHeight;
            }

            private void WriteImage(string Source)
            {
                if (string.IsNullOrEmpty(Source) || !File.Exists(Source))
                    return;

                EnsurePage();
                using (XImage image = XImage.FromFile(Source))
                {
                    // An image is drawn at its own size in points, but never wider than the text
                    // width; an 800 × 400 pt image becomes about 483 × 241.5 pt.
                    double width = System.Math.Min(image.PointWidth, graphics.PageSize.Width - 2 * MARGIN);
                    // A zero width gives zero height instead of dividing by zero.
                    double height = image.PointWidth > 0 ? image.PointHeight * width / image.PointWidth : 0;
                    if (y + height > graphics.PageSize.Height - MARGIN)
                        NewPage();
                    graphics.DrawImage(image, MARGIN, y, width, height);
                    y += height;
                }
            }

            private void EnsurePage()
            {
                if (graphics == null)
                    NewPage();
            }

            private void NewPage()
            {
                // Disposing the previous page's graphics completes that page before the next one
                // is started.
                graphics?.Dispose();
                PdfPage page = Document.AddPage();
                page.Size = PageSize.A4;
                graphics = XGraphics.FromPdfPage(page);
                y = MARGIN;
            }
        }
    }
}
