namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A flat row for shipping paper lists. Filter holds the lower-cased search key; User is the
    /// login the paper belongs to.
    /// </summary>
    public class ShippingPaperListEntry
    {
        #region Variables

        public int ID { get; set; }
        public string Filter { get; set; } = string.Empty;
        public string User { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public string Description { get; set; } = string.Empty;
        public string ShippingDate { get; set; } = string.Empty;
        public string Reference { get; set; } = string.Empty;
        #endregion
    }
}
