using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Common
{
    /// <summary>
    /// Represents the dimension (length, width and height) of a package, as well as a unit of length 
    /// to express the dimenstions.
    /// </summary>
    public class Dimension : EntityObject<Dimension>
    {
        #region Constants
        /// <summary>Default dimension unit ID.</summary>
        private const int DEFAULT_UNIT_ID = 3;
        #endregion Constants

        #region Fields
        private float sm;
        private float sn;
        private float so;
        private int unitID = DEFAULT_UNIT_ID;
        /// <summary>
        /// Each field initializer runs before the constructor body, so every new Dimension looks up
        /// the unit with the default ID.
        /// </summary>
        private Unit unit = EntityObject<Unit>.Get(DEFAULT_UNIT_ID);
        #endregion Fields


        #region Properties

        /// <summary>
        /// The length of the package.
        /// </summary>
        public float Length
        {
            get { return sm; }
            set
            {
                // Exact float comparison: any difference, however small, notifies.
                if(sm == value) return;
                sm = value;
                NotifyPropertyChanged("Length");
            }
        }

        /// <summary>
        /// The width of the package.
        /// </summary>
        public float Width
        {
            get { return sn; }
            set
            {
                if(sn == value) return;
                sn = value;
                NotifyPropertyChanged("Width");
            }
        }

        /// <summary>
        /// The height of the package.
        /// </summary>
        public float Height
        {
            get { return so; }
            set
            {
                if(so == value) return;
                so = value;
                NotifyPropertyChanged("Height");
            }
        }

        /// <summary>
        /// The unit of length the values express as an <code>Int32</code>.
        /// </summary>
        public int UnitID
        {
            get { return unitID; }
            set
            {
                if(unitID == value) return;
                unitID = value;
                NotifyPropertyChanged("UnitID");
                // The Unit instance is refreshed after the "UnitID" notification, so handlers of
                // that event still read the previous Unit.
                unit = EntityObject<Unit>.Get(value);
            }
        }

        /// <summary>
        /// The unit of length the values express.
        /// </summary>
        [DoNotCopy, NotMapped]
        public Unit Unit
        {
            get { return unit; }
            set
            {
                // Unit's == compares symbols, so a unit with the same symbol but a different ID is
                // ignored and unitID keeps its old value.
                if(unit == value) return;
                unit = value;
                // Only "Unit" is notified, and only when the ID changes. No "UnitID" notification
                // is raised from this path.
                if(unitID != value.ID)
                {
                    unitID = value.ID;
                    NotifyPropertyChanged("Unit");
                }
            }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Creates an empty instance.
        /// </summary>
        public Dimension()
        {  }

        #endregion

        #region Methods

        /// <summary>
        /// Returns a <see cref="System.String" /> that represents this instance.
        /// </summary>
        /// <returns>
        /// A <see cref="System.String" /> that represents this instance.
        /// </returns>
        public override string ToString()
        {
            // Unit must be non-null here. The output lists length, width and height joined by "x",
            // then the unit symbol.
            return string.Format("{0}x{1}x{2} {3} ({4})", Length, Width, Height, Unit.Symbol, Properties.Resources.SizeModeExpression);
        }

        #endregion

    } // Dimension
}
