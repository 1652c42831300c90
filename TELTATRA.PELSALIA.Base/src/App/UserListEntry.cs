/*
 * A flat row for user lists, filled by User.GetViewableEntries. Its strings start empty, and
 * Filter holds the lowercase text that the method searches.
 */
namespace TELTATRA.PELSALIA.Base.App
{
    public class UserListEntry
    {
        #region Variables

        public int ID { get; set; }
        public bool IsAdmin { get; set; }
        public string Filter { get; set; } = string.Empty;
        public string Login { get; set; } = string.Empty;
        public string Forename { get; set; } = string.Empty;
        public string Name { get; set; } = string.Empty;
        public string CompanyName { get; set; } = string.Empty;
        #endregion
    }
}
