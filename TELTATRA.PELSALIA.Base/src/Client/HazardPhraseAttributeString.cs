/*
 * A language string that belongs to one HazardPhrase, held both by foreign key and by navigation
 * reference. The two setters are independent: changing one does not update the other.
 */
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class HazardPhraseAttributeString : LanguageStringCore3<HazardPhraseAttributeString>
    {
        #region Persistent

        private int hazardPhraseId;
        public int HazardPhraseId
        {
            get { return hazardPhraseId; }
            set
            {
                if (hazardPhraseId == value)
                    return;

                hazardPhraseId = value;
                NotifyPropertyChanged("HazardPhraseId");
            }
        }

        private HazardPhrase hazardPhrase;
        public virtual HazardPhrase HazardPhrase
        {
            get { return hazardPhrase; }
            set
            {
                // Uses object.Equals, so reassigning the same phrase instance raises no
                // notification.
                if (Equals(hazardPhrase, value))
                    return;
                hazardPhrase = value;
                NotifyPropertyChanged("HazardPhrase");
            }
        }

        #endregion
    }
}
