/*
 * Stores one seaport row, with its English name and country, in the OBDALIO_SEAPORTLIST table
 * through the EntityObject<Seaport> base. Each setter notifies only when the value actually
 * changes under ordinal comparison. GetNames projects the base class's seaport list down to its
 * names.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents a certain seaport
    /// </summary>
    [Table("OBDALIO_SEAPORTLIST")]
    public class Seaport : EntityObject<Seaport>, ICoreEntityObject
    {
        private int id;
        /// <summary>
        /// Initialized to empty strings, so Name and Country read as "" rather than null until they
        /// are set.
        /// </summary>
        private string name = "";
        private string country = "";

        [Column("SEAPORTLIST_ID")]
        [Key]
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

        [Column("SEAPORTLIST_NAME_EN")]
        public string Name
        {
            get
            {
                return name;
            }
            set
            {
                if (string.Equals(name, value, StringComparison.Ordinal))
                {
                    return;
                }

                name = value;
                NotifyPropertyChanged("Name");
            }
        }

        [Column("SEAPORTLIST_COUNTRY")]
        public string Country
        {
            get
            {
                return country;
            }
            set
            {
                if (string.Equals(country, value, StringComparison.Ordinal))
                {
                    return;
                }

                country = value;
                NotifyPropertyChanged("Country");
            }
        }

        /// <summary>
        /// Returns the names of all seaports
        /// </summary>
        public static List<string> GetNames()
        {
            // Keeps the order of the base list and does not remove duplicate names. An empty list
            // of seaports gives an empty list of names.
            return EntityObject<Seaport>.GetList().Select(seaport => seaport.Name).ToList();
        }

        public override string ToString()
        {
            // Returns only the name, so an unnamed new seaport displays as "".
            return Name;
        }
    }
}
