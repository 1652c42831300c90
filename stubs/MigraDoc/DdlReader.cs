// Stand-in for MigraDoc.DocumentObjectModel.IO (MigraDoc is not served): DdlReader reads the part of
// the DDL text format that this stand-in's object model holds.
using MigraDoc.DocumentObjectModel.Tables;
using System;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;

namespace MigraDoc.DocumentObjectModel.IO
{
    /// <summary>
    /// Reads \document { \styles { Name : BaseName { Font.Size = 9 } } \section { \paragraph [..]
    /// { text } \table [..] { \columns { \column [..] } \rows { \row [..] { \cell [..] { text or
    /// \paragraph } } } } } }. Attributes are "Name = value" pairs in brackets, such as
    /// [Format.Alignment = Center, TopPadding = 2mm]; "//" starts a comment. Elements and
    /// attributes this model does not hold are skipped, and the text of an unknown element inside a
    /// paragraph is kept.
    /// </summary>
    public class DdlReader
    {
        private readonly TextReader reader;
        private string ddl;
        private int position;

        public DdlReader(Stream Stream)
        {
            reader = new StreamReader(Stream);
        }

        public Document ReadDocument()
        {
            ddl = reader.ReadToEnd();
            position = 0;

            Document document = new Document();
            if (ReadKeyword() != "document")
            {
                throw new FormatException("DDL: \\document expected at position " + position);
            }
            ReadElement(document);

            return document;
        }

        public void Close()
        {
            reader.Close();
        }

        /// <summary>
        /// Reads the attributes and the braced content of the element Target stands for; a null
        /// Target skips them. A paragraph's content, and a cell's unless it holds \paragraph
        /// elements, is text.
        /// </summary>
        private void ReadElement(object Target)
        {
            ReadAttributes(Target);
            SkipWhitespace();
            if (position >= ddl.Length || ddl[position] != '{')
            {
                return;
            }
            position++;
            SkipWhitespace();

            if (Target == null || Target is Paragraph || (Target is Cell && string.CompareOrdinal(ddl, position, "\\paragraph", 0, 10) != 0))
            {
                string text = ReadText();
                if (text.Length > 0)
                {
                    (Target as Paragraph ?? (Target as Cell)?.AddParagraph())?.AddText(text);
                }
            }
            else if (Target is Styles styles)
            {
                ReadStyles(styles);
            }
            else
            {
                int cellIndex = 0;
                for (SkipWhitespace(); Peek() != '}'; SkipWhitespace())
                {
                    ReadElement(GetChild(Target, ReadKeyword(), ref cellIndex));
                }
                position++;
            }
        }

        /// <summary>
        /// Adds the element that Keyword names to Parent, or gives null where Parent holds no such
        /// element. \columns and \rows stand for their table; \cell takes the row's next cell.
        /// </summary>
        private static object GetChild(object Parent, string Keyword, ref int CellIndex)
        {
            switch (Keyword)
            {
                case "styles":
                    return (Parent as Document)?.Styles;
                case "section":
                    return (Parent as Document)?.AddSection();
                case "paragraph":
                    return (Parent as Section)?.AddParagraph() ?? (Parent as Cell)?.AddParagraph();
                case "table":
                    return (Parent as Section)?.AddTable();
                case "columns":
                case "rows":
                    return Parent as Table;
                case "column":
                    return (Parent as Table)?.AddColumn();
                case "row":
                    return (Parent as Table)?.AddRow();
                case "cell":
                    return (Parent as Row)?.Cells[CellIndex++];
                default:
                    return null;
            }
        }

        /// <summary>
        /// Reads Name [: BaseName] { Attribute = value ... } entries up to "}"; a style not yet
        /// there is added.
        /// </summary>
        private void ReadStyles(Styles Styles)
        {
            for (SkipWhitespace(); Peek() != '}'; SkipWhitespace())
            {
                string name = ReadName();
                SkipWhitespace();
                string baseName = "Normal";
                if (Peek() == ':')
                {
                    position++;
                    SkipWhitespace();
                    baseName = ReadName();
                    SkipWhitespace();
                }
                Expect('{');
                ReadAttributeList(Styles[name] ?? Styles.AddStyle(name, baseName), '}');
            }
            position++;
        }

