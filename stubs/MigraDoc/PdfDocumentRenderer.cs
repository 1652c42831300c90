// Stand-in for MigraDoc.Rendering (MigraDoc is not served): renders the document object model with
// PDFsharp as a plain top-to-bottom flow of paragraphs and table rows.
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Shapes;
using MigraDoc.DocumentObjectModel.Tables;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Collections.Generic;
using System.Linq;

namespace MigraDoc.Rendering
{
    /// <summary>
    /// Each section starts a new A4 page with 2.5 cm margins. Words and images wrap within the
    /// paragraph's width. A paragraph or table row that does not fit on the rest of a page moves to
    /// the next one, where the table's heading rows are drawn again. Fonts are resolved by PDFsharp:
    /// where it finds none (Linux, or Windows without GlobalFontSettings.UseWindowsFontsUnderWindows),
    /// the program sets GlobalFontSettings.FontResolver or FallbackFontResolver before rendering.
    /// </summary>
    public class PdfDocumentRenderer
    {
        private class Line
        {
            public readonly List<(object Item, double Width)> Items = new List<(object, double)>();
            public double Width;
            public double Height;
        }

        private static readonly double Margin = Unit.FromMillimeter(25).Point;
        private static readonly double CellPadding = Unit.FromMillimeter(1.2).Point;

        private readonly XPdfFontOptions fontOptions;
        private XGraphics graphics;
        private PdfPage page;
        private double y;

        public Document Document { get; set; }

        public PdfDocument PdfDocument { get; private set; }

        public PdfDocumentRenderer(bool Unicode)
        {
            fontOptions = new XPdfFontOptions(Unicode ? PdfFontEncoding.Unicode : PdfFontEncoding.WinAnsi);
        }

        public void RenderDocument()
        {
            PdfDocument = new PdfDocument();
            PdfDocument.Info.Title = Document.Info.Title ?? string.Empty;
            PdfDocument.Info.Author = Document.Info.Author ?? string.Empty;
            PdfDocument.Info.Subject = Document.Info.Subject ?? string.Empty;
            PdfDocument.Info.Keywords = Document.Info.Keywords ?? string.Empty;

            foreach (Section section in Document.Sections)
            {
                AddPage();
                foreach (object element in section.Elements)
                {
                    if (element is Table table)
                    {
                        foreach (Row row in table.Rows)
                        {
                            RenderRow(table, row);
                        }
                    }
                    else
                    {
                        var paragraph = Layout((Paragraph)element, "Normal", page.Width.Point - 2 * Margin);
                        double height = paragraph.Lines.Sum(line => line.Height);
                        // A paragraph moves to the next page whole and is never split, so one
                        // taller than a page runs past the bottom margin; MigraDoc breaks
                        // paragraphs between lines.
                        if (y + height > page.Height.Point - Margin && y > Margin)
                        {
                            AddPage();
                        }
                        Draw(paragraph.Paragraph, paragraph.Font, paragraph.Lines, Margin, page.Width.Point - 2 * Margin, y);
                        y += height;
                    }
                }
            }
            graphics?.Dispose();
        }

        private void AddPage()
        {
            graphics?.Dispose();
            page = PdfDocument.AddPage();
            // Every page is A4 with fixed 2.5 cm margins here; MigraDoc takes size, orientation
            // and margins from each section's PageSetup.
            page.Size = PageSize.A4;
            graphics = XGraphics.FromPdfPage(page);
            y = Margin;
        }

        private void RenderRow(Table Table, Row Row)
        {
            var cells = new List<(double X, double Width, List<(Paragraph Paragraph, XFont Font, List<Line> Lines)> Paragraphs)>();
            double x = Margin;
            double height = 0;

            for (int i = 0; i < Table.Columns.Count; i++)
            {
                double width = Table.Columns[i].Width.Point - 2 * CellPadding;
                var paragraphs = Row.Cells[i].Paragraphs.Select(paragraph => Layout(paragraph, Table.Style, width)).ToList();
                height = Math.Max(height, paragraphs.Sum(paragraph => paragraph.Lines.Sum(line => line.Height)));
                cells.Add((x + CellPadding, width, paragraphs));
                x += Table.Columns[i].Width.Point;
            }
            height += Row.TopPadding.Point + Row.BottomPadding.Point;

            if (y + height > page.Height.Point - Margin && y > Margin)
            {
                AddPage();
                if (!Row.HeadingFormat)
                {
                    foreach (Row headingRow in Table.Rows.Where(row => row.HeadingFormat))
                    {
                        RenderRow(Table, headingRow);
                    }
                }
            }

            foreach (var cell in cells)
            {
                double top = y + Row.TopPadding.Point;
                foreach (var paragraph in cell.Paragraphs)
                {
                    Draw(paragraph.Paragraph, paragraph.Font, paragraph.Lines, cell.X, cell.Width, top);
                    top += paragraph.Lines.Sum(line => line.Height);
                }
            }
            y += height;
        }

