using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A postal address of the client data. Country holds the country's English name, as the
    /// imports store it. Every change of a part also raises FullPostAdress.
    /// </summary>
    public class Address : EntityObject<Address>
    {
        #region Constructors
        public Address() { }
        #endregion
        #region Variables

        private const string SWITZERLAND_ENGLISH_NAME = "Switzerland";

        private string sName = String.Empty;
        private string sDescription = String.Empty;
        private string sCustomerNumber = String.Empty;
        private string sTitle = String.Empty;
        private string sCompanyName = String.Empty;
        private string sCompanyAddon = String.Empty;
        private string sAddressLine1 = String.Empty;
        private string sAddressLine2 = String.Empty;
        private string sAddressLine3 = String.Empty;
        private string sPoBox = String.Empty;
        private string sZipCode = String.Empty;
        private string sPlace = String.Empty;
        private string sState = String.Empty;
        private bool bIsNotationUsa = false;
        private string sCountry = String.Empty;

        #endregion
        #region Properties

        public string Name { get { return this.sName; } set { if (String.Equals(this.sName, value)) return; this.sName = value; NotifyPropertyChanged("Name"); } }

        public string Description { get { return this.sDescription; } set { if (String.Equals(this.sDescription, value)) return; this.sDescription = value; NotifyPropertyChanged("Description"); } }

        public string CustomerNumber { get { return this.sCustomerNumber; } set { if (String.Equals(this.sCustomerNumber, value)) return; this.sCustomerNumber = value; NotifyPropertyChanged("CustomerNumber"); } }

        /// <summary>
        /// E.g. Firma, Herr, Frau
        /// </summary>
        public string Title { get { return this.sTitle; } set { if (String.Equals(this.sTitle, value)) return; this.sTitle = value; NotifyAddressChanged("Title"); } }

        public string CompanyName { get { return this.sCompanyName; } set { if (String.Equals(this.sCompanyName, value)) return; this.sCompanyName = value; NotifyAddressChanged("CompanyName"); } }

        public string CompanyAddon { get { return this.sCompanyAddon; } set { if (String.Equals(this.sCompanyAddon, value)) return; this.sCompanyAddon = value; NotifyAddressChanged("CompanyAddon"); } }

        public string AddressLine1 { get { return this.sAddressLine1; } set { if (String.Equals(this.sAddressLine1, value)) return; this.sAddressLine1 = value; NotifyAddressChanged("AddressLine1"); } }

        public string AddressLine2 { get { return this.sAddressLine2; } set { if (String.Equals(this.sAddressLine2, value)) return; this.sAddressLine2 = value; NotifyAddressChanged("AddressLine2"); } }

        public string AddressLine3 { get { return this.sAddressLine3; } set { if (String.Equals(this.sAddressLine3, value)) return; this.sAddressLine3 = value; NotifyAddressChanged("AddressLine3"); } }

        public string PoBox { get { return this.sPoBox; } set { if (String.Equals(this.sPoBox, value)) return; this.sPoBox = value; NotifyAddressChanged("PoBox"); } }

        public string ZipCode { get { return this.sZipCode; } set { if (String.Equals(this.sZipCode, value)) return; this.sZipCode = value; NotifyAddressChanged("ZipCode"); } }

        public string Place { get { return this.sPlace; } set { if (String.Equals(this.sPlace, value)) return; this.sPlace = value; NotifyAddressChanged("Place"); } }

        /// <summary>
        /// State or province, e.g. CA
        /// </summary>
        public string State { get { return this.sState; } set { if (String.Equals(this.sState, value)) return; this.sState = value; NotifyAddressChanged("State"); } }

        /// <summary>
        /// US notation writes "Place, State ZipCode" instead of "ZipCode Place".
        /// </summary>
        public bool IsNotationUsa { get { return this.bIsNotationUsa; } set { if (this.bIsNotationUsa == value) return; this.bIsNotationUsa = value; NotifyAddressChanged("IsNotationUsa"); } }

        /// <summary>
        /// English name of the country, e.g. Switzerland
        /// </summary>
        public string Country { get { return this.sCountry; } set { if (String.Equals(this.sCountry, value)) return; this.sCountry = value; NotifyAddressChanged("Country"); } }

        /// <summary>
        /// The postal address, one part a line, empty parts left out: title, company, addon,
        /// address lines, PO box, place line and country.
        /// </summary>
        [NotMapped]
        public string FullPostAdress
        {
            get { return JoinLines(Title, CompanyName, CompanyAddon, AddressLine1, AddressLine2, AddressLine3, PoBox, GetPlaceLine(), Country); }
        }

        [NotMapped]
        public bool IsSwissAddress
        {
            get { return String.Equals(Country?.Trim(), SWITZERLAND_ENGLISH_NAME, StringComparison.OrdinalIgnoreCase); }
        }

        #endregion
        #region Methods

        /// <summary>
        /// The address goods are delivered to, one part a line: company, addon, address lines,
        /// place line and country. Title and PO box are left out, since a shipment is not
        /// delivered to a post office box.
        /// </summary>
        public string GetFullShippingAdress()
        {
            return JoinLines(CompanyName, CompanyAddon, AddressLine1, AddressLine2, AddressLine3, GetPlaceLine(), Country);
        }

        /// <summary>
        /// "8000 Zurich", or in US notation "Austin, TX 78701".
        /// </summary>
        private string GetPlaceLine()
        {
            if (IsNotationUsa)
                return JoinParts(" ", JoinParts(", ", Place, State), ZipCode);
            return JoinParts(" ", ZipCode, Place);
        }

        private static string JoinLines(params string[] Lines)
        {
            return JoinParts(System.Environment.NewLine, Lines);
        }

        /// <summary>
        /// The non-empty parts, trimmed, joined by the separator (also for Person).
        /// </summary>
        internal static string JoinParts(string Separator, params string[] Parts)
        {
            return String.Join(Separator, Parts.Where(part => !String.IsNullOrWhiteSpace(part)).Select(part => part.Trim()));
        }

        private void NotifyAddressChanged(string PropertyName)
        {
            NotifyPropertyChanged(PropertyName);
            NotifyPropertyChanged("FullPostAdress");
        }

        /// <summary>
        /// The search key joins customer number, company, addon, address lines, zip code, place
        /// and country and lower-cases them; an empty Filter matches every address.
        /// </summary>
        public static new List<AddressListEntry> GetViewableEntries(string Filter = "")
        {
            return GetList().Select(address => new AddressListEntry()
            {
                ID = address.ID,
                Filter = (address.CustomerNumber + address.CompanyName + address.CompanyAddon + address.AddressLine1 + address.AddressLine2 + address.AddressLine3 + address.ZipCode + address.Place + address.Country).ToLower(),
                CustomerNumber = address.CustomerNumber,
                CompanyName = address.CompanyName,
                CompanyAddon = address.CompanyAddon,
                AddressLine1 = address.AddressLine1,
                AddressLine2 = address.AddressLine2,
                AddressLine3 = address.AddressLine3,
                ZipCodeAndPlace = address.GetPlaceLine(),
                Country = address.Country
            }).Where(entry => entry.Filter.Contains((Filter ?? String.Empty).ToLower())).ToList();
        }

        #endregion
    }
}
