namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A flat row for address lists. Filter holds the lower-cased search key; User is the login
    /// whose address book holds the address.
    /// </summary>
    public class AddressListEntry
    {
        #region Variables

        public int ID { get; set; }
        public string Filter { get; set; } = string.Empty;
        public string User { get; set; } = string.Empty;
        public string CustomerNumber { get; set; } = string.Empty;
        public string CompanyName { get; set; } = string.Empty;
        public string CompanyAddon { get; set; } = string.Empty;
        public string AddressLine1 { get; set; } = string.Empty;
        public string AddressLine2 { get; set; } = string.Empty;
        public string AddressLine3 { get; set; } = string.Empty;
        public string ZipCodeAndPlace { get; set; } = string.Empty;
        public string Country { get; set; } = string.Empty;
        #endregion
    }
}
