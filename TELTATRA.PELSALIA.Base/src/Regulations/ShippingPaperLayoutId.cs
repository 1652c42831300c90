namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// IDs of the shipping paper layouts whose goods table has its own format. The core data's
    /// SHIPPINGPAPERLAYOUT_ID must equal these values; layouts 1 to 4 are the general layouts of
    /// road, rail, sea and air.
    /// </summary>
    public enum ShippingPaperLayoutId
    {
        General = 1,
        General_RIDEIGeneral = 2,
        General_ICAO = 4,
        General_OLD = 5,
        General_RIDEIGeneral_OLD = 6,
        Adr1992Countries_OLD = 7,
        AdrProhibitingCountries_OLD = 8,
        Adr1992CountriesForArticles = 9
    }
}
