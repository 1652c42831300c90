/*
 * Describes one packaging entity with change notification and turns it into the packaging text
 * printed on shipping documents. Every setter returns early when the new value equals the old one,
 * so PropertyChanged fires only on real changes. GetNew builds an instance with new child objects
 * and forwards their change events as changes of this object. GetShippingExpression picks a name
 * from the Type strings, the package code found for UnCode and the transport mode, and
 * SeTypeByUnCode fills Type from the same code lookup.
 */
using TELTATRA.PELSALIA.Base.Common;
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Services;
using System;
using System.ComponentModel.DataAnnotations.Schema;
using System.Text;


namespace TELTATRA.PELSALIA.Base.Client
{
    public class Packaging : EntityObject<Packaging>
    {
        // ------------- Types
        private LanguageStringClient4 type = new LanguageStringClient4();
        public LanguageStringClient4 Type
        {
            get { return type; }
            set { if (Object.Equals(type, value)) return; type = value; NotifyPropertyChanged("Type"); }
        }

        // ---------------

        private String unCode = String.Empty;
        public String UnCode
        {
            get { return unCode; }
            set { if (String.Equals(unCode, value, StringComparison.Ordinal)) return; unCode = value; NotifyPropertyChanged("UnCode"); }
        }

        private bool useAlternativeType;
        public bool UseAlternativeType
        {
            get { return useAlternativeType; }
            set { if (useAlternativeType == value) return; useAlternativeType = value; NotifyPropertyChanged("UseAlternativeType"); }
        }

        // ---------------

        // --- Empty
        private bool isEmpty;
        public bool IsEmpty
        {
            get { return isEmpty; }
            set { if (isEmpty == value) return; isEmpty = value; NotifyPropertyChanged("IsEmpty"); }
        }

        // --- Pressure Receptacle
        private bool isPressureReceptacle;
        public bool IsPressureReceptacle
        {
            get { return isPressureReceptacle; }
            set { if (isPressureReceptacle == value) return; isPressureReceptacle = value; NotifyPropertyChanged("IsPressureReceptacle"); }
        }

        // --- Salvage Packaging
        private bool isSalvagePackaging;
        public bool IsSalvagePackaging
        {
            get { return isSalvagePackaging; }
            set { if (isSalvagePackaging == value) return; isSalvagePackaging = value; NotifyPropertyChanged("IsSalvagePackaging"); }
        }

        private bool isOverpack;
        public bool IsOverpack
        {
            get { return isOverpack; }
            set { if (isOverpack == value) return; isOverpack = value; NotifyPropertyChanged("IsOverpack"); }
        }

        // --- Dimension
        private int dimensionId;
        public int DimensionId
        {
            get { return dimensionId; }
            set { if (dimensionId == value) return; dimensionId = value; NotifyPropertyChanged("DimensionId"); }
        }

        private Dimension dimension;
        public virtual Dimension Dimension
        {
            get { return dimension; }
            set { if (Object.Equals(dimension, value)) return; dimension = value; NotifyPropertyChanged("Dimension"); }
        }


        // --- TareWeight
        [NotMapped]
        public Quantity TareWeight = new Quantity(QuantityType.NetWeight);
        /// <summary>
        /// Text form of TareWeight: the getter formats the Quantity and the setter parses into that
        /// same object through SetFromString, so TareWeight itself is not replaced here; text that
        /// formats the same as the current value raises no event.
        /// </summary>
        public String TareWeightText
        {
            get { return TareWeight.ToString(); }
            set { if (String.Equals(TareWeightText, value, StringComparison.Ordinal)) return; TareWeight.SetFromString(value); NotifyPropertyChanged("TareWeightText"); }
        }

        private String markedIdentification = String.Empty;
        public String MarkedIdentification
        {
            get { return markedIdentification; }
            set { if (String.Equals(markedIdentification, value, StringComparison.Ordinal)) return; markedIdentification = value; NotifyPropertyChanged("MarkedIdentification"); }
        }



        // --------------------------------------------

        public Packaging()
        {
            // Default constructor is required!
        }


