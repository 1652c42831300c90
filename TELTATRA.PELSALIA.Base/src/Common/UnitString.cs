using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Unit labels in OBDALIO_UNIT_STRING. Unlike the other string tables here, it implements
    /// IPreloadEntities.
    /// </summary>
    [Table("OBDALIO_UNIT_STRING")]
	public class UnitString : LanguageStringCore3<UnitString> , ICoreEntityObject, IPreloadEntities
	{
		public UnitString()
		{

		}

		public UnitString(string Text, bool SetInitialTextOnlyForCurrentCulture = false)
			: base(Text, SetInitialTextOnlyForCurrentCulture)
		{
		}

	}
}
