using System.Xml;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.IO
{
    /// <summary>
    /// Provides methods to import an <see cref="Client.Address"/> from a data source e. g. XML
    /// </summary>
    public class AddressIO
    {
        /// <summary>
        /// Returns an </see cref="Client.Address"/> based on an OBDALIO XML node
        /// </summary>
        /// <param name="XmlNodeAdress">OBDALIO XML node containing the address</param>
        public static Address Import(XmlNode XmlNodeAdress)
        {
            // Every field falls back to an empty string when its element is missing, so a sparse
            // node still gives an address with no null text fields.
            Address address = EntityObject<Address>.GetNew();
            address.Title = XmlNodeAdress.SelectSingleNode("title")?.InnerText ?? string.Empty;
            address.CompanyName = XmlNodeAdress.SelectSingleNode("companyname")?.InnerText ?? string.Empty;
            address.CompanyAddon = XmlNodeAdress.SelectSingleNode("companyaddon")?.InnerText ?? string.Empty;
            address.AddressLine1 = XmlNodeAdress.SelectSingleNode("adressline1")?.InnerText ?? string.Empty;
            address.AddressLine2 = XmlNodeAdress.SelectSingleNode("adressline2")?.InnerText ?? string.Empty;
            address.AddressLine3 = XmlNodeAdress.SelectSingleNode("adressline3")?.InnerText ?? string.Empty;
            address.ZipCode = XmlNodeAdress.SelectSingleNode("zipcode")?.InnerText ?? string.Empty;
            address.Place = XmlNodeAdress.SelectSingleNode("place")?.InnerText ?? string.Empty;
            // The two-letter code is stored as the country's English name. A missing code is
            // passed to Country.Get as an empty string.
            address.Country = Client.Country.Get(XmlNodeAdress.SelectSingleNode("country-twolettercode")?.InnerText ?? string.Empty).EnglishName;
            return address;
        }

        /// <summary>
        /// Returns an </see cref="Client.Address"/> based on an Microsoft Office Data XML shipper node
        /// </summary>
        /// <param name="ParentNode">Parent node containing the shipper</param>
        public static Address ImportMicrosoftOfficeDataShipper(XmlNode ParentNode)
        {
            Address address = EntityObject<Address>.GetNew();
            address.CompanyName = ParentNode?.SelectSingleNode("shipper_companyname")?.InnerText ?? string.Empty;
            address.AddressLine1 = ParentNode?.SelectSingleNode("shipper_adressline1")?.InnerText ?? string.Empty;
            address.ZipCode = ParentNode?.SelectSingleNode("shipper_zipcode")?.InnerText ?? string.Empty;
            address.Place = ParentNode?.SelectSingleNode("shipper_place")?.InnerText ?? string.Empty;
            address.Country = Client.Country.Get(ParentNode?.SelectSingleNode("shipper_country-twolettercode")?.InnerText ?? string.Empty).EnglishName;
            return address;
        }

        /// <summary>
        /// Returns an </see cref="Client.Address"/> based on an Microsoft Office Data XML consignee node
        /// </summary>
        /// <param name="ParentNode">Parent node containing the consignee</param>
        public static Address ImportMicrosoftOfficeDataConsignee(XmlNode ParentNode)
        {
            // Same shape as the shipper import, but reads the consignee_ elements of the same
            // parent node.
            Address address = EntityObject<Address>.GetNew();
            address.CompanyName = ParentNode?.SelectSingleNode("consignee_companyname")?.InnerText ?? string.Empty;
            address.AddressLine1 = ParentNode?.SelectSingleNode("consignee_adressline1")?.InnerText ?? string.Empty;
            address.ZipCode = ParentNode?.SelectSingleNode("consignee_zipcode")?.InnerText ?? string.Empty;
            address.Place = ParentNode?.SelectSingleNode("consignee_place")?.InnerText ?? string.Empty;
            address.Country = Client.Country.Get(ParentNode?.SelectSingleNode("consignee_country-twolettercode")?.InnerText ?? string.Empty).EnglishName;
            return address;
        }
    }
}
