/*
 * Holds package-code texts per language in their own table; all behaviour comes from
 * LanguageStringCore3, and the constructors only pass the initial text and the culture flag on to
 * it.
 */
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// This class defines language specific strings for package codes.
    /// </summary>
    [Table("OBDALIO_REG_PACKAGECODE_STRING")]
    public class PackageCodeString : LanguageStringCore3<PackageCodeString>, ICoreEntityObject, IPreloadEntities
    {
        #region Constructors

        public PackageCodeString()
        {
        }

        public PackageCodeString(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
            : base(Text, SetInitialTextOnlyForCurrentCulture)
        {
        }

        #endregion
    }
}
