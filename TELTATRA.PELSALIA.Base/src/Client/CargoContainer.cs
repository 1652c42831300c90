/*
 * Models a cargo container with a container number, a seal number and two weights. Each weight
 * exists twice: as a Quantity object and as a string property for binding to a textbox. Every
 * setter returns early when the value is unchanged and otherwise raises a change notification.
 * Setting a Quantity also raises its text property's name, so bound text refreshes. GetNew builds
 * an instance with fresh quantities and subscribes to their PropertyChanged events, so a change
 * inside a weight is re-raised under a prefixed name. Instances made with the plain constructor
 * get no such forwarding.
 */
using System;
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Client
{
    public class CargoContainer : EntityObject<CargoContainer>
    {
        #region Persistent

        public string ContainerNumber
        {
            get { return _ContainerNumber; }
            set
            {
                if (String.Equals(_ContainerNumber, value, StringComparison.Ordinal))
                    return;

                _ContainerNumber = value;
                NotifyPropertyChanged("ContainerNumber");
            }
        }
        private string _ContainerNumber = String.Empty;

        public string SealNumber
        {
            get { return _SealNumber; }
            set
            {
                if (String.Equals(_SealNumber, value, StringComparison.Ordinal))
                    return;

                _SealNumber = value;
                NotifyPropertyChanged("SealNumber");
            }
        }
        private string _SealNumber = String.Empty;

        /// <summary>
        /// Used to easily bind it to a textbox.
        /// </summary>
        public string TareWeightText
        {
            get { return TareWeight.ToString(); }
            set
            {
                // Compares against the current formatted text, so typing back the text already
                // shown neither parses nor notifies.
                if (String.Equals(TareWeightText, value, StringComparison.Ordinal))
                    return;

                // Parses into the existing Quantity in place rather than assigning a new one, so
                // the TareWeight setter and its "TareWeight" notification are bypassed here.
                TareWeight.SetFromString(value);
                NotifyPropertyChanged("TareWeightText");
            }
        }

        /// <summary>
        /// Kept out of the database mapping; TareWeightText carries no such attribute.
        /// </summary>
        [NotMapped]
        public Quantity TareWeight
        {
            get { return _TareWeight; }
            set
            {
                if (_TareWeight == value)
                    return;

                _TareWeight = value;
                // The text name is raised as well, because textboxes bind to TareWeightText and
                // would otherwise keep showing the old weight.
                NotifyPropertyChanged("TareWeightText");
                NotifyPropertyChanged("TareWeight");
            }
        }
        private Quantity _TareWeight = new Quantity(QuantityType.GrossWeight);

        /// <summary>
        /// Used to easily bind it to a textbox.
        /// </summary>
        public string GrossWeightText
        {
            get { return GrossWeight.ToString(); }
            set
            {
                if (String.Equals(GrossWeightText, value, StringComparison.Ordinal))
                    return;

                // Mutates the existing GrossWeight in place, so only "GrossWeightText" is raised
                // by this setter.
                GrossWeight.SetFromString(value);
                NotifyPropertyChanged("GrossWeightText");
            }
        }

        /// <summary>
        /// Kept out of the database mapping; GrossWeightText carries no such attribute.
        /// </summary>
        [NotMapped]
        public Quantity GrossWeight
        {
            get { return _GrossWeight; }
            set
            {
                if (_GrossWeight == value)
                    return;

                _GrossWeight = value;
                NotifyPropertyChanged("GrossWeightText");
                NotifyPropertyChanged("GrossWeight");
            }
        }
        private Quantity _GrossWeight = new Quantity(QuantityType.GrossWeight);

        #endregion
        #region Non-Persistent

        /// <summary>
        /// Hides the base factory so callers get an instance with its weight change forwarding
        /// already wired.
        /// </summary>
        public new static CargoContainer GetNew()
        {
            var cargoContainer = new CargoContainer
            {
                TareWeight = new Quantity(QuantityType.NetWeight),
                GrossWeight = new Quantity(QuantityType.GrossWeight),
            };
            // Subscribes after the initializer has assigned the quantities. If TareWeight or
            // GrossWeight is later replaced through its setter, the handler stays on the old
            // object.
            cargoContainer.TareWeight.PropertyChanged += cargoContainer.OnTareWeightChanged;
            cargoContainer.GrossWeight.PropertyChanged += cargoContainer.OnGrossWeightChanged;
            return cargoContainer;
        }

        private void OnTareWeightChanged(object sender, System.ComponentModel.PropertyChangedEventArgs args)
        {
            // A change of property P inside the tare quantity is re-raised on the container as
            // "TareWeight.P".
            NotifyPropertyChanged("TareWeight." + args.PropertyName);
        }

        private void OnGrossWeightChanged(object sender, System.ComponentModel.PropertyChangedEventArgs args)
        {
            NotifyPropertyChanged("GrossWeight." + args.PropertyName);
        }

        #endregion
    }
}
