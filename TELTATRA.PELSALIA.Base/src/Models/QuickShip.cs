using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Regulations;
using System.Xml.Linq;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Models
{
    /// <summary>
    /// A stored quick-ship list: shipper and consignee texts and the article templates, kept in an
    /// XML file. A road shipping paper is made from the templates with a package count.
    /// </summary>
    public class QuickShip : INotifyPropertyChanged
    {
        private string shipperText = string.Empty;
        private string consigneeText = string.Empty;

        public string ShipperText
        {
            get { return shipperText; }
            set { if (string.Equals(shipperText, value)) return; shipperText = value ?? string.Empty; NotifyPropertyChanged("ShipperText"); }
        }

        public string ConsigneeText
        {
            get { return consigneeText; }
            set { if (string.Equals(consigneeText, value)) return; consigneeText = value ?? string.Empty; NotifyPropertyChanged("ConsigneeText"); }
        }

        public List<QuickShipArticleItem> QuickShipArticleItems { get; set; } = new List<QuickShipArticleItem>();

        public event PropertyChangedEventHandler PropertyChanged;

        protected void NotifyPropertyChanged(string PropertyName)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(PropertyName));
        }

        /// <summary>
        /// A missing or empty file gives an empty list, which SaveToXML then writes.
        /// </summary>
        public static QuickShip LoadFromXML(string FileName)
        {
            QuickShip quickShip = new QuickShip();
            if (!File.Exists(FileName) || new FileInfo(FileName).Length == 0)
                return quickShip;
            XElement root = XDocument.Load(FileName).Root;
            quickShip.ShipperText = (string)root.Element("ShipperText");
            quickShip.ConsigneeText = (string)root.Element("ConsigneeText");
            quickShip.QuickShipArticleItems = root.Elements("QuickShipArticleItem").Select(item => new QuickShipArticleItem
            {
                Description = (string)item.Element("Description"),
                DangerousGoodRoadId = (int)item.Element("DangerousGoodRoadId"),
                TechnicalName = (string)item.Element("TechnicalName"),
                PackageTypeID = (int)item.Element("PackageTypeID"),
                NetQuantity = Quantity.FromString((string)item.Element("NetQuantity")),
                DefaultCountOfPackages = (int)item.Element("DefaultCountOfPackages"),
                IsEnvironmentallyHazardous = (bool)item.Element("IsEnvironmentallyHazardous")
            }).ToList();
            return quickShip;
        }

        /// <summary>
        /// Creates the file's folder if it is missing. A net quantity is written as number and unit
        /// symbol ("5 l").
        /// </summary>
        public void SaveToXML(string FileName)
        {
            string directory = Path.GetDirectoryName(FileName);
            if (!string.IsNullOrEmpty(directory))
                Directory.CreateDirectory(directory);
            new XElement("QuickShip",
                new XElement("ShipperText", ShipperText),
                new XElement("ConsigneeText", ConsigneeText),
                QuickShipArticleItems.Select(item => new XElement("QuickShipArticleItem",
                    new XElement("Description", item.Description),
                    new XElement("DangerousGoodRoadId", item.DangerousGoodRoadId),
                    new XElement("TechnicalName", item.TechnicalName),
                    new XElement("PackageTypeID", item.PackageTypeID),
                    new XElement("NetQuantity", item.NetQuantity.ToString()),
                    new XElement("DefaultCountOfPackages", item.DefaultCountOfPackages),
                    new XElement("IsEnvironmentallyHazardous", item.IsEnvironmentallyHazardous)))).Save(FileName);
        }

        /// <summary>
        /// A road shipping paper with one single packing per template whose CountOfPackages is
        /// above zero: its dangerous good, technical name, net quantity per package and package
        /// type, CountOfPackages times.
        /// </summary>
        public IShippingPaper CreateShippingPaper()
        {
            IShippingPaper shippingPaper = ShippingPaperRoad.GetNew();
            shippingPaper.ShipperText = ShipperText;
            shippingPaper.ConsigneeText = ConsigneeText;

            foreach (var quickShipArticleItem in QuickShipArticleItems.Where(item => item.CountOfPackages > 0))
            {
                var articleItem = ArticleItem.GetNew();
                articleItem.SetDangerousGood(TransportMode.Road, quickShipArticleItem.DangerousGoodRoadId, quickShipArticleItem.TechnicalName);
                // The setter keeps the flag of a good that is hazardous to the environment by itself.
                articleItem.TransportationProperty.IsEnvironmentallyHazardous = quickShipArticleItem.IsEnvironmentallyHazardous;

                if (quickShipArticleItem.NetQuantity.Unit.IsVolume())
                    articleItem.HazardSubstance.Quantities.NetVolume = quickShipArticleItem.NetQuantity.Copy();
                else
                    articleItem.HazardSubstance.Quantities.NetWeight = quickShipArticleItem.NetQuantity.Copy();

                var packageType = PackageType.Get(quickShipArticleItem.PackageTypeID);
                articleItem.Packaging.Type.CurrentCulture = quickShipArticleItem.CountOfPackages == 1 ? packageType.NameSingular.CurrentCulture : packageType.NamePlural.CurrentCulture;
                articleItem.CountOfArticles = quickShipArticleItem.CountOfPackages;

                shippingPaper.AddArticleItem(articleItem);
            }
            return shippingPaper;
        }
    }
}
