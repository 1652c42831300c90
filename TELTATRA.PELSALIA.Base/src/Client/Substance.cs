using TELTATRA.PELSALIA.Base.Common;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq.Expressions;

namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Basisklasse für eine Substanz-Entität
    /// </summary>
    public abstract class Substance<T> : EntityObject<T> where T : class
    { 
        /// <summary>
        /// Der Flammpunkt ist die tiefste Temperatur einer brennbaren Flüssigkeit, bei der die 
        /// Flüssigkeit unter festgelegten Bedingungen Dämpfe abgibt, die mit Luft ein entzündliches 
        /// Gemisch bilden (ASTM D 92). Im GHS-Klassifizierungssystem ist dieses Kriterium Teil der 
        /// Definition, was als entzündbare Flüssigkeit betrachtet wird. 
        /// Definition: ASTM SEDT-93-036; http://www.astm.org/centres/sedt.htm 
        /// </summary>
        public decimal LowerFlashpoint
        {
            get { return lowerFlashpoint; }
            set
            {
                // decimal.Equals compares numerically, so changing 1.0 to 1.00 raises no notice
                // even though the scale differs.
                if (!decimal.Equals(lowerFlashpoint, value))
                {
                    lowerFlashpoint = value;
                    NotifyPropertyChanged("LowerFlashpoint");
                }
            }
        }
        /// <summary>
        /// Der Flammpunkt ist die tiefste Temperatur einer brennbaren Flüssigkeit, bei der die 
        /// Flüssigkeit unter festgelegten Bedingungen Dämpfe abgibt, die mit Luft ein entzündliches 
        /// Gemisch bilden (ASTM D 92). Im GHS-Klassifizierungssystem ist dieses Kriterium Teil der 
        /// Definition, was als entzündbare Flüssigkeit betrachtet wird. 
        /// Definition: ASTM SEDT-93-036; http://www.astm.org/centres/sedt.htm 
        /// </summary>
        public decimal UpperFlashpoint
        {
            get { return upperFlashpoint; }
            set
            {
                if (!decimal.Equals(upperFlashpoint, value))
                {
                    upperFlashpoint = value;
                    NotifyPropertyChanged("UpperFlashpoint");

                }
            }
        }
    
        /// <summary>
        /// Relative Dichte.
        /// </summary>
        public decimal RelativeDensity
        {
            get { return relativeDensity; }
            set
            {
                if (!decimal.Equals(relativeDensity, value))
                {
                    relativeDensity = value;
                    NotifyPropertyChanged("RelativeDensity");
                }
            }
        }

        /// <summary>
        /// pH-Wert.
        /// </summary>
        public decimal PhValue
        {
            get { return phValue; }
            set
            {
                if (!decimal.Equals(phValue, value))
                {
                    phValue = value;
                    NotifyPropertyChanged("PhValue");
                }
            }
        }

        /// <summary>
        /// Stabilisierungstemperatur Kontrolltemperatur.
        /// </summary>
        public decimal StabilizedControlTemperature
        {
            get { return stabilizedControlTemperature; }
            set
            {
                if (!decimal.Equals(stabilizedControlTemperature, value))
                {
                    stabilizedControlTemperature = value;
                    NotifyPropertyChanged("StabilizedControlTemperature");
                }
            }
        }

        /// <summary>
        /// Stabilisierungstemperatur Notfalltemperatur.
        /// </summary>
        public decimal StabilizedEmergencyTemperature
        {
            get { return stabilizedEmergencyTemperature; }
            set
            {
                if (!decimal.Equals(stabilizedEmergencyTemperature, value))
                {
                    stabilizedEmergencyTemperature = value;
                    NotifyPropertyChanged("StabilizedEmergencyTemperature");
                }
            }
        }

        /// <summary>
        /// Set independently of Quantities; neither setter updates the other, unlike the phrase ID
        /// and object pair.
        /// </summary>
        int quantitiesId;
        public int QuantitiesId
        {
            get { return quantitiesId; }
            set
            {
                if (quantitiesId == value)
                    return;
                quantitiesId = value;
                NotifyPropertyChanged("QuantitiesId");
            }
        }

        TELTATRA.PELSALIA.Base.Common.QuantitySet quantities;
        public virtual TELTATRA.PELSALIA.Base.Common.QuantitySet Quantities
        {
            get { return quantities; }
            set
            {
                if (Equals(quantities, value))
                    return;
                quantities = value;
                NotifyPropertyChanged("Quantities");
            }
        }
        public AggregationState AggregationState
        {
            get { return aggregationState; }
            set
            {
                if (aggregationState == value)
                    return;
                aggregationState = value;
                NotifyPropertyChanged("AggregationState");
            }
        }
        /// <summary>
        /// A static field in a generic class exists once per T, so Substance&lt;A&gt; and
        /// Substance&lt;B&gt; each hold their own copy.
        /// </summary>
        public static decimal UPPERLIMIT_FLASHPOINT=60;
        /// <summary>
        /// -274 is below -273.15, absolute zero in Celsius, so it cannot be a measured temperature
        /// and marks an unset value.
        /// </summary>
        public const decimal UNDEFINED_FLASHPOINT = -274;

        /// <summary>
        /// The initializers repeat -274 instead of using the constants. Both must change together,
        /// or fresh values stop matching the undefined markers.
        /// </summary>
        decimal lowerFlashpoint = new decimal(-274);

        decimal upperFlashpoint = new decimal(-274);

        /// <summary>
        /// Marks an unset pH; the phValue initializer below repeats this -1.
        /// </summary>
        public const decimal UNDEFINED_PH_VALUE = -1;
        /// <summary>
        /// A new substance starts at relative density 1, not at a marker, so an unset density
        /// cannot be told from a measured 1.
        /// </summary>
        decimal relativeDensity = new decimal(1);
        decimal phValue = new decimal(-1);
        /// <summary>
        /// Holds default(AggregationState) until set.
        /// </summary>
        AggregationState aggregationState;
        public const decimal UNDEFINED_TEMPERATURE = -274;
        /// <summary>
        /// Both stabilization temperatures start equal to UNDEFINED_TEMPERATURE.
        /// </summary>
        decimal stabilizedControlTemperature = new decimal(-274);
        decimal stabilizedEmergencyTemperature = new decimal(-274);
    }
}
