namespace TELTATRA.PELSALIA.Base.Regulations
{
    using System.ComponentModel.DataAnnotations;
    using System.ComponentModel.DataAnnotations.Schema;

    using TELTATRA.PELSALIA.Base.Client;

    /// <summary>
    /// Represents a State of Origin.
    /// </summary>
    [Table("OBDALIO_REG_IATA_STATE")]
    public class StateAir : EntityObject<StateAir>, ICoreEntityObject
    {
        private int id;

        private string code;

        /// <summary>
        /// Foreign key of Country. Setting it leaves the country field untouched, so a loaded
        /// Country object is not swapped here.
        /// </summary>
        private int countryId;

        /// <summary>
        /// Read by SpecialProvisionStateAir.GetStateCodeAndIndex for the English country name.
        /// </summary>
        private Country country;

        /// <summary>
        /// Initializes a new instance of the <see cref="StateAir"/> class.
        /// </summary>
        public StateAir()
        {
            // A new state starts with an empty code, not null, so formatting it never prints a
            // null.
            this.code = "";
        }

        /// <summary>
        /// Gets or sets the State ID. Primary key.
        /// </summary>
        [Column("STATE_ID"), Key]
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
        /// Gets or sets the State code.
        /// </summary>
        [Column("STATE_CODE")]
        public string Code
        {
            get
            {
                return this.code;
            }

            set
            {
                // String != compares by value, so assigning equal text raises no notification.
                if (value != this.code)
                {
                    this.code = value;
                    this.NotifyPropertyChanged("Code");
                }
            }
        }

        /// <summary>
        /// Gets or sets the country identifier.
        /// </summary>
        [Column("STATE_COUNTRY_ID")]
        public int CountryId
        {
            get
            {
                return this.countryId;
            }

            set
            {
                if (value != this.countryId)
                {
                    this.countryId = value;
                    this.NotifyPropertyChanged("CountryId");
                }
            }
        }

        /// <summary>
        /// Gets or sets the country.
        /// </summary>
        [ForeignKey("CountryId")]
        public virtual Country Country
        {
            get { return this.country; }
            set
            {
                if (Equals(this.country, value))
                {
                    return;
                }

                this.country = value;
                this.NotifyPropertyChanged("Country");
            }
        }
    }
}
