// Stand-in for PdfiumViewer (not served): the viewer control, the pages of a document one below
// the other in a scrolled area.
namespace PdfiumViewer
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>The page width fills the visible area.</summary>
    public enum PdfViewerZoomMode
    {
        /// <summary>
        /// Only FitWidth exists here, while PdfiumViewer's enum also has FitHeight and FitBest.
        /// </summary>
        FitWidth
    }

    /// <summary>
    /// This viewer holds only the renderer, with no toolbar or bookmarks pane as PdfiumViewer's
    /// PdfViewer has.
    /// </summary>
    public class PdfViewer : UserControl
    {
        public PdfViewer()
        {
            Renderer = new PdfRenderer { Dock = DockStyle.Fill };
            Controls.Add(Renderer);
        }

        public PdfRenderer Renderer { get; }

        public IPdfDocument Document
        {
            get { return Renderer.Document; }
            set { Renderer.Document = value; }
        }

        /// <summary>
        /// ZoomMode and DefaultPrintMode are only stored: the renderer always fits the width, and
        /// CreatePrintDocument ignores its mode. PdfiumViewer instead hands ZoomMode on to the
        /// renderer.
        /// </summary>
        public PdfViewerZoomMode ZoomMode { get; set; } = PdfViewerZoomMode.FitWidth;

        public PdfPrintMode DefaultPrintMode { get; set; } = PdfPrintMode.CutMargin;
    }

    /// <summary>
    /// Shows the pages scaled to the width of the visible area, rendering each page when it comes
    /// into view and again when the scale changes.
    /// </summary>
    public class PdfRenderer : ScrollableControl
    {
        private const int Gap = 8;

        private IPdfDocument document;
        private readonly Dictionary<int, Image> pageImages = new Dictionary<int, Image>();
        private List<Rectangle> pageBounds = new List<Rectangle>();

        public PdfRenderer()
        {
            AutoScroll = true;
            DoubleBuffered = true;
            BackColor = SystemColors.AppWorkspace;
            SetStyle(ControlStyles.ResizeRedraw, true);
        }

        public IPdfDocument Document
        {
            get { return document; }
            set { document = value; AutoScrollPosition = Point.Empty; Relayout(); }
        }

        private void Relayout()
        {
            ClearPageImages();
            Size total;
            pageBounds = LayoutPages(ClientSize.Width, out total);
            // Pages taller than the area bring the vertical scroll bar, which takes its width.
            if (total.Height > ClientSize.Height)
                pageBounds = LayoutPages(ClientSize.Width - SystemInformation.VerticalScrollBarWidth, out total);
            AutoScrollMinSize = total;
            Invalidate();
        }

        private List<Rectangle> LayoutPages(int areaWidth, out Size total)
        {
            List<Rectangle> bounds = new List<Rectangle>();
            int y = Gap;
            int width = 0;
            if (document != null)
            {
                foreach (SizeF size in document.PageSizes)
                {
                    float scale = (areaWidth - 2 * Gap) / size.Width;
                    Size pageSize = new Size(Math.Max(1, (int)(size.Width * scale)), Math.Max(1, (int)(size.Height * scale)));
                    bounds.Add(new Rectangle(Math.Max(Gap, (areaWidth - pageSize.Width) / 2), y, pageSize.Width, pageSize.Height));
                    y += pageSize.Height + Gap;
                    width = Math.Max(width, pageSize.Width + 2 * Gap);
                }
            }
            total = new Size(width, y);
            return bounds;
        }

        private void ClearPageImages()
        {
            foreach (Image image in pageImages.Values)
                image.Dispose();
            pageImages.Clear();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Relayout();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            // A disposed document has no pages left to draw.
            if ((document == null) || (document.PageCount != pageBounds.Count))
                return;

            for (int i = 0; i < pageBounds.Count; i++)
            {
                Rectangle bounds = pageBounds[i];
                bounds.Offset(AutoScrollPosition);
                if (!bounds.IntersectsWith(e.ClipRectangle))
                    continue;
                Image image;
                if (!pageImages.TryGetValue(i, out image))
                {
                    image = document.Render(i, bounds.Width, bounds.Height, false);
                    pageImages[i] = image;
                }
                e.Graphics.DrawImage(image, bounds.Location);
                e.Graphics.DrawRectangle(SystemPens.ControlDark, bounds.X - 1, bounds.Y - 1, bounds.Width + 1, bounds.Height + 1);
            }
        }

        protected override void OnScroll(ScrollEventArgs se)
        {
            base.OnScroll(se);
            Invalidate();
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            Invalidate();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                ClearPageImages();
            base.Dispose(disposing);
        }
    }
}
