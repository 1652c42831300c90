namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// A flat row for article lists. Filter holds the lower-cased search key; CountOfArticles is
    /// filled where the row stands for a child article of a set.
    /// </summary>
    public class ArticleItemListEntry
    {
        #region Variables

        public int ID { get; set; }
        public string Filter { get; set; } = string.Empty;
        public string ArticleNumber { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public string Description1 { get; set; } = string.Empty;
        public string Description2 { get; set; } = string.Empty;
        public int CountOfArticles { get; set; }
        #endregion
    }
}
