/*
 * Maps a special provision published by an airline to an entity keyed by its own ID and linked to
 * an Airline row. Each provision carries an index, a German text and the air packing instructions
 * that refer to it. Setters raise a change notification only when the value changes.
 * GetAirlineCodeAndIndex builds a short label from the airline's code and name together with the
 * index.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Text;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    /// <summary>
    /// This class provides special provisions published by the airlines.
    /// </summary>
    [Table("OBDALIO_REG_IATA_SPECIALPROVISIONAIRLINE")]
    public class SpecialProvisionAirline : EntityObject<SpecialProvisionAirline>, ICoreEntityObject
    {
        #region Properties

        [Column("SPECIALPROVISIONAIRLINE_ID")]
        [Key]
        public override int ID
        {
            get { return id; }
            set
            {
                if (id == value)
                    return;

                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        [Column("SPECIALPROVISIONAIRLINE_AIRLINE_ID")]
        public int AirlineId
        {
            get { return this.airlineId; }
            set
            {
                if (this.airlineId == value)
                    return;

                this.airlineId = value;
                this.NotifyPropertyChanged("AirlineId");
            }
        }

        [ForeignKey("AirlineId")]
        public virtual Airline Airline
        {
            get { return this.airline; }
            set
            {
                if (object.Equals(this.airline, value))
                    return;

                this.airline = value;
                this.NotifyPropertyChanged("Airline");
            }
        }

        [Column("SPECIALPROVISIONAIRLINE_INDEX")]
        public int Index
        {
            get { return this.index; }
            set
            {
                if (value != this.index)
                {
                    this.index = value;
                    this.NotifyPropertyChanged("Index");
                }
            }
        }

        [Column("SPECIALPROVISIONAIRLINE_TEXT_DE")]
        public string GermanText
        {
            get { return this.germanText; }
            set
            {
                // String == compares ordinally, so a change in letter case counts as a change.
                if (value != this.germanText)
                {
                    this.germanText = value;
                    this.NotifyPropertyChanged("GermanText");
                }
            }
        }

        /// <summary>
        /// The setter is private, so outside code changes the collection's contents rather than
        /// replacing it.
        /// </summary>
        public virtual ICollection<PackingInstructionAir> PackingInstructionsAir
        {
            get { return this.packingInstructionsAir; }
            private set
            {
                if (object.Equals(this.packingInstructionsAir, value))
                    return;

                this.packingInstructionsAir = value;
                NotifyPropertyChanged("PackingInstructionsAir");
            }
        }

        #endregion

        #region Fields

        int id;
        int airlineId;
        Airline airline;
        int index;
        string germanText;
        ICollection<PackingInstructionAir> packingInstructionsAir;

        #endregion

        #region ConstructorsAndInitializers

        public SpecialProvisionAirline()
        {
            // New provisions start at index 1 with an empty German text instead of null.
            this.index = 1;
            this.germanText = "";
        }

        #endregion

        #region Methods

        public string GetAirlineCodeAndIndex()
        {
            var result = new StringBuilder();
            // Requires Airline to be loaded. For code XY, index 3 and airline name N the result is
            // XY-3 (N).
            result.Append(this.Airline.Code);
            result.Append("-");
            result.Append(this.Index);
            result.Append(" (");
            result.Append(this.Airline.Name);
            result.Append(")");

            return result.ToString();
        }

        #endregion
    }
}
