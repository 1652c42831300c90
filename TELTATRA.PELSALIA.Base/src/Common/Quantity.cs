/*
 * Holds a decimal amount together with a unit and raises change events for both. Text made of a
 * number, a space or non-breaking space, and a unit symbol is parsed into a quantity, and ToString
 * writes that same form back. Comparisons and arithmetic first rescale each operand to the
 * decade-0 unit of its unit type by multiplying by 10 to the power of the unit's decade, then work
 * on the plain numbers. ChangeUnit rescales the number for the new decade and moves the
 * property-changed handlers from the old unit to the new one.
 */
using System;
using System.ComponentModel;
using System.Globalization;

namespace TELTATRA.PELSALIA.Base.Common
{
    public class Quantity : INotifyPropertyChanged
    {
        /// <summary>
        /// Prints up to fifteen decimals with no trailing zeros, so 2.500 is shown as 2.5.
        /// </summary>
        private static readonly string DecimalToStringFormat = "0.###############";
        /// <summary>
        /// A quantity built with no arguments starts as zero in the unit that GetWeight returns.
        /// </summary>
        private Unit _unit = Unit.GetWeight();
        private decimal _number;

        public decimal Number
        {
            get { return _number; }
            set
            {
                // decimal.Equals compares by value, so setting 1.00 over 1.0 raises no event.
                if (!decimal.Equals(_number, value))
                {
                    _number = value;
                    NotifyPropertyChanged("Number");
                }
            }
        }

        public Unit Unit
        {
            get { return _unit; }
            set
            {
                if (_unit != value)
                {
                    _unit = value;
                    NotifyPropertyChanged("Unit");
                }
            }
        }

        public static Quantity FromString(string Expression)
        {
            Quantity result = null;

            if (!string.IsNullOrEmpty(Expression))
            {
                // Only the first two parts are read. A doubled separator leaves an empty second
                // part, and that part is passed to Unit.Get as it is. For example, "2.5 m" gives
                // Number 2.5 and calls Unit.Get("m").
                string[] valueAndUnit = Expression.Split(ValueUnitSeparator);
                // AllowDecimalPoint on its own rejects signs, thousands separators and surrounding
                // whitespace, so "-1 m" or "1,000 m" returns null.
                if (valueAndUnit.Length > 1 && decimal.TryParse(valueAndUnit[0], NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out decimal value))
                {
                    result = new Quantity
                    {
                        Number = value,
                        Unit = Unit.Get(valueAndUnit[1])
                    };
                }
            }

            return result;
        }


        public Quantity()
        {
        }

        public Quantity(QuantityType QuantityType)
        {
            Number = 0;
            // NetVolume selects the volume unit, and every other type gets the weight unit.
            if (QuantityType == QuantityType.NetVolume)
            {
                Unit = Unit.GetVolume();
            }
            else
            {
                Unit = Unit.GetWeight();
            }
        }

        public void SetFromString(string Expression)
        {
            Quantity tmp = Quantity.FromString(Expression);
            // Text that gives no quantity leaves this one as it is.
            if (tmp == null) return;
            // Number and Unit are assigned directly, not through ChangeUnit, so the parsed number
            // is not rescaled and no handlers move to the new unit.
            Number = tmp.Number;
            Unit = tmp.Unit;
        }

        public Quantity Copy()
        {
            Quantity qCopy = new Quantity
            {
                Number = Number,
                Unit = Unit
            };
            return qCopy;
        }


        public void Reset()
        {
            Number = 0;
            // Number is already zero at this point, so ChangeUnit does no rescaling and only
            // switches to the unit that Unit.Get returns for the current type.
            ChangeUnit(Unit.Get(Unit.Type));
        }


        // Setzt die Einheit auf die Basiseinheit des Dezimetssystems.
        public static Quantity NormalizeToBaseDecade(Quantity value)
        {
            Unit baseUnit = value.Unit;
            if (baseUnit != null)
            {
                baseUnit = Unit.Get(value.Unit.Type, 0);
            }

            int decade = 0;
            // For a zero number the unit's decade is never read, because zero is zero in any
            // decade.
            if (value.Number != 0)
            {
                decade = value.Unit.Decade;
            }

            // Example: 2.5 in a unit of decade 3 becomes 2500 in the decade-0 unit of the same
            // type.
            Quantity normQ = new Quantity
            {
                Number = Convert.ToDecimal(Math.Pow(10, decade)) * value.Number,
                Unit = baseUnit
            };
            return normQ;
        }


        public bool IsZeroOrNegative()
        {
            return Number <= 0;
        }


        public void ChangeUnit(string NewSymbol)
        {
            if (Unit.Symbol != NewSymbol)
            {
                ChangeUnit(Unit.Get(NewSymbol));
            }
        }


