/*
 * Stores one city row, with its zip code, name, state names in three languages plus a state
 * shortcut, and country, in the OBDALIO_CITY table through the EntityObject<City> base. Each
 * property setter returns early when the value is unchanged, so NotifyPropertyChanged fires only
 * for a real change. GetList searches the base class's city list by zip code and returns only the
 * names.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Defines a master data object for a city with its zip code.
    /// </summary>
    [Table("OBDALIO_CITY")]
    public class City : EntityObject<City>, ICoreEntityObject
    {
        /// <summary>
        /// Backing fields for the mapped columns. The strings start as null and the id as 0, and
        /// they are assigned only inside the property setters shown below.
        /// </summary>
        private int id;
        private string zipCode;
        private string name;
        private string stateShortcut;
        private string stateGerman;
        private string stateFrench;
        private string stateItalian;
        private string country;

        /// <summary>
        /// Primary key column CITY_ID, overriding the base ID. Setting the current value again, for
        /// example 0 on a new object, raises no notification.
        /// </summary>
        [Key]
        [Column("CITY_ID")]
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

        [Column("CITY_ZIPCODE")]
        public string ZipCode
        {
            get
            {
                return zipCode;
            }
            set
            {
                // Ordinal comparison is case-sensitive, so changing "abc" to "ABC" counts as a
                // change and notifies. Assigning null over null returns early.
                if (string.Equals(zipCode, value, StringComparison.Ordinal))
                {
                    return;
                }

                zipCode = value;
                NotifyPropertyChanged("ZipCode");
            }
        }

        [Column("CITY_NAME")]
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

        [Column("CITY_STATE_SHORTCUT")]
        public string StateShortcut
        {
            get
            {
                return stateShortcut;
            }
            set
            {
                if (string.Equals(stateShortcut, value, StringComparison.Ordinal))
                {
                    return;
                }

                stateShortcut = value;
                NotifyPropertyChanged("StateShortcut");
            }
        }

        [Column("CITY_STATE_DE")]
        public string StateGerman
        {
            get
            {
                return stateGerman;
            }
            set
            {
                if (string.Equals(stateGerman, value, StringComparison.Ordinal))
                {
                    return;
                }

                stateGerman = value;
                NotifyPropertyChanged("StateGerman");
            }
        }

        [Column("CITY_STATE_FR")]
        public string StateFrench
        {
            get
            {
                return stateFrench;
            }
            set
            {
                if (string.Equals(stateFrench, value, StringComparison.Ordinal))
                {
                    return;
                }

                stateFrench = value;
                NotifyPropertyChanged("StateFrench");
            }
        }

        [Column("CITY_STATE_IT")]
        public string StateItalian
        {
            get
            {
                return stateItalian;
            }
            set
            {
                if (string.Equals(stateItalian, value, StringComparison.Ordinal))
                {
                    return;
                }

                stateItalian = value;
                NotifyPropertyChanged("StateItalian");
            }
        }

        [Column("CITY_COUNTRY")]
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
        /// Returns the names of all cities with the given zip code
        /// </summary>
        public static string[] GetList(string ZipCode)
        {
            // String == is an ordinal, case-sensitive match, and a null ZipCode argument matches
            // only cities whose ZipCode is null. Names come back in the order of the base list.
            // Duplicates are kept when several rows share a zip code, and an empty array is
            // returned when none match.
            return EntityObject<City>.GetList().Where(city => city.ZipCode == ZipCode).Select(city => city.Name).ToArray();
        }

        public override string ToString()
        {
            // Concatenation turns a null part into an empty string, so zip "1234" with name
            // "Sample" gives "1234 Sample", and two nulls give a single space.
            return ZipCode + " " + Name;
        }
    }
}
