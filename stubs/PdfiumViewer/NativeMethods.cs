// Stand-in for PdfiumViewer (not served): the PDFium functions it calls.
namespace PdfiumViewer
{
    using System;
    using System.Runtime.InteropServices;

    internal static class NativeMethods
    {
        private const string Library = "pdfium";

        public const int FPDFBitmap_BGRA = 4;
        public const int FPDF_ANNOT = 0x01;
        public const int FPDF_PRINTING = 0x800;

        private static readonly object initLock = new object();
        private static bool isInitialized;

        /// <summary>PDFium must be initialized once before any other call.</summary>
        public static void EnsureInitialized()
        {
            lock (initLock)
            {
                if (isInitialized)
                    return;
                FPDF_InitLibrary();
                isInitialized = true;
            }
        }

        [DllImport(Library)]
        private static extern void FPDF_InitLibrary();

        /// <summary>
        /// Unlike PdfiumViewer, whose wrappers hold one shared lock around each PDFium call, these
        /// externs are called with no lock, and initLock guards only the initialization.
        /// </summary>
        [DllImport(Library)]
        public static extern IntPtr FPDF_LoadMemDocument(IntPtr dataBuffer, int size, string password);

        [DllImport(Library)]
        public static extern uint FPDF_GetLastError();

        [DllImport(Library)]
        public static extern int FPDF_GetPageCount(IntPtr document);

        [DllImport(Library)]
        public static extern IntPtr FPDF_LoadPage(IntPtr document, int pageIndex);

        [DllImport(Library)]
        public static extern double FPDF_GetPageWidth(IntPtr page);

        [DllImport(Library)]
        public static extern double FPDF_GetPageHeight(IntPtr page);

        [DllImport(Library)]
        public static extern IntPtr FPDFBitmap_CreateEx(int width, int height, int format, IntPtr firstScan, int stride);

        [DllImport(Library)]
        public static extern int FPDFBitmap_FillRect(IntPtr bitmap, int left, int top, int width, int height, uint color);

        [DllImport(Library)]
        public static extern void FPDF_RenderPageBitmap(IntPtr bitmap, IntPtr page, int startX, int startY, int sizeX, int sizeY, int rotate, int flags);

        [DllImport(Library)]
        public static extern void FPDFBitmap_Destroy(IntPtr bitmap);

        [DllImport(Library)]
        public static extern void FPDF_ClosePage(IntPtr page);

        [DllImport(Library)]
        public static extern void FPDF_CloseDocument(IntPtr document);
    }
}
