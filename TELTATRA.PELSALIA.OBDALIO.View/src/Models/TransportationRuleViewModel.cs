/*
 * Wraps a TransportationRule model for data binding, exposing its name, transport modes and
 * quantity rules as properties that read and write the model directly and raise PropertyChanged
 * after each real change. Setters return early on unchanged values, so no notification fires for
 * no-op writes. Road mode gates the exemption quantity rule, and air mode gates the lithium
 * battery mode and the passenger and cargo aircraft rule. These gates are exposed as derived
 * "Enabled" properties, which the mode setters re-announce. The constructor subscribes to the
 * model's own PropertyChanged, and on a "UseTransportMode" change the handler switches off any
 * dependent option whose mode is now off.
 */
using System;
using System.ComponentModel;
using TELTATRA.PELSALIA.Base;
using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.OBDALIO.View.Models
{
    public class TransportationRuleViewModel : INotifyPropertyChanged
    {
        #region Fields

        /// <summary>
        /// Holds all state shown here; the view model keeps no copies, so every getter reflects the
        /// model's current values.
        /// </summary>
        private TransportationRule transportationRuleModel;

        #endregion

        #region Properties

        public string Name
        {
            get { return transportationRuleModel.Name; }
            set
            {
                // Ordinal comparison, so a change of letter case alone still counts as a change
                // and is written to the model.
                if (string.Equals(Name, value, StringComparison.Ordinal))
                {
                    return;
                }
                transportationRuleModel.Name = value;
                RaisePropertyChanged(PropertyChangeArgs.Name);
            }
        }

        public bool UseTransportModeRoad
        {
            // The mode enum is cast to int to index UseTransportModes, so enum values must line up
            // with array positions.
            get { return transportationRuleModel.UseTransportModes[(int)TransportMode.Road]; }
            set
            {
                if (UseTransportModeRoad == value)
                {
                    return;
                }
                transportationRuleModel.SetUseTransportMode(TransportMode.Road, value);
                // UseExemptionQuantityRuleEnabled has no backing value and derives from road mode,
                // so bindings only re-read it when this notification is raised here.
                RaisePropertyChanged(PropertyChangeArgs.UseExemptionQuantityRuleEnabled);
                RaisePropertyChanged(PropertyChangeArgs.UseTransportModeRoad);
            }
        }

        public bool UseTransportModeRail
        {
            get { return transportationRuleModel.UseTransportModes[(int)TransportMode.Rail]; }
            set
            {
                if (UseTransportModeRail == value)
                {
                    return;
                }
                transportationRuleModel.SetUseTransportMode(TransportMode.Rail, value);
                RaisePropertyChanged(PropertyChangeArgs.UseTransportModeRail);
            }
        }

        public bool UseTransportModeSea
        {
            get { return transportationRuleModel.UseTransportModes[(int)TransportMode.Sea]; }
            set
            {
                if (UseTransportModeSea == value)
                {
                    return;
                }
                transportationRuleModel.SetUseTransportMode(TransportMode.Sea, value);
                RaisePropertyChanged(PropertyChangeArgs.UseTransportModeSea);
            }
        }

        public bool UseTransportModeAir
        {
            get { return transportationRuleModel.UseTransportModes[(int)TransportMode.Air]; }
            set
            {
                if (UseTransportModeAir == value)
                {
                    return;
                }
                transportationRuleModel.SetUseTransportMode(TransportMode.Air, value);
                // Both of these derived flags read UseTransportModeAir, so each needs its own
                // notification when air mode changes.
                RaisePropertyChanged(PropertyChangeArgs.IsLithiumBatteryShipmentModeIBEnabled);
                RaisePropertyChanged(PropertyChangeArgs.UsePassengerAndCargoAircraftRuleEnabled);
                RaisePropertyChanged(PropertyChangeArgs.UseTransportModeAir);
            }
        }

        public bool UseExceptedQuantitiesRule
        {
            // Quantity rules use the same enum-to-index scheme as transport modes.
            get { return transportationRuleModel.UseQuantityRules[(int)QuantityRule.ExceptedQuantities]; }
            set
            {
                if (UseExceptedQuantitiesRule == value)
                {
                    return;
                }
                transportationRuleModel.SetUseQuantityRule(QuantityRule.ExceptedQuantities, value);
                RaisePropertyChanged(PropertyChangeArgs.UseExceptedQuantitiesRule);
            }
        }

        public bool UseLimitedQuantitiesRule
        {
            get { return transportationRuleModel.UseQuantityRules[(int)QuantityRule.LimitedQuantities]; }
            set
            {
                if (UseLimitedQuantitiesRule == value)
                {
                    return;
                }
                transportationRuleModel.SetUseQuantityRule(QuantityRule.LimitedQuantities, value);
                RaisePropertyChanged(PropertyChangeArgs.UseLimitedQuantitiesRule);
            }
        }

        /// <summary>
        /// Computed on each read; it updates in the UI only because the air setter raises its name.
        /// </summary>
        public bool IsLithiumBatteryShipmentModeIBEnabled => UseTransportModeAir;

        public bool IsLithiumBatteryShipmentModeIB
        {
            get { return transportationRuleModel.IsLithiumBatteryShipmentModeIB; }
            set
            {
                if (IsLithiumBatteryShipmentModeIB == value)
                {
                    return;
                }
                transportationRuleModel.IsLithiumBatteryShipmentModeIB = value;
                RaisePropertyChanged(PropertyChangeArgs.IsLithiumBatteryShipmentModeIB);
            }
        }

        /// <summary>
        /// Computed from road mode and refreshed only through the road setter's extra notification.
        /// </summary>
        public bool UseExemptionQuantityRuleEnabled => UseTransportModeRoad;

        public bool UseExemptionQuantityRule
        {
            get { return transportationRuleModel.UseExemptionQuantityRule; }
            set
            {
                if (UseExemptionQuantityRule == value)
                {
                    return;
                }
                transportationRuleModel.UseExemptionQuantityRule = value;
                RaisePropertyChanged(PropertyChangeArgs.UseExemptionQuantityRule);
            }
        }

        /// <summary>
        /// Shares its source with IsLithiumBatteryShipmentModeIBEnabled; both follow air mode.
        /// </summary>
        public bool UsePassengerAndCargoAircraftRuleEnabled => UseTransportModeAir;

        public bool UsePassengerAndCargoAircraftRule
        {
            get { return transportationRuleModel.UseQuantityRules[(int)QuantityRule.PassengerAndCargoAircraft]; }
            set
            {
                if (UsePassengerAndCargoAircraftRule == value)
                {
                    return;
                }
                transportationRuleModel.SetUseQuantityRule(QuantityRule.PassengerAndCargoAircraft, value);
                RaisePropertyChanged(PropertyChangeArgs.UsePassengerAndCargoAircraftRule);
            }
        }

        #endregion

        #region Constructors

        public TransportationRuleViewModel(TransportationRule TransportationRule)
        {
            // The cast lets the handler subscribe to the model's PropertyChanged; an object that
            // is not an EntityObject<TransportationRule> throws InvalidCastException here.
            transportationRuleModel = TransportationRule;

            ((EntityObject<TransportationRule>)transportationRuleModel).PropertyChanged += OnTransportationRuleViewModelPropertyChanged;
        }

        #endregion

        #region Event Handling

        /// <summary>
        /// The three checks run independently, so turning air off can clear both the lithium
        /// battery mode and the aircraft rule in one call. For example, if road becomes false while
        /// UseExemptionQuantityRule is true, the handler sets it to false through its setter. That
        /// setter writes the model and raises UseExemptionQuantityRule. Options that are already
        /// false are left alone, and other property names are ignored.
        /// </summary>
        protected void OnTransportationRuleViewModelPropertyChanged(object sender, PropertyChangedEventArgs args)
        {

            if (args.PropertyName == "UseTransportMode" && !UseTransportModeRoad && UseExemptionQuantityRule)
                UseExemptionQuantityRule = false;

            if (args.PropertyName == "UseTransportMode" && !UseTransportModeAir && IsLithiumBatteryShipmentModeIB)
                IsLithiumBatteryShipmentModeIB = false;

            if (args.PropertyName == "UseTransportMode" && !UseTransportModeAir && UsePassengerAndCargoAircraftRule)
                UsePassengerAndCargoAircraftRule = false;

        }

        #endregion

        #region INotifyPropertyChanged Members

        public event PropertyChangedEventHandler PropertyChanged;

        #endregion

        #region Event Publishing

        /// <summary>
        /// The handler is copied to a local first, so an unsubscribe between the null check and the
        /// call cannot leave a null delegate to invoke.
        /// </summary>
        protected void RaisePropertyChanged(PropertyChangedEventArgs eventArgs)
        {
            PropertyChangedEventHandler propertyChangedEventHandler = PropertyChanged;
            if (propertyChangedEventHandler != null)
                propertyChangedEventHandler(this, eventArgs);
        }

        #endregion


    }
}
