/*
 * Wraps one ArticleItem for an editing form, exposing its number, localized texts, packaging
 * closure and gross weight as bindable properties that write straight through to the model. Each
 * setter skips an unchanged value, writes the model and raises PropertyChanged. Closure changes
 * also rebuild the list of allowed UN codes through SetPackagingUnCodes, which may replace the
 * stored code. The constructor picks a default closure type for new items, fills the UN codes,
 * then subscribes to the model's own change events so edits made elsewhere reach the view. Child
 * items appear as flat entries rebuilt on each read, and the add, remove and changed methods
 * announce that list.
 */
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
  public class ArticleItemSetViewModel : INotifyPropertyChanged
  {
    #region properties

    /// <summary>
    /// Set in the constructor; the properties below read and write through it, so it and its Name,
    /// Description1, Description2, Packaging and HazardSubstance parts must be non-null.
    /// </summary>
    public ArticleItem ArticleItemModel { get; protected set; }
    /// <summary>
    /// Ordinal comparison means a change in case alone, such as "ab" to "AB", still counts as a
    /// change and is written and announced.
    /// </summary>
    public string ArticleNumber
    {
      get { return ArticleItemModel.ArticleNumber; }
      set
      {
        if (string.Equals(ArticleNumber, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.ArticleNumber = value;
        NotifyPropertyChanged("ArticleNumber");
      }
    }
    public string Name
    {
      // Binds only the current-culture text of the localized name object; the description
      // properties below do the same.
      get { return ArticleItemModel.Name.CurrentCulture; }
      set
      {
        if (string.Equals(Name, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.Name.CurrentCulture = value;
        NotifyPropertyChanged("Name");
      }
    }
    public string Description1
    {
      get { return ArticleItemModel.Description1.CurrentCulture; }
      set
      {
        if (string.Equals(Description1, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.Description1.CurrentCulture = value;
        NotifyPropertyChanged("Description1");
      }
    }
    public string Description2
    {
      get { return ArticleItemModel.Description2.CurrentCulture; }
      set
      {
        if (string.Equals(Description2, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.Description2.CurrentCulture = value;
        NotifyPropertyChanged("Description2");
      }
    }

    public bool HasChildArticleItems
    {
      get { return ArticleItemModel.HasChildArticles; }
    }
    public List<ArticleItemListEntry> ArticleItemListEntries
    {
      get
      {
        // Builds a new list on every read, so the view only sees child changes when
        // ArticleItemListEntries is announced by the methods below. Filter joins number, name and
        // both descriptions into one lower-case string: "A7" + "Cap" + "" + "" gives "a7cap".
        return ArticleItemModel.ChildArticleItems.Select(articleItem => new ArticleItemListEntry
        {
          ID = articleItem.ID,
          Filter = (articleItem.ArticleNumber + articleItem.Name.CurrentCulture + articleItem.Description1.CurrentCulture + articleItem.Description2.CurrentCulture).ToLower(),
          CountOfArticles = articleItem.CountOfArticles,
          ArticleNumber = articleItem.ArticleNumber,
          Name = articleItem.Name.CurrentCulture,
          Description1 = articleItem.Description1.CurrentCulture,
          Description2 = articleItem.Description2.CurrentCulture
        }).ToList();
      }
    }

    //Packaging
    public bool HasApprovedClosure
    {
      // Stored as the negation of UseAlternativeType, so true here means the alternative type is
      // off.
      get { return !ArticleItemModel.Packaging.UseAlternativeType; }
      set
      {
        if (HasApprovedClosure == value)
          return;

        ArticleItemModel.Packaging.UseAlternativeType = !value;
        // Only approved closures get UN codes, so the code list is rebuilt, and HasClosureUnCode,
        // which depends on this flag, is announced as well.
        SetPackagingUnCodes();
        NotifyPropertyChanged("HasClosureUnCode");
        NotifyPropertyChanged("HasApprovedClosure");
      }
    }
    public bool UseAlternativeClosure
    {
      get { return ArticleItemModel.Packaging.UseAlternativeType; }
    }
    public string ClosureType
    {
      get { return ArticleItemModel.Packaging.Type.CurrentCulture; }
      set
      {
        if (string.Equals(ClosureType, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.Packaging.Type.CurrentCulture = value;
        // A new closure type changes which UN codes apply, so the list is refreshed and the stored
        // code may be replaced.
        SetPackagingUnCodes();
        NotifyPropertyChanged("ClosureType");
      }
    }
    public string[] ClosureTypes
    {
      get { return closureTypes; }
      protected set
      {
        // Equals on arrays compares references, so assigning a new array with identical contents
        // still raises the event.
        if (Equals(closureTypes, value))
          return;

        closureTypes = value;
        NotifyPropertyChanged("ClosureTypes");
      }
    }
    public bool HasClosureUnCode
    {
      // True only for an approved closure with at least one code available.
      get { return HasApprovedClosure && ClosureUnCodes.Length > 0; }
    }
    public string ClosureUnCode
    {
      get { return ArticleItemModel.Packaging.UnCode; }
      set
      {
        if (string.Equals(ClosureUnCode, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.Packaging.UnCode = value;
        NotifyPropertyChanged("ClosureUnCode");
      }
    }
    public string[] ClosureUnCodes
    {
      get { return closureUnCodes; }
      protected set
      {
        if (Equals(closureUnCodes, value))
          return;

        closureUnCodes = value;
        // HasClosureUnCode is derived from this list, so it is announced alongside.
        NotifyPropertyChanged("HasClosureUnCode");
        NotifyPropertyChanged("ClosureUnCodes");
      }
    }

    // Hazard Substance
    public decimal GrossWeightValue
    {
      get { return ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Number; }
      set
      {
        if (decimal.Equals(GrossWeightValue, value))
          return;

        ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Number = value;
        NotifyPropertyChanged("GrossWeightValue");
      }
    }
    public string[] GrossWeightUnitSymbols
    {
      get
      {
        // Returns a fresh list of mass unit symbols on each read.
        return Unit.GetSymbolList("mass");
      }
    }
    public string GrossWeightUnitSymbol
    {
      get { return ArticleItemModel.HazardSubstance.Quantities.GrossWeight.Unit.Symbol; }
      set
      {
        if (string.Equals(GrossWeightUnitSymbol, value, System.StringComparison.Ordinal))
          return;

        ArticleItemModel.HazardSubstance.Quantities.GrossWeight.ChangeUnit(value);
        NotifyPropertyChanged("GrossWeightUnitSymbol");
      }
    }

    #endregion

    #region notification

    public event PropertyChangedEventHandler PropertyChanged;

    /// <summary>
    /// Raises only when at least one handler is attached. Property names are plain strings, so
    /// renaming a property means updating every string that refers to it, including those raised
    /// from other setters.
    /// </summary>
    protected void NotifyPropertyChanged(string PropertyName)
    {
      if (PropertyChanged != null)
        PropertyChanged(this, new PropertyChangedEventArgs(PropertyName));
    }

    #endregion

    #region private members

    /// <summary>
    /// Closure types for road transport, loaded per instance; the constructor takes the first entry
    /// for new items, so the list must not be empty then.
    /// </summary>
    private string[] closureTypes = PackageType.GetPackageTypes(TransportMode.Road, false, false, true);
    /// <summary>
    /// Starts empty so HasClosureUnCode is false until SetPackagingUnCodes runs in the constructor.
    /// </summary>
    private string[] closureUnCodes = new string[0];

    #endregion

    #region constructor and update methods

    public ArticleItemSetViewModel(ArticleItem ArticleItem)
    {
      ArticleItemModel = ArticleItem;

      // An ID of 0 marks a new item; it gets the first closure type, and that setter already runs
      // SetPackagingUnCodes once.
      if (ArticleItemModel.ID == 0)
        ClosureType = ClosureTypes[0];

      // Runs for every item so existing ones also get their code list and a valid code.
      SetPackagingUnCodes();
      // Subscribed last, after the defaults above have been written.
      SetNotifications();
    }
    public void AddChildArticleItem(ArticleItem ChildArticleItem)
    {
      ArticleItemModel.AddArticleItem(ChildArticleItem);

      NotifyPropertyChanged("ArticleItemListEntries");
    }
    public void ChildArticleItemHasChanged()
    {
      NotifyPropertyChanged("ArticleItemListEntries");
    }
    public void RemoveChildArticleItem(int ChildArticleItemId)
    {
      // Looks the child up by ID in ChildArticleItems and passes the match to the model's removal.
      ArticleItemModel.RemoveArticleItem(ArticleItemModel.ChildArticleItems.Find(childArticleItem => childArticleItem.ID == ChildArticleItemId));

      NotifyPropertyChanged("ArticleItemListEntries");
    }
    
    /// <summary>
    /// Keeps the stored code only if some entry of the new list starts with it; otherwise, or when
    /// it is empty, takes the text before the first space of the first entry. For entries "X1 a"
    /// and "Y2 b", a stored "Z" becomes "X1", while a stored "Y" is kept because the test is a
    /// prefix match. With no entries, as for an alternative closure, the code is set to an empty
    /// string.
    /// </summary>
    protected void SetPackagingUnCodes()
    {
      ClosureUnCodes = HasApprovedClosure ? PackageCode.GetCodes(ClosureType, false, true) : new string[0];

      if (string.IsNullOrEmpty(ClosureUnCode) || ( !string.IsNullOrEmpty(ClosureUnCode) && ClosureUnCodes.Where(item => item.StartsWith(ClosureUnCode)).Count() == 0 ))
        ClosureUnCode = ClosureUnCodes.Length >= 1 ? ClosureUnCodes[0].Split(' ')[0] : string.Empty;
    }
    private void SetNotifications()
    {
      // Forwards changes made directly on the model's localized texts so bound controls refresh.
      ArticleItemModel.Name.PropertyChanged += (sender, args) => NotifyPropertyChanged("Name");
      ArticleItemModel.Description1.PropertyChanged += (sender, args) => NotifyPropertyChanged("Description1");
      ArticleItemModel.Description2.PropertyChanged += (sender, args) => NotifyPropertyChanged("Description2");

      // Packaging events are passed on under their own property name, so a binding updates only
      // where that name also exists on this view model.
      ArticleItemModel.Packaging.PropertyChanged += (sender, args) => { NotifyPropertyChanged(args.PropertyName); };
      ArticleItemModel.Packaging.Type.PropertyChanged += (sender, args) => NotifyPropertyChanged("ClosureType");
    }

    #endregion
  }
}
