using TELTATRA.PELSALIA.Base.Common;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// A three-language text stored in OBDALIO_MESSAGE_STRING, with the language handling inherited
    /// from LanguageStringCore3. Entity Framework needs the parameterless constructor to
    /// materialize rows.
    /// </summary>
    [Table("OBDALIO_MESSAGE_STRING")]
    public class MessageString : LanguageStringCore3<MessageString>, ICoreEntityObject
    {
        #region Constructors
        public MessageString() { }

        /// <summary>
        /// Create a new Languagestring from a given string
        /// </summary>
        /// <param name="Text"></param>
        /// <param name="SetInitialTextOnlyForCurrentCulture">true: The initial input applies only to the current culture. Multilingual texts can be added later.<br/>false: The initial input applies to all languages. Multilingual texts can be added later.</param>
        public MessageString(string Text, bool SetInitialTextOnlyForCurrentCulture = false) : base(Text, SetInitialTextOnlyForCurrentCulture) { }
        #endregion
    }
}