        /// <summary>
        /// Reads text up to the closing brace, which it consumes. Whitespace runs become one space.
        /// </summary>
        private string ReadText()
        {
            StringBuilder text = new StringBuilder();
            AppendText(text);
            return string.Join(" ", text.ToString().Split(new char[] { ' ', '\t', '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries));
        }

        private void AppendText(StringBuilder Text)
        {
            while (true)
            {
                char c = Next();
                if (c == '}')
                {
                    return;
                }
                if (c == '{')
                {
                    AppendText(Text);
                }
                else if (c == '\\' && position < ddl.Length && !char.IsLetter(ddl[position]))
                {
                    Text.Append(Next());
                }
                else if (c == '\\')
                {
                    position--;
                    ReadKeyword();
                    ReadAttributes(null);
                    if (position < ddl.Length && ddl[position] == '{')
                    {
                        position++;
                        AppendText(Text);
                    }
                }
                else
                {
                    Text.Append(c);
                }
            }
        }

        private string ReadName()
        {
            int start = position;
            while (position < ddl.Length && (char.IsLetterOrDigit(ddl[position]) || ddl[position] == '.'))
            {
                position++;
            }
            if (position == start)
            {
                throw new FormatException("DDL: name expected at position " + position);
            }
            return ddl.Substring(start, position - start);
        }

        private string ReadKeyword()
        {
            SkipWhitespace();
            Expect('\\');
            int start = position;
            while (position < ddl.Length && char.IsLetterOrDigit(ddl[position]))
            {
                position++;
            }
            return ddl.Substring(start, position - start).ToLowerInvariant();
        }

        /// <summary>
        /// Reads an optional attribute list and sets each attribute on Target (none when null).
        /// </summary>
        private void ReadAttributes(object Target)
        {
            SkipWhitespace();
            if (position < ddl.Length && ddl[position] == '[')
            {
                position++;
                ReadAttributeList(Target, ']');
            }
        }

        /// <summary>
        /// Reads "Name = value" pairs, separated by commas or whitespace, up to Closing.
        /// </summary>
        private void ReadAttributeList(object Target, char Closing)
        {
            while (true)
            {
                SkipWhitespace();
                char c = Next();
                if (c == Closing)
                {
                    return;
                }
                if (c == ',')
                {
                    continue;
                }

                position--;
                string name = ReadName();
                SkipWhitespace();
                Expect('=');
                SkipWhitespace();

                StringBuilder value = new StringBuilder();
                if (Peek() == '"')
                {
                    position++;
                    for (c = Next(); c != '"'; c = Next())
                    {
                        value.Append(c == '\\' ? Next() : c);
                    }
                }
                else
                {
                    while (position < ddl.Length && !char.IsWhiteSpace(ddl[position]) && ddl[position] != ',' && ddl[position] != Closing)
                    {
                        value.Append(ddl[position++]);
                    }
                }

                if (Target != null)
                {
                    SetAttribute(Target, name, value.ToString());
                }
            }
        }

        /// <summary>
        /// Follows a dotted name such as "Format.Alignment" through the public properties and sets
        /// the last one. Names this model does not hold are ignored.
        /// </summary>
        private static void SetAttribute(object Target, string Name, string Value)
        {
            string[] path = Name.Split('.');
            for (int i = 0; i < path.Length && Target != null; i++)
            {
                PropertyInfo property = Target.GetType().GetProperty(path[i], BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
                if (property == null)
                {
                    return;
                }
                if (i < path.Length - 1)
                {
                    Target = property.GetValue(Target);
                }
                else if (property.CanWrite)
                {
                    Type type = property.PropertyType;
                    object value = type == typeof(Unit) ? (Unit)Value
                        : type.IsEnum ? Enum.Parse(type, Value, true)
                        : Convert.ChangeType(Value, type, CultureInfo.InvariantCulture);
                    property.SetValue(Target, value);
                }
            }
        }

        private void SkipWhitespace()
        {
            while (position < ddl.Length)
            {
                if (char.IsWhiteSpace(ddl[position]))
                {
                    position++;
                }
                else if (string.Compare(ddl, position, "//", 0, 2, StringComparison.Ordinal) == 0)
                {
                    while (position < ddl.Length && ddl[position] != '\n')
                    {
                        position++;
                    }
                }
                else
                {
                    return;
                }
            }
        }

        private void Expect(char Expected)
        {
            if (Next() != Expected)
            {
                throw new FormatException("DDL: '" + Expected + "' expected at position " + (position - 1));
            }
        }

        private char Peek()
        {
            char c = Next();
            position--;
            return c;
        }

        private char Next()
        {
            if (position >= ddl.Length)
            {
                throw new FormatException("DDL: unexpected end of document");
            }
            return ddl[position++];
        }
    }
}
