// Stand-in for MigraDoc.DocumentObjectModel.Tables (MigraDoc is not served): the table members that
// Base calls.
namespace MigraDoc.DocumentObjectModel.Tables
{
    public class Table
    {
        public DocumentObjects<Column> Columns { get; } = new DocumentObjects<Column>();

        public DocumentObjects<Row> Rows { get; } = new DocumentObjects<Row>();

        /// <summary>
        /// The style of the paragraphs in its cells.
        /// </summary>
        public string Style { get; set; } = "Normal";

        internal Column AddColumn()
        {
            Column column = new Column();
            Columns.Items.Add(column);
            return column;
        }

        /// <summary>
        /// The new row has one cell for each column.
        /// </summary>
        public Row AddRow()
        {
            Row row = new Row();
            for (int i = 0; i < Columns.Count; i++)
            {
                row.Cells.Items.Add(new Cell());
            }
            Rows.Items.Add(row);
            return row;
        }
    }

    public class Column
    {
        public Unit Width { get; set; } = "2.5cm";
    }

    /// <summary>
    /// Heading rows are drawn again at the top of each further page.
    /// </summary>
    public class Row
    {
        public DocumentObjects<Cell> Cells { get; } = new DocumentObjects<Cell>();

        public bool HeadingFormat { get; set; }

        public Unit TopPadding { get; set; }

        public Unit BottomPadding { get; set; }
    }

    public class Cell
    {
        internal readonly System.Collections.Generic.List<Paragraph> Paragraphs = new System.Collections.Generic.List<Paragraph>();

        /// <summary>
        /// Paragraphs added later start with its alignment.
        /// </summary>
        public ParagraphFormat Format { get; } = new ParagraphFormat();

        public Paragraph AddParagraph()
        {
            Paragraph paragraph = new Paragraph(Format.Alignment);
            Paragraphs.Add(paragraph);
            return paragraph;
        }
    }
}
