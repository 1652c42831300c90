/*
 * Maps a language string type to the OBDALIO_CLT_PERSONFUNCTION_STRING table; the text constructor
 * hands its text to the LanguageStringCore3 base together with false.
 */
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;


namespace TELTATRA.PELSALIA.Base.Client
{
    [Table("OBDALIO_CLT_PERSONFUNCTION_STRING")]
    public class PersonFunctionString : LanguageStringCore3<PersonFunctionString>, ICoreEntityObject
    {
        public PersonFunctionString()
        {
        }

        public PersonFunctionString(string Text)
            : base(Text, false)
        {
        }
    }
}
