/*
 * Maps a hazardous substance: a key, a CAS number and a name kept as a separate string entity,
 * linked by HazardNameStringID. Every property raises change notification only on a real change. A
 * substance created directly starts with an empty name object and an empty CAS number.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{

    [Table("OBDALIO_REG_HAZARDSUBSTANCE")]
    public class HazardSubstance : EntityObject<HazardSubstance>, ICoreEntityObject
    {
        //--------------------------------------------------------------------

        private int id;
        private int hazardNameStringID;
        private HazardSubstanceString name;
        private String casNumber;

        //--------------------------------------------------------------------

        [Key]
        [Column("HAZARDSUBSTANCE_ID")]
        public override int ID
        {
            get
            {
                return id;
            }
            set
            {
                if (id == value)
                {
                    return;
                }
                id = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// Holds the key of the name row. Entity Framework resolves Name from it through the
        /// foreign key below.
        /// </summary>
        [Column("HAZARDSUBSTANCE_NAME_STRING_ID")]
        public int HazardNameStringID
        {
            get
            {
                return hazardNameStringID;
            }
            set
            {
                if (hazardNameStringID == value)
                {
                    return;
                }
                hazardNameStringID = value;
                NotifyPropertyChanged("HazardNameStringID");
            }
        }

        [ForeignKey("HazardNameStringID")]
        public virtual HazardSubstanceString Name
        {
            get
            {
                return name;
            }
            set
            {
                // Equals compares with the class's equality, so assigning the same name object
                // again raises no notification.
                if (Equals(name, value))
                {
                    return;
                }
                name = value;
                NotifyPropertyChanged("Name");
            }
        }

        [Column("HAZARDSUBSTANCE_CAS_NUMBER")]
        public String CasNumber
        {
            get
            {
                return casNumber;
            }
            set
            {
                // The string != operator compares values ordinally, the same as the String.Equals
                // checks used elsewhere.
                if (value != casNumber)
                {
                    casNumber = value;
                    NotifyPropertyChanged("CasNumber");
                }
            }
        }

        public HazardSubstance()
        {
            // A substance that Entity Framework loads is its proxy class and gets its name from the
            // store; a placeholder would keep the name from loading.
            if (GetType() == typeof(HazardSubstance))
                Name = new HazardSubstanceString();
            // Assigning the field directly sets "" without raising a change notification.
            casNumber = "";
        }
    }
}
