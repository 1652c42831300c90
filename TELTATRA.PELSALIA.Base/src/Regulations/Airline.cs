/*
 * Maps an airline row to an entity with a change-notifying key and two plain text fields.
 */
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Drawing.Drawing2D;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    [Table("OBDALIO_REG_IATA_AIRLINE")]
    public class Airline : EntityObject<Airline>, ICoreEntityObject
    {

        private int id;
        [Column("AIRLINE_ID")]
        [System.ComponentModel.DataAnnotations.Key]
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
        /// Code and Name are public fields, not properties, so assigning them raises no change
        /// notification. ID, by contrast, notifies only when the value actually differs.
        /// </summary>
        [Column("AIRLINE_CODE")]
        public String Code = String.Empty;
        [Column("AIRLINE_NAME")]
        public String Name = String.Empty;
    }
}