        /// <summary>
        /// Breaks the paragraph's words and images into lines of at most Width (a longer item gets a
        /// line of its own). Without a style of its own the paragraph takes ContainerStyle.
        /// </summary>
        private (Paragraph Paragraph, XFont Font, List<Line> Lines) Layout(Paragraph Paragraph, string ContainerStyle, double Width)
        {
            Style style = Document.Styles[Paragraph.Style ?? ContainerStyle] ?? Document.Styles["Normal"];
            // Text is always regular and black here, while MigraDoc also draws the style's bold,
            // italic, underline and color.
            XFont font = new XFont(style.Font.Name, style.Font.Size.Point, XFontStyleEx.Regular, fontOptions);
            double space = graphics.MeasureString("x x", font).Width - graphics.MeasureString("xx", font).Width;
            List<Line> lines = new List<Line> { new Line { Height = font.GetHeight() } };

            void Add(object Item, double ItemWidth, double ItemHeight)
            {
                Line line = lines[lines.Count - 1];
                if (line.Items.Count > 0 && line.Width + space + ItemWidth > Width)
                {
                    line = new Line { Height = font.GetHeight() };
                    lines.Add(line);
                }
                line.Width += (line.Items.Count > 0 ? space : 0) + ItemWidth;
                line.Height = Math.Max(line.Height, ItemHeight);
                line.Items.Add((Item, ItemWidth));
            }

            foreach (object element in Paragraph.Elements)
            {
                if (element is Image image)
                {
                    XImage xImage = XImage.FromFile(image.Name);
                    double height = image.Height.Point > 0 ? image.Height.Point : xImage.PointHeight;
                    Add(xImage, xImage.PointWidth * height / xImage.PointHeight, height);
                }
                else
                {
                    // Tabs only separate words here and tab stops are never read; MigraDoc moves
                    // text after a tab to the paragraph's next tab stop.
                    foreach (string word in ((string)element).Split(new char[] { ' ', '\t', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries))
                    {
                        Add(word, graphics.MeasureString(word, font).Width, font.GetHeight());
                    }
                }
            }

            return (Paragraph, font, lines);
        }

        /// <summary>
        /// Draws the lines from Top down, aligned within Width; words and images stand on the
        /// line's bottom.
        /// </summary>
        private void Draw(Paragraph Paragraph, XFont Font, List<Line> Lines, double X, double Width, double Top)
        {
            double space = graphics.MeasureString("x x", Font).Width - graphics.MeasureString("xx", Font).Width;

            foreach (Line line in Lines)
            {
                double x = X;
                // Justify is drawn as left alignment here, unlike MigraDoc, which spreads the
                // words of each line but the last across the width.
                if (Paragraph.Format.Alignment == ParagraphAlignment.Right)
                {
                    x += Width - line.Width;
                }
                else if (Paragraph.Format.Alignment == ParagraphAlignment.Center)
                {
                    x += (Width - line.Width) / 2;
                }

                foreach (var item in line.Items)
                {
                    if (item.Item is XImage xImage)
                    {
                        double height = item.Width * xImage.PointHeight / xImage.PointWidth;
                        graphics.DrawImage(xImage, x, Top + line.Height - height, item.Width, height);
                    }
                    else
                    {
                        graphics.DrawString((string)item.Item, Font, XBrushes.Black, new XRect(x, Top, item.Width, line.Height), XStringFormats.BottomLeft);
                    }
                    x += item.Width + space;
                }
                Top += line.Height;
            }
        }
    }
}
