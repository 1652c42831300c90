using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Extends the three-language text contract with an Italian text.
    /// </summary>
    public interface ILanguageString4 : ILanguageString3
    {
        #region Variables

        string Italian { get; set; }
        #endregion
    }
}
