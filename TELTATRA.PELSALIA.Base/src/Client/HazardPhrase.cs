/*
 * Client-side hazard phrase linked to a regulations hazard phrase. It also owns its per-language
 * attribute strings and the hazard substance items that use it. The regulations link is held as an
 * ID and as a loaded object, and the setters keep the two consistent. Setting the ID fetches the
 * object through Regulations.HazardPhrase.Get. Setting the object copies its ID. The constructor
 * starts with a blank regulations object and two empty sets.
 */
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class HazardPhrase : EntityObject<HazardPhrase>
    {
        private int basicHazardPhraseId;
        private TELTATRA.PELSALIA.Base.Regulations.HazardPhrase basicHazardPhrase;

        #region Persistent

        public int BasicHazardPhraseId
        {
            get { return basicHazardPhraseId; }
            set
            {
                if (value != basicHazardPhraseId)
                {
                    basicHazardPhraseId = value;
                    NotifyPropertyChanged("BasicHazardPhraseId");
                    // Refreshes the linked object after notifying; "BasicHazardPhrase" itself is
                    // not raised by this change.
                    basicHazardPhrase = TELTATRA.PELSALIA.Base.Regulations.HazardPhrase.Get(value);
                }
            }
        }

        [NotMapped]
        public Regulations.HazardPhrase BasicHazardPhrase
        {
            get { return basicHazardPhrase; }
            set
            {
                if (value != basicHazardPhrase)
                {
                    basicHazardPhrase = value;
                    NotifyPropertyChanged("BasicHazardPhrase");
                    // Writes the backing field rather than the property, which avoids a second
                    // lookup and raises no "BasicHazardPhraseId" notification.
                    basicHazardPhraseId = value.ID;
                }
            }
        }

        private ICollection<HazardPhraseAttributeString> hazardPhraseAttributes;
        public virtual ICollection<HazardPhraseAttributeString> HazardPhraseAttributes
        {
            get { return hazardPhraseAttributes; }
            set
            {
                // Uses object.Equals, so assigning the same collection instance again raises
                // nothing.
                if (Equals(hazardPhraseAttributes, value))
                    return;
                hazardPhraseAttributes = value;
                NotifyPropertyChanged("HazardPhraseAttributes");
            }
        }

        private ICollection<HazardSubstanceItem> hazardSubstances;
        public virtual ICollection<HazardSubstanceItem> HazardSubstances
        {
            get { return hazardSubstances; }
            set
            {
                if (Equals(hazardSubstances, value))
                    return;
                hazardSubstances = value;
                NotifyPropertyChanged("HazardSubstances");
            }
        }

        #endregion
        #region Non-Persistent

        public HazardPhrase()
        {
            BasicHazardPhrase = new TELTATRA.PELSALIA.Base.Regulations.HazardPhrase();
            // Starts with empty sets so callers can add items without null checks.
            HazardPhraseAttributes = new HashSet<HazardPhraseAttributeString>();
            HazardSubstances = new HashSet<HazardSubstanceItem>();
        }

        #endregion
    }
}