        public void ChangeUnit(Unit NewUnit)
        {
            if (Unit != NewUnit)
            {
                // Example: moving 2500 from decade 0 to decade 3 divides it by 10^3, giving 2.5.
                // Moving from decade 3 to decade 0 divides by 10^-3, which multiplies by 1000.
                if (Number != 0 && Unit.Decade != NewUnit.Decade)
                {
                    Number /= Convert.ToDecimal(Math.Pow(10, NewUnit.Decade - Unit.Decade));
                }

                // The old unit's handlers are attached to the new unit before the old list is
                // cleared, so subscribers carry over to the new unit.
                NewUnit.PropertyChanged += Unit.PropertyChangedHandlers;
                Unit.ClearPropertyChangedHandlers();

                Unit = NewUnit;
            }
        }


        public static bool operator ==(Quantity A, Quantity B)
        {
            bool result = false;

            if (ReferenceEquals(A, B))
            {
                result = true;
            }
            else if (A is null || B is null)
            {
                result = false;
            }
            else
            {
                // Only the rescaled numbers are compared, not the unit types, so 1000 at decade 0
                // equals 1 at decade 3.
                Quantity aBase = NormalizeToBaseDecade(A);
                Quantity bBase = NormalizeToBaseDecade(B);
                if (aBase.Number == bBase.Number)
                {
                    result = true;
                }
            }

            return result;
        }

        public static bool operator !=(Quantity A, Quantity B)
        {
            bool result = false;

            if (ReferenceEquals(A, B))
            {
                result = false;
            }
            else if (A is null || B is null)
            {
                result = true;
            }
            else
            {
                Quantity aBase = NormalizeToBaseDecade(A);
                Quantity bBase = NormalizeToBaseDecade(B);
                if (aBase.Number != bBase.Number)
                {
                    result = true;
                }
            }

            return result;
        }

        /// <summary>
        /// Equals and GetHashCode keep object identity, so two quantities that are equal under ==
        /// are still different keys in a dictionary or set.
        /// </summary>
        public override bool Equals(object obj)
        {
            return base.Equals(obj);
        }

        public override int GetHashCode()
        {
            return base.GetHashCode();
        }


        public static bool operator >=(Quantity A, Quantity B)
        {
            // Both sides are rescaled to decade 0 before they are compared.
            return (NormalizeToBaseDecade(A).Number >= NormalizeToBaseDecade(B).Number);
        }

        public static bool operator <=(Quantity A, Quantity B)
        {
            return (NormalizeToBaseDecade(A).Number <= NormalizeToBaseDecade(B).Number);
        }


        public static Quantity operator +(Quantity A, Quantity B)
        {
            // The result is in A's decade-0 unit. Example: 1 at decade 3 plus 500 at decade 0
            // gives 1500 at decade 0.
            Quantity result = new Quantity
            {
                Number = NormalizeToBaseDecade(A).Number + NormalizeToBaseDecade(B).Number,
                Unit = NormalizeToBaseDecade(A).Unit
            };
            return result;
        }

        public static Quantity operator -(Quantity A, Quantity B)
        {
            Quantity result = new Quantity
            {
                Number = NormalizeToBaseDecade(A).Number - NormalizeToBaseDecade(B).Number,
                Unit = NormalizeToBaseDecade(A).Unit
            };
            return result;
        }

        public static Quantity operator *(decimal A, Quantity B)
        {
            // B is not rescaled, so the result keeps B's unit and decade: 3 times 2.5 gives 7.5 in
            // the same unit.
            Quantity result = new Quantity
            {
                Number = A * B.Number,
                Unit = B.Unit
            };
            return result;
        }

        public static decimal operator /(Quantity A, Quantity B)
        {
            // A divisor of zero or less yields 0 instead of a quotient. Example: 2 at decade 3
            // divided by 500 at decade 0 is 2000 / 500, which gives 4.
            if (B.Number > 0)
            {
                return NormalizeToBaseDecade(A).Number / NormalizeToBaseDecade(B).Number;
            }
            return 0;
        }


        public static Quantity operator /(Quantity A, decimal B)
        {
            if (B > 0)
            {
                // A itself is changed and returned rather than a new quantity, and it raises its
                // Number event. A divisor of zero or less leaves A unchanged.
                A.Number /= B;
            }

            return A;
        }


        public override string ToString()
        {
            // The non-breaking space is one of the ValueUnitSeparator characters, so FromString
            // can read this text back.
            return string.Format("{0}{1}{2}", Number.ToString(DecimalToStringFormat, CultureInfo.InvariantCulture), '\u00A0', Unit.Symbol);
        }


        public event PropertyChangedEventHandler PropertyChanged;


        protected void NotifyPropertyChanged(string PropertyName)
        {
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(PropertyName));
        }
        /// <summary>
        /// FromString splits on these characters and reads them each time it is called.
        /// </summary>
        public static char[] ValueUnitSeparator = new[] { ' ', '\u00A0' };
    }
}
