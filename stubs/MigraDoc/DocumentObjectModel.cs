// Stand-in for MigraDoc.DocumentObjectModel (MigraDoc is not served): the document, style, section and
// paragraph members that Base calls.
using MigraDoc.DocumentObjectModel.Shapes;
using MigraDoc.DocumentObjectModel.Tables;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;

namespace MigraDoc.DocumentObjectModel
{
    public enum ParagraphAlignment
    {
        Left,
        Center,
        Right,
        Justify
    }

    public enum TabAlignment
    {
        Left,
        Center,
        Right,
        Decimal
    }

    /// <summary>
    /// A length in points. Strings take a unit (pt, mm, cm, in); a plain number is points.
    /// </summary>
    public struct Unit
    {
        internal double Point { get; private set; }

        internal static Unit FromPoint(double Point)
        {
            return new Unit { Point = Point };
        }

        public static Unit FromMillimeter(double Millimeter)
        {
            return FromPoint(Millimeter * 72 / 25.4);
        }

        public static implicit operator Unit(double Point)
        {
            return FromPoint(Point);
        }

        public static implicit operator Unit(string Value)
        {
            string value = Value.Trim().ToLowerInvariant();
            string[] units = { "pt", "mm", "cm", "in" };
            // Only these four units are read here; MigraDoc also takes pc for picas.
            double[] factors = { 1, 72 / 25.4, 72 / 2.54, 72 };

            for (int i = 0; i < units.Length; i++)
            {
                if (value.EndsWith(units[i]))
                {
                    return FromPoint(double.Parse(value.Substring(0, value.Length - 2), CultureInfo.InvariantCulture) * factors[i]);
                }
            }

            return FromPoint(double.Parse(value, CultureInfo.InvariantCulture));
        }
    }

    /// <summary>
    /// An ordered list whose indexer gives null outside its range.
    /// </summary>
    public class DocumentObjects<T> : IEnumerable<T> where T : class
    {
        internal readonly List<T> Items = new List<T>();

        public int Count
        {
            get { return Items.Count; }
        }

        public T this[int Index]
        {
            // An index out of range gives null in this stub, unlike MigraDoc's collections, which
            // throw.
            get { return Index >= 0 && Index < Items.Count ? Items[Index] : null; }
        }

        public IEnumerator<T> GetEnumerator()
        {
            return Items.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }

    public class Document
    {
        public DocumentInfo Info { get; } = new DocumentInfo();

        public Styles Styles { get; } = new Styles();

        public DocumentObjects<Section> Sections { get; } = new DocumentObjects<Section>();

        internal Section AddSection()
        {
            Section section = new Section();
            Sections.Items.Add(section);
            return section;
        }
    }

    public class DocumentInfo
    {
        public string Title { get; set; }
        public string Author { get; set; }
        public string Subject { get; set; }
        public string Keywords { get; set; }
    }

    /// <summary>
    /// Holds "Normal" (Arial 10 pt) and "Header" and "Footer", which are based on it.
    /// </summary>
    public class Styles
    {
        private readonly Dictionary<string, Style> styles = new Dictionary<string, Style>(StringComparer.OrdinalIgnoreCase);

        internal Styles()
        {
            Style normal = new Style(null);
            normal.Font.Name = "Arial";
            normal.Font.Size = 10;
            styles["Normal"] = normal;
            // Only Normal, Header and Footer exist at the start here; MigraDoc also predefines
            // further styles such as Heading1 to Heading9 and Hyperlink.
            AddStyle("Header", "Normal");
            AddStyle("Footer", "Normal");
        }

        public Style this[string Name]
        {
            get { return Name != null && styles.TryGetValue(Name, out Style style) ? style : null; }
        }

        public Style AddStyle(string Name, string BaseStyleName)
        {
            Style style = new Style(this[BaseStyleName]);
            styles[Name] = style;
            return style;
        }
    }

    public class Style
    {
        public Font Font { get; }

        public ParagraphFormat ParagraphFormat { get; }

        internal Style(Style BaseStyle)
        {
            Font = new Font(BaseStyle?.Font);
            ParagraphFormat = new ParagraphFormat(BaseStyle?.ParagraphFormat);
        }
    }

    /// <summary>
    /// Values not set are taken from the base style's font.
    /// </summary>
    public class Font
    {
        private readonly Font baseFont;
        private string name;
        private Unit? size;

        internal Font(Font BaseFont)
        {
            baseFont = BaseFont;
        }

        public string Name
        {
            get { return name ?? baseFont?.Name; }
            set { name = value; }
        }

        public Unit Size
        {
            get { return size ?? baseFont?.Size ?? 10; }
            set { size = value; }
        }
    }

    public class ParagraphFormat
    {
        internal readonly List<(Unit Position, TabAlignment Alignment)> TabStops = new List<(Unit, TabAlignment)>();

        public ParagraphAlignment Alignment { get; set; }

        internal ParagraphFormat(ParagraphFormat BaseFormat = null)
        {
            if (BaseFormat != null)
            {
                Alignment = BaseFormat.Alignment;
                // The base format's alignment and tab stops are copied once here, so later changes
                // to the base style do not reach this one, unlike MigraDoc, where values left
                // unset follow the base style.
                TabStops.AddRange(BaseFormat.TabStops);
            }
        }

        public void AddTabStop(Unit Position, TabAlignment Alignment)
        {
            TabStops.Add((Position, Alignment));
        }
    }

    /// <summary>
    /// Holds paragraphs and tables in the order they were added.
    /// </summary>
    public class Section
    {
        internal readonly List<object> Elements = new List<object>();

        public Table LastTable
        {
            get { return Elements.FindLast(element => element is Table) as Table; }
        }

        internal Paragraph AddParagraph()
        {
            Paragraph paragraph = new Paragraph(ParagraphAlignment.Left);
            Elements.Add(paragraph);
            return paragraph;
        }

        internal Table AddTable()
        {
            Table table = new Table();
            Elements.Add(table);
            return table;
        }
    }

    /// <summary>
    /// Holds text and images in the order they were added.
    /// </summary>
    public class Paragraph
    {
        internal readonly List<object> Elements = new List<object>();

        /// <summary>
        /// Without a style, the section's paragraphs take "Normal" and a cell's take the table's.
        /// </summary>
        public string Style { get; set; }

        public ParagraphFormat Format { get; } = new ParagraphFormat();

        internal Paragraph(ParagraphAlignment Alignment)
        {
            Format.Alignment = Alignment;
        }

        public void AddText(string Text)
        {
            // AddText returns nothing here, whereas MigraDoc returns the Text object it adds.
            Elements.Add(Text);
        }

        public Image AddImage(string FileName)
        {
            Image image = new Image(FileName);
            Elements.Add(image);
            return image;
        }
    }
}
