// Stand-in for Syncfusion.Pdf (not served): a page's text, extracted with PdfPig.
using System.Collections.Generic;
using System.Linq;

namespace Syncfusion.Pdf
{
    public class PdfPageBase
    {
        private readonly UglyToad.PdfPig.Content.Page page;

        internal PdfPageBase(UglyToad.PdfPig.Content.Page Page)
        {
            page = Page;
        }

        /// <summary>
        /// The page's words in reading order: lines from top to bottom, each line's words from left
        /// to right, separated by a space; lines end with Environment.NewLine. Words whose baselines
        /// lie within half a word height of each other form one line.
        /// </summary>
        public string ExtractText()
        {
            List<List<UglyToad.PdfPig.Content.Word>> lines = new List<List<UglyToad.PdfPig.Content.Word>>();
            double lineBaseLine = double.NaN;

            foreach (UglyToad.PdfPig.Content.Word word in page.GetWords().OrderByDescending(word => word.Letters[0].StartBaseLine.Y))
            {
                double baseLine = word.Letters[0].StartBaseLine.Y;
                if (!(lineBaseLine - baseLine <= word.BoundingBox.Height / 2))
                {
                    lines.Add(new List<UglyToad.PdfPig.Content.Word>());
                    lineBaseLine = baseLine;
                }
                lines[lines.Count - 1].Add(word);
            }

            return string.Concat(lines.Select(line => string.Join(" ", line.OrderBy(word => word.BoundingBox.Left).Select(word => word.Text)) + System.Environment.NewLine));
        }
    }
}
