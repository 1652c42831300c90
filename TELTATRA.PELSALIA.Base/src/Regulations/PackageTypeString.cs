/*
 * Stores package-type texts per language in their own table; LanguageStringCore4 does all the
 * work, and both constructors simply forward to it.
 */
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_PACKAGETYPE_STRING")]
    public class PackageTypeString : LanguageStringCore4<PackageTypeString>, ICoreEntityObject, IPreloadEntities
    {
        #region Constructors

        public PackageTypeString()
        {
        }

        public PackageTypeString(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
            : base(Text, SetInitialTextOnlyForCurrentCulture)
        {
        }

        #endregion
    }
}
