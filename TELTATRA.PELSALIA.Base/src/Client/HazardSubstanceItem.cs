using System.ComponentModel.DataAnnotations.Schema;
using System.Collections.Generic;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Client
{
    /** 
     * Well known substances are the substances with known properties from GHS Hazard and Precautionary Phrases of the UN (aka hazmat Classification - Class 8 - Corrosive Substances);
     * Basically the GHS specific Substance.
     * Derived from Substance, filled with GHS Attributes.
     */
    public class HazardSubstanceItem : Substance<HazardSubstanceItem>
    {
        /// <summary>
        /// Default joiner for the GetSeparated methods. Phrase numbers N1 and N2 give "N1;N2". An
        /// empty phrase list gives "".
        /// </summary>
        public const string DEFAULT_PHRASE_NUMBER_SEPARATOR = ";";


        // Mapped Fields used
        private int knownHazardSubstanceId;
        private HazardSubstance knownHazardSubstance;
        private int nameId;
        private LanguageStringClient4 name;
        private string casNumber;
        private string concentration;
        private bool isToDeclareOnProductLabel;
        private int signalWordId;
        private SignalWord signalWord;


        /** 
        * Gets or sets the specific ghs HazardSubstance id.
        */
        public int KnownHazardSubstanceId
        {
            get => knownHazardSubstanceId;
            set
            {
                // Setting the id also reloads the KnownHazardSubstance object from the store, so
                // the id and the object stay paired. The reload writes the field directly, so only
                // "KnownHazardSubstanceId" is notified.
                if (value != knownHazardSubstanceId)
                {
                    knownHazardSubstanceId = value;
                    NotifyPropertyChanged("KnownHazardSubstanceId");
                    knownHazardSubstance = EntityObject<HazardSubstance>.Get(value);
                }
            }
        }


        /** 
         * Gets or sets the specific ghs HazardSubstance.
         */
        [NotMapped]
        public HazardSubstance KnownHazardSubstance
        {
            get => knownHazardSubstance;
            set
            {
                if (value != knownHazardSubstance)
                {
                    knownHazardSubstance = value;
                    // A null value reaches value.ID and throws. Use RemoveKnownSubstance to clear
                    // the substance. The id field is written directly, so no
                    // "KnownHazardSubstanceId" notification is raised.
                    knownHazardSubstanceId = value.ID;
                    NotifyPropertyChanged("KnownHazardSubstance");
                }
            }
        }


        /** 
        * Gets or sets the NameId.
        */
        public int NameId
        {
            get => nameId;
            set
            {
                if (nameId == value) return;
                nameId = value;
                NotifyPropertyChanged("NameId");
            }
        }


        /** 
         * Gets or sets the Name.
         */
        public virtual LanguageStringClient4 Name
        {
            get => name;
            set
            {
                if (Equals(name, value)) return;
                name = value;
                NotifyPropertyChanged("Name");
            }
        }


        /** 
         * Gets or sets the chemical abstract service number.
         */
        public string CasNumber
        {
            get => casNumber;
            set
            {
                // While a known substance id is set, CAS edits are ignored without notice. Only
                // items whose id is 0 accept a new CasNumber. The constructor writes the field
                // directly and so bypasses this rule.
                if (value != casNumber && knownHazardSubstanceId == 0)
                {
                    casNumber = value;
                    NotifyPropertyChanged("CasNumber");
                }
            }
        }



        /** 
         * Gets or sets the concentration.
         */
        public string Concentration
        {
            get => concentration;
            set
            {
                if (value != concentration)
                {
                    concentration = value;
                    NotifyPropertyChanged("Concentration");
                }
            }
        }


        /** 
         * Gets or sets a value indicating whether this HazardSubstance is to declare on product label.
         */
        public bool IsToDeclareOnProductLabel
        {
            get => isToDeclareOnProductLabel;
            set
            {
                if (value != isToDeclareOnProductLabel)
                {
                    isToDeclareOnProductLabel = value;
                    NotifyPropertyChanged("IsToDeclareOnProductLabel");
                }
            }
        }


        /** 
        * Gets or sets the SignalWordId.
        */
        public int SignalWordId
        {
            get => signalWordId;
            set
            {
                if (value != signalWordId)
                {
                    signalWordId = value;
                    NotifyPropertyChanged("SignalWordId");
                    // Loads the SignalWord object for the new id, so the id and the object stay
                    // paired.
                    signalWord = EntityObject<SignalWord>.Get(value);
                }
            }
        }


        /** 
         * Gets or sets the SignalWord.
         */
        [NotMapped]
        public SignalWord SignalWord
        {
            get => signalWord;
            set
            {
                if (value != signalWord)
                {
                    signalWord = value;
                    // A null value throws here. Only "SignalWord" is notified, not "SignalWordId".
                    signalWordId = value.ID;
                    NotifyPropertyChanged("SignalWord");
                }
            }
        }


        // Extra Fields used



        private List<HazardPhrase> hazardPhrases;

        /**
         * Gets or sets the HazardPhrases.
         */
        [DoNotCopy]
        public virtual List<HazardPhrase> HazardPhrases
        {
            get => hazardPhrases;
            set
            {
                if (Equals(hazardPhrases, value)) return;
                hazardPhrases = value;
                NotifyPropertyChanged("HazardPhrases");
            }
        }


        private List<PrecautionaryPhrase> precautionaryPhrases;

        /**
         * Gets or sets the PrecautionaryPhrases.
         */
        [DoNotCopy]
        public virtual List<PrecautionaryPhrase> PrecautionaryPhrases
        {
            get => precautionaryPhrases;
            set
            {
                if (Equals(precautionaryPhrases, value)) return;
                precautionaryPhrases = value;
                NotifyPropertyChanged("PrecautionaryPhrases");
            }
        }


        private List<GhsPictogram> ghsPictograms;

        /**
         * Gets or sets the GhsPictograms.
         */
        [DoNotCopy]
        public virtual List<GhsPictogram> GhsPictograms
        {
            get => ghsPictograms;
            set
            {
                if (Equals(ghsPictograms, value)) return;
                ghsPictograms = value;
                NotifyPropertyChanged("GhsPictograms");
            }
        }

        private int? parentHazardSubstanceItemId;
        /// <summary>
        /// Like the phrase, pictogram and child lists, this is marked DoNotCopy. The lists are
        /// rebuilt in Copy, but this id is not copied.
        /// </summary>
        [DoNotCopy]
        public int? ParentHazardSubstanceItemId
        {
            get
            {
                return parentHazardSubstanceItemId;
            }

            set
            {
                if (parentHazardSubstanceItemId == value) return;
                parentHazardSubstanceItemId = value;
                NotifyPropertyChanged(nameof(ParentHazardSubstanceItemId));
            }
        }


        private List<HazardSubstanceItem> hazardSubstanceItems;

        /**
         * Gets or sets the HazardSubstanceItems.
         */
        [DoNotCopy]
        public virtual List<HazardSubstanceItem> HazardSubstanceItems
        {
            get => hazardSubstanceItems;
            set
            {
                if (Equals(hazardSubstanceItems, value)) return;
                hazardSubstanceItems = value;
                NotifyPropertyChanged("HazardSubstanceItems");
            }
        }


        /**
       * Initializes a new instance of the <see cref="HazardSubstanceItem"/> class.
       */
        public HazardSubstanceItem()
        {
            // These go through the property setters, so change notifications fire during
            // construction. Every list starts empty rather than null, which Copy and the
            // GetSeparated loops depend on.
            KnownHazardSubstance = new HazardSubstance();
            casNumber = "";
            concentration = "";
            isToDeclareOnProductLabel = true;
            this.SignalWord = EntityObject<SignalWord>.Get(0);
            this.HazardPhrases = new List<HazardPhrase>();
            this.PrecautionaryPhrases = new List<PrecautionaryPhrase>();
            this.GhsPictograms = new List<GhsPictogram>();
            this.HazardSubstanceItems = new List<HazardSubstanceItem>();
        }

        /** 
        * Returns a new instance of <see cref="HazardSubstanceItem"/>
        */
        public static HazardSubstanceItem GetNew()
        {
            // Unlike the bare constructor, this also creates a Name and a Quantities entity.
            // Callers that need a Name must use GetNew.
            return new HazardSubstanceItem
            {
                Name = EntityObject<LanguageStringClient4>.GetNew(),
                Quantities = EntityObject<QuantitySet>.GetNew()
            };
        }

        /** 
         * Returns a copy of <see cref="HazardSubstanceItem"/>
         */
        public new HazardSubstanceItem Copy()
        {
            // The DoNotCopy lists are filled here element by element, each with its own Copy. Add
            // appends to whatever lists the clone already holds.
            HazardSubstanceItem hazardClone = base.Copy();

            foreach (HazardPhrase substance in HazardPhrases)
            {
                hazardClone.HazardPhrases.Add(substance.Copy());
            }

            foreach (PrecautionaryPhrase substance in PrecautionaryPhrases)
            {
                hazardClone.PrecautionaryPhrases.Add(substance.Copy());
            }

            foreach (GhsPictogram substance in GhsPictograms)
            {
                hazardClone.GhsPictograms.Add(substance.Copy());
            }

            foreach (HazardSubstanceItem substance in HazardSubstanceItems)
            {
                // Each child's Copy copies its own children, so the whole subtree is duplicated.
                // Because of this, a child item must never lead back to an ancestor.
                hazardClone.HazardSubstanceItems.Add(substance.Copy());
            }

            return hazardClone;
        }

        /** 
         * Sets the KnownHazardSubstance to the default none value with id 0.
         */
        public void RemoveKnownSubstance()
        {
            // Goes through the KnownHazardSubstance setter, so KnownHazardSubstanceId follows the
            // new object.
            KnownHazardSubstance = EntityObject<HazardSubstance>.Get(0);
        }


        /** 
         * Returns a string consisting of all HazardPhrase Numbers concatenated by the separator.
         *
         * @param Separator The separator of the numbers
         * 
         * @return the concatenated HazardPhrase Numbers
         */
        public string GetSeparatedHazardPhraseNumbers(string Separator = DEFAULT_PHRASE_NUMBER_SEPARATOR)
        {
            // A separator is added only once the result is non-empty. An empty first number
            // therefore gets no separator before the next one.
            string ret = "";
            foreach (HazardPhrase current in HazardPhrases)
            {
                if (ret != "")
                {
                    ret += Separator;
                }
                // Each phrase must have a BasicHazardPhrase, or this throws.
                ret += current.BasicHazardPhrase.Number;
            }
            return ret;
        }


        /** 
         * Returns a string consisting of all PrecautionaryPhrase Numbers concatenated by the separator.
         *
         * @param Separator The separator of the numbers
         * 
         * @return the concatenated PrecautionaryPhrase Numbers. 
         */
        public string GetSeparatedPrecautionaryPhraseNumbers(string Separator = DEFAULT_PHRASE_NUMBER_SEPARATOR)
        {
            string ret = "";
            foreach (PrecautionaryPhrase current in PrecautionaryPhrases)
            {
                if (ret != "")
                {
                    ret += Separator;
                }
                // Each phrase must have a BasicPrecautionaryPhrase, or this throws.
                ret += current.BasicPrecautionaryPhrase.Number;
            }
            return ret;
        }
    }
}
