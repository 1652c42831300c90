/*
 * Models one ADR/RID road dangerous-goods list row, mapped to a table, that adds multilingual
 * names, risk flags and tunnel data to the shared dangerous-good base. It also derives the
 * exemption figures per transport unit from that row. Each property setter compares the new value
 * with the stored one and raises a change notification only when they differ.
 * GetMaxExemptionQuantityPerTransportUnit builds a one-unit quantity, passes it through
 * CalculateExemptionQuantityValue (which normalizes it and applies ExemptionQuantityMultiplier),
 * and divides the 1000 limit by the result. GetApplicableExemptionQuantityTransportCategory and
 * GetApplicableExemptionQuantityType choose the category and the kind of quantity to which that
 * limit applies.
 */
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using System;
using System.ComponentModel.DataAnnotations.Schema;

namespace TELTATRA.PELSALIA.Base.Regulations
{
  /// <summary>
  /// Represents a ADR/RID dangerous good.
  /// </summary>
  [Table("OBDALIO_REG_ADR_DGLIST")]
  public class DangerousGoodRoad : DangerousGood<DangerousGoodRoad>, IDangerousGood, ICoreEntityObject
  {
    /// <summary>
    /// Index of the first entry of TunnelRestrictionCodes, "(–)".
    /// </summary>
    public const int LOWEST_TUNNEL_CODE_INDEX = 0;
    /// <summary>
    /// Positions in this array start at LOWEST_TUNNEL_CODE_INDEX, so reordering the entries changes
    /// which code each index stands for.
    /// </summary>
    public static string[] TunnelRestrictionCodes = { "(–)", "(E)", "(D/E)", "(D)", "(C/E)", "(C/D)", "(C5000D)", "(C)", "(B/E)", "(B/D)", "(B1000C)", "(B)" };
    public static int COUNT_OF_POSSIBLE_TRANSPORT_CATEGORIES = 5;
    /// <summary>
    /// Category returned for goods that are allowed to travel but have no category of their own,
    /// and for UN 3373.
    /// </summary>
    public static int TRANSPORT_CATEGORY_EMPTY_PACKAGE = 4;
    /// <summary>
    /// Per-transport-unit limit that GetMaxExemptionQuantityPerTransportUnit divides by the
    /// exemption value of one unit.
    /// </summary>
    private const decimal MAX_EXCEMPTION_VALUE_PER_TRANSPORT_UNIT = 1000;

