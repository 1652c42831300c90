/*
 * Works out how a lithium battery shipment must be handled from the entered cell data, condition,
 * shipping method and transport mode. Setting the cell inputs or Condition updates other
 * properties right away; everything else is computed on each read. ApplicableDangerousGood looks
 * up the regulation entry that TransportIsPermitted and MaxPerPackage use. IsFullDangerousGood and
 * IsNotRestricted classify the shipment. ShipmentModeAir, MaxPerPackage, IsUnPackageRequired,
 * IsDocumentationRequired and GetApplicableLabels build on those results, so their answers follow
 * whatever inputs were set last.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using System;
using System.Collections.Generic;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Models
{
    public class LithiumBatteryGuide
    {
        /// <summary>
        /// Per-battery thresholds in grams of lithium: the minimal limit is used only in
        /// ShipmentModeAir together with the 2.5 net weight check, the cell and battery limits in
        /// IsFullDangerousGood and ShipmentModeAir, and the hybrid limit only in
        /// IsFullDangerousGood.
        /// </summary>
        private const float LithiumContentInGramsMinimalLimit = 0.3f;
        private const float LithiumContentInGramsLimitCell = 1.0f;
        private const float LithiumContentInGramsLimitBattery = 2.0f;
        private const float LithiumContentInGramsLimitHybrid = 2.0f;
        /// <summary>
        /// Watt-hour counterparts of the lithium limits, used the same way; the minimal limit also
        /// decides IsVerySmallBattery.
        /// </summary>
        private const float WattHourRatingMinimalLimit = 2.7f;
        private const float WattHourRatingLimitCell = 20.0f;
        private const float WattHourRatingLimitBattery = 100.0f;
        private const float WattHourRatingLimitHybrid = 10.0f;

        private Condition condition;

        #region "Properties"

        public Condition Condition
        {
            get { return condition; }
            set
            {
                condition = value;
                // Only the two assembled conditions force design, type and method; any other value
                // leaves the earlier settings as they are. Because BatteryType is set through its
                // property, this also raises IsLithiumIonBatteryTypeChanged.
                if (value == Condition.InVehicle | value == Condition.InCargoTransportUnit)
                {
                    BatteryDesign = BatteryDesign.Battery;
                    BatteryType = BatteryType.LithiumIon;
                    ShippingMethode = ShippingMethode.InEquipment;
                }
            }
        }
        /// <summary>
        /// Parsed by Quantity.FromString on every read of TotalNetWeight and IsUnPackageRequired,
        /// so the text must carry a unit the way the default does.
        /// </summary>
        public string WeightPerBattery { get; set; } = "0 kg";
        public uint CountOfBatteries { get; set; } = 1;
        /// <summary>
        /// Used as a divisor in IsNotRestricted and MaxPerPackage.
        /// </summary>
        public uint CountOfPackages { get; set; } = 1;
        public BatteryDesign BatteryDesign { get; set; }
        public BatteryType BatteryType
        {
            get { return batteryType; }
            set
            {
                batteryType = value;
                // Raised on every assignment, even when the value does not change.
                IsLithiumIonBatteryTypeChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        private BatteryType batteryType;

        /// <summary>
        /// Lithium-ion, lithium-ion polymer and hybrid batteries are rated in watt-hours; lithium
        /// metal batteries by their lithium content only.
        /// </summary>
        public bool IsLithiumIonBatteryType
        {
            // Only LithiumMetal gives false, so Hybrid counts as rated in watt-hours here.
            get { return BatteryType != BatteryType.LithiumMetal; }
        }
        public event EventHandler IsLithiumIonBatteryTypeChanged;

        /// <summary>
        /// The inputs per cell. A battery holds the sum of its cells; one cell on its own is a cell,
        /// more make a battery.
        /// </summary>
        public uint CountOfCellsPerBattery
        {
            get { return countOfCellsPerBattery; }
            // Each cell setter recalculates the battery totals, so the order in which the three
            // inputs are set does not matter. A value written straight to
            // LithiumContentPerBatteryInGrams or WattHourRatingPerBattery is overwritten by the
            // next cell setter.
            set { countOfCellsPerBattery = value; SetBatteryFromCells(); }
        }
        private uint countOfCellsPerBattery = 1;

        public float LithiumAmountPerCell
        {
            get { return lithiumAmountPerCell; }
            set { lithiumAmountPerCell = value; SetBatteryFromCells(); }
        }
        private float lithiumAmountPerCell;

        public float ElectricalPowerPerCell
        {
            get { return electricalPowerPerCell; }
            set { electricalPowerPerCell = value; SetBatteryFromCells(); }
        }
        private float electricalPowerPerCell;

        /// <summary>
        /// Example: 3 cells of 0.5 g and 4 Wh give a Battery with 1.5 g and 12 Wh; a count of 1 or
        /// 0 gives SingleCell.
        /// </summary>
        private void SetBatteryFromCells()
        {
            // This overwrites any BatteryDesign set earlier, including the one forced by the
            // Condition setter, and never yields None.
            BatteryDesign = countOfCellsPerBattery > 1 ? BatteryDesign.Battery : BatteryDesign.SingleCell;
            LithiumContentPerBatteryInGrams = lithiumAmountPerCell * countOfCellsPerBattery;
            WattHourRatingPerBattery = electricalPowerPerCell * countOfCellsPerBattery;
        }
        public ShippingMethode ShippingMethode { get; set; }
        public float LithiumContentPerBatteryInGrams { get; set; }
        public float WattHourRatingPerBattery { get; set; }
        public bool PackageExistWithMoreThan4CellsOr2Batteries { get; set; }
        public Client.TransportMode TransportMode { get; set; }

        public Quantity TotalNetWeight
        {
            // Count times the per-battery weight after NormalizeToBaseDecade; ShipmentModeAir
            // compares its Number with 2.5.
            get { return (decimal)CountOfBatteries * Quantity.NormalizeToBaseDecade(Quantity.FromString(WeightPerBattery)); }
        }
        public IDangerousGood ApplicableDangerousGood
        {
            get
            {
                // Condition is checked before battery type, so assembled goods ignore the battery
                // chemistry. The prefix is completed in GetApplicableDangerousGood, for example
                // "348" with Separately becomes "3480".
                if (Condition == Condition.InVehicle) // Assembled with Vehicle
                    return GetApplicableDangerousGood("3171");
                else if (Condition == Condition.InCargoTransportUnit) // Assembled with Cargo Transport Unit
                    return GetApplicableDangerousGood("3536");
                else if (BatteryType == BatteryType.LithiumMetal | BatteryType == BatteryType.Hybrid)
                    return GetApplicableDangerousGood("309");
                else // Lithium-Polymer
                    return GetApplicableDangerousGood("348");
            }
        }

        public bool TransportIsPermitted
        {
            get
            {
                // False only when the looked-up entry is ForbiddenToTransport.
                return !(ApplicableDangerousGood.TransportStatus == TransportState.ForbiddenToTransport);
            }
        }
        public bool IsNotRestricted
        {
            get
            {
                // Forbidden goods also return true here, so callers such as MaxPerPackage check
                // TransportIsPermitted first. Modes ordered at or below Rail in the enum count as
                // ground transport.
                if (ApplicableDangerousGood.TransportStatus == TransportState.ForbiddenToTransport || (Condition == Condition.InVehicle && TransportMode <= Client.TransportMode.Rail))
                    return true;
                else if (IsFullDangerousGood == false & ShippingMethode == ShippingMethode.InEquipment)
                {
                    // The ratio uses integer division: 5 batteries in 2 packages give 2, which
                    // still meets the battery limit of 2.
                    if (BatteryDesign == BatteryDesign.None)
                        return true;
                    else if(BatteryDesign == BatteryDesign.Battery)
                        return CountOfBatteries/CountOfPackages <= 2 && CountOfPackages <= 2 && PackageExistWithMoreThan4CellsOr2Batteries == false;
                    else
                        return CountOfBatteries / CountOfPackages <= 4 && CountOfPackages <= 2 && PackageExistWithMoreThan4CellsOr2Batteries == false;
                }
                else
                    return false;
            }
        }

        public bool IsFullDangerousGood
        {
            get
            {
                // The order matters: a vehicle by ground returns false before the air check, and a
                // vehicle by a mode above Rail other than Air falls through to the battery limits
                // below.
                if (Condition == Condition.InVehicle && TransportMode <= Client.TransportMode.Rail) // Assembled with vehicle
                    return false;
                else if ((Condition == Condition.InVehicle && TransportMode == Client.TransportMode.Air) || (Condition == Condition.InCargoTransportUnit)) // Assembled with vehicle is shipped by air or Assembled with Cargo Transport Unit
                    return true;
                else if (BatteryType == BatteryType.Hybrid)
                    return LithiumContentPerBatteryInGrams > LithiumContentInGramsLimitHybrid || WattHourRatingPerBattery > WattHourRatingLimitHybrid;
                else if (BatteryType == BatteryType.LithiumMetal)
                {
                    // SingleCell and None both use the cell limit.
                    if (BatteryDesign == BatteryDesign.Battery)
                        return LithiumContentPerBatteryInGrams > LithiumContentInGramsLimitBattery;
                    else
                        return LithiumContentPerBatteryInGrams > LithiumContentInGramsLimitCell;
                }
                else // BatteryType.LithiumPolymer
                {
                    // Covers LithiumIon and LithiumPolymer, judged by watt-hours alone.
                    if (BatteryDesign == BatteryDesign.Battery)
                        return WattHourRatingPerBattery > WattHourRatingLimitBattery;
                    else
                        return WattHourRatingPerBattery > WattHourRatingLimitCell;
                }
            }
        }

        public ShipmentModeAir ShipmentModeAir
        {
            get
            {
                // Not restricted and assembled shipments get no air mode. The remaining shipments
                // are split by shipping method.
                if(IsNotRestricted || Condition == Condition.InVehicle || Condition == Condition.InCargoTransportUnit)
                    return ShipmentModeAir.None;
                else if (ShippingMethode == ShippingMethode.Separately)
                {
                    if (this.IsFullDangerousGood)
                        return ShipmentModeAir.IA;
                    else if (this.BatteryType == BatteryType.LithiumMetal | this.BatteryType == BatteryType.Hybrid)
                    {
                        // A single package qualifies for II if any one of three cases holds.
                        // Example: six single cells of 15 Wh in one package meet the cell case (15
                        // ≤ 20, 6 ≤ 8) and give II; the same cells spread over two packages give
                        // IB.
                        if (this.CountOfPackages == 1 &&
                            ((this.LithiumContentPerBatteryInGrams <= LithiumContentInGramsMinimalLimit && this.TotalNetWeight.Number <= 2.5m) ||
                             (this.BatteryDesign != BatteryDesign.Battery && this.LithiumContentPerBatteryInGrams <= LithiumContentInGramsLimitCell && this.CountOfBatteries <= 8) ||
                             (this.BatteryDesign == BatteryDesign.Battery && this.LithiumContentPerBatteryInGrams <= LithiumContentInGramsLimitBattery && this.CountOfBatteries <= 4)))
                            return ShipmentModeAir.II;
                        else
                            return ShipmentModeAir.IB;
                    }
                    else
                    {
                        if (this.CountOfPackages == 1 &&
                            ((this.WattHourRatingPerBattery <= WattHourRatingMinimalLimit && this.TotalNetWeight.Number <= 2.5m) ||
                            (this.BatteryDesign != BatteryDesign.Battery && this.WattHourRatingPerBattery <= WattHourRatingLimitCell && this.CountOfBatteries <= 8) ||
                            (this.BatteryDesign == BatteryDesign.Battery && this.WattHourRatingPerBattery <= WattHourRatingLimitBattery && this.CountOfBatteries <= 4)))
                            return ShipmentModeAir.II;
                        else
                            return ShipmentModeAir.IB;
                    }
                }
                else
                {
                    // Contained in or packed with equipment only chooses between full and reduced
                    // handling.
                    if (this.IsFullDangerousGood)
                        return ShipmentModeAir.I;
                    else
                        return ShipmentModeAir.II;
                }
            }
        }

        /// <summary>
        /// Returns display text: a count of batteries, a weight with its unit, "∞" for no limit, or
        /// "0 kg" when transport is forbidden.
        /// </summary>
        public string MaxPerPackage
        {
            get
            {
                if (TransportIsPermitted)
                {
                    if (Condition == Condition.InVehicle || Condition == Condition.InCargoTransportUnit)
                        return "∞";
                    else if (IsNotRestricted)
                    {
                        if (ShippingMethode == ShippingMethode.InEquipment)
                        {
                            if (BatteryDesign == BatteryDesign.None)
                                return "∞";
                            else if(BatteryDesign!= BatteryDesign.Battery)
                                return "4";
                            else
                                return "2";
                        }
                        else
                            return "∞";
                    }
                    else if (IsFullDangerousGood)
                    {
                        if (TransportMode <= Client.TransportMode.Rail)
                            return "400 kg";
                        else
                        {
                            // The passenger limit is shown when the average net weight per package
                            // fits it; otherwise the cargo-aircraft-only limit is shown.
                            var maxQuantityPerPackage = (ApplicableDangerousGood as DangerousGoodAir).GetNetQuantityPerPackage();
                            if (TotalNetWeight / (decimal)CountOfPackages <= maxQuantityPerPackage )
                                return maxQuantityPerPackage.ToString();
                            else
                                return (ApplicableDangerousGood as DangerousGoodAir).GetNetQuantityPerPackageCargoAircraftOnly(false).ToString();
                        }
                    }
                    else
                    {
                        if (TransportMode <= Client.TransportMode.Rail)
                        {
                            if (ShippingMethode == ShippingMethode.Separately)
                                return "30 kg";
                            else
                                return "∞";
                        }
                        else
                        {
                            // IB is checked first. Shipments in or with equipment that are not
                            // full always get II from ShipmentModeAir and end at "5 kg". Loose II
                            // shipments end at the weight or count that qualified them in
                            // ShipmentModeAir.
                            if (ShipmentModeAir == ShipmentModeAir.IB)
                                return (ApplicableDangerousGood as DangerousGoodAir).GetNetQuantityPerPackageCargoAircraftOnly(true).ToString();
                            else if (ShippingMethode != ShippingMethode.Separately && ShipmentModeAir == ShipmentModeAir.II)
                                return "5 kg";
                            else if (IsVerySmallBattery())
                                return "2.5 kg";
                            else if (BatteryDesign == BatteryDesign.Battery)
                                return "2";
                            else
                                return "8";
                        }
                    }
                }
                else
                    return "0 kg";
            }
        }
        
        public float StateOfChargeInPercent
        {
            get
            {
                // Only loose batteries by air that are not assembled get the reduced value; every
                // other case reports 100.
                if (this.TransportMode == Client.TransportMode.Air && this.Condition == Condition.None && this.ShippingMethode == ShippingMethode.Separately)
                    return 30.0f;
                else
                    return 100.0f;
            }
        }
        public bool IsUnPackageRequired
        {
            get
            {
                // Assembled goods never need it. On ground routes only full dangerous goods
                // shipped loose or packed with equipment need it, and only while the normalized
                // per-battery weight is 12 or less.
                if (Condition == Condition.InVehicle || Condition == Condition.InCargoTransportUnit)
                    return false;
                else if (TransportMode <= Client.TransportMode.Rail)
                {
                    if(IsFullDangerousGood)
                    {
                        if(ShippingMethode == ShippingMethode.InEquipment || Quantity.NormalizeToBaseDecade(Quantity.FromString(WeightPerBattery)).Number>12)
                            return false;
                        else
                            return true;
                    }
                    else
                        return false;
                }
                else if(ShipmentModeAir >= ShipmentModeAir.IB && ShippingMethode != ShippingMethode.InEquipment)
                {
                    return true;
                }
                else
                    return false;
            }
        }
        /// <summary>
        /// Only lithium-ion and lithium-polymer batteries qualify; hybrid and lithium metal
        /// batteries never count as very small.
        /// </summary>
        private bool IsVerySmallBattery()
        {
            return (BatteryType == BatteryType.LithiumIon | BatteryType == BatteryType.LithiumPolymer) &&
                   WattHourRatingPerBattery <= WattHourRatingMinimalLimit;
        }
        public bool IsDocumentationRequired
        {
            get
            {
                // Needed for permitted full dangerous goods and for air shipments in mode IB.
                return (TransportIsPermitted && (IsFullDangerousGood || (TransportMode == Client.TransportMode.Air && ShipmentModeAir == ShipmentModeAir.IB)));
            }
        }

        #endregion

        #region "Methodes"

        /// <summary>
        /// Returns an empty list when transport is forbidden; otherwise each of the four checks
        /// below can add one label, in a fixed order.
        /// </summary>
        public List<DangerousGoodLabel> GetApplicableLabels()
        {
            List<DangerousGoodLabel> labelList = new List<DangerousGoodLabel>();

            if (TransportIsPermitted)
            {
                #region "Add hazard class labels"
                // Takes the first label of the dangerous good entry and casts it to
                // DangerousGoodLabel.
                if (IsFullDangerousGood)
                    labelList.Add((DangerousGoodLabel)ApplicableDangerousGood.LabelList[0]);
                #endregion;

                #region "Add Lithium labels"
                // On ground routes the lithium label goes on shipments that are restricted but not
                // full dangerous goods; by air it goes on every mode ordered at or below II in the
                // enum.
                if ((TransportMode <= Client.TransportMode.Rail && !IsNotRestricted && !IsFullDangerousGood) ||
                    (TransportMode == Client.TransportMode.Air && ShipmentModeAir <= ShipmentModeAir.II))
                    labelList.Add(DangerousGoodLabel.Get("LIB"));
                #endregion

                #region "Add 9A mark"
                if (TransportMode == Client.TransportMode.Air && ShipmentModeAir == ShipmentModeAir.IB)
                    labelList.Add(DangerousGoodLabel.Get("9A"));
                #endregion

                #region "Add Cargo Aircraft mark for packages of Lithium batteries shipped separately by air."
                // Added for loose batteries by air that are not assembled, the same case that gets
                // the 30 percent charge limit.
                if (Condition == Condition.None && ShippingMethode == ShippingMethode.Separately && TransportMode == Client.TransportMode.Air)
                    labelList.Add(DangerousGoodLabel.Get("CAO"));
                #endregion
            }
            return labelList;

        }

        public PdfSharp.Pdf.PdfDocument GetLabel()
        {
            return new PdfSharp.Pdf.PdfDocument();
        }

        #endregion

        /// <summary>
        /// A null prefix is treated as empty. The vehicle, contained and packed cases pick the
        /// first entry whose English shipping name contains the given word, and First throws if no
        /// entry matches; the other cases take index 0 of the list.
        /// </summary>
        private IDangerousGood GetApplicableDangerousGood(string UnNumber)
        {
            if (Condition == Condition.InVehicle) // Assembled with Vehicle
                return DangerousGoods.GetList(UnNumber ?? "", TransportMode).Where(item => item.ProperShippingNameEnglish.ToLower().Contains("vehicle")).First();
            else if (Condition == Condition.InCargoTransportUnit) // Assembled with Cargo Transport Unit
                return DangerousGoods.GetList(UnNumber ?? "", TransportMode)[0];
            else if (ShippingMethode == ShippingMethode.Separately) // UN3xx0
                return DangerousGoods.GetList((UnNumber ?? "") + "0", TransportMode)[0];
            else if (ShippingMethode == ShippingMethode.InEquipment) // UN3xx1 contained in equipment
                return DangerousGoods.GetList((UnNumber ?? "") + "1", TransportMode).Where(item => item.ProperShippingNameEnglish.ToLower().Contains("contained")).First();
            else // UN3xx1 packed with equipment
                return DangerousGoods.GetList((UnNumber ?? "") + "1", TransportMode).Where(item => item.ProperShippingNameEnglish.ToLower().Contains("packed")).First();
        }
    }
}
