using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Texts for custom fields in OBDALIO_CUSTOMFIELD_STRING, referenced through
    /// CustomField.DescriptionId.
    /// </summary>
    [Table("OBDALIO_CUSTOMFIELD_STRING")]
    public class CustomFieldString : LanguageStringCore3<CustomFieldString>, ICoreEntityObject
    {
        public CustomFieldString()
        {

        }
    }
}
