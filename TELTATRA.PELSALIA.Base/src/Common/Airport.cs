using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Entity for the OBDALIO_AIRPORTLIST table. Name and City are read from the columns suffixed _DE,
    /// so each holds one language only.
    /// </summary>
    [Table("OBDALIO_AIRPORTLIST")]
    public class Airport : EntityObject<Airport>, ICoreEntityObject
    {
        private int _id;

        /// <summary>
        /// The airports ID
        /// </summary>
        [Column("AIRPORTLIST_ID")]
        [System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return _id; }
            set
            {
                // Setters in this class return early on an unchanged value, so PropertyChanged
                // fires only on a real change.
                if (_id == value)
                    return;

                _id = value;
                NotifyPropertyChanged("ID");
            }
        }

        private Country _country;

        /// <summary>
        /// The key comes from CountryId. These setters do not sync each other: setting Country
        /// leaves CountryId as it was, and the reverse.
        /// </summary>
        [ForeignKey("CountryId")]
        public virtual Country Country
        {
            get { return _country; }
            set
            {
                if (Equals(_country, value))
                    return;

                _country = value;
                NotifyPropertyChanged("Country");
            }
        }

        private int _countryId;

        /// <summary>
        /// The ID of the Country
        /// </summary>
        [Column("AIRPORTLIST_COUNTRY_ID")]
        public int CountryId
        {
            get { return _countryId; }
            set
            {
                if (_countryId == value)
                    return;

                _countryId = value;
                NotifyPropertyChanged("CountryId");
            }
        }

        private string _name = "";

        /// <summary>
        /// The title of the airport
        /// </summary>
        [Column("AIRPORTLIST_NAME_DE")]
        public string Name
        {
            get { return _name; }
            set
            {
                if (_name == value)
                    return;

                _name = value;
                NotifyPropertyChanged("Name");
            }
        }


        private string _city = "";

        /// <summary>
        /// The city in which the airport is located
        /// </summary>
        [Column("AIRPORTLIST_CITY_DE")]
        public string City
        {
            get { return _city; }
            set
            {
                if (_city == value)
                    return;

                _city = value;
                NotifyPropertyChanged("City");
            }
        }


        /// <summary>
        /// The IATA code of the airport
        /// </summary>
        [Column("AIRPORTLIST_IATA_CODE")]
        public string IataCode
        {
            get { return _iataCode; }
            set
            {
                if (_iataCode == value)
                    return;

                _iataCode = value;
                NotifyPropertyChanged("IataCode");
            }
        }

        private string _iataCode = "";


        /// <summary>
        /// The ICAO code of the airport
        /// </summary>
        [Column("AIRPORTLIST_ICAO_CODE")]
        public string IcaoCode
        {
            get { return _icaoCode; }
            set
            {
                if (_icaoCode == value)
                    return;

                _icaoCode = value;
                NotifyPropertyChanged("IcaoCode");
            }
        }

        private string _icaoCode = "";

        /// <summary>
        /// Returns a List with the city and IATA code of all airports in the database
        /// </summary>
        public static List<string> GetNames()
        {
            // Entries follow GetList order, one per airport. For City "Basel" and IataCode "BSL"
            // the entry is "Basel [BSL]". A null City or IataCode is concatenated as nothing, e.g.
            // "Basel []".
            return GetList().Select(airport => airport.City + " [" + airport.IataCode + "]").ToList();
        }
        public override string ToString()
        {
            // Returns Name, not the "City [IATA]" form that GetNames builds.
            return Name;
        }
    }
}
