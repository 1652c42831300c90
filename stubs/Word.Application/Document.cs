// Stand-in for a document of the word processor "Word.Application" (COM, not available here): a
// document kept as HTML, whose named anchors (<a name="...">) are its bookmarks.
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Net;
using System.Text.RegularExpressions;
using HtmlAgilityPack;
using Interop = Microsoft.Office.Interop.Word;

namespace Word
{
    /// <summary>
    /// Loads the HTML file once, when the document is constructed, and answers every later call
    /// from that tree in memory. Bookmarks and ranges wrap the anchor nodes themselves, so a
    /// Range.Text write changes the tree until Save writes it back to the same path. Close removes
    /// the document from the Documents list it shares with Application.
    /// </summary>
    public class Document : Interop.Document
    {
        private readonly string fileName;
        private readonly Documents documents;
        private readonly HtmlDocument html = new HtmlDocument();

        internal Document(string FileName, Documents Documents)
        {
            fileName = FileName;
            documents = Documents;
            html.Load(FileName);
        }

        public string Name => Path.GetFileName(fileName.Replace('\\', Path.DirectorySeparatorChar));

        public Interop.Bookmarks Bookmarks => new Bookmarks(html.DocumentNode.SelectNodes("//a[@name]")?.ToArray() ?? new HtmlNode[0]);

        public void Save()
        {
            html.Save(fileName);
        }

        public void Close(ref object SaveChanges, ref object OriginalFormat, ref object RouteDocument)
        {
            // Only a boolean true saves here. Word also takes WdSaveOptions values, such as
            // wdSaveChanges, which this stub does not save on.
            if (SaveChanges is bool save && save)
                Save();
            documents.Items.Remove(this);
        }

        /// <summary>
        /// The text of the document's body, a line for each paragraph or line break.
        /// </summary>
        internal string GetText()
        {
            string body = (html.DocumentNode.SelectSingleNode("//body") ?? html.DocumentNode).InnerHtml;
            body = Regex.Replace(body, @"\s*(<br\s*/?>|</p>|</div>|</h\d>|</tr>)\s*", "\r\n", RegexOptions.IgnoreCase);
            body = Regex.Replace(body, @"</td>", "\t", RegexOptions.IgnoreCase);
            return HtmlEntity.DeEntitize(Regex.Replace(Regex.Replace(body, "<[^>]*>", ""), @"[ \t]*\n[ \t]*", "\n").Trim());
        }
    }

    public class Bookmarks : Interop.Bookmarks
    {
        private readonly HtmlNode[] anchors;

        internal Bookmarks(HtmlNode[] Anchors)
        {
            anchors = Anchors;
        }

        /// <summary>
        /// Index is the bookmark's name or its position counted from 1.
        /// </summary>
        public Interop.Bookmark get_Item(ref object Index)
        {
            string name = Index as string;
            HtmlNode anchor = name != null ? anchors.FirstOrDefault(node => IsNamed(node, name)) : anchors[Convert.ToInt32(Index) - 1];
            if (anchor == null)
                throw new ArgumentException("The bookmark " + name + " does not exist.");
            return new Bookmark(anchor);
        }

        public bool Exists(string Name) => anchors.Any(node => IsNamed(node, Name));

        public IEnumerator GetEnumerator() => anchors.Select(node => new Bookmark(node)).GetEnumerator();

        private static bool IsNamed(HtmlNode Anchor, string Name) => string.Equals(Anchor.GetAttributeValue("name", ""), Name, StringComparison.OrdinalIgnoreCase);
    }

    public class Bookmark : Interop.Bookmark
    {
        private readonly HtmlNode anchor;

        internal Bookmark(HtmlNode Anchor)
        {
            anchor = Anchor;
        }

        public string Name => anchor.GetAttributeValue("name", "");

        public Interop.Range Range => new Range(anchor);
    }

    /// <summary>
    /// The text inside a bookmark's anchor; line breaks of a text set become &lt;br&gt;.
    /// </summary>
    public class Range : Interop.Range
    {
        private readonly HtmlNode anchor;

        internal Range(HtmlNode Anchor)
        {
            anchor = Anchor;
        }

        public string Text
        {
            get { return HtmlEntity.DeEntitize(anchor.InnerText); }
            set { anchor.InnerHtml = string.Join("<br>", Regex.Split(value ?? "", "\r\n|\r|\n").Select(line => WebUtility.HtmlEncode(line))); }
        }
    }
}
