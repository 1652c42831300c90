/*
 * Holds the excepted-quantity code list, where each entry has a code, inner and outer quantity
 * numbers and a unit decade. Lookups by ID or code search the preloaded Entities collection.
 * GetInnerValue and GetOuterValue turn the numbers into quantities whose unit is volume for
 * liquids and mass otherwise, at the stored decade.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Regulations
{
  /// <summary>
  /// Represents excepted quantity / list of defined excepted quantities
  /// </summary>
  [Table("OBDALIO_REG_EXCEPTEDQUANTITY")]
  public class ExceptedQuantity : EntityObject<ExceptedQuantity>, ICoreEntityObject, IPreloadEntities
  {
    private string ih = string.Empty;
    private int ig;
    private int ii;
    private int ij;
    private int ik;

    [Column("EXCEPTEDQUANTITY_ID")]
    [Key]
    public override int ID
    {
      get { return this.ig; }
      set
      {
        if (this.ig == value)
        {
          return;
        }

        this.ig = value;
        this.NotifyPropertyChanged("ID");
      }
    }

    [Column("EXCEPTEDQUANTITY_CODE")]
    public string Code
    {
      get { return this.ih; }
      set
      {
        if (string.Equals(this.ih, value, StringComparison.Ordinal))
        {
          return;
        }

        this.ih = value;
        this.NotifyPropertyChanged("Code");
      }
    }

    [Column("EXCEPTEDQUANTITY_INNER_QUANTITY")]
    public int InnerQuantity
    {
      get { return this.ii; }
      set
      {
        if (this.ii == value)
        {
          return;
        }

        this.ii = value;
        this.NotifyPropertyChanged("InnerQuantity");
      }
    }

    [Column("EXCEPTEDQUANTITY_OUTER_QUANTITY")]
    public int OuterQuantity
    {
      get { return this.ij; }
      set
      {
        if (this.ij == value)
        {
          return;
        }

        this.ij = value;
        this.NotifyPropertyChanged("OuterQuantity");
      }
    }

    [Column("EXCEPTEDQUANTITY_UNIT_DECADE")]
    public int UnitDecade
    {
      get { return this.ik; }
      set
      {
        if (this.ik == value)
        {
          return;
        }

        this.ik = value;
        this.NotifyPropertyChanged("UnitDecade");
      }
    }

    public static ExceptedQuantity Get(int? ID)
    {
      // A null ID searches for 0; when nothing matches, the result of GetNew is returned.
      return Entities.Where(item => item.ID == (ID ?? 0)).FirstOrDefault() ?? GetNew();
    }

    public static ExceptedQuantity Get(string Code)
    {
      // The code comparison is exact and case-sensitive; if codes repeat, the first match wins.
      return Entities.Where(item => item.Code == Code).FirstOrDefault() ?? GetNew();
    }

    /// <summary>
    /// The inner and outer values share the same decade and unit kind and differ only in their
    /// number.
    /// </summary>
    public TELTATRA.PELSALIA.Base.Common.Quantity GetInnerValue(bool IsLiquid)
    {
      var result = new TELTATRA.PELSALIA.Base.Common.Quantity()
      {
        Number = this.InnerQuantity,
        Unit = TELTATRA.PELSALIA.Base.Common.Unit.Get(IsLiquid ? "volume" : "mass", this.UnitDecade)
      };
      return result;
    }

    public TELTATRA.PELSALIA.Base.Common.Quantity GetOuterValue(bool IsLiquid)
    {
      var result = new TELTATRA.PELSALIA.Base.Common.Quantity()
      {
        Number = this.OuterQuantity,
        Unit = TELTATRA.PELSALIA.Base.Common.Unit.Get(IsLiquid ? "volume" : "mass", this.UnitDecade)
      };
      return result;
    }

    public override string ToString()
    {
      // An entry is shown as its code alone.
      return this.Code;
    }
  }
}
