/*
 * Turns a UN number and a quantity into the road-transport exemption result a form shows: a state,
 * a limit, a weighted sum, a status image and a colour. Setting UnNumber loads the current
 * dangerous-good entries for that number, collapses them to one entry per packing group or
 * classification code, and selects the first. Each assignment of SelectedItemIndex then derives
 * the unit, the tunnel code, the state and the limit from the chosen entry. Setting QuantityValue
 * recomputes the sum only while the state is DifferentExemptionQuantity. StateImage and StateColor
 * are refreshed last from the State property, so turning off UseExemptionQuantityRule gives the
 * zero-limit look.
 */
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    

    public class ExemptionQuantityCalculator
    {
        //---------------------------------------------------------------------------------------------------------

        public enum DistinctTypes
        {
            /// <summary>
            /// Names the entry field that tells the selectable rows apart and fills DistinctValues.
            /// </summary>
            PackingGroup = 0,
            ClassificationCode
        }

        /// <summary>
        /// The values count up from -3: InvalidUnNumber is -2, ForbiddenToTransport -1,
        /// ZeroQuantityLimitation 0, DifferentExemptionQuantity 1, NoQuantityLimitation 2 and
        /// NotSubjectOfRegulations 3. The aliases below reuse these values, so they hit the same
        /// switch cases.
        /// </summary>
        public enum ExemptionQuantityState
        {
            NoUnNumberSet = -3,
            InvalidUnNumber,
            ForbiddenToTransport,
            ZeroQuantityLimitation,
            DifferentExemptionQuantity,
            NoQuantityLimitation,

            NotSubjectOfRegulations,

            /// <summary>
            /// Names the calculator form uses: the forbidden state, the zero limit that any
            /// quantity exceeds, and the state without limit.
            /// </summary>
            Invalid = ForbiddenToTransport,
            Quantity_LimitExceeded = ZeroQuantityLimitation,
            Quantity_ValidForHighRiskUNs = NoQuantityLimitation
        }

        //---------------------------------------------------------------------------------------------------------

        private const string UNDEFINED_VALUE = "?";
        /// <summary>
        /// Shown as the sum when the rule is off or the limit is zero, and as the limit when there
        /// is no limit.
        /// </summary>
        private const string INFINITY_SIGN = "∞";

        /// <summary>
        /// The value the weighted sum is compared against: a sum above it gets the exceeded look,
        /// and a sum at or below it gets the check.
        /// </summary>
        public const int DEFAULT_MAX_EXEMPTION_QUANTITY_SUM_LIMIT = 1000;
        public const int SWISS_BULK_CONTAINER_MAX_EXEMPTION_QUANTITY_SUM_LIMIT = 1210;

        //---------------------------------------------------------------------------------------------------------

        private static readonly Color DEFAULT_COLOR                  = Color.White;
        /// <summary>
        /// Green marks a sum within the limit or no limit, yellow marks an exceeded or zero limit,
        /// and salmon marks a forbidden entry.
        /// </summary>
        private static readonly Color VALID_COLOR                    = Color.PaleGreen;
        private static readonly Color LIMIT_EXCEEDED_COLOR           = Color.Yellow;
        private static readonly Color INVALID_COLOR                  = Color.Salmon;

        //---------------------------------------------------------------------------------------------------------
        
        private string unNumber = string.Empty;
        private decimal quantityValue;

        /// <summary>
        /// Every assignment runs the full lookup in SetUnNumber, even when the value is unchanged.
        /// </summary>
        public string UnNumber
        {
            get
            {
                return unNumber;
            }
            set
            {
                SetUnNumber(value);
            }
        }

        public DistinctTypes DistinctType { get; protected set; }

        /// <summary>
        /// Parallel to dangerousGoodRoads: entry i is labelled by DistinctValues[i], which is why
        /// both range checks compare the index against this array's length.
        /// </summary>
        public string[] DistinctValues { get; protected set; } = new string[0];

        /// <summary>
        /// A value of -1 means nothing is selected.
        /// </summary>
        private int selectedItemIndex = -1;

        public int SelectedItemIndex { get
            {
                return selectedItemIndex;
            }
            // Setting the index always recomputes the derived properties, even for the same index,
            // so reassigning it works as a refresh.
            set
            {
                selectedItemIndex = value;
                SetProperties();
            }
        }

        public string QuantityUnitSymbol { get; protected set; } = UNDEFINED_VALUE;

        public string ExemptionQuantityLimit { get; set; } = UNDEFINED_VALUE;

        /// <summary>
        /// The setter feeds SetQuantityValue, which ignores the value unless a concrete limit
        /// applies.
        /// </summary>
        public decimal QuantityValue
        {
            get
            {
                return quantityValue;
            }
            set
            {
                quantityValue = value;
                SetQuantityValue();
            }
        }

        private string exemptionQuantitySum = UNDEFINED_VALUE;
        /// <summary>
        /// Returns the infinity sign instead of the stored text while the rule is off.
        /// </summary>
        public string ExemptionQuantitySum
        {
            get
            {
                if (UseExemptionQuantityRule)
                {
                    return exemptionQuantitySum;
                }
                return INFINITY_SIGN;
            }
        }

        /// <summary>
        /// Defaults to 1000. It is settable so that callers can compare the sum against another
        /// limit.
        /// </summary>
        public int ExemptionQuantitySumLimit { get; set; } = DEFAULT_MAX_EXEMPTION_QUANTITY_SUM_LIMIT;

        public bool IsHighRisk { get; protected set; }

        public string TunnelRestrictionCode { get; set; } = UNDEFINED_VALUE;

        private bool useExemptionQuantityRule = true;
        /// <summary>
        /// The setter refreshes the image and colour only on an actual change. With the rule off,
        /// State and ExemptionQuantitySum report the zero-limit values while the real state stays
        /// stored.
        /// </summary>
        public bool UseExemptionQuantityRule
        {
            get
            {
                return useExemptionQuantityRule;
            }
            set
            {
                if (value != useExemptionQuantityRule)
                {
                    useExemptionQuantityRule = value;
                    SetExemptionQuantityStateImageAndColor();
                }
            }
        }
        
        private ExemptionQuantityState state = ExemptionQuantityState.NoUnNumberSet;
        public ExemptionQuantityState State
        {
            get
            {
                // The stored state is only reported while the rule is on. Otherwise
                // ZeroQuantityLimitation is reported, which also steers the image and colour.
                if (UseExemptionQuantityRule)
                {
                    return state;
                }
                return ExemptionQuantityState.ZeroQuantityLimitation;
            }
            set
            {
                SetExemptionQuantityState(value);
            }
        }

        public Image StateImage { get; protected set; } = new Bitmap(1, 1);

        public Color StateColor { get; protected set; } = DEFAULT_COLOR;

        public DangerousGoodRoad SelectedDangerousGood { get
            {
                // Returns null when no UN number resolved, nothing is selected, or the index is
                // out of range.
                if (dangerousGoodRoads.Count > 0 && SelectedItemIndex!=-1 && SelectedItemIndex<DistinctValues.Length)
                {
                    return dangerousGoodRoads[selectedItemIndex];
                }
                return null;
            }
        }

        /// <summary>
        /// Holds the entries for the current UN number, reduced by SetDistinctTypeAndValues to one
        /// per selectable row.
        /// </summary>
        private List<DangerousGoodRoad> dangerousGoodRoads = new List<DangerousGoodRoad>();

        //---------------------------------------------------------------------------------------------------------

        public ExemptionQuantityCalculator()
        {

        }

        /// <summary>
        /// Only a four-character UN number triggers a lookup. Any other length resets the
        /// calculator to the no-number state.
        /// </summary>
        private void SetUnNumber(string UnNumber)
        {
            this.unNumber = UnNumber;
            if (UnNumber.Length == 4)
            {
                List<DangerousGoodRoad> lstDangerousGoodRoads = DangerousGoodRoad.GetList(new Dictionary<string, object>() { { "UnNumber", UnNumber } });
                // An entry with no Removed date counts as current, because null becomes
                // DateTime.MaxValue. An entry whose Removed date has passed is dropped.
                dangerousGoodRoads =lstDangerousGoodRoads.Where(x => (x.Removed ?? DateTime.MaxValue) > DateTime.Now).ToList();


                // The old values are cleared before the lookup result is judged, so an empty
                // result leaves no stale rows.
                this.DistinctValues = new string[0];
                if (this.dangerousGoodRoads.Count == 0)
                {
                    // With no current entries the state becomes InvalidUnNumber. Setting the index
                    // to -1 then runs SetProperties, which skips the entry work and shows the
                    // warning image.
                    this.State = ExemptionQuantityState.InvalidUnNumber;
                    SelectedItemIndex = -1;
                    return;
                }
                SetDistinctTypeAndValues();

                // Selecting index 0 derives everything from the first remaining entry.
                SelectedItemIndex = 0;
                return;
            }
            // DistinctValues and the selection are only reset when rows exist, which avoids a
            // needless SetProperties run.
            this.State = ExemptionQuantityState.NoUnNumberSet;
            if (this.DistinctValues.Length != 0)
            {
                this.DistinctValues = new string[0];
                this.SelectedItemIndex = -1;
            }
            SetExemptionQuantityStateImageAndColor();
        }

        /// <summary>
        /// Chooses the distinct type from the first entry only: PackingGroup if it has a packing
        /// group, otherwise ClassificationCode. Duplicates are then removed by grouping, keeping
        /// the first entry of each group in order of first appearance.
        /// </summary>
        private void SetDistinctTypeAndValues()
        {
            DistinctType = DistinctTypes.PackingGroup;
            if (string.IsNullOrEmpty(this.dangerousGoodRoads[0].PackingGroup))
            {
                DistinctType = DistinctTypes.ClassificationCode;
            }
            // For radioactive goods the grouping ignores packing group and classification code.
            // The labels below still follow DistinctType.
            if (this.dangerousGoodRoads[0].Class.IsRadioctive)
            {
                this.dangerousGoodRoads = (from DangerousGoodRoad in this.dangerousGoodRoads
                                           group DangerousGoodRoad by new
                                           {
                                               DangerousGoodRoad.UnNumber,
                                               DangerousGoodRoad.TransportCategory,
                                               DangerousGoodRoad.TunnelRestrictionCode

                                           } into grp
                                           select grp.First()).ToList<DangerousGoodRoad>();
            }
            else if (DistinctType == DistinctTypes.PackingGroup)
            {
                // Example: entries with packing groups II, II and III, where both II entries share
                // transport category and tunnel code, collapse to two entries labelled "II" and
                // "III".
                this.dangerousGoodRoads = (from DangerousGoodRoad in this.dangerousGoodRoads
                                           group DangerousGoodRoad by new
                                           {
                                               DangerousGoodRoad.PackingGroup,
                                               DangerousGoodRoad.TransportCategory,
                                               DangerousGoodRoad.TunnelRestrictionCode
                                           } into grp
                                           select grp.First()).ToList<DangerousGoodRoad>();

            }
            else if (DistinctType == DistinctTypes.ClassificationCode)
            {
                this.dangerousGoodRoads = (from DangerousGoodRoad in this.dangerousGoodRoads
                                           group DangerousGoodRoad by new
                                           {
                                               DangerousGoodRoad.ClassificationCode,
                                               DangerousGoodRoad.TransportCategory,
                                               DangerousGoodRoad.TunnelRestrictionCode
                                           } into grp
                                           select grp.First()).ToList<DangerousGoodRoad>();
            }
            if (DistinctType == DistinctTypes.PackingGroup)
            {
                // Null labels become empty strings, so there is exactly one label per entry.
                this.DistinctValues = (from DangerousGoodRoad in this.dangerousGoodRoads
                                       select DangerousGoodRoad.PackingGroup ?? string.Empty).ToArray<string>();

            }
            else
            {
                this.DistinctValues = (from DangerousGoodRoad in this.dangerousGoodRoads
                                       select DangerousGoodRoad.ClassificationCode ?? string.Empty).ToArray<string>();
            }

        }

        /// <summary>
        /// Resets unit, tunnel code and high-risk first, so an invalid selection leaves them at "?"
        /// and false. An invalid selection also leaves the state unchanged, for example
        /// InvalidUnNumber.
        /// </summary>
        private void SetProperties()
        {
            this.QuantityUnitSymbol = UNDEFINED_VALUE;
            this.TunnelRestrictionCode = UNDEFINED_VALUE;
            IsHighRisk = false;
            if (dangerousGoodRoads.Count > 0 && SelectedItemIndex!=-1 && SelectedItemIndex<DistinctValues.Length)
            {
                int applicableExemptionQuantityTransportCategory = this.dangerousGoodRoads[this.SelectedItemIndex].GetApplicableExemptionQuantityTransportCategory();
                // A unit list such as "kg;l" is shown as "kg / l".
                this.QuantityUnitSymbol = this.dangerousGoodRoads[this.SelectedItemIndex].ExemptionQuantityUnitSymbol.Replace(";", " / ");
                this.TunnelRestrictionCode = this.dangerousGoodRoads[this.SelectedItemIndex].TunnelRestrictionCode;

                // The checks run in order. Forbidden transport wins first, then a zero transport
                // category gives a zero limit. A negative category, category 4, exempt transport
                // or a multiplier of 0 gives no limit. Anything else gets a concrete limit.
                if (this.dangerousGoodRoads[this.SelectedItemIndex].TransportStatus == TransportState.ForbiddenToTransport)
                {
                    State = ExemptionQuantityState.ForbiddenToTransport;
                }
                else if (applicableExemptionQuantityTransportCategory == 0)
                {
                    State = ExemptionQuantityState.ZeroQuantityLimitation;
                }
                else if (applicableExemptionQuantityTransportCategory < 0 || applicableExemptionQuantityTransportCategory == 4 || this.dangerousGoodRoads[this.SelectedItemIndex].TransportStatus == TransportState.ExemptTransport || this.dangerousGoodRoads[this.SelectedItemIndex].ExemptionQuantityMultiplier == 0)
                {
                    State = ExemptionQuantityState.NoQuantityLimitation;
                }
                else
                {
                    // The state must be set before SetQuantityValue, which only computes while the
                    // state is DifferentExemptionQuantity. SetExemptionQuantityState leaves the
                    // limit and sum of this state untouched, so they are filled here.
                    State = ExemptionQuantityState.DifferentExemptionQuantity;
                    this.ExemptionQuantityLimit = dangerousGoodRoads[this.SelectedItemIndex].GetMaxExemptionQuantityPerTransportUnit().Number.ToString();
                    SetQuantityValue();
                }
                SetHighRisk();
            }
            SetExemptionQuantityStateImageAndColor();
        }

        /// <summary>
        /// Uses one given entry instead of a lookup. A null argument changes nothing, and UnNumber
        /// is not updated.
        /// </summary>
        public void SetDangerousGood(DangerousGoodRoad DangerousGoodRoad)
        {
            if (DangerousGoodRoad != null)
            {
                this.dangerousGoodRoads = new List<DangerousGoodRoad>() { DangerousGoodRoad };
                SetDistinctTypeAndValues();
                SelectedItemIndex = 0;
            }
        }

        private void SetQuantityValue()
        {
            // Reads the stored state field, not the State property, so the sum keeps tracking the
            // quantity while the rule is off.
            if (this.SelectedItemIndex != -1 && state == ExemptionQuantityState.DifferentExemptionQuantity)
            {
                // The sum is kept as text with up to three decimals in the invariant culture. For
                // example, 12.34567 becomes "12.346" and 1000 becomes "1000". The colour step
                // parses it back the same way.
                exemptionQuantitySum = dangerousGoodRoads[this.SelectedItemIndex].CalculateExemptionQuantityValue(quantityValue).ToString("0.###", CultureInfo.InvariantCulture);
                SetHighRisk();
                SetExemptionQuantityStateImageAndColor();
            }
        }

        /// <summary>
        /// Sets the display texts of limit and sum for each state. DifferentExemptionQuantity falls
        /// to the default case because SetProperties and SetQuantityValue supply its numbers.
        /// </summary>
        private void SetExemptionQuantityState(ExemptionQuantityState State)
        {
            this.state = State;
            switch (State)
            {
                case ExemptionQuantityState.NoUnNumberSet:
                case ExemptionQuantityState.InvalidUnNumber:
                    this.ExemptionQuantityLimit = UNDEFINED_VALUE;
                    this.exemptionQuantitySum = UNDEFINED_VALUE;
                    break;
                case ExemptionQuantityState.ForbiddenToTransport:
                case ExemptionQuantityState.NotSubjectOfRegulations:
                    this.ExemptionQuantityLimit = "-";
                    this.exemptionQuantitySum = "-";
                    break;
                case ExemptionQuantityState.ZeroQuantityLimitation:
                    this.ExemptionQuantityLimit = "0";
                    this.exemptionQuantitySum = INFINITY_SIGN;
                    break;
                case ExemptionQuantityState.NoQuantityLimitation:
                    this.ExemptionQuantityLimit = INFINITY_SIGN;
                    this.exemptionQuantitySum = "0";
                    break;
                default:
                    break;
            }
        }

        private void SetExemptionQuantityStateImageAndColor()
        {
            switch (State)
            {
                case ExemptionQuantityState.InvalidUnNumber:
                    StateImage = Properties.Resources.warning_48px;
                    StateColor = DEFAULT_COLOR;
                    break;
                case ExemptionQuantityState.ForbiddenToTransport:
                    StateImage = Properties.Resources.forbidden_48px;
                    StateColor = INVALID_COLOR;
                    break;
                case ExemptionQuantityState.ZeroQuantityLimitation:
                    StateImage = Properties.Resources.adr_transport_48px;
                    StateColor = LIMIT_EXCEEDED_COLOR;
                    break;
                case ExemptionQuantityState.DifferentExemptionQuantity:
                    // The sum string is parsed and compared with the limit. A sum of "1000"
                    // against 1000 is not greater and shows the check, while "1000.5" shows the
                    // exceeded look. This case only runs while the rule is on, so the parsed text
                    // is never the infinity sign.
                    if (Convert.ToDecimal(ExemptionQuantitySum, CultureInfo.InvariantCulture) > ExemptionQuantitySumLimit)
                    {
                        StateImage = Properties.Resources.adr_transport_48px;
                        StateColor = LIMIT_EXCEEDED_COLOR;
                    }
                    else
                    {
                        StateImage = Properties.Resources.check_48px;
                        StateColor = VALID_COLOR;
                    }
                    break;
                case ExemptionQuantityState.NoQuantityLimitation:
                    StateImage = Properties.Resources.check_48px;
                    StateColor = VALID_COLOR;
                    break;
                case ExemptionQuantityState.NoUnNumberSet:
                case ExemptionQuantityState.NotSubjectOfRegulations:
                default:
                    StateImage = new Bitmap(1, 1);
                    StateColor = DEFAULT_COLOR;
                    break;
            }
        }

        /// <summary>
        /// The flag c starts true and only the class rules below can clear it. The result is
        /// high-risk only if the entry is flagged and c survives.
        /// </summary>
        private void SetHighRisk()
        {
            bool c = true;
            // The class exceptions apply only up to 3000 in quantity. Above that, the entry's own
            // flag stands. For example, class 3 with code "F1" is not high-risk at 500 but is at
            // 3500.
            if (dangerousGoodRoads[this.SelectedItemIndex].IsHighRisk && QuantityValue <= 3000M)
            {
                int? classID = dangerousGoodRoads[this.SelectedItemIndex].ClassID;

                if (classID == 2) //2) Gasse 2F
                {
                    // In class 2, only a two-character code ending in "F", such as "2F", clears
                    // the flag.
                    if ((dangerousGoodRoads[this.SelectedItemIndex].ClassificationCode.Length == 2) && dangerousGoodRoads[this.SelectedItemIndex].ClassificationCode.EndsWith("F"))
                        c = false;
                }

                else if (classID == 3) //3) Entzündbare flüssige Stoffe (Beispiel: Benzin, auch Dieselöl und Petroleum, 
                {
                    if (dangerousGoodRoads[this.SelectedItemIndex].ClassificationCode != "D") //ausser 31D)
                        c = false;
                }

                else if (classID == 5) //5) Dieser Kl. kommen grundsätzlich keine HT zu.  Dieses Math. ist aber Klasse 5.1 zugeordnet
                    c = false;

                else if (classID == 6) //====6) Dieser Kl. kommen grundsätzlich keine HT zu.  Dieses imst. ist aber Klasse 6.1 zugeordnet
                    c = false;

                else if (classID == 7) //====7) ... HT <3000kg
                    c = false;

                else if (classID == 12) //====12) dito
                    c = false;
            }
            // Called after both the selection and quantity changes, because the 3000 threshold
            // depends on QuantityValue.
            IsHighRisk = dangerousGoodRoads[this.SelectedItemIndex].IsHighRisk && c;
        }
    }
}
