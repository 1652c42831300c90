/*
 * Wraps one shipping paper (road, sea or air) for data binding: it exposes the paper's fields as
 * properties, raises PropertyChanged for them and adds layout, port and exemption-quantity helpers
 * that depend on the paper's concrete type. SetShippingPaper is the single entry point for loading
 * a paper, from the constructor or later. It swaps the event subscription, rebuilds the layout
 * list only when the transport mode changes, reselects the layout and refills the port lists.
 * Changes raised by the paper itself are forwarded to listeners, and a change to its article items
 * becomes a PackingListChanged event instead. Article item edits, saving and reloading are passed
 * straight through to the paper.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Drawing;

using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Properties;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    public class ShippingPaperViewModel : INotifyPropertyChanged
    {
        /// <summary>
        /// The wrapped paper; every getter reads it directly, so it must be set before any property
        /// is read, which the constructor does.
        /// </summary>
        private IShippingPaper shippingPaper;
        /// <summary>
        /// Layout names shown for selection, built from shippingPaperLayoutList; replaced only when
        /// the transport mode changes.
        /// </summary>
        private string[] shippingPaperLayouts;
        /// <summary>
        /// Position in shippingPaperLayoutList of the selected layout; -1 only until the first
        /// selection is computed.
        /// </summary>
        private int shippingPaperLayoutIndex = -1;
        /// <summary>
        /// Filled in place by SetShippingPorts, so this list object is kept for the life of the
        /// view model.
        /// </summary>
        private List<string> portsOfDeparture = new List<string>();
        private List<string> portsOfDestination = new List<string>();
        /// <summary>
        /// True when the paper holds DateTime.MinValue's short date string, which stands for "no
        /// shipping date".
        /// </summary>
        private bool isShippingDateUnknown;
        /// <summary>
        /// Layouts offered for the current transport mode; ShippingPaperLayoutIndex indexes into
        /// it.
        /// </summary>
        private List<ShippingPaperLayout> shippingPaperLayoutList;

        public ShippingPaperViewModel(IShippingPaper ShippingPaper)
        {
            // With no previous paper, SetShippingPaper treats the transport mode as changed and
            // builds the layout list.
            SetShippingPaper(ShippingPaper);
        }

        public IShippingPaper ShippingPaper
        {
            get { return shippingPaper; }
            private set
            {
                // Assigning the same paper again raises nothing.
                if (Equals(shippingPaper, value)) return;

                shippingPaper = value;

                // Every wrapped property reads through the paper, so all of them are announced
                // when it is replaced.
                NotifyPropertyChanged("IsShippingPaperPersistent");
                NotifyPropertyChanged("Name");
                NotifyPropertyChanged("Description");
                NotifyPropertyChanged("TransportMode");
                NotifyPropertyChanged("IsSeaOrAirfreight");
                NotifyPropertyChanged("HasSendToTP1");
                NotifyPropertyChanged("HasPackingCertificate");
                NotifyPropertyChanged("Shipper");
                NotifyPropertyChanged("DeliverySale");
                NotifyPropertyChanged("Consignee");
                NotifyPropertyChanged("ShippingDate");
                NotifyPropertyChanged("Reference");
                NotifyPropertyChanged("AirWaybill");
                NotifyPropertyChanged("PortOfDeparture");
                NotifyPropertyChanged("PortOfDestination");
                NotifyPropertyChanged("EmergencyTelephoneNumber");
                NotifyPropertyChanged("AdditionalHandlingInformation");
                NotifyPropertyChanged("OriginalReceivedElectronically");
                NotifyPropertyChanged("SignatoryName");
                NotifyPropertyChanged("SignatoryTitle");
                NotifyPropertyChanged("SignatoryPlace");
                NotifyPropertyChanged("HasExemptionQuantity");
                NotifyPropertyChanged("UseExemptionQuantityRule");
                NotifyPropertyChanged("ExemptionQuantitySum");
                NotifyPropertyChanged("Printed");
                NotifyPropertyChanged("Editeable");
                NotifyPropertyChanged("Locked");
                NotifyPropertyChanged("HasMultimodalShipment");
                NotifyPropertyChanged("IsMultimodalShipment");
                NotifyPropertyChanged("ShippingPaper");
            }
        }

        public bool IsShippingPaperPersistent
        {
            get
            {
                // An ID above zero means the paper has been stored; an "ID" change from the paper
                // is relayed under this name.
                return ShippingPaper.ID > 0;
            }
        }

        public string Name
        {
            // Name is a localized value; only the text for the current culture is read and
            // written.
            get { return ShippingPaper.Name.CurrentCulture; }
            set
            {
                if (string.Equals(Name, value, StringComparison.Ordinal)) return;

                // Writing through to the paper may also raise "Name" from the paper, which is
                // forwarded again by OnShippingPaperPropertyChanged.
                ShippingPaper.Name.CurrentCulture = value;
                NotifyPropertyChanged("Name");
            }
        }

        public string Description
        {
            get { return ShippingPaper.Description.CurrentCulture; }
            set
            {
                if (string.Equals(Description, value, StringComparison.Ordinal)) return;

                ShippingPaper.Description.CurrentCulture = value;
                NotifyPropertyChanged("Description");
            }
        }

        public string[] ShippingPaperLayouts
        {
            get { return shippingPaperLayouts; }
            private set
            {
                if (Equals(shippingPaperLayouts, value)) return;

                shippingPaperLayouts = value;
                NotifyPropertyChanged("ShippingPaperLayouts");
            }
        }

        public TransportMode TransportMode
        {
            // Derived from the paper's layout, so changing the layout can change the transport
            // mode.
            get { return ShippingPaper.Layout.TransportMode; }
        }

        public int ShippingPaperLayoutIndex
        {
            get { return shippingPaperLayoutIndex; }
            set
            {
                // Setting the index from outside also applies that layout to the paper;
                // SetShippingPaperLayoutSelection writes the field directly to avoid this.
                if (value != shippingPaperLayoutIndex)
                {
                    shippingPaperLayoutIndex = value;
                    NotifyPropertyChanged("ShippingPaperLayoutIndex");

                    // Runs with SetNew false, so the paper's layout is replaced when its ID
                    // differs from the newly selected entry.
                    OnShippingPaperLayoutSelectionChanged();
                }
            }
        }

        private bool hasSeveralShippingPapers;

        public bool HasSeveralShippingPapers
        {
            get { return hasSeveralShippingPapers; }
            private set
            {
                // True when more than one layout is offered; set by
                // SetShippingPaperLayoutSelection.
                if (hasSeveralShippingPapers == value) return;

                hasSeveralShippingPapers = value;
                NotifyPropertyChanged("HasSeveralShippingPapers");
            }
        }

        private Image preview;

        /// <summary>
        /// Preview image of the paper's current layout, refreshed on each layout selection.
        /// </summary>
        public Image Preview
        {
            get { return preview; }
            private set
            {
                if (Equals(preview, value)) return;

                preview = value;
                NotifyPropertyChanged("Preview");
            }
        }

        private string layoutDescription;

        public string LayoutDescription
        {
            get { return layoutDescription; }
            private set
            {
                if (string.Equals(layoutDescription, value, StringComparison.Ordinal)) return;

                layoutDescription = value;
                NotifyPropertyChanged("LayoutDescription");
            }
        }

        [DataType(DataType.MultilineText)]
        public string Shipper
        {
            get { return ShippingPaper.ShipperText; }
            set
            {
                if (string.Equals(Shipper, value, StringComparison.Ordinal)) return;

                ShippingPaper.ShipperText = value;
                NotifyPropertyChanged("Shipper");
            }
        }

        public bool DeliverySale
        {
            get
            {
                // Only road papers carry this flag; every other paper reads false.
                return (ShippingPaper is ShippingPaperRoad) &&
                       ((ShippingPaperRoad)ShippingPaper).DeliverySale;
            }
            set
            {
                // On a non-road paper the setter writes nothing, but a change of value still
                // raises the notification.
                if (DeliverySale == value) return;

                if (ShippingPaper is ShippingPaperRoad)
                    ((ShippingPaperRoad)ShippingPaper).DeliverySale = value;

                NotifyPropertyChanged("DeliverySale");
            }
        }

        private bool hasDeliverySale;

        public bool HasDeliverySale
        {
            get { return hasDeliverySale; }
            private set
            {
                if (hasDeliverySale == value) return;

                // Mirrors whether the paper is a road paper; set in SetDataBinding.
                hasDeliverySale = value;
                NotifyPropertyChanged("HasDeliverySale");
            }
        }

        [DataType(DataType.MultilineText)]
        public string Consignee
        {
            get { return ShippingPaper.ConsigneeText; }
            set
            {
                if (string.Equals(Consignee, value, StringComparison.Ordinal)) return;

                ShippingPaper.ConsigneeText = value;
                NotifyPropertyChanged("Consignee");
            }
        }

        public bool IsShippingDateUnknown
        {
            get { return isShippingDateUnknown; }
            set
            {
                // Switching the flag writes the paper's date: DateTime.MinValue's short date
                // string when unknown, today's short date when known again.
                if (value != isShippingDateUnknown)
                {
                    if (value)
                        ShippingPaper.ShippingDate = DateTime.MinValue.ToShortDateString();
                    else
                        ShippingPaper.ShippingDate = DateTime.Now.ToShortDateString();

                    isShippingDateUnknown = value;
                    // HasCustomShippingDate and ShippingDate both depend on the flag, so they are
                    // raised with it.
                    NotifyPropertyChanged("HasCustomShippingDate");
                    NotifyPropertyChanged("ShippingDate");
                    NotifyPropertyChanged("IsShippingDateUnknown");
                }
            }
        }

        public bool HasCustomShippingDate
        {
            get { return !isShippingDateUnknown; }
        }

        public DateTime ShippingDate
        {
            get
            {
                // The paper stores the date as a short date string and it is parsed back here;
                // while unknown, the stored value is ignored and today's date is returned.
                return !isShippingDateUnknown ? DateTime.Parse(ShippingPaper.ShippingDate) : DateTime.Now;
            }
            set
            {
                if (DateTime.Equals(ShippingDate, value)) return;

                // While the date is unknown the new value is dropped and the stored MinValue
                // string is kept, though the notification is still raised.
                if (!isShippingDateUnknown)
                    ShippingPaper.ShippingDate = value.ToShortDateString();

                NotifyPropertyChanged("ShippingDate");
            }
        }

        public string Reference
        {
            get { return ShippingPaper.Reference; }
            set
            {
                if (string.Equals(Reference, value, StringComparison.Ordinal)) return;

                ShippingPaper.Reference = value;
                NotifyPropertyChanged("Reference");
            }
        }

        public bool IsSeaOrAirfreight
        {
            // Compares enum order: true for Air and for every mode ordered after it.
            get { return TransportMode >= TransportMode.Air; }
        }

        public string AirWaybill
        {
            get
            {
                // Only air papers have an air waybill; others read an empty string and ignore
                // writes.
                if (ShippingPaper is ShippingPaperAir)
                    return ((ShippingPaperAir)ShippingPaper).AirWaybill;
                return string.Empty;
            }
            set
            {
                if (string.Equals(AirWaybill, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperAir)
                    ((ShippingPaperAir)ShippingPaper).AirWaybill= value;

                NotifyPropertyChanged("AirWaybill");
            }
        }

        public List<string> PortsOfDeparture
        {
            get { return portsOfDeparture; }
            private set {
                // The setter is kept for rebinding, but SetShippingPorts refills the existing list
                // instead of replacing it.
                if (Equals(portsOfDeparture, value)) return;

                portsOfDeparture = value;
                NotifyPropertyChanged("PortsOfDeparture");
            }
        }

        public string PortOfDeparture
        {
            get
            {
                // Sea and air papers each store their own port of departure; road papers read
                // empty.
                if (ShippingPaper is ShippingPaperSea)
                    return (ShippingPaper as ShippingPaperSea).PortOfDeparture;
                if (ShippingPaper is ShippingPaperAir)
                    return (ShippingPaper as ShippingPaperAir).PortOfDeparture;
                return string.Empty;
            }
            set
            {
                if (string.Equals(PortOfDeparture, value, StringComparison.Ordinal)) return;

                // A road paper ignores the value, but the notification is still raised when the
                // value differs.
                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).PortOfDeparture = value;
                else if (ShippingPaper is ShippingPaperAir)
                    (ShippingPaper as ShippingPaperAir).PortOfDeparture = value;

                NotifyPropertyChanged("PortOfDeparture");
            }
        }

        public List<string> PortsOfDestination
        {
            get { return portsOfDestination; }
            private set 
            {
                if (Equals(portsOfDestination, value)) return;

                portsOfDestination = value;
                NotifyPropertyChanged("PortsOfDestination");
            }
        }

        public string PortOfDestination
        {
            get
            {
                // Same type dispatch as PortOfDeparture, for the destination port.
                if (ShippingPaper is ShippingPaperSea)
                    return (ShippingPaper as ShippingPaperSea).PortOfDestination;
                if (ShippingPaper is ShippingPaperAir)
                    return (ShippingPaper as ShippingPaperAir).PortOfDestination;
                return string.Empty;
            }
            set
            {
                if (string.Equals(PortOfDestination, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).PortOfDestination = value;
                else if (ShippingPaper is ShippingPaperAir)
                    (ShippingPaper as ShippingPaperAir).PortOfDestination = value;

                NotifyPropertyChanged("PortOfDestination");
            }
        }

        public string EmergencyTelephoneNumber
        {
            get
            {
                // Emergency telephone number is held only by sea and air papers.
                if (ShippingPaper is ShippingPaperSea)
                    return ((ShippingPaperSea)ShippingPaper).EmergencyTelephoneNumber;
                if (ShippingPaper is ShippingPaperAir)
                    return ((ShippingPaperAir)ShippingPaper).EmergencyTelephoneNumber;
                return string.Empty;
            }
            set
            {
                if (string.Equals(EmergencyTelephoneNumber, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperSea)
                    ((ShippingPaperSea)ShippingPaper).EmergencyTelephoneNumber = value;
                else if (ShippingPaper is ShippingPaperAir)
                    ((ShippingPaperAir)ShippingPaper).EmergencyTelephoneNumber = value;

                NotifyPropertyChanged("EmergencyTelephoneNumber");
            }
        }

        public string AdditionalHandlingInformation
        {
            get { return ShippingPaper.AdditionalHandlingInformation; }
            set
            {
                if (string.Equals(AdditionalHandlingInformation, value, StringComparison.Ordinal)) return;

                ShippingPaper.AdditionalHandlingInformation = value;
                NotifyPropertyChanged("AdditionalHandlingInformation");
            }
        }

        public bool OriginalReceivedElectronically
        {
            get { return ShippingPaper.OriginalReceivedElectronically; }
            set
            {
                if (OriginalReceivedElectronically == value) return;

                ShippingPaper.OriginalReceivedElectronically = value;
                NotifyPropertyChanged("OriginalReceivedElectronically");
            }
        }

        public bool HasSendToTP1
        {
            // True only for road transport.
            get { return TransportMode == TransportMode.Road; }
        }

        public string SignatoryName
        {
            get
            {
                // Signatory name exists on sea and air papers; title and place below exist only on
                // sea papers.
                if (ShippingPaper is ShippingPaperSea)
                    return (ShippingPaper as ShippingPaperSea).SignatoryName;
                if (ShippingPaper is ShippingPaperAir)
                    return (ShippingPaper as ShippingPaperAir).SignatoryName;
                return string.Empty;
            }
            set
            {
                if (string.Equals(SignatoryName, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).SignatoryName = value;
                else if (ShippingPaper is ShippingPaperAir)
                    (ShippingPaper as ShippingPaperAir).SignatoryName = value;

                NotifyPropertyChanged("SignatoryName");
            }
        }

        public string SignatoryTitle
        {
            get
            {
                // Only sea papers carry a signatory title; air and road read empty.
                if (ShippingPaper is ShippingPaperSea)
                    return (ShippingPaper as ShippingPaperSea).SignatoryTitle;
                return string.Empty;
            }
            set
            {
                if (string.Equals(SignatoryTitle, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).SignatoryTitle = value;

                NotifyPropertyChanged("SignatoryTitle");
            }
        }

        public string SignatoryPlace
        {
            get
            {
                // Only sea papers carry a signatory place.
                if (ShippingPaper is ShippingPaperSea)
                    return (ShippingPaper as ShippingPaperSea).SignatoryPlace;
                return string.Empty;
            }
            set
            {
                if (string.Equals(SignatoryPlace, value, StringComparison.Ordinal)) return;

                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).SignatoryPlace = value;

                NotifyPropertyChanged("SignatoryPlace");
            }
        }

        public bool HasExemptionQuantity
        {
            // Exemption quantities apply only to road papers.
            get { return ShippingPaper is ShippingPaperRoad; }
        }

        public bool UseExemptionQuantityRule
        {
            // The null-conditional keeps non-road papers at false instead of failing on the cast.
            get { return (ShippingPaper as ShippingPaperRoad)?.UseExemptionQuantityRule == true; }
            set
            {
                if (UseExemptionQuantityRule == value) return;

                if (ShippingPaper is ShippingPaperRoad)
                {
                    (ShippingPaper as ShippingPaperRoad).UseExemptionQuantityRule = value;
                    // The full ADR flag and the totals follow the rule.
                    (ShippingPaper as ShippingPaperRoad).SetQuantities();
                }

                // The sum shown depends on the rule, so it is raised together with the flag.
                NotifyPropertyChanged("ExemptionQuantitySum");
                NotifyPropertyChanged("UseExemptionQuantityRule");
            }
        }

        public string ExemptionQuantitySum
        {
            get
            {
                if (ShippingPaper is ShippingPaperRoad)
                {
                    // Shows "∞" when the first exemption value is above zero or the rule is not in
                    // use; otherwise the sixth value is formatted.
                    if ((ShippingPaper as ShippingPaperRoad).ExemptionQuantityValues[0] > 0 || !(ShippingPaper as ShippingPaperRoad).UseExemptionQuantityRule)
                        return "∞";
                    // "#.###" keeps at most three decimals and no trailing zeros, so 12.5 gives
                    // "12.5" and 0 gives an empty string.
                    return (ShippingPaper as ShippingPaperRoad).ExemptionQuantityValues[5].ToString("#.###");
                }
                return string.Empty;
            }
        }

        public bool HasPackingCertificate
        {
            // True only for air transport.
            get { return TransportMode == TransportMode.Air; }
        }

        public bool Printed
        {
            get { return ShippingPaper.Printed; }
            set
            {
                if (Printed == value) return;

                ShippingPaper.Printed = value;
                NotifyPropertyChanged("Printed");
            }
        }

        public bool Editeable
        {
            // Editeable is the inverse of Locked and has no own setter; Locked raises both names.
            get { return !ShippingPaper.Locked; }
        }

        public bool Locked
        {
            get { return ShippingPaper.Locked; }
            set
            {
                if (Locked == value) return;

                ShippingPaper.Locked = value;
                // Editeable is derived from Locked, so both are raised.
                NotifyPropertyChanged("Locked");
                NotifyPropertyChanged("Editeable");
            }
        }

        public bool HasMultimodalShipment
        {
            get 
            {
                // Only sea and air papers can include a road leg.
                return (ShippingPaper is ShippingPaperSea) ||
                       (ShippingPaper is ShippingPaperAir);
            }
        }

        public bool IsMultimodalShipment
        {
            get
            {
                // Reads true if either a sea or an air paper has IncludeRoadShipment set; road
                // papers read false.
                return (ShippingPaper as ShippingPaperSea)?.IncludeRoadShipment == true ||
                       (ShippingPaper as ShippingPaperAir)?.IncludeRoadShipment == true;
            }
            set
            {
                if (IsMultimodalShipment == value) return;

                if (ShippingPaper is ShippingPaperSea)
                    (ShippingPaper as ShippingPaperSea).IncludeRoadShipment = value;
                else
                    (ShippingPaper as ShippingPaperAir).IncludeRoadShipment = value;

                NotifyPropertyChanged("IsMultimodalShipment");
            }
        }

        /// <summary>
        /// Raised for this view model's own properties and for property changes relayed from the
        /// paper.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Raised when the paper reports an "ArticleItems" change, with null event arguments.
        /// </summary>
        public event EventHandler PackingListChanged;

        public void SetShippingPaper(IShippingPaper ShippingPaper)
        {
            // Unsubscribes from the old paper so its changes stop reaching this view model.
            if (this.ShippingPaper != null)
                this.ShippingPaper.PropertyChanged -= OnShippingPaperPropertyChanged;

            // Compared before the field is replaced, since the old paper is needed; a first load
            // always counts as a change.
            bool transportModeChanged = this.ShippingPaper == null ||
                      this.ShippingPaper.GetTransportMode() != ShippingPaper.GetTransportMode();

            // Set before the property assignment so the ShippingDate notification raised by the
            // setter already reads the new flag.
            isShippingDateUnknown = ShippingPaper.ShippingDate == DateTime.MinValue.ToShortDateString();

            // The property setter raises notifications for every wrapped field, unless the same
            // paper is passed again.
            this.ShippingPaper = ShippingPaper;

            // Must follow the assignment, because the layout list and ports are built from the new
            // paper's type and layout.
            SetDataBinding(transportModeChanged);
            // SetNew true keeps the paper's own layout even when the selected index fell back to
            // 0, and only refreshes preview, description and a missing name.
            OnShippingPaperLayoutSelectionChanged(true);

            // Subscribing last means changes made during loading, such as a default name, are not
            // relayed through this handler.
            ShippingPaper.PropertyChanged += OnShippingPaperPropertyChanged;

            // Raised again so the date and mode properties are announced even when the setter
            // returned early for the same paper.
            NotifyPropertyChanged("IsSeaOrAirfreight");
            NotifyPropertyChanged("HasCustomShippingDate");
            NotifyPropertyChanged("IsShippingDateUnknown");
            NotifyPropertyChanged("ShippingDate");
        }

        private void OnShippingPaperPropertyChanged(object sender, PropertyChangedEventArgs args)
        {
            // Article item changes are reported as PackingListChanged and not as a property
            // change.
            if (args.PropertyName == "ArticleItems")
            {
                NotifyPackingListChanged();
                return;
            }

            // The paper's ID maps to IsShippingPaperPersistent, which is the property that depends
            // on it.
            if (args.PropertyName == "ID")
            {
                NotifyPropertyChanged("IsShippingPaperPersistent");
                return;
            }

            // Any other change is relayed under the paper's own property name.
            NotifyPropertyChanged(args.PropertyName);
        }

        protected void NotifyPropertyChanged(string PropertyName)
        {
            // The null-conditional call skips raising when nobody is subscribed.
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(PropertyName));
        }

        protected void NotifyPackingListChanged()
        {
            // Passes null instead of EventArgs.Empty, so handlers must not rely on the arguments.
            PackingListChanged?.Invoke(this, null);
        }

        private void SetDataBinding(bool TransportModeChanged)
        {
            // The layout list is rebuilt only when the transport mode differs; the selection is
            // always recomputed against the current list.
            if (TransportModeChanged)
                SetShippingPaperLayoutList();
            SetShippingPaperLayoutSelection();

            // Delivery sale is offered only for road papers.
            HasDeliverySale = (ShippingPaper is ShippingPaperRoad);

            SetShippingPorts();
        }

        private void SetShippingPaperLayoutList()
        {
            // Layouts come pre-filtered for the paper's transport mode.
            shippingPaperLayoutList = ShippingPaperLayout.GetPreFilteredList(TransportMode);

            // If no layout matches, the paper's own layout is added so the list always has an
            // entry and index 0 is valid.
            if (shippingPaperLayoutList.Count <= 0)
                shippingPaperLayoutList.Add(ShippingPaper.Layout);

            // Names are built from the same list, so a name's position matches the layout index.
            ShippingPaperLayouts = ShippingPaperLayout.GetNames(shippingPaperLayoutList);
        }

        private void SetShippingPaperLayoutSelection()
        {
            int layoutIndex = -1;

            // Finds the paper's layout by ID; with duplicates the last match wins, e.g. IDs 4, 7,
            // 9 and layout 7 give index 1.
            for (int i = 0; i < shippingPaperLayoutList.Count; i++)
                if (shippingPaperLayoutList[i].ID == ShippingPaper.Layout.ID)
                    layoutIndex = i;

            // No match falls back to the first entry, e.g. layout 12 with IDs 4, 7, 9 gives index
            // 0; an empty list leaves -1.
            if (layoutIndex < 0 && shippingPaperLayoutList.Count > 0)
                layoutIndex = 0;

            // The backing field is written directly so the setter's layout replacement does not
            // run during loading.
            shippingPaperLayoutIndex = layoutIndex;
            NotifyPropertyChanged("ShippingPaperLayoutIndex");
            // More than one entry means the user has a choice of layouts.
            HasSeveralShippingPapers = shippingPaperLayoutList.Count > 1;
        }

        private void SetShippingPorts()
        {
            // A leading empty entry lets the port stay unset; road papers get only this entry.
            List<String> list = new List<string>() { String.Empty };

            if (ShippingPaper is ShippingPaperSea)
            {
                // Sea papers offer seaport names, air papers airport names.
                list.AddRange(Seaport.GetNames());
            }
            else if (ShippingPaper is ShippingPaperAir)
            {
                list.AddRange(Airport.GetNames());
            }

            // The lists are refilled in place, so their references stay the same; the
            // PortsOfDeparture and PortsOfDestination changes are raised afterwards.
            PortsOfDeparture.Clear();
            PortsOfDeparture.AddRange(list);
            PortsOfDestination.Clear();
            PortsOfDestination.AddRange(list);
            NotifyPropertyChanged("PortsOfDeparture");
            NotifyPropertyChanged("PortsOfDestination");
        }

        private void OnShippingPaperLayoutSelectionChanged(bool SetNew = false)
        {
            // A layout is loaded by ID only on a user selection (SetNew false) and only when it
            // differs from the paper's current layout.
            if (ShippingPaper.Layout.ID != shippingPaperLayoutList[shippingPaperLayoutIndex].ID && !SetNew)
                ShippingPaper.Layout = ShippingPaperLayout.Get(shippingPaperLayoutList[shippingPaperLayoutIndex].ID);

            // An empty name gets a default from a semicolon-separated resource string, taking the
            // entry at the transport mode's integer value.
            if (string.IsNullOrEmpty(ShippingPaper.Name.CurrentCulture))
                Name = Resources.DefaultShippingPaperNames.Split(';')[(int)ShippingPaper.Layout.TransportMode];

            // Preview and description follow the layout that the paper now holds, not only the
            // selected list entry.
            Preview = ShippingPaper.Layout.PreviewImage;
            // A layout without a description shows an empty string.
            LayoutDescription = ShippingPaper.Layout.Description?.CurrentCulture ?? "";
        }

        public List<string> AddArticleItem(ArticleItem ArticleItem)
        {
            // A null item adds nothing and returns an empty list instead of null.
            if (ArticleItem == null)
                return new List<string>();
            // The dangerous-goods check is made for the current transport mode and passed to the
            // paper along with the item.
            return ShippingPaper.AddArticleItem(ArticleItem, ArticleItem.IsSubjectOfDangerousGood(TransportMode));
        }

        public ArticleItem CopyArticleItem(ArticleItem ArticleItem)
        {
            // Stays null when no item is given, so null input returns null.
            ArticleItem liCopy = null;

            if (ArticleItem != null)
            {
                liCopy = ArticleItem.Copy();
                // A nested item's copy is attached to the same parent; a top-level copy goes onto
                // the paper with false as the flag.
                if (ArticleItem.ParentArticleItem != null)
                {
                    ArticleItem.ParentArticleItem.AddArticleItem(liCopy);
                }
                else
                {
                    ShippingPaper.AddArticleItem(liCopy, false);
                }
            }
            return liCopy;
        }

        public void RemoveArticleItem(ArticleItem ArticleItem)
        {
            if (ArticleItem != null)
            {
                // A null item is ignored; otherwise removal is left to the paper.
                ShippingPaper.RemoveArticleItem(ArticleItem);
            }
        }

        public void ArticleItemsChanged()
        {
            // Lets the paper react after its items were edited outside AddArticleItem and
            // RemoveArticleItem.
            ShippingPaper.OnAfterArticleItemsChanged();
        }

        public void SaveChanges()
        {
            // Storing is done by the paper itself; this view model keeps no copy of the changes.
            ShippingPaper.Save();
        }

        public void UndoChanges()
        {
            // Discards unsaved edits by reloading the paper from its stored state.
            ShippingPaper.Reload();
        }
    }
}
