using TELTATRA.PELSALIA.Base.Common;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// Language text for inner packaging type names, stored in OBDALIO_REG_INNERPACKAGETYPENAME_STRING.
    /// </summary>
    [Table("OBDALIO_REG_INNERPACKAGETYPENAME_STRING")]    
    public class InnerPackageTypeNameString : LanguageStringCore3<InnerPackageTypeNameString>, ICoreEntityObject
    {
        public InnerPackageTypeNameString() : base() {}
        public InnerPackageTypeNameString(string Text) : base(Text, false) {}
    }
}
