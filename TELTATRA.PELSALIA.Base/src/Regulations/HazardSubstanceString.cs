/*
 * Entity for the hazard substance name table, built on the shared language-string base. The text
 * constructor hands its text and false to that base.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_HAZARDSUBSTANCE_STRING")]
    public class HazardSubstanceString : TELTATRA.PELSALIA.Base.Common.LanguageStringCore3<HazardSubstanceString>, ICoreEntityObject
    {
        public HazardSubstanceString() : base() { }

        public HazardSubstanceString(string Text) : base(Text, false) { }
    }
}
