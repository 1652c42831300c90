namespace TELTATRA.PELSALIA.Base.Regulations
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;
    using System.Text;

    using TELTATRA.PELSALIA.Base.Client;

    /// <summary>
    /// Represents an interlink entity between State and SpecialProvision.
    /// </summary>
    [Table("OBDALIO_REG_IATA_SPECIALPROVISIONSTATE")]
    public class SpecialProvisionStateAir : EntityObject<SpecialProvisionStateAir>, ICoreEntityObject
    {
        private int id;

        private int stateId;

        private StateAir state;

        private int index;

        private string germanText;

        private ICollection<PackingInstructionAir> packingInstructions;

        /// <summary>
        /// Initializes a new instance of the <see cref="SpecialProvisionStateAir"/> class.
        /// </summary>
        public SpecialProvisionStateAir()
        {
            // New provisions start at index 1, shown after the state code by GetStateCodeAndIndex.
            this.index = 1;
            this.germanText = "";
        }

        /// <summary>
        /// Gets or sets the SpecialProvisionState ID. Primary key.
        /// </summary>
        [Column("SPECIALPROVISIONSTATE_ID"), Key]
        public override int ID
        {
            get
            {
                return this.id;
            }

            set
            {
                if (value != this.id)
                {
                    this.id = value;
                    this.NotifyPropertyChanged("ID");
                }
            }
        }

        /// <summary>
        /// Gets or sets the ID of the State.
        /// </summary>
        [Column("SPECIALPROVISIONSTATE_STATE_ID")]
        public int StateId
        {
            get
            {
                return this.stateId;
            }

            set
            {
                if (value != this.stateId)
                {
                    this.stateId = value;
                    this.NotifyPropertyChanged("StateId");
                }
            }
        }

        /// <summary>
        /// Gets or sets the State.
        /// </summary>
        [ForeignKey("StateId")]
        public virtual StateAir State
        {
            get { return this.state; }
            set
            {
                if (Equals(this.state, value))
                {
                    return;
                }

                this.state = value;
                this.NotifyPropertyChanged("State");
            }
        }

        /// <summary>
        /// Gets or sets the index.
        /// </summary>
        [Column("SPECIALPROVISIONSTATE_INDEX")]
        public int Index
        {
            get
            {
                return this.index;
            }

            set
            {
                if (value != this.index)
                {
                    this.index = value;
                    this.NotifyPropertyChanged("Index");
                }
            }
        }

        /// <summary>
        /// Gets or sets the StateOfOrigin text in German (default text).
        /// </summary>
        [Column("SPECIALPROVISIONSTATE_TEXT_DE")]
        public string GermanText
        {
            get
            {
                return this.germanText;
            }

            set
            {
                if (value != this.germanText)
                {
                    this.germanText = value;
                    this.NotifyPropertyChanged("GermanText");
                }
            }
        }

        /// <summary>
        /// Gets the packing instructions.
        /// </summary>
        public virtual ICollection<PackingInstructionAir> PackingInstructionsAir
        {
            get { return this.packingInstructions; }
            // Callers cannot replace the collection; only this class, or Entity Framework by
            // reflection, assigns it.
            private set
            {
                if (Equals(this.packingInstructions, value))
                {
                    return;
                }

                this.packingInstructions = value;
                this.NotifyPropertyChanged("PackingInstructionsAir");
            }
        }

        /// <summary>
        /// Returns the state code and index followed by the English name of the country in brackets.
        /// </summary>
        /// <returns>The formatted state code and index.</returns>
        public string GetStateCodeAndIndex()
        {
            // Needs State and State.Country loaded, otherwise it throws. Example: code "AB", Index
            // 2 and country "France" give "AB-2 (France)".
            var builder = new StringBuilder();
            builder.Append(this.State.Code);
            builder.Append("-");
            builder.Append(this.Index);
            builder.Append(" (");
            builder.Append(this.State.Country.EnglishName);
            builder.Append(")");
            return builder.ToString();
        }
    }
}
