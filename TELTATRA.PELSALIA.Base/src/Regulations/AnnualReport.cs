/*
 * Appends the dangerous-goods lines of a shipping paper to an annual report table kept as a CSV
 * file, then writes the whole table back. AddShipment loads the existing file from FilePath, or
 * the default template from the embedded resource when no file exists yet. It passes each article
 * item that is subject to dangerous-goods rules in the paper's transport mode to AddDataRow.
 * AddDataRow walks down through child items, carrying the product of the parents' article counts,
 * until it reaches an item at or below single packing, and adds one row there. LoadFromFile and
 * GetSummary read the same file that GetFilename locates.
 */
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.OBDALIO.Data;
using System;
using System.Collections.Generic;
using System.Data;
using System.Dynamic;
using System.IO;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class AnnualReport
    {
        private const string TABLENAME_ANNUAL_REPORT = "OBDALIO_REG_ANNUAL_REPORT_SHIPMENT";

        public static string FilePath { get; set; } = AppDomain.CurrentDomain.BaseDirectory;

        private const string FILENAME_EXTENSION = "csv";
        private const string INTERNAL_RESSOURCE_PATH = "TELTATRA.PELSALIA.OBDALIO.Data.Source.DefaultFiles";
       
        public static void AddShipment(IShippingPaper ShippingPaper)
        {
            DataTable annualReport;

            // Reusing the existing file makes each shipment add to earlier ones, and the template
            // supplies the column layout the first time.
            if (File.Exists(GetFilename()))
            {
                annualReport = LoadFromFile();
            } else
            {
                annualReport = FileHandler.LoadTableFromCsvFile(INTERNAL_RESSOURCE_PATH + "." + TABLENAME_ANNUAL_REPORT + "." + FILENAME_EXTENSION,
                                                                INTERNAL_RESSOURCE_PATH + "." + TABLENAME_ANNUAL_REPORT);
            }

            TransportMode transportMode = ShippingPaper.Layout.TransportMode;
            foreach (ArticleItem articleItem in ShippingPaper.ArticleItems)
            {
                if (articleItem.IsSubjectOfDangerousGood(transportMode))
                {
                    AddDataRow(annualReport, ShippingPaper.ShippingDate, transportMode, articleItem);
                }
            }
            // The whole table is written out again, replacing the file, so rows loaded at the
            // start must stay in the table.
            FileHandler.SaveTableToCsvFile(GetFilename(), annualReport);
        }

        private static void AddDataRow(DataTable AnnualReportShipments, string ShippingDate, TransportMode TransportMode, ArticleItem ArticleItem, int Multiplier = 1)
        {
            if (ArticleItem.PackageStates[(int)TransportMode] <= PackageState.SinglePacking)
            {
                DataRow dataRow = AnnualReportShipments.NewRow();
                // As the paper prints it: times the count of each packaging around the item.
                Quantity quantity = Multiplier * ArticleItem.GetApplicableTotalDangerousGoodQuantity(TransportMode);
                // Numbering follows the current row count, so with 10 rows already present the new
                // row gets 11. Each row is added before the next recursive call, so IDs keep
                // rising within one shipment.
                dataRow["REPORT_ID"] = AnnualReportShipments.Rows.Count + 1;             
                // An empty date, or one that parses to DateTime.MinValue, is replaced by today's
                // short date in the current culture; any other date string is stored as given.
                dataRow["REPORT_DATE"] = string.IsNullOrEmpty(ShippingDate) ? DateTime.Today.ToShortDateString() : DateTime.Parse(ShippingDate) == DateTime.MinValue ? DateTime.Today.ToShortDateString() : ShippingDate;
                dataRow["REPORT_TRANSPORTMODE"] = (int)TransportMode;
                dataRow["REPORT_TRANSPORTMODE_PLAINTEXT_NAME"] = Enum.GetName(typeof(TransportMode), TransportMode);
                dataRow["REPORT_QUANTITYSTATE"] = Enum.GetName(typeof(QuantityState), ArticleItem.GetQuantityState(TransportMode));
                dataRow["REPORT_DGLST_ID"] = ArticleItem.TransportationProperty.DangerousGoods[(int)TransportMode].ID;
                dataRow["REPORT_DGLST_DGLIST_UN_NUMBER"] = ArticleItem.TransportationProperty.DangerousGoods[(int)TransportMode].UnNumber;
                dataRow["REPORT_DGLIST_PROPER_SHIPPING_NAME_DE"] = ArticleItem.TransportationProperty.DangerousGoods[(int)TransportMode].ProperShippingNameGerman;
                dataRow["REPORT_QUANTITY_NUMBER"] = quantity.Number;
                dataRow["REPORT_QUANTITY_UNIT_SYMBOL"] = quantity.Unit.Symbol;

                if (ArticleItem.PackageStates[(int)TransportMode] == PackageState.SinglePacking)
                {
                    // Modes whose enum value is not above Rail get the packaging name in the
                    // current culture, and the other modes get the English name.
                    dataRow["REPORT_PACKAGETYPE"] = (TransportMode <= TransportMode.Rail ? ArticleItem.Packaging.Type.CurrentCulture : ArticleItem.Packaging.Type.English);
                    dataRow["REPORT_PACKAGECODE"] = ArticleItem.Packaging.UnCode;
                } else
                {
                    // An item below single packing is reported with its parent's packaging, and
                    // with empty strings when it has no parent.
                    dataRow["REPORT_PACKAGETYPE"] = (TransportMode <= TransportMode.Rail ? (ArticleItem.ParentArticleItem?.Packaging.Type.CurrentCulture ?? string.Empty) : (ArticleItem.ParentArticleItem?.Packaging.Type.English ?? string.Empty));
                    dataRow["REPORT_PACKAGECODE"] = ArticleItem.ParentArticleItem?.Packaging.UnCode ?? string.Empty;
                }
               
                AnnualReportShipments.Rows.Add(dataRow);
            } else
            {
                foreach(ArticleItem childArticleItem in ArticleItem.ChildArticleItems)
                {
                    // The multiplier builds up with depth: an outer item with CountOfArticles 4
                    // around an inner item with CountOfArticles 3 passes 12 down, so a
                    // single-packed child of 2 L is reported as 24 L.
                    AddDataRow(AnnualReportShipments, ShippingDate, TransportMode, childArticleItem, Multiplier * ArticleItem.CountOfArticles);
                }
            }
        }
      
        private static string GetFilename()
        {
            // FilePath defaults to the application's base directory, and the name is built with a
            // backslash separator.
            return FilePath + @"\" + TABLENAME_ANNUAL_REPORT + "." + FILENAME_EXTENSION;
        }

        public static DataTable LoadFromFile()
        {
            return FileHandler.LoadTableFromCsvFile(GetFilename(), "AnnualReport");
        }

        public static DataTable GetSummary(DateTime FromDate, DateTime ToDate)
        {
            //filter data from csv with from and to Date
            IEnumerable<DataRow> summaryList = LoadFromFile().AsEnumerable()
                .Where(row => row.Field<DateTime>("REPORT_DATE") >= FromDate && row.Field<DateTime>("REPORT_DATE") <= ToDate);


            //group data by UnNumber
            var summarydata = from row in summaryList
                              group row by row["REPORT_DGLST_DGLIST_UN_NUMBER"] into groupdata
                              orderby 6
                              select new { Key = groupdata.Key , Value = groupdata.Sum(sum => sum.Field<decimal>("REPORT_QUANTITY_NUMBER"))};
            
            return new DataTable();
        }
    }
}
