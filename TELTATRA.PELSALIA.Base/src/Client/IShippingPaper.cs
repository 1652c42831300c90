/*
 * Defines what a shipping paper offers: its transport mode, article items that can be added,
 * moved, removed or cleared, PDF output to a file or a stream, and saving, copying and reloading
 * against the database. It also carries the paper's texts, layout, logo and print flags, plus a
 * PropertyChanged event for binding.
 */
using TELTATRA.PELSALIA;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base.Templates;
using System.Collections.Generic;
using System.ComponentModel;

namespace TELTATRA.PELSALIA.Base.Client
{
    public interface IShippingPaper
    {
        #region Methodes
        TransportMode GetTransportMode();
        /// <summary>
        /// Returns a list of strings. CheckLoadTogether is true unless the caller passes false.
        /// </summary>
        List<string> AddArticleItem(ArticleItem ShippingPaperItem, bool CheckLoadTogether = true);
        void MoveArticleItem(ArticleItem ArticleItem, ArticleItem NewParentArticleItem);
        void RemoveArticleItem(ArticleItem ShippingPaperItem);
        void ClearArticleItems();
        void OnAfterArticleItemsChanged();
        /// <summary>
        /// Append is false unless given. GetPdfAsStream returns the same kind of output as a Stream
        /// instead of a file.
        /// </summary>
        string SaveAsPdf(string Filename, bool Append = false);
        System.IO.Stream GetPdfAsStream();

        event PropertyChangedEventHandler PropertyChanged;

        #endregion

        #region Variables

        int ID { get; set; }
        int? ClientId { get; set; }
        int? UserId { get; set; }

        ShippingPaperString Name { get; set; }
        ShippingPaperString Description { get; set; }
        ShippingPaperString Title { get; set; }

        string ShippingDate { get; set; }
        string Reference { get; set; }
        string ShipperText { get; set; }
        string ConsigneeText { get; set; }

        string AdditionalHandlingInformation { get; set; }
        string SpecificAttributes { get; set; }
        /// <summary>
        /// This list is read-only, unlike the settable SpecificAttributes string.
        /// </summary>
        string[] SpecificAttributeList { get; }

        bool OriginalReceivedElectronically { get; set; }
        List<ArticleItem> ArticleItems { get; }

        ShippingPaperLayout Layout { get; set; }

        string CustomLogo { get; set; }
        string CustomLogoText { get; set; }

        bool PrintArticleNumber { get; set; }

        bool HasWatermark { get; set; }
        bool Printed { get; set; }
        bool Locked { get; set; }

        #endregion

        #region Database

        int Save();
        IShippingPaper Copy();
        IShippingPaper FlatCopy();
        void Reload();
        void ReloadLayout();

        #endregion
    }
}
