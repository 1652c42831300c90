using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;
using System.Windows.Forms;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents a unit (volume, mass, ect.). This includes a type name, a full name (including
    /// an ID in the language resource), the unit's symbol (like g for gramm) and the decade of 
    /// the unitd (basically the exponent of it eg. around 10^3 or around 10^-6).
    /// </summary>
    [Table("OBDALIO_UNIT")]
    public class Unit : EntityObject<Unit>, ICoreEntityObject, IPreloadEntities
    {
        #region Constants

        /// <summary>
        /// The type of units used for specifying masses.
        /// </summary>
        public const string MASS_TYPE_EXPRESSION = "mass";
        /// <summary>
        /// The type of units used for specifying volumes.
        /// </summary>
        public const string VOLUME_TYPE_EXPRESSION = "volume";
        #endregion Constants

        #region Fields

        private int sp;
        private int sr;
        private UnitString ss;
        private string st;
        private int su;
        
        #endregion Fields


        #region Properties
        /// <summary>
        /// The ID of this unit inside the database.
        /// </summary>
        [Column("UNIT_ID"), System.ComponentModel.DataAnnotations.Key]
        public override int ID
        {
            get { return sp; }
            set
            {
                if(sp == value) return;
                sp = value;
                NotifyPropertyChanged("ID");
            }
        }

        /// <summary>
        /// The type of this unit. Use the respective constants on the Unit class i.e. Unit.MASS_TYPE_EXPRESSION.
        /// </summary>
        [Column("UNIT_TYPE")]
        public string Type
        {
            get { return sq; }
            // The setter is private, so Type is set only inside this class or when Entity
            // Framework loads the row. The same holds for FullNameId, FullName, Symbol and Decade.
            private set
            {
                if(string.Equals(sq, value, StringComparison.Ordinal)) return;
                sq = value;
                NotifyPropertyChanged("Type");
            }
        }
        /// <summary>
        /// The field starts empty, so IsVolume on a unit whose Type was never set returns false
        /// instead of throwing.
        /// </summary>
        private string sq = string.Empty;

        /// <summary>
        /// This holds the foreign key that Entity Framework uses to load FullName.
        /// </summary>
        [Column("UNIT_FULLNAME_STRING_ID")]
        public int FullNameId
        {
            get { return sr; }
            private set
            {
                if(sr == value) return;
                sr = value;
                NotifyPropertyChanged("FullNameId");
            }
        }



        /// <summary>
        /// The full name of this unit.
        /// </summary>
        [ForeignKey("FullNameId")]
        public virtual UnitString FullName
        {
            get { return ss; }
            private set
            {
                if(object.Equals(ss, value)) return;
                ss = value;
                NotifyPropertyChanged("FullName");
            }
        }

        /// <summary>
        /// The symbol of this unit. Allow for needed non-ASCII characters within this string.
        /// </summary>
        [Column("UNIT_SYMBOL")]
        public string Symbol
        {
            get { return st; }
            private set
            {
                if(string.Equals(st, value, StringComparison.Ordinal)) return;
                st = value;
                NotifyPropertyChanged("Symbol");
            }
        }

        /// <summary>
        /// By the decade a multiplicator - one of 
        /// [..., 1e-03 (milli), 1e-02 (centi), 1e-01 (deci), 1e00, 1e01 (deca), 1e02 (hecto), 1e03 (kilo), ...]
        /// - of a unit is expressed. For more info see http://en.wikipedia.org/wiki/Orders_of_magnitude .
        /// </summary>
        [Column("UNIT_DECADE")]
        public int Decade
        {
            get { return su; }
            private set
            {
                if(su == value) return;
                su = value;
                NotifyPropertyChanged("Decade");
            }
        }

        #endregion Properties


        #region Constructors

        /// <summary>
        /// Creates an empty instance. All properties will be unset.
        /// </summary>
        public Unit()
        { }

        #endregion Constructors


        #region Methods

        /// <summary>
        /// Gets the unit containing a specific symbol of all units.
        /// </summary>
        /// <param name="Symbol">The symbol of the unit to get.</param>
        /// <returns>An instance of Unit. This will be a new instance if the given symbol is not in the list of all units.</returns>
        public static Unit Get(string Symbol)
        {
            // This returns the first unit whose symbol matches exactly, including case. With no
            // match it returns a new unit from GetNew, never null.
            return Entities.Where(item => item.Symbol == Symbol).FirstOrDefault() ?? GetNew();
        }


        /// <summary>
        /// Gets the default weight (mass) unit.
        /// </summary>
        /// <param name="Decade">The decade of the unit.</param>
        /// <returns>The default unit for expressing weights.</returns>
        public static Unit GetWeight(int Decade = 0)
        {
            // Decade 0 selects the base mass unit; for example, GetWeight(3) selects the mass unit
            // stored with decade 3.
            return Get(MASS_TYPE_EXPRESSION, Decade);
        }

        /// <summary>
        /// Gets the default volume unit.
        /// </summary>
        /// <param name="Decade">The decade of the unit.</param>
        /// <returns>The default unit for expressing volumes.</returns>
        public static Unit GetVolume(int Decade = 0)
        {
            return Get(VOLUME_TYPE_EXPRESSION, Decade);
        }

        /// <summary>
        /// Gets the unit of a specific type and decade of all units.
        /// </summary>
        /// <param name="Type">Type of unit (i.e. "mass" vs. "volume").</param>
        /// <param name="Decade">Decade expressing by what factor the underlying unit is multiplied.</param>
        /// <returns>An instance of Unit. This will be a new instance if no unit of the given type and decade is in the list of all units.</returns>
        public static Unit Get(string Type, int Decade)
        {
            // This returns the first unit matching both type and decade; with no match it returns
            // a new unit from GetNew.
            return Entities.Where(item => item.Type == Type && item.Decade == Decade)
                .FirstOrDefault() ?? GetNew();
        }

        /// <summary>
        /// Gets the symbol list of all units of a certain type.
        /// </summary>
        /// <param name="Type">Type of units (i.e. "mass" or "volume")</param>
        /// <returns>An array of all units of the given type.</returns>
        public static string[] GetSymbolList(string Type)
        {
            // The symbols keep the order of Entities. The combo-box helpers below treat positions
            // in this array as selected indices, so that order must be the same on every call.
            return Entities.Where(item => item.Type == Type)
                .Select(item => item.Symbol)
                .ToArray();
        }

        /// <summary>
        /// Gets a value indicating whethe this is unit has an unit expression of volume.
        /// </summary>
        /// <returns></returns>
        public bool IsVolume()
        {
            return Type.Equals(VOLUME_TYPE_EXPRESSION);
        }

        /// <summary>
        /// Returns a <see cref="System.String" /> that represents this instance.
        /// </summary>
        /// <returns>
        /// A <see cref="System.String" /> that represents this instance. Just the symbol
        /// of this unit as provided by the Symbol property.
        /// </returns>
        public override string ToString()
        {
            return Symbol;
        }

        /// <summary>
        /// Helper method to ease data - binding with combo boxes on Print window
        /// </summary>
        public static void SelectedIndexToMassUnitSymbol(object sender, ConvertEventArgs cevent)
        {
            // A negative index (no selection) maps to an empty symbol. Value must be a boxed int,
            // and an index past the end of the list throws.
            if((int)cevent.Value < 0) { cevent.Value = string.Empty; return; }
            cevent.Value = GetSymbolList(MASS_TYPE_EXPRESSION)[(int)cevent.Value];
        }

        /// <summary>
        /// Helper method to ease data - binding with combo boxes on Print window
        /// </summary>
        public static void MassUnitSymbolToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            // A symbol not in the list gives -1, which SelectedIndexToMassUnitSymbol turns back
            // into an empty string. A null Value throws here.
            cevent.Value = Array.IndexOf(GetSymbolList(MASS_TYPE_EXPRESSION), cevent.Value.ToString());
        }

        /// <summary>
        /// Helper method to ease data - binding with combo boxes on Print window
        /// </summary>
        public static void SelectedIndexToVolumeUnitSymbol(object sender, ConvertEventArgs cevent)
        {
            // Same rules as the mass conversion, applied to volume units.
            if((int)cevent.Value < 0) { cevent.Value = string.Empty; return; }
            cevent.Value = GetSymbolList(VOLUME_TYPE_EXPRESSION)[(int)cevent.Value];
        }

        /// <summary>
        /// Helper method to ease data - binding with combo boxes on Print window
        /// </summary>
        public static void VolumeUnitSymbolToSelectedIndex(object sender, ConvertEventArgs cevent)
        {
            // A symbol not in the volume list gives -1.
            cevent.Value = Array.IndexOf(GetSymbolList(VOLUME_TYPE_EXPRESSION), cevent.Value.ToString());
        }

        /// <summary>
        /// Two units are equal if they are the same instance or have the same symbol.
        /// </summary>
        public static bool operator ==(Unit A, Unit B)
        {
            // Casting to object uses reference comparison and keeps this operator from calling
            // itself.
            if((object)A == (object)B) return true;
            if((object)A == null || (object)B == null) return false;
            return A.Symbol == B.Symbol;
        }

        /// <summary>
        /// Two units differ if exactly one of them is null or their symbols differ.
        /// </summary>
        public static bool operator !=(Unit A, Unit B)
        {
            // This mirrors == exactly, so != is always the negation of ==.
            if((object)A == (object)B) return false;
            if((object)A == null || (object)B == null) return true;
            return A.Symbol != B.Symbol;
        }

        public override bool Equals(object obj)
        {
            Unit other = obj as Unit;
            // Equals compares IDs while == compares symbols. Two units with the same ID but
            // different symbols are Equal yet also !=.
            return (object)other != null && other.ID == ID;
        }

        public override int GetHashCode()
        {
            return base.GetHashCode();
        }
        #endregion Methods
    }
}
