using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Contract for a text in English, French and German, plus one for the current culture; the
    /// text can be saved and reloaded.
    /// </summary>
    public interface ILanguageString3
    {
        #region Variables

        string English { get; set; }
        string French { get; set; }
        string German { get; set; }

        string CurrentCulture { get; set; }

        #endregion

        #region Database

        int Save();
        void Reload();
        #endregion
    }
}
