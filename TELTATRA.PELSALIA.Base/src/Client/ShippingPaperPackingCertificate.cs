/*
 * Holds the fields of a packing certificate as plain strings on an entity object: container or
 * vehicle identification, gross mass, seal numbers, signatory name, role and company, and the
 * packing place and date. Every property follows one pattern. The field starts as an empty string,
 * the setter skips ordinally equal values, and a notification named through nameof is raised only
 * on a real change.
 */
using System;
using TELTATRA.PELSALIA.Base.Common;

namespace TELTATRA.PELSALIA.Base.Client
{
    /** 
     * This class holds information about a  packing certificate.
     */
    public class ShippingPaperPackingCertificate : EntityObject<ShippingPaperPackingCertificate>
    {

        // Mapped Fields used





        private string containerVehicleIdentification = string.Empty;

        /** 
        * Gets or sets the ContainerVehicleIdentification.
        */
        public string ContainerVehicleIdentification
        {
            get => containerVehicleIdentification;
            set
            {
                // The comparison is ordinal, so values that differ only in case or in trailing
                // spaces still count as changes and notify.
                if (string.Equals(containerVehicleIdentification, value, StringComparison.Ordinal)) return;
                containerVehicleIdentification = value;
                NotifyPropertyChanged(nameof(ContainerVehicleIdentification));
            }
        }


        /// <summary>
        /// Gross mass is kept as free text, so no unit, number format or range is checked here.
        /// </summary>
        private string grossMass = string.Empty;

        /** 
        * Gets or sets the GrossMass.
        */
        public string GrossMass
        {
            get => grossMass;
            set
            {
                if (string.Equals(grossMass, value, StringComparison.Ordinal)) return;
                grossMass = value;
                NotifyPropertyChanged(nameof(GrossMass));
            }
        }



        /// <summary>
        /// All seal numbers share one string, and nothing here enforces how several numbers are
        /// separated.
        /// </summary>
        private string sealNumbers = string.Empty;

        /** 
        * Gets or sets the SealNumbers.
        */
        public string SealNumbers
        {
            get => sealNumbers;
            set
            {
                if (string.Equals(sealNumbers, value, StringComparison.Ordinal)) return;
                sealNumbers = value;
                NotifyPropertyChanged(nameof(SealNumbers));
            }
        }



        private string signatoryName = string.Empty;

        /** 
        * Gets or sets the SignatoryName.
        */
        public string SignatoryName
        {
            get => signatoryName;
            set
            {
                // Because the field starts empty rather than null, readers get an empty string
                // until a signatory is entered.
                if (string.Equals(signatoryName, value, StringComparison.Ordinal)) return;
                signatoryName = value;
                NotifyPropertyChanged(nameof(SignatoryName));
            }
        }



        private string signatoryRole = string.Empty;

        /** 
        * Gets or sets the SignatoryRole.
        */
        public string SignatoryRole
        {
            get => signatoryRole;
            set
            {
                if (string.Equals(signatoryRole, value, StringComparison.Ordinal)) return;
                signatoryRole = value;
                NotifyPropertyChanged(nameof(SignatoryRole));
            }
        }


        private string signatoryCompanyName = string.Empty;

        /** 
        * Gets or sets the SignatoryCompanyName.
        */
        public string SignatoryCompanyName
        {
            get => signatoryCompanyName;
            set
            {
                if (string.Equals(signatoryCompanyName, value, StringComparison.Ordinal)) return;
                signatoryCompanyName = value;
                NotifyPropertyChanged(nameof(SignatoryCompanyName));
            }
        }


        private string packingPlace = string.Empty;

        /** 
        * Gets or sets the Packing Place.
        */
        public string PackingPlace
        {
            // The setter stores the place exactly as given, with no trimming or validation.
            get => packingPlace;
            set
            {
                if (string.Equals(packingPlace, value, StringComparison.Ordinal)) return;
                packingPlace = value;
                NotifyPropertyChanged(nameof(PackingPlace));
            }
        }

        /// <summary>
        /// The packing date is a string, not a DateTime, so its format is whatever the caller
        /// supplies and nothing here parses or checks it.
        /// </summary>
        private string packingDate = string.Empty;

        /** 
        * Gets or sets the Packing Date.
        */
        public string PackingDate
        {
            get => packingDate;
            set
            {
                if (string.Equals(packingDate, value, StringComparison.Ordinal)) return;
                packingDate = value;
                NotifyPropertyChanged(nameof(PackingDate));
            }
        }
    }
}
