/*
 * Defines a client-side precautionary phrase entity that wraps a regulations-level precautionary
 * phrase and holds its attribute strings and related hazard substance items. The integer ID and
 * the wrapped object are kept in step. Setting the ID looks the object up through Get, and setting
 * the object copies its ID back. Each setter raises a change notification only when the value
 * actually differs. PrecautionaryPhraseAttributeString points back to its owning phrase through
 * both an ID and a navigation property.
 */
using TELTATRA.PELSALIA.Base.Common;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class PrecautionaryPhrase : EntityObject<PrecautionaryPhrase>
    {       
        /// <summary>
        /// Backing field for the regulations phrase ID; each setter writes it together with
        /// basicPrecautionaryPhrase so the two stay matched.
        /// </summary>
        int basicPrecautionaryPhraseId;
        public int BasicPrecautionaryPhraseId
        {
            get { return basicPrecautionaryPhraseId; }
            set
            {
                if (value != basicPrecautionaryPhraseId)
                {
                    basicPrecautionaryPhraseId = value;
                    NotifyPropertyChanged("BasicPrecautionaryPhraseId");
                    // Assigns the field rather than the property, so no BasicPrecautionaryPhrase
                    // notification is raised here; for example, setting the ID to 5 stores 5 and
                    // caches whatever Get(5) returns.
                    basicPrecautionaryPhrase = TELTATRA.PELSALIA.Base.Regulations.PrecautionaryPhrase.Get(value);
                }
            }
        }

        TELTATRA.PELSALIA.Base.Regulations.PrecautionaryPhrase basicPrecautionaryPhrase;
        /// <summary>
        /// NotMapped keeps this object out of the database mapping, so only
        /// BasicPrecautionaryPhraseId is stored, and the object can be restored through the ID
        /// setter's lookup.
        /// </summary>
        [NotMapped]
        public TELTATRA.PELSALIA.Base.Regulations.PrecautionaryPhrase BasicPrecautionaryPhrase
        {
            get { return basicPrecautionaryPhrase; }
            set
            {
                // Casting to object compares references, so a distinct instance is still stored
                // and notified even if it compares equal.
                if ((object)value != (object)basicPrecautionaryPhrase)
                {
                    basicPrecautionaryPhrase = value;
                    NotifyPropertyChanged("BasicPrecautionaryPhrase");                    
                    // Writes the ID field directly, so the ID setter's Get lookup does not run and
                    // the given instance is kept.
                    basicPrecautionaryPhraseId = value.ID;
                }
            }
        }

        private ICollection<PrecautionaryPhraseAttributeString> precautionaryPhraseAttributes;
        public virtual ICollection<PrecautionaryPhraseAttributeString> PrecautionaryPhraseAttributes
        {
            get { return precautionaryPhraseAttributes; }
            set { if (!Equals(precautionaryPhraseAttributes, value)) { precautionaryPhraseAttributes = value; NotifyPropertyChanged("PrecautionaryPhraseAttributes"); } }
        }

        /// <summary>
        /// Zugehörige Gefahrstoffe.
        /// </summary>
        private ICollection<HazardSubstanceItem> hazardSubstances;
        public virtual ICollection<HazardSubstanceItem> HazardSubstances
        {
            get { return hazardSubstances; }
            set { if (!Equals(hazardSubstances, value)) { hazardSubstances = value; NotifyPropertyChanged("HazardSubstances"); } }
        }

        public PrecautionaryPhrase()
        {
            // Going through the property stores a new instance and copies its ID, so
            // BasicPrecautionaryPhrase never starts out null.
            BasicPrecautionaryPhrase = new TELTATRA.PELSALIA.Base.Regulations.PrecautionaryPhrase();
            // The collections start empty rather than null, so callers can add items straight
            // away.
            PrecautionaryPhraseAttributes = new HashSet<PrecautionaryPhraseAttributeString>();
            HazardSubstances = new HashSet<HazardSubstanceItem>();
        }
    }

    /// <summary>
    /// Holds one attribute string per row, linked to its phrase by PrecautionaryPhraseId and by the
    /// PrecautionaryPhrase navigation property.
    /// </summary>
    public class PrecautionaryPhraseAttributeString : LanguageStringCore3<PrecautionaryPhraseAttributeString>
    {
        private int precautionaryPhraseId;
        public int PrecautionaryPhraseId
        {
            get { return precautionaryPhraseId; }
            set
            {
                if (precautionaryPhraseId == value)
                    return;
                precautionaryPhraseId = value;
                NotifyPropertyChanged("PrecautionaryPhraseId");
            }
        }

        private PrecautionaryPhrase precautionaryPhrase;

        public virtual PrecautionaryPhrase PrecautionaryPhrase
        {
            get { return precautionaryPhrase; }
            set
            {
                if (Equals(precautionaryPhrase, value))
                    return;
                precautionaryPhrase = value;
                NotifyPropertyChanged("PrecautionaryPhrase");
            }
        }
    }
}
