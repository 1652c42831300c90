/*
 * Groups four quantities, namely net weight, net volume, gross weight and net explosive mass, each
 * created with its own QuantityType. They can be edited either as Quantity objects or as text.
 * Replacing a Quantity raises notifications for its text, for Quantities and for itself, while
 * setting text parses into the existing Quantity with SetFromString and raises only the text
 * notification. The +, - and * operators and Add combine quantities kind by kind through
 * Quantity's own operators, and Get loads a set by ID from the shared ClientDataContext.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using TELTATRA.PELSALIA.Base.Client;


namespace TELTATRA.PELSALIA.Base.Common
{
    public class QuantitySet : EntityObject<QuantitySet>
    {
        /// <summary>
        /// Each set gets its own Quantity for each kind at construction, so a new set already has
        /// four objects to read from and parse text into.
        /// </summary>
        private Quantity _netWeight = new Quantity(QuantityType.NetWeight);

        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        [DoNotCopy]
        public Quantity NetWeight
        {
            get { return _netWeight; }
            set
            {
                // Uses Quantity's == comparison; when that reports equal, nothing is stored or
                // raised.
                if (_netWeight == value)
                    return;

                _netWeight = value;
                // NetWeightText and Quantities are derived from this field, so their listeners are
                // notified as well.
                NotifyPropertyChanged("NetWeightText");
                NotifyPropertyChanged("Quantities");
                NotifyPropertyChanged("NetWeight");
            }
        }

        public string NetWeightText
        {
            get { return NetWeight.ToString(); }
            set
            {
                if (string.Equals(NetWeightText, value, StringComparison.Ordinal))
                    return;

                // Mutates the current Quantity in place instead of replacing it, so only
                // NetWeightText is notified, and NetWeight and Quantities raise nothing for this
                // change.
                NetWeight.SetFromString(value);
                NotifyPropertyChanged("NetWeightText");
            }
        }

        private Quantity _netVolume = new Quantity(QuantityType.NetVolume);

        [DoNotCopy]
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public Quantity NetVolume
        {
            get { return _netVolume; }
            set
            {
                if (_netVolume == value)
                    return;

                _netVolume = value;
                NotifyPropertyChanged("NetVolumeText");
                NotifyPropertyChanged("Quantities");
                NotifyPropertyChanged("NetVolume");
            }
        }

        public string NetVolumeText
        {
            get { return NetVolume.ToString(); }
            set
            {
                if (string.Equals(NetVolumeText, value, StringComparison.Ordinal))
                    return;

                // Same in-place parse as the other text setters; only NetVolumeText is notified.
                NetVolume.SetFromString(value);
                NotifyPropertyChanged("NetVolumeText");
            }
        }

        private Quantity _grossWeight = new Quantity(QuantityType.GrossWeight);

        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        [DoNotCopy]
        public Quantity GrossWeight
        {
            get { return _grossWeight; }
            set
            {
                if (_grossWeight == value)
                    return;

                _grossWeight = value;
                NotifyPropertyChanged("GrossWeightText");
                NotifyPropertyChanged("Quantities");
                NotifyPropertyChanged("GrossWeight");
            }
        }

        public string GrossWeightText
        {
            get { return GrossWeight.ToString(); }
            set
            {
                if (string.Equals(GrossWeightText, value, StringComparison.Ordinal))
                    return;

                GrossWeight.SetFromString(value);
                NotifyPropertyChanged("GrossWeightText");
            }
        }

        private Quantity _netExplosiveMass = new Quantity(QuantityType.NetExplosiveMass);

        [DoNotCopy]
        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        public Quantity NetExplosiveMass
        {
            get { return _netExplosiveMass; }
            set
            {
                if (_netExplosiveMass == value)
                    return;

                _netExplosiveMass = value;
                NotifyPropertyChanged("NetExplosiveMassText");
                NotifyPropertyChanged("Quantities");
                NotifyPropertyChanged("NetExplosiveMass");
            }
        }

        public string NetExplosiveMassText
        {
            get { return NetExplosiveMass.ToString(); }
            set
            {
                if (string.Equals(NetExplosiveMassText, value, StringComparison.Ordinal))
                    return;

                NetExplosiveMass.SetFromString(value);
                NotifyPropertyChanged("NetExplosiveMassText");
            }
        }


        [System.ComponentModel.DataAnnotations.Schema.NotMapped]
        [DoNotCopy]
        public ReadOnlyCollection<Quantity> Quantities
        {
            // Builds a new read-only list on each read, always in the order net weight, net
            // volume, gross weight, net explosive mass.
            get { return new List<Quantity> {NetWeight, NetVolume, GrossWeight, NetExplosiveMass}.AsReadOnly(); }
        }


        /// <summary>
        /// Adds B into A kind by kind and returns A itself, so after C = A + B, C and A are the
        /// same object and A has changed, while B is only read.
        /// </summary>
        public static QuantitySet operator +(QuantitySet A, QuantitySet B)
        {
            A.NetWeight += B.NetWeight;
            A.NetVolume += B.NetVolume;
            A.GrossWeight += B.GrossWeight;
            A.NetExplosiveMass += B.NetExplosiveMass;

            return A;
        }

        /// <summary>
        /// Subtracts B from A in place by the same rule and returns A.
        /// </summary>
        public static QuantitySet operator -(QuantitySet A, QuantitySet B)
        {
            A.NetWeight -= B.NetWeight;
            A.NetVolume -= B.NetVolume;
            A.GrossWeight -= B.GrossWeight;
            A.NetExplosiveMass -= B.NetExplosiveMass;

            return A;
        }

        /// <summary>
        /// Scales B in place, assigning each kind the result of Quantity's own multiplication by A,
        /// and returns B rather than a new set.
        /// </summary>
        public static QuantitySet operator *(decimal A, QuantitySet B)
        {
            B.NetWeight = A * B.NetWeight;
            B.NetVolume = A * B.NetVolume;
            B.GrossWeight = A * B.GrossWeight;
            B.NetExplosiveMass = A * B.NetExplosiveMass;

            return B;
        }

        public static QuantitySet Get(int ID)
        {
            // Returns null when the data context holds no set with that ID.
            return ClientDataContext.GetInstance().QuantitySets.FirstOrDefault(quantitySets => quantitySets.ID == ID);
        }

        public void Reset()
        {
            // Each kind first gets a zero text through its Text setter, and then Quantity.Reset is
            // called on it.
            NetWeightText = "0 kg";
            NetWeight.Reset();
            NetVolumeText = "0 L";
            NetVolume.Reset();
            GrossWeightText = "0 kg";
            GrossWeight.Reset();
            NetExplosiveMassText = "0 kg";
            NetExplosiveMass.Reset();
        }

        public void Add(QuantityType QuantityType, Quantity Quantity)
        {
            switch (QuantityType)
            {
                case QuantityType.NetWeight:
                    NetWeight += Quantity;
                    break;
                case QuantityType.NetVolume:
                    NetVolume += Quantity;
                    break;
                case QuantityType.GrossWeight:
                    GrossWeight += Quantity;
                    break;
                // Any QuantityType other than the three named ones, not only NetExplosiveMass, is
                // added to NetExplosiveMass.
                default:
                    NetExplosiveMass += Quantity;
                    break;
            }
        }
    }
}
