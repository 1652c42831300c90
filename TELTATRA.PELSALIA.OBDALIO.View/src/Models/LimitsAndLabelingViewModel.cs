/*
 * Computes, for one article and a selected transportation rule, the read-only figures for a
 * limits-and-labeling page: up to six hazard label images, the maximum articles and amounts per
 * package, the packing instruction and extra marking text. The constructor stores the rule list
 * and selects its first entry, then prepares the article. An article with alternative packaging,
 * or whose package type resolves to ID 0, is wrapped in an outer box article. UpdateProperties
 * applies the rule to the article, fills labels, limits and markings in turn, and then announces
 * every property at once. SetArticleItem and the TransportationRule setter repeat that update for
 * a new article or rule.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.DocumentCreation;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.OBDALIO.View.Properties;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
	public class LimitsAndLabelingViewModel : INotifyPropertyChanged
	{
		#region properties
    private ArticleItem articleItemModel;
    private TransportationRule transportationRuleModel;

    public string ArticleItemDescription
    {
      get
      {
        return string.Format("{0} {1}", articleItemModel.ArticleNumber, articleItemModel.Name);
      }
    }
    public string TransportationRule
		{
      // Empty string until a rule is selected.
      get { return transportationRuleModel?.Name ?? string.Empty; }
			set
			{
        if (string.Equals(TransportationRule, value, StringComparison.Ordinal))
          return;

        // Selection by name only runs once a rule model exists; the first rule with a matching
        // name is taken and all figures are recomputed.
        if (transportationRuleModel != null)
        {
          transportationRuleModel = transportationRules.Find(item => item.Name == value);
          UpdateProperties();
        }

        NotifyPropertyChanged("TransportationRule");
      }
		}
    public string[] TransportationRules
    {
      get { return transportationRuleList; }
      protected set
      {
        if (Equals(transportationRuleList, value))
          return;

        transportationRuleList = value;
        NotifyPropertyChanged("TransportationRules");
      }
    }

    /// <summary>
    /// Full rule objects behind the names in TransportationRules, in the same order.
    /// </summary>
    private List<TransportationRule> transportationRules;
    private List<DangerousGoodLabel> dangerousGoodLabels;

    /// <summary>
    /// The six label slots show the labels in list order: slot n holds entry n-1 when the list has
    /// more than n-1 entries, else null, which hides the slot and shows the no-label image. With
    /// two labels, slots 1 and 2 are visible and 3 to 6 hidden; labels past the sixth are not
    /// shown.
    /// </summary>
    public DangerousGoodLabel Label1
    {
      get { return dangerousGoodLabels?.Count > 0 ? dangerousGoodLabels[0] : null; }
    }
    public Image Label1Image
    {
      get { return Label1?.Image ?? Resources.Label_NoLabel; }
    }
    public bool Label1Visible
    {
      get { return Label1 != null; }
    }

    public DangerousGoodLabel Label2
    {
      get { return dangerousGoodLabels?.Count > 1 ? dangerousGoodLabels[1] : null; }
    }
    public Image Label2Image
    {
      get { return Label2?.Image ?? Resources.Label_NoLabel; }
    }
    public bool Label2Visible
    {
      get { return Label2 != null; }
    }

    public DangerousGoodLabel Label3
    {
      get { return dangerousGoodLabels?.Count > 2 ? dangerousGoodLabels[2] : null; }
    }
    public Image Label3Image
    {
      get { return Label3?.Image ?? Resources.Label_NoLabel; }
    }
    public bool Label3Visible
    {
      get { return Label3 != null; }
    }


    public DangerousGoodLabel Label4
    {
      get
      {
        return dangerousGoodLabels?.Count > 3 ? dangerousGoodLabels[3] : null;
      }
    }

    public Image Label4Image
    {
      get { return Label4?.Image ?? Resources.Label_NoLabel; }
    }

    public bool Label4Visible
    {
      get { return Label4 != null; }
    }


    public DangerousGoodLabel Label5
    {
      get { return dangerousGoodLabels?.Count > 4 ? dangerousGoodLabels[4] : null; }
    }
    public Image Label5Image
    {
      get { return Label5?.Image ?? Resources.Label_NoLabel; }
    }
    public bool Label5Visible
    {
      get { return Label5 != null; }
    }


    public DangerousGoodLabel Label6
    {
      get { return dangerousGoodLabels?.Count > 5 ? dangerousGoodLabels[5] : null; }
    }

    public Image Label6Image
    {
      get { return Label6?.Image ?? Resources.Label_NoLabel; }
    }

    public bool Label6Visible
    {
      get { return Label6 != null; }
    }

    /// <summary>
    /// Initial value only; SetLimits resets every limit to "-" on the first update.
    /// </summary>
    private string maxCountOfArticlesPerPackage = "1";
    public string MaxCountOfArticlesPerPackage
    {
      get { return maxCountOfArticlesPerPackage; }
      protected set
      {
        if (string.Equals(maxCountOfArticlesPerPackage, value, System.StringComparison.Ordinal))
          return;

        maxCountOfArticlesPerPackage = value;
        NotifyPropertyChanged("MaxCountOfArticlesPerPackage");
      }
    }
    private string maxNetAmount = string.Empty;
    public string MaxNetAmount
    {
      get { return maxNetAmount; }
      protected set
      {
        if (string.Equals(maxNetAmount, value, System.StringComparison.Ordinal))
          return;

        maxNetAmount = value;
        NotifyPropertyChanged("MaxNetAmount");
      }
    }
    private string maxGrossWeight = string.Empty;
    public string MaxGrossWeight
    {
      get { return maxGrossWeight; }
      protected set
      {
        if (string.Equals(maxGrossWeight, value, System.StringComparison.Ordinal))
          return;

        maxGrossWeight = value;
        NotifyPropertyChanged("MaxGrossWeight");
      }
    }
    private string packingInstruction = string.Empty;
    public string PackingInstruction
    {
      get { return packingInstruction; }
      protected set
      {
        if (string.Equals(packingInstruction, value, System.StringComparison.Ordinal))
          return;

        packingInstruction = value;
        NotifyPropertyChanged("PackingInstruction");
      }
    }
    private string additionalMarking = string.Empty;
    public string AdditionalMarking
    {
      get { return additionalMarking; }
      protected set
      {
        if (string.Equals(additionalMarking, value, System.StringComparison.Ordinal))
          return;

        additionalMarking = value;
        NotifyPropertyChanged("AdditionalMarking");
      }
    }
    #endregion

    #region notification

    public event PropertyChangedEventHandler PropertyChanged;

    protected void NotifyPropertyChanged(string PropertyName)
    {
      if (PropertyChanged != null)
        PropertyChanged(this, new PropertyChangedEventArgs(PropertyName));
    }

    #endregion

    #region constructor and update methods

    /// <summary>
    /// Names of the rules, filled by SetTransportationRules; the protected setter raises a change
    /// only for a different array reference.
    /// </summary>
    private string[] transportationRuleList = new string[0];

    public LimitsAndLabelingViewModel(ArticleItem ArticleItem, List<TransportationRule> TransportationRules)
    {
      // Rules come first because UpdateProperties reads the selected rule.
      SetTransportationRules(TransportationRules);
      SetArticleItemModel(ArticleItem);

      UpdateProperties();
    }
    /// <summary>
    /// Keeps the current rule and recomputes everything for the new article.
    /// </summary>
    public void SetArticleItem(ArticleItem ArticleItem)
    {
      SetArticleItemModel(ArticleItem);

      UpdateProperties();
    }

    private void SetArticleItemModel(ArticleItem ArticleItem)
    {
      // A null article is replaced by a new one, so the later steps always have a model to work
      // on.
      articleItemModel = ArticleItem ?? ArticleItem.GetNew();

      // Sonderregel: Artikel in individueller Verpackung soll in der Transportverpackung dargestellt werden.
      if (articleItemModel.Packaging.UseAlternativeType || PackageType.Get(articleItemModel.Packaging.Type).ID == 0)
      {
        // The outer item takes over the article number and first description and adds the original
        // as a child; the limit calculation later reads quantities from the first child.
        ArticleItem transportArticleItem = ArticleItem.GetNew();
        transportArticleItem.ArticleNumber = articleItemModel.ArticleNumber;
        transportArticleItem.Description1 = articleItemModel.Description1;
        transportArticleItem.Packaging.UnCode = "4G";
        transportArticleItem.Packaging.Type.SetAll("Kiste");

        transportArticleItem.AddArticleItem(articleItemModel);
        articleItemModel = transportArticleItem;
      }
    }

    private void UpdateProperties()
    {
      // Applying the rule first lets the label, limit and marking steps see the article as the
      // rule leaves it.
      articleItemModel.ApplyTransportationRule(transportationRuleModel);

      SetLabels();
      SetLimits();
      SetAdditionalMarkings();

      // An empty property name tells listeners that all properties may have changed, which covers
      // the label slots and the other getter-only values that have no setter of their own.
      NotifyPropertyChanged(string.Empty);
    }
		private void SetTransportationRules(List<TransportationRule> TransportationRules)
    {
      // A null or empty list is replaced by a single default rule, so there is always a first rule
      // to select and the check below always passes.
      transportationRules = TransportationRules?.Count > 0 ? TransportationRules : new List<TransportationRule> { new TransportationRule { } };

			if (transportationRules.Count > 0)
			{
				this.TransportationRules = transportationRules.Select(item => item.Name).ToArray();
        transportationRuleModel = transportationRules[0];
			}
		}
    private void SetLabels()
    {
      // Labels are fetched for the transport mode that the rule marks as relevant.
      dangerousGoodLabels = articleItemModel.GetQuantityStateLabels(transportationRuleModel.GetRelevantTransportMode());
    }
    private void SetLimits()
    {
      TransportMode transportMode = transportationRuleModel.GetRelevantTransportMode();
      // Every limit starts as "-" and stays so unless a branch below fills it; MaxGrossWeight is
      // only filled for limited quantities.
      this.MaxCountOfArticlesPerPackage = "-";
      this.MaxNetAmount = "-";
      this.MaxGrossWeight = "-";
      this.PackingInstruction = "-";


      // Relies on the enum order: only package states at or below DangerousGoodLabelFree get
      // figures.
      if (articleItemModel.PackageStates[(int)transportMode] <= PrintableQuantityState.DangerousGoodLabelFree)
      {
        // Quantities come from the first child when there is one, as for an article wrapped in its
        // transport box, while the quantity state is still taken from the outer item.
        ArticleItem QuantityStateArticleItemModel = articleItemModel.HasChildArticles? articleItemModel.ChildArticleItems[0] : articleItemModel;
        QuantityState quantityState = articleItemModel.GetQuantityState(transportMode);

        if (quantityState == QuantityState.ExceptedQuantity)
        {
          // The outer quantity is divided by 1000 and then by the per-article amount, rounded
          // down: an outer quantity of 1000 with 0.25 per article gives 1000 / 1000 / 0.25 = 4,
          // shown as "ca. 4". The raw outer quantity is shown with the unit text "ml/g".
          this.MaxCountOfArticlesPerPackage = string.Format("ca. {0}", Math.Floor(Convert.ToDecimal(QuantityStateArticleItemModel.TransportationProperty.DangerousGoods[(int)transportMode].ExceptedQuantity.OuterQuantity) / 1000 / QuantityStateArticleItemModel.GetApplicableDangerousGoodQuantityPerArticle(transportMode).Number));
          this.MaxNetAmount = string.Format("{0} ml/g", QuantityStateArticleItemModel.TransportationProperty.DangerousGoods[(int)transportMode].ExceptedQuantity.OuterQuantity);
          this.PackingInstruction = QuantityStateArticleItemModel.TransportationProperty.DangerousGoods[(int)transportMode].ExceptedQuantity.Code;
        }
        else if (quantityState == QuantityState.LimitedQuantity)
        {
          // A fixed 30 divided by the per-article amount, rounded down: with 0.7 per article, 30 /
          // 0.7 = 42.86, shown as "ca. 42"; the gross weight limit is the fixed text "30 kg".
          this.MaxCountOfArticlesPerPackage = string.Format("ca. {0}", Math.Floor(30 / QuantityStateArticleItemModel.GetApplicableDangerousGoodQuantityPerArticle(transportMode).Number));
          this.MaxGrossWeight = "30 kg";
        }
        else if (transportationRuleModel.GetRelevantTransportMode() == TransportMode.Air && QuantityStateArticleItemModel.TransportationProperty.DangerousGoodAir != null)
        {
          // For air transport with air data present, the net quantity per package divided by the
          // per-article amount gives the count, rounded down as above; the net amount and packing
          // instruction are shown as stored.
          this.MaxCountOfArticlesPerPackage = string.Format("ca. {0}", Math.Floor(QuantityStateArticleItemModel.TransportationProperty.DangerousGoodAir.GetNetQuantityPerPackage().Number / QuantityStateArticleItemModel.GetApplicableDangerousGoodQuantityPerArticle(transportMode).Number));
          this.MaxNetAmount = QuantityStateArticleItemModel.TransportationProperty.DangerousGoodAir.NetQuantityPerPackage;
          this.PackingInstruction = QuantityStateArticleItemModel.TransportationProperty.DangerousGoodAir.PackingInstruction;
        }
      }
    }
    private void SetAdditionalMarkings()
    {
      TransportMode transportMode = transportationRuleModel.GetRelevantTransportMode();
      QuantityState quantityState = articleItemModel.GetQuantityState(transportMode);

      int totalShipmentUnits;
      List<IShipmentInfo> shipmentInfoRows = articleItemModel.GetShipmentInfoRows(transportMode, out totalShipmentUnits, false, false, 1);
      // Markings are rebuilt from scratch on each update.
      this.AdditionalMarking = string.Empty;

      foreach (IShipmentInfo shipmentInfo in shipmentInfoRows)
      {
        if ((shipmentInfo) is ShipmentInfoDangerousGood)
        {
          System.Text.StringBuilder AdditionalMarking = new System.Text.StringBuilder();
          // Enum order again: states from LimitedQuantity upward produce a marking, and lower
          // states produce none.
          if (quantityState >= TELTATRA.PELSALIA.Base.Regulations.QuantityState.LimitedQuantity)
          {
            AdditionalMarking.Append((shipmentInfo as ShipmentInfoDangerousGood).UnNumber);
            // Transport modes ordered at or after Sea add the proper shipping name after a comma.
            if (transportMode >= TransportMode.Sea)
              AdditionalMarking.Append(", " + (shipmentInfo as ShipmentInfoDangerousGood).ProperShippingName);

            // Each row ends with CRLF, so rows with UN numbers A and B under a sea rule give "A,
            // nameA\r\nB, nameB\r\n"; rows that are not dangerous-good rows add nothing.
            this.AdditionalMarking += string.Format("{0}\r\n", AdditionalMarking);
          }
        }
      }
    }
    #endregion
	}
}
