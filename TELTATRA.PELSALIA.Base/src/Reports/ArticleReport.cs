/*
 * Builds a PDF list of articles from a nested list of article items. CreatePackingModeReport loads
 * a report template into a PdfReportCreator, adds one table row for each leaf item, then saves the
 * file and opens it.
 */
using TELTATRA.PELSALIA.Base.Client;
using System.Collections.Generic;

namespace TELTATRA.PELSALIA.Base.Reports
{
    public class ArticleReport
    {
        #region Constants

        private const string RESSOURCE_BASE_DIRECTORY = "Reports";

        #endregion

        #region Attributes

        List<ArticleItem> articleItems = null;
        PdfReportCreator pdfReportCreator = null;

        #endregion

        #region Properties

        public TransportMode TransportMode { get; set; }

        #endregion

        #region Constructors

        /// <summary>
        /// Keeps the caller's list as given. TransportMode starts as Road and can be changed before
        /// the report is created. The PDF creator is only built when a report is created.
        /// </summary>
        public ArticleReport(List<ArticleItem> ArticleItems)
        {
            this.articleItems = ArticleItems;
            this.pdfReportCreator = null;
            this.TransportMode = TransportMode.Road;
        }

        #endregion

        #region Packing Mode Report

        public void CreatePackingModeReport(string FileName)
        {
            // A new creator is built on every call, so each report starts from a fresh copy of the
            // template.
            this.pdfReportCreator = new PdfReportCreator("Reports.articlereport.mdddl");

            foreach (ArticleItem articleItem in this.articleItems)
            {
                this.DrawArticleItemDataRow(articleItem);
            }

            this.pdfReportCreator.SavePdf(FileName, true);
        }

        /// <summary>
        /// Only items without children become rows, in depth-first order. For example, an item with
        /// two children, one of which has one child of its own, yields two rows: the childless
        /// child and the grandchild.
        /// </summary>
        private void DrawArticleItemDataRow(ArticleItem ArticleItem)
        {
            if(ArticleItem.ChildArticleItems.Count > 0)
            {
                foreach (ArticleItem childArticleItem in ArticleItem.ChildArticleItems)
                {
                    this.DrawArticleItemDataRow(childArticleItem);
                }
            }
            else
            {
                // The order of these three values has to match the column order of the template's
                // last table.
                this.pdfReportCreator.AddDataRow(new object[]
                    {
                        ArticleItem.ArticleNumber,
                        ArticleItem.Description1.CurrentCulture,
                        ArticleItem.GetQuantityStateLabels(this.TransportMode)
                    }
                );
            }
        }

        #endregion
    }
}
