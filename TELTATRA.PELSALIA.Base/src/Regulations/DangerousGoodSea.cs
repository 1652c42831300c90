/*
 * Models one IMDG/DGR dangerous-goods list row with EmS, stowage and segregation texts.
 * SetPropertyStates derives two unmapped flags from the row: the technical-name flag from special
 * provisions 274, 318 and 220 or from UN 3509, and the net-explosive-mass flag from the class.
 * GetSegregationGroup resolves the semicolon-separated Segregation text against the
 * SegregationGroup list.
 */
using TELTATRA.PELSALIA.Base.Client;
using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace TELTATRA.PELSALIA.Base.Regulations
{
  /// <summary>
  /// Represents a IMDG/DGR dangerous good.
  /// </summary>
  [Table("OBDALIO_REG_IMDG_DGLIST")]
  public class DangerousGoodSea : DangerousGood<DangerousGoodSea>, IDangerousGood, ICoreEntityObject
  {
    /// <summary>
    /// Backing fields; the two flags are not stored in the table and take their values only through
    /// their setters, such as the ones called in SetPropertyStates.
    /// </summary>
    private bool hx = false;
    private string hy = string.Empty;
    private string hz = string.Empty;
    private string ia = string.Empty;
    private bool ib = false;
    
    #region Extension

    /// <summary>
    /// Indicates whether the technical name of the dangerous good is required.
    /// </summary>
    [NotMapped]
    public override bool IsTechnicalNameRequired
    {
      get { return this.hx; }
      set
      {
        if (this.hx == value)
        {
          return;
        }

        this.hx = value;
        this.NotifyPropertyChanged("IsTechnicalNameRequired");
      }
    }

    #endregion Extension

    [Column("DGLIST_EMS_CODE")]
    public string EmsCode
    {
      get { return this.hy; }
      set
      {
        if (string.Equals(this.hy, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hy = value;
        this.NotifyPropertyChanged("EmsCode");
      }
    }

    [Column("DGLIST_STOWAGE_AND_HANDLING")]
    public string StowageAndHandling
    {
      get { return this.hz; }
      set
      {
        if (string.Equals(this.hz, value, StringComparison.Ordinal))
        {
          return;
        }

        this.hz = value;
        this.NotifyPropertyChanged("StowageAndHandling");
      }
    }

    [Column("DGLIST_SEGREGATION")]
    public string Segregation
    {
      get { return this.ia; }
      set
      {
        if (string.Equals(this.ia, value, StringComparison.Ordinal))
        {
          return;
        }

        this.ia = value;
        this.NotifyPropertyChanged("Segregation");
      }
    }

    [NotMapped]
    public override bool IsNetExplosiveMassRequired
    {
      get { return this.ib; }
      set
      {
        if (this.ib == value)
        {
          return;
        }

        this.ib = value;
        this.NotifyPropertyChanged("IsNetExplosiveMassRequired");
      }
    }

    public static DangerousGoodSea Get(int? ID)
    {
      return CoreDataContext.GetInstance().DangerousGoodsSea.Find(ID ?? 0) ?? GetNew();
    }

    public override TransportMode GetTransportMode()
    {
      return TransportMode.Sea;
    }

    protected override void SetPropertyStates()
    {
      if (this.SpecialProvisions != null)
      {
        foreach (var sp in this.SpecialProvisions)
        {
          // Provisions are trimmed before comparing, so " 274" also matches.
          if (sp.Trim().Equals("274")
            || sp.Trim().Equals("318")
            || sp.Trim().Equals("220"))
          {
            // The flag is only ever set to true here and never reset, so a true value from an
            // earlier call or setter stays.
            this.IsTechnicalNameRequired = true;
          }
        }
      }

      if (this.UnNumber == "3509")
      {
        this.IsTechnicalNameRequired = true;
      }

      // Overwritten on every call; a null Class gives false.
      this.IsNetExplosiveMassRequired = this.Class?.IsExplosive ?? false;
    }

    /// <summary>
    /// Gets the segregationgroup by the text out of the 'Segregation' colume of this DangerousGood.
    /// </summary>
    public string GetSegregationGroup(bool ShippingPaperOutput = false)
    {
      if (!string.IsNullOrEmpty(this.Segregation))
      {
        // The whole SegregationGroup list is fetched on each call.
        var groups = EntityObject<SegregationGroup>.GetList();
        // Segments are not trimmed, so in "X; Y" the second code is " Y" with a leading space.
        var segs = Segregation.Split(';');
        for (int i = 0; i < segs.Length; i++)
        {
          string segregationCode = segs[i];
          // Only a code that matches exactly one group is used; codes with no match or several
          // matches are skipped, and the first usable segment wins.
          if (groups.Where(item => item.Code == segregationCode).Count() == 1)
          {
            if (!ShippingPaperOutput)
            {
              return groups.Where(item => item.Code == segregationCode).ToList()[0].ToString();
            }
            else
            {
              return groups.Where(item => item.Code == segregationCode).ToList()[0].GetShippingPaperText();
            }
          }
        }
      }

      // Empty when Segregation is empty or when no segment matches exactly one group.
      return string.Empty;
    }
  }
}
