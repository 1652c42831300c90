/*
 * Maps a language string type to the OBDALIO_CLT_PERSONTYPE_STRING table; the text constructor
 * hands its text to the LanguageStringCore3 base with false.
 */
using TELTATRA.PELSALIA.Base.Common;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    [Table("OBDALIO_CLT_PERSONTYPE_STRING")]
    public class PersonTypeString : LanguageStringCore3<PersonTypeString>, ICoreEntityObject
    {
        public PersonTypeString()
        {
        }

        public PersonTypeString(string Text)
            : base(Text, false)
        {
        }
    }
}
