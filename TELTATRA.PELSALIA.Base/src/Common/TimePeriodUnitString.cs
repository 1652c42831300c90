/*
 * Lists the time period texts in one chosen culture's language, reading every stored entry and
 * keeping those whose IDs fall inside optional bounds.
 */
using System.Linq;
using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using System.Globalization;


namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Maps the class to the named database table.
    /// </summary>
    [Table("OBDALIO_TIMEPERIOD_STRING")]
    public class TimePeriodUnitString : LanguageStringCore3<TimePeriodUnitString>, ICoreEntityObject
    {
        public TimePeriodUnitString()
        {

        }

        /// <summary>
        /// A bound of zero or less means no limit, and both bounds are inclusive. For example, 2
        /// and 4 keep IDs 2 to 4. Entries keep GetList order.
        /// </summary>
        public static string[] GetTimePeriodList(CultureInfo Culture, int LowestTimePeriodID = 0, int HighestTimePeriodID = 0)
        {
            var tus = new List<string>();
            var timePeriods = GetList();

            // Looked up once for the given culture rather than the thread culture, then read on
            // every kept entry.
            var cultureSpecificProperty = GetCultureSpecificProperty(Culture);

            foreach (var timePeriodUnitString in timePeriods)
            {
                bool append = true;
                // With Lowest 0 and Highest 3, only the upper check applies, so ID 5 is dropped
                // and any ID up to 3 is kept.
                if (LowestTimePeriodID > 0 && timePeriodUnitString.ID < LowestTimePeriodID)
                    append = false;
                if (HighestTimePeriodID > 0 && timePeriodUnitString.ID > HighestTimePeriodID)
                    append = false;

                if (append)
                    tus.Add(cultureSpecificProperty.GetValue(timePeriodUnitString, null).ToString());
            }

            return tus.ToArray();
        }
    }
}
