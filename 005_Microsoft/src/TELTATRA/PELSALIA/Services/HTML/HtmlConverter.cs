namespace TELTATRA.PELSALIA.Services.HTML
{
    using System.Text;
    using HtmlAgilityPack;

    /// <summary>
    /// Reads and writes HTML documents as files.
    /// </summary>
    public static class HtmlConverter
    {
        public static HtmlDocument LoadHtmlDocumentFromFile(string Filename)
        {
            var htmlDocument = new HtmlDocument();
            htmlDocument.Load(Filename, Encoding.UTF8);
            return htmlDocument;
        }

        public static void SaveHtmlDocumentToFile(HtmlDocument HtmlDocument, string Filename)
        {
            HtmlDocument.Save(Filename, Encoding.UTF8);
        }
    }
}
