/*
 * Declares two language string types on LanguageStringCore4: one for shipping paper text, and one
 * for layout text mapped to its own table.
 */
using TELTATRA.PELSALIA.Base.Common;

using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class ShippingPaperString : LanguageStringCore4<ShippingPaperString>
    {
        public ShippingPaperString()
        { }
        /// <summary>
        /// Always passes false as the base culture flag.
        /// </summary>
        public ShippingPaperString(string Text)
            : base(Text, false)
        {

        }
    }

    [Table("OBDALIO_CLT_SHIPPINGPAPERLAYOUT_STRING")]
    public class ShippingPaperLayoutString : LanguageStringCore4<ShippingPaperLayoutString>, ICoreEntityObject
    {
        public ShippingPaperLayoutString()
        { }
        /// <summary>
        /// Lets callers choose the culture flag; it defaults to false, matching
        /// ShippingPaperString.
        /// </summary>
        public ShippingPaperLayoutString(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
            : base(Text, SetInitialTextOnlyForCurrentCulture)
        {

        }
    }   
}