        /// <summary>
        /// Returns a packaging with new Type, Dimension and TareWeight objects whose
        /// PropertyChanged events are re-raised on this packaging as Type, Dimension and
        /// TareWeight; the plain constructor sets up none of these links and leaves Dimension null.
        /// </summary>
        public static Packaging GetNew()
        {
            Packaging Packaging = new Packaging()
            {
                Type = EntityObject<LanguageStringClient4>.GetNew(),
                Dimension = EntityObject<Dimension>.GetNew(),
                TareWeight = new Quantity(QuantityType.NetWeight) 
            };

            Packaging.Type.PropertyChanged += delegate(object sender, System.ComponentModel.PropertyChangedEventArgs args) { Packaging.NotifyPropertyChanged("Type"); };
            Packaging.Dimension.PropertyChanged += delegate(object sender, System.ComponentModel.PropertyChangedEventArgs args) { Packaging.NotifyPropertyChanged("Dimension"); };
            Packaging.TareWeight.PropertyChanged += delegate(object sender, System.ComponentModel.PropertyChangedEventArgs args) { Packaging.NotifyPropertyChanged("TareWeight"); };

            return Packaging;
        }


        public String GetShippingExpression(TransportMode TransportMode, Boolean IsPluralRequired, PackageState PackageState, Boolean AppendPackagingUnCode = false)
        {
            var shippingExpression = new StringBuilder();

            // Modes ordered before Air use the current-culture type name; Air and every later mode
            // use the English name.
            String specificPackagingTypeName = ((TransportMode < TransportMode.Air) ? Type.CurrentCulture : Type.English);

            // Normal and Overpack states print the chosen name as is; every other state derives
            // the name from the package type, and an empty name skips both branches, so at most
            // the UN code is appended.
            if (!String.IsNullOrEmpty(specificPackagingTypeName)
                && ((PackageState == PackageState.Normal) || (PackageState == PackageState.Overpack)))
            {
                shippingExpression.Append(specificPackagingTypeName);
            }
            else if (!String.IsNullOrEmpty(specificPackagingTypeName))
            {
                // Looked up even when UnCode is empty, because its Code and Material are read in
                // the Air branch below.
                PackageCode packageCode = PackageCode.Get(UnCode);

                PackageType packageType = EntityObject<PackageType>.GetNew();
                // With an UN code the package type comes from that code, without one it is looked
                // up from the Type strings; an ID of zero or less means no type was found, and the
                // Type object itself is formatted instead.
                if (!String.IsNullOrEmpty(UnCode))
                {
                    packageType = packageCode.PackageType;
                }
                else
                {
                    packageType = PackageType.Get(Type);
                }

                if (packageType.ID > 0)
                {
                    if(TransportMode >= TransportMode.Air)
                    {
                        String packagingTypeName = packageType.NameSingular.English ?? "";

                        if (IsPluralRequired)
                            packagingTypeName = packageType.NamePlural.English ?? "";

                        // Example for Air or a later mode with singular English name Box: code 4C1
                        // or 4C2 with material Wood gives "Box of wood"; another code with
                        // material Steel gives "Steel box"; an empty code, or under Air exactly a
                        // code starting with 6, gives just "Box".
                        if(packageCode.Code == "4C1" || packageCode.Code == "4C2")
                        {
                            shippingExpression.Append(packagingTypeName + " of " + packageCode.Material.English.ToLower());
                        }
                        else if(!String.IsNullOrEmpty(packageCode.Code) && (TransportMode != TransportMode.Air || !packageCode.Code.StartsWith("6")))
                        {
                            shippingExpression.Append(packageCode.Material.English + " " + packagingTypeName.ToLower());
                        }
                        else
                        {
                            shippingExpression.Append(packagingTypeName ?? "");
                        }
                    }
                    else
                    {
                        if (packageType.ID > 0)
                        {
                            String packagingTypeName = packageType.NameSingular.CurrentCulture ?? "";

                            if (IsPluralRequired)
                                packagingTypeName = packageType.NamePlural.CurrentCulture ?? "";

                            shippingExpression.Append(packagingTypeName ?? "");
                        }
                        else
                        {
                            shippingExpression.Append(String.Format("{0}", Type));
                        }
                    }
                }
                else
                {
                    shippingExpression.Append(String.Format("{0}", Type));
                }
            }

            // Independent of the branches above: with the flag set and UnCode 4C1, " (4C1)" is
            // appended, even to an otherwise empty expression.
            if (!String.IsNullOrEmpty(UnCode) & AppendPackagingUnCode)
            {
                shippingExpression.Append(" (" + UnCode + ")");
            }


            return shippingExpression.ToString();
        }


        /// <summary>
        /// Sets UnCode and passes the singular name of the package type found for that code to
        /// Type.Set.
        /// </summary>
        public void SeTypeByUnCode(String UnCode)
        {
            this.UnCode = UnCode;
            this.Type.Set(PackageCode.Get(UnCode).PackageType.NameSingular);
        }
    }
}
