/*
 * Maps a language string type to the OBDALIO_CLT_TITLE_STRING table, adding no members.
 */
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;


namespace TELTATRA.PELSALIA.Base.Client
{
    [Table("OBDALIO_CLT_TITLE_STRING")]
    public class TitleString : LanguageStringCore3<TitleString>, ICoreEntityObject
    {

    }
}
