// Stand-in for PdfiumViewer (not served): a PDF document read by PDFium, its pages rendered to
// bitmaps for the viewer and for printing.
namespace PdfiumViewer
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Drawing.Printing;
    using System.IO;
    using System.Runtime.InteropServices;

    /// <summary>How a page is fitted to the paper.</summary>
    public enum PdfPrintMode
    {
        /// <summary>The page fills the whole paper; what lies under the printer's margins is cut.</summary>
        CutMargin
    }

    public interface IPdfDocument : IDisposable
    {
        int PageCount { get; }

        /// <summary>The page sizes in points (1/72 inch).</summary>
        IList<SizeF> PageSizes { get; }

        Image Render(int page, int width, int height, bool forPrinting);

        PrintDocument CreatePrintDocument(PdfPrintMode printMode);
    }

    public class PdfDocument : IPdfDocument
    {
        private GCHandle data;
        private IntPtr document;
        private readonly List<SizeF> pageSizes = new List<SizeF>();

        private PdfDocument(byte[] bytes)
        {
            NativeMethods.EnsureInitialized();
            // PDFium reads the buffer while the document is open, so it stays pinned until Dispose.
            data = GCHandle.Alloc(bytes, GCHandleType.Pinned);
            document = NativeMethods.FPDF_LoadMemDocument(data.AddrOfPinnedObject(), bytes.Length, null);
            if (document == IntPtr.Zero)
            {
                uint error = NativeMethods.FPDF_GetLastError();
                data.Free();
                throw new IOException($"The PDF document could not be read (PDFium error {error}).");
            }

            int count = NativeMethods.FPDF_GetPageCount(document);
            for (int i = 0; i < count; i++)
            {
                IntPtr page = NativeMethods.FPDF_LoadPage(document, i);
                pageSizes.Add(new SizeF((float)NativeMethods.FPDF_GetPageWidth(page), (float)NativeMethods.FPDF_GetPageHeight(page)));
                NativeMethods.FPDF_ClosePage(page);
            }
        }

        public static PdfDocument Load(string path)
        {
            return new PdfDocument(File.ReadAllBytes(path));
        }

        /// <summary>A disposed document has no pages.</summary>
        public int PageCount
        {
            get { return pageSizes.Count; }
        }

        public IList<SizeF> PageSizes
        {
            get { return pageSizes.AsReadOnly(); }
        }

        /// <summary>
        /// Renders a page on white into a bitmap of the given size in pixels, with its annotations
        /// (form fields, stamps).
        /// </summary>
        public Image Render(int page, int width, int height, bool forPrinting)
        {
            if (document == IntPtr.Zero)
                throw new ObjectDisposedException(nameof(PdfDocument));

            Bitmap bitmap = new Bitmap(Math.Max(1, width), Math.Max(1, height), PixelFormat.Format32bppArgb);
            BitmapData bits = bitmap.LockBits(new Rectangle(0, 0, bitmap.Width, bitmap.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb);
            IntPtr pdfPage = NativeMethods.FPDF_LoadPage(document, page);
            IntPtr pdfBitmap = NativeMethods.FPDFBitmap_CreateEx(bitmap.Width, bitmap.Height, NativeMethods.FPDFBitmap_BGRA, bits.Scan0, bits.Stride);
            try
            {
                NativeMethods.FPDFBitmap_FillRect(pdfBitmap, 0, 0, bitmap.Width, bitmap.Height, 0xFFFFFFFF);
                NativeMethods.FPDF_RenderPageBitmap(pdfBitmap, pdfPage, 0, 0, bitmap.Width, bitmap.Height, 0,
                    NativeMethods.FPDF_ANNOT | (forPrinting ? NativeMethods.FPDF_PRINTING : 0));
            }
            finally
            {
                NativeMethods.FPDFBitmap_Destroy(pdfBitmap);
                NativeMethods.FPDF_ClosePage(pdfPage);
                bitmap.UnlockBits(bits);
            }
            return bitmap;
        }

        public PrintDocument CreatePrintDocument(PdfPrintMode printMode)
        {
            return new PdfPrintDocument(this);
        }

        public void Dispose()
        {
            if (document == IntPtr.Zero)
                return;
            NativeMethods.FPDF_CloseDocument(document);
            document = IntPtr.Zero;
            data.Free();
            pageSizes.Clear();
        }
    }

    /// <summary>
    /// Prints the pages of a document (all, or the range chosen in the print dialog), each page
    /// rendered for the printer's resolution and fitted to the whole paper (PdfPrintMode.CutMargin).
    /// </summary>
    internal class PdfPrintDocument : PrintDocument
    {
        private readonly IPdfDocument document;
        private int currentPage;
        private int lastPage;

        public PdfPrintDocument(IPdfDocument document)
        {
            this.document = document;
        }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            base.OnBeginPrint(e);
            currentPage = 0;
            lastPage = document.PageCount - 1;
            if (PrinterSettings.PrintRange == PrintRange.SomePages)
            {
                currentPage = Math.Max(0, PrinterSettings.FromPage - 1);
                lastPage = Math.Min(lastPage, PrinterSettings.ToPage - 1);
            }
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            if (currentPage > lastPage)
            {
                e.HasMorePages = false;
                return;
            }

            // Bounds are in 1/100 inch; the page is fitted into them keeping its proportions.
            SizeF pageSize = document.PageSizes[currentPage];
            RectangleF area = new RectangleF(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY, e.PageBounds.Width, e.PageBounds.Height);
            float scale = Math.Min(area.Width / pageSize.Width, area.Height / pageSize.Height);
            RectangleF target = new RectangleF(area.X, area.Y, pageSize.Width * scale, pageSize.Height * scale);

            // The printer's resolution, kept within 150 to 300 dpi (a named quality has none).
            int dpi = Math.Min(Math.Max(e.PageSettings.PrinterResolution.X, 150), 300);
            using (Image image = document.Render(currentPage, (int)(target.Width * dpi / 100), (int)(target.Height * dpi / 100), true))
                e.Graphics.DrawImage(image, target);

            currentPage++;
            e.HasMorePages = currentPage <= lastPage;
        }
    }
}
