// Stand-in for Syncfusion.Pdf.Parsing (not served): a loaded PDF and its pages, read with PdfPig.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Syncfusion.Pdf.Parsing
{
    public class PdfLoadedDocument
    {
        public PdfLoadedPageCollection Pages { get; }

        /// <summary>
        /// Reads the whole file, so it is not kept open.
        /// </summary>
        public PdfLoadedDocument(string FilePath)
        {
            UglyToad.PdfPig.PdfDocument document = UglyToad.PdfPig.PdfDocument.Open(File.ReadAllBytes(FilePath));
            Pages = new PdfLoadedPageCollection(document.GetPages().Select(page => new PdfPageBase(page)).ToList());
        }
    }

    public class PdfLoadedPageCollection : IEnumerable<PdfPageBase>
    {
        private readonly List<PdfPageBase> pages;

        internal PdfLoadedPageCollection(List<PdfPageBase> Pages)
        {
            pages = Pages;
        }

        public int Count
        {
            get { return pages.Count; }
        }

        public IEnumerator<PdfPageBase> GetEnumerator()
        {
            return pages.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