    /// <summary>
    /// Backing fields for the properties below, in declaration order; the string fields start empty
    /// rather than null.
    /// </summary>
    private string hh = string.Empty;
    private string hi = string.Empty;
    private string hj = string.Empty;
    private string hk = string.Empty;
    private string hl = string.Empty;
    private string hm = string.Empty;
    private bool hn;
    private bool ho;
    private bool hp;
    private bool hq;
    private string hr = string.Empty;
    private string hs = string.Empty;
    private int ht;
    private string hu = string.Empty;
    private string hv = string.Empty;
    private string hw = string.Empty;
    [Column("DGLIST_PROPER_SHIPPING_NAME_FR")]
    public string ProperShippingNameFrench
    {
      get { return this.hh; }
      set
      {
        // The ordinal comparison skips the notification when the value is unchanged; every setter
        // in this class follows the same pattern.
        if (string.Equals(this.hh, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hh = value;
        this.NotifyPropertyChanged("ProperShippingNameFrench");
      }
    }

    [Column("DGLIST_ADDITIONAL_DESCRIPTION_FR")]
    public string AdditionalDescriptionFrench
    {
      get { return this.hi; }
      set
      {
        if (string.Equals(this.hi, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hi = value;
        this.NotifyPropertyChanged("AdditionalDescriptionFrench");
      }
    }

    [Column("DGLIST_PROPER_SHIPPING_NAME_IT")]
    public string ProperShippingNameItalian
    {
      get { return this.hj; }
      set
      {
        if (string.Equals(this.hj, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hj = value;
        this.NotifyPropertyChanged("ProperShippingNameItalian");
      }
    }

    [Column("DGLIST_ADDITIONAL_DESCRIPTION_IT")]
    public string AdditionalDescriptionItalian
    {
      get { return this.hk; }
      set
      {
        if (string.Equals(this.hk, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hk = value;
        this.NotifyPropertyChanged("AdditionalDescriptionItalian");
      }
    }

    [Column("DGLIST_PROPER_SHIPPING_NAME_CZ")]
    public string ProperShippingNameCzech
    {
      get { return this.hl; }
      set
      {
        if (string.Equals(this.hl, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hl = value;
        this.NotifyPropertyChanged("ProperShippingNameCzech");
      }
    }

    [Column("DGLIST_ADDITIONAL_DESCRIPTION_CZ")]
    public string AdditionalDescriptionCzech
    {
      get { return this.hm; }
      set
      {
        if (string.Equals(this.hm, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hm = value;
        this.NotifyPropertyChanged("AdditionalDescriptionCzech");
      }
    }

    [Column("DGLIST_HIGH_RISK")]
    public bool IsHighRisk
    {
      get { return this.hn; }
      set
      {
        if (this.hn == value)
        {
          return;
        }

        this.hn = value;
        this.NotifyPropertyChanged("IsHighRisk");
      }
    }

    [Column("DGLIST_OBJECT")]
    public bool IsDefinedAsObject
    {
      get { return this.ho; }
      set
      {
        if (this.ho == value)
        {
          return;
        }

        this.ho = value;
        this.NotifyPropertyChanged("IsDefinedAsObject");
      }
    }
        
    #region Column OPERATIONAL_EXETPION

    [Column("DGLIST_IS_TECHNICAL_NAME_REQUIRED")]
    public override bool IsTechnicalNameRequired
    {
      get { return this.hp; }
      set
      {
        if (this.hp == value)
        {
          return;
        }

        this.hp = value;
        this.NotifyPropertyChanged("IsTechnicalNameRequired");
      }
    }

    [Column("DGLIST_IS_NET_EXPLOSIVE_MASS_REQUIRED")]
    public override bool IsNetExplosiveMassRequired
    {
      get { return this.hq; }
      set
      {
        if (this.hq == value)
        {
          return;
        }

        this.hq = value;
        this.NotifyPropertyChanged("IsNetExplosiveMassRequired");
      }
    }

    #endregion Column OPERATIONAL_EXETPION

    [Column("DGLIST_CLASSIFICATIONCODE_CODE")]
    public string ClassificationCode
    {
      get { return this.hr; }
      set
      {
        if (string.Equals(this.hr, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hr = value;
        this.NotifyPropertyChanged("ClassificationCode");
      }
    }

    /// <summary>
    /// Holds either a numeric category or empty / "-" when there is none; any other text makes
    /// Int32.Parse in GetApplicableExemptionQuantityTransportCategory throw.
    /// </summary>
    [Column("DGLIST_TRANSPORT_CATEGORY")]
    public string TransportCategory
    {
      get { return this.hs; }
      set
      {
        if (string.Equals(this.hs, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hs = value;
        this.NotifyPropertyChanged("TransportCategory");
      }
    }

    /// <summary>
    /// A value of -1 makes CalculateExemptionQuantityValue return -1, and 0 makes it return 0,
    /// which GetMaxExemptionQuantityPerTransportUnit treats as no limit.
    /// </summary>
    [Column("DGLIST_EXEMPTION_QUANTITY_MULTIPLIER")]
    public int ExemptionQuantityMultiplier
    {
      get { return this.ht; }
      set
      {
        if (this.ht == value)
        {
          return;
        }

        this.ht = value;
        this.NotifyPropertyChanged("ExemptionQuantityMultiplier");
      }
    }

    [Column("DGLIST_EXEMPTION_QUANTITY_UNIT_SYMBOL")]
    public string ExemptionQuantityUnitSymbol
    {
      get { return this.hu; }
      set
      {
        if (string.Equals(this.hu, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hu = value;
        this.NotifyPropertyChanged("ExemptionQuantityUnitSymbol");
      }
    }

    [Column("DGLIST_TUNNEL_RESTRICTION_CODE")]
    public string TunnelRestrictionCode
    {
      get { return this.hv; }
      set
      {
        if (string.Equals(this.hv, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hv = value;
        this.NotifyPropertyChanged("TunnelRestrictionCode");
      }
    }

    [Column("DGLIST_HAZARD_NUMBER")]
    public string HazardNumber
    {
      get { return this.hw; }
      set
      {
        if (string.Equals(this.hw, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hw = value;
        this.NotifyPropertyChanged("HazardNumber");
      }
    }

    public static DangerousGoodRoad Get(int? ID)
    {
      // A null ID is looked up as 0; when Find returns null, the result of GetNew is returned
      // instead.
      return CoreDataContext.GetInstance().DangerousGoodsRoad.Find(ID ?? 0) ?? GetNew();
    }

    /// <summary>
    /// Gets the applicable transport category for exemption quantity per transport unit.
    /// </summary>
    public int GetApplicableExemptionQuantityTransportCategory()
    {
      int result = 0;
      // Without a category the transport status decides: forbidden gives 0, allowed gives 4, and
      // any other status leaves the initial 0.
      if (string.IsNullOrEmpty(this.TransportCategory) || this.TransportCategory == "-")
      {
        if (this.TransportStatus == TransportState.ForbiddenToTransport)
        {
          result = 0;
        }
        else if (this.TransportStatus == TransportState.AllowedToTransport)
        {
          result = TRANSPORT_CATEGORY_EMPTY_PACKAGE;
        }

        // The UN-number overrides run after the status check, so they replace its result whatever
        // the status is; for example, UN 3363 yields -1 even when transport is forbidden.
        if (this.UnNumber == "1043") result = 3;           // Sonderregelung zu UN 1043 (SN 8391): Für Beförderung in freigestellten Verpackungen ist die Beförderungskategorie 3 statt 0 anzuwenden.
        if (this.UnNumber == "3359") result = 4;           // Sonderregelung zu UN 3359 (SN 8515): Nach UN 3359 verpackte Gegenstände, Beförderungskategorie 4 muss nicht im Beförderungspapier angegeben werden
        if (this.UnNumber == "3363") result = -1;          // Sonderregelung zu UN 3363 (SN 8404): Für UN 3363 gelten keine Mengenbeschränkungen
        if (this.UnNumber == "3373") result = TRANSPORT_CATEGORY_EMPTY_PACKAGE;     // Sonderregelung zu UN 3373 (SN 8409): Nach UN 3373 verpackte Stoffe, Beförderungskategorie 4 muss nicht im Beförderungspapier angegeben werden
        if (this.UnNumber == "3528" || this.UnNumber == "3529" || this.UnNumber == "3530")
          result = 3; // Sonderregelung zu UN 3528, UN 3529 und UN 3530: Für die Beförderung in begrenzten und freigestellten Mengen gelten für UN 3528, UN 3529 und UN 3530 gelten jeweils die für UN 1203, UN 1202, UN 1993 und UN 1863 zugewiesenen Freistellungen.
      }
      else
      {
        // A numeric category is returned as is, so "2" gives 2; text such as "2 (E)" throws
        // FormatException.
        result = Int32.Parse(this.TransportCategory);
      }
      return result;
    }

    /// <summary>
    /// Gets the applicable quantity type for exemption quantity per transport unit.
    /// </summary>
    public QuantityType GetApplicableExemptionQuantityType()
    {
      // Net explosive mass is checked before the unit, so an explosive measured in a volume unit
      // still yields NetExplosiveMass.
      if (this.IsNetExplosiveMassRequired)
      {
        return QuantityType.NetExplosiveMass;
      }
      else if (this.ApplicableQuantityUnit.IsVolume())
      {
        return QuantityType.NetVolume;
      }
      else
      {
        return QuantityType.NetWeight;
      }
    }

    /// <summary>
    /// Gets the maximum exemption quantity for this DGL
    /// </summary>
    public Quantity GetMaxExemptionQuantityPerTransportUnit()
    {
      // Max exemption amount per transport unit is 1000 (Unit = ApplicableQuantityUnit)
      // The following code calculates a quantity that represents the maximum exemption quantity. (e.g. 0.25 Liter)
      var amount = new Quantity() { Number = 1, Unit = this.ApplicableQuantityUnit };
      // The result is the exemption value of one unit; for example, if normalization gives 1 and
      // the multiplier is 3, it is 3.
      var exemQuantity = this.CalculateExemptionQuantityValue(amount);

      // A value of 0 (multiplier 0) means there is no limit, so the quantity becomes
      // decimal.MaxValue instead of dividing by zero.
      if (exemQuantity == 0)
      {
        amount.Number = decimal.MaxValue;
      }
      else
      {
        // Divides 1000 by the one-unit value and rounds to a whole number using Math.Round's
        // default to-even mode: a value of 3 gives 333.33 → 333, 20 gives 50, and a multiplier of
        // -1 gives -1000.
        amount.Number = Convert.ToDecimal(Math.Round(MAX_EXCEMPTION_VALUE_PER_TRANSPORT_UNIT / Convert.ToDecimal(exemQuantity)));
      }

      return amount;
    }

    /// <summary>
    /// Calculates the exemption quantity with the used exemption quantity multiplier.
    /// </summary>
    /// <param name="Amount">The amount to use in calculation</param>
    public decimal CalculateExemptionQuantityValue(Quantity Amount)
    {
      // The amount is converted to the base decade of its unit before the multiplier is applied,
      // so the result depends on the number after that conversion, not on the unit the amount was
      // given in.
      var exemQ = Quantity.NormalizeToBaseDecade(Amount);

      return this.CalculateExemptionQuantityValue(exemQ.Number);
    }

    public decimal CalculateExemptionQuantityValue(decimal Value)
    {
      decimal result = 0;

      // The sentinel -1 is passed through unchanged rather than multiplied.
      if (this.ExemptionQuantityMultiplier == -1)
      {
        result = (decimal)-1.0;
      }
      else
      {
        // Multiplies the value by the multiplier and rounds to three decimals: 0.1234 with
        // multiplier 3 gives 0.3702 → 0.370.
        result = Convert.ToDecimal(Math.Round((Convert.ToDecimal(Value) * this.ExemptionQuantityMultiplier), 3), System.Globalization.CultureInfo.InvariantCulture);
      }

      return result;
    }

    public override TransportMode GetTransportMode()
    {
      return TransportMode.Road;
    }

    /// <summary>
    /// No flags are derived for road goods, so IsTechnicalNameRequired and
    /// IsNetExplosiveMassRequired keep the values held in their columns.
    /// </summary>
    protected override void SetPropertyStates()
    {
      // Do nothing in ADR / RID
    }
  }
}
