using TELTATRA.PELSALIA.Base.Common;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.App
{
    /// <summary>
    /// A three-language text of a licence product, stored in OBDALIO_LICENSEPRODUCT_STRING.
    /// </summary>
    [Table("OBDALIO_LICENSEPRODUCT_STRING")]
    public class LicenseProductString : LanguageStringCore3<LicenseProductString>, ICoreEntityObject
    {
    }
}
