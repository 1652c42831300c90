/*
 * Holds a sea-transport shipping paper: ports, signatory and emergency number, and container and
 * packing certificate data, each behind a setter that raises PropertyChanged only when the value
 * changes. GetNew creates an instance with new name, description and title strings, the default
 * sea layout and an empty packing certificate. The two override methods fill template text by
 * replacing # placeholders with these values: header placeholders in one, packing certificate and
 * signatory placeholders in the other. GetViewableEntries turns all stored papers into list
 * entries filtered by a text search.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.ComponentModel.DataAnnotations.Schema;
using TELTATRA.PELSALIA.Base.Properties;


namespace TELTATRA.PELSALIA.Base.Client
{
    public class ShippingPaperSea : ShippingPaper<ShippingPaperSea>, IShippingPaper
    {
        // -------------------   Sea Shipping Paper Properties

        private string portOfDeparture = String.Empty;
        public string PortOfDeparture
        {
            get { return portOfDeparture; }
            set { if (String.Equals(portOfDeparture, value, StringComparison.Ordinal)) return; portOfDeparture = value; NotifyPropertyChanged("PortOfDeparture"); }
        }


        private string portOfDestination = String.Empty;
        public string PortOfDestination
        {
            get { return portOfDestination; }
            set { if (String.Equals(portOfDestination, value, StringComparison.Ordinal)) return; portOfDestination = value; NotifyPropertyChanged("PortOfDestination"); }
        }

        //------------------------------ Signatory Area ---------------------------

        private string emergencyTelephoneNumber = String.Empty;
        public string EmergencyTelephoneNumber
        {
            get { return emergencyTelephoneNumber; }
            set { if (String.Equals(emergencyTelephoneNumber, value, StringComparison.Ordinal)) return; emergencyTelephoneNumber = value; NotifyPropertyChanged("EmergencyTelephoneNumber"); }
        }

        private string signatoryCompanyName = String.Empty;
        public string SignatoryCompanyName
        {
            get { return signatoryCompanyName; }
            set { if (String.Equals(signatoryCompanyName, value, StringComparison.Ordinal)) return; signatoryCompanyName = value; NotifyPropertyChanged("SignatoryCompanyName"); }
        }

        private string signatoryName = String.Empty;
        public string SignatoryName
        {
            get { return signatoryName; }
            set { if (String.Equals(signatoryName, value, StringComparison.Ordinal)) return; signatoryName = value; NotifyPropertyChanged("SignatoryName"); }
        }

        private string signatoryTitle = String.Empty;
        public string SignatoryTitle
        {
            get { return signatoryTitle; }
            set { if (String.Equals(signatoryTitle, value, StringComparison.Ordinal)) return; signatoryTitle = value; NotifyPropertyChanged("SignatoryTitle"); }
        }

        private string signatoryPlace = String.Empty;
        public string SignatoryPlace
        {
            get { return signatoryPlace; }
            set { if (String.Equals(signatoryPlace, value, StringComparison.Ordinal)) return; signatoryPlace = value; NotifyPropertyChanged("SignatoryPlace"); }
        }


        //------------------------------ Container Area ---------------------------

        private bool includeRoadShipment;
        public bool IncludeRoadShipment
        {
            get { return includeRoadShipment; }
            set { if (includeRoadShipment == value) return; includeRoadShipment = value; NotifyPropertyChanged("IncludeRoadShipment"); }
        }


        private bool isMultimodalShippingPaper;
        public bool IsMultimodalShippingPaper
        {
            get { return isMultimodalShippingPaper; }
            set { if (isMultimodalShippingPaper == value) return; isMultimodalShippingPaper = value; NotifyPropertyChanged("IsMultimodalShippingPaper"); }
        }


        /// <summary>
        /// Not mapped to the database, so a road paper linked here is not stored with the sea
        /// paper.
        /// </summary>
        private ShippingPaperRoad shippingPaperRoad;
        [NotMapped]
        [DoNotCopy]
        public ShippingPaperRoad ShippingPaperRoad
        {
            get { return shippingPaperRoad; }
            set { if (Object.Equals(shippingPaperRoad, value)) return; shippingPaperRoad = value; NotifyPropertyChanged("ShippingPaperRoad"); }
        }


        /// <summary>
        /// Nullable key: a sea paper may have no container, unlike the packing certificate, whose
        /// key is a plain int.
        /// </summary>
        private int? cargoContainerId;
        public int? CargoContainerId
        {
            get { return cargoContainerId; }
            set { if (Nullable.Equals(cargoContainerId, value)) return; cargoContainerId = value; NotifyPropertyChanged("CargoContainerId"); }
        }

        private CargoContainer container;
        public virtual CargoContainer Container
        {
            get { return container; }
            set { if (Object.Equals(container, value)) return; container = value; NotifyPropertyChanged("Container"); }
        }


        private int shippingPaperPackingCertificateId;
        public int ShippingPaperPackingCertificateId
        {
            get { return shippingPaperPackingCertificateId; }
            set { if (shippingPaperPackingCertificateId == value) return; shippingPaperPackingCertificateId = value; NotifyPropertyChanged("ShippingPaperPackingCertificateId"); }
        }

        private ShippingPaperPackingCertificate shippingPaperPackingCertificate;
        public virtual ShippingPaperPackingCertificate ShippingPaperPackingCertificate
        {
            get { return shippingPaperPackingCertificate; }
            set { if (Object.Equals(shippingPaperPackingCertificate, value)) return; shippingPaperPackingCertificate = value; NotifyPropertyChanged("ShippingPaperPackingCertificate"); }
        }


        // ------------------------------------------------------------------

        public static ShippingPaperSea GetNew()
        {
            // The packing certificate created here matters, because
            // ReplaceStaticInfoTextReferences reads its members without a null check.
            return new ShippingPaperSea()
            {
                Name = EntityObject<ShippingPaperString>.GetNew(),
                Description = EntityObject<ShippingPaperString>.GetNew(),
                Title = EntityObject<ShippingPaperString>.GetNew(),
                Layout = ShippingPaperLayout.GetDefault(TransportMode.Sea),
                ShippingPaperPackingCertificate = EntityObject<ShippingPaperPackingCertificate>.GetNew()
            };
        }


        // --------------------------------------------

        protected override String ReplaceStaticHeaderTextReferences(String Text)
        {
            // The template holds backslash-r backslash-n as literal characters; they become the
            // LINEFEED value before the placeholders are filled.
            if (Text.Contains("\\r\\n"))
                Text = Text.Replace("\\r\\n", LINEFEED);

            // ShipperText, ConsigneeText and Reference are not declared in this class and come
            // from the ShippingPaper base.
            Text = Text.Replace("#Shipper", ShipperText);
            Text = Text.Replace("#Consignee", ConsigneeText);

            Text = Text.Replace("#PortOfDeparture", PortOfDeparture);
            Text = Text.Replace("#PortOfDestination", PortOfDestination);

            Text = Text.Replace("#Reference", Reference);

            if (Text.Contains(ADDITIONAL_HANDLING_INFORMATION))
                Text = Text.Replace(ADDITIONAL_HANDLING_INFORMATION, AdditionalHandlingInformation);

            return Text;
        }


        protected override String ReplaceStaticInfoTextReferences(String Text)
        {
            // Certificate values are substituted directly, so an empty certificate value removes
            // its placeholder.
            Text = Text.Replace("#PackingCertificateContainerVehicleIdentification", ShippingPaperPackingCertificate.ContainerVehicleIdentification);
            Text = Text.Replace("#PackingCertificateContainerVerifiedGrossMass", ShippingPaperPackingCertificate.GrossMass);
            Text = Text.Replace("#PackingCertificateContainerSealNumbers", ShippingPaperPackingCertificate.SealNumbers);

            // Built from the name, then the role after a comma only when both exist, then the
            // company on a new line: name N, role R and company C give "N, R", LINEFEED, "C"; a
            // role R alone gives "R".
            if (Text.Contains("#PackingCertificateSignatory"))
            {
                StringBuilder PackingCertificateSignatory = new StringBuilder();
                PackingCertificateSignatory.Append(ShippingPaperPackingCertificate.SignatoryName);

                if (!String.IsNullOrEmpty(ShippingPaperPackingCertificate.SignatoryRole))
                {
                    PackingCertificateSignatory.Append(!String.IsNullOrEmpty(ShippingPaperPackingCertificate.SignatoryName) ? ", " : String.Empty);
                    PackingCertificateSignatory.Append(ShippingPaperPackingCertificate.SignatoryRole);
                }

                PackingCertificateSignatory.Append(!String.IsNullOrEmpty(ShippingPaperPackingCertificate.SignatoryCompanyName) ?
                    LINEFEED + ShippingPaperPackingCertificate.SignatoryCompanyName : String.Empty);

                Text = Text.Replace("#PackingCertificateSignatory", PackingCertificateSignatory.ToString());
            }

            // The place is replaced before the date because the date's separator depends on it:
            // place P and date D give "P, D" when the date placeholder follows the place, an empty
            // place gives just "D", and an empty date removes its placeholder.
            Text = Text.Replace("#PackingCertificatePackingPlace", ShippingPaperPackingCertificate.PackingPlace);

            if (Text.Contains("#PackingCertificatePackingDate"))
            {
                if (!String.IsNullOrEmpty(ShippingPaperPackingCertificate.PackingDate))
                {
                    if (String.IsNullOrEmpty(ShippingPaperPackingCertificate.PackingPlace))
                        Text = Text.Replace("#PackingCertificatePackingDate", ShippingPaperPackingCertificate.PackingDate);
                    else
                        Text = Text.Replace("#PackingCertificatePackingDate", ", " + ShippingPaperPackingCertificate.PackingDate);
                }
                else
                {
                    Text = Text.Replace("#PackingCertificatePackingDate", String.Empty);
                }
            }

            if (Text.Contains("#Signatory"))
            {
                // Same pattern as the certificate signatory but with this paper's own fields: the
                // title is joined with a comma only if a name precedes it, and the company goes on
                // a new line.
                Text = Text.Replace("#Signatory", SignatoryName +
                    (!String.IsNullOrEmpty(SignatoryTitle) ? (!String.IsNullOrEmpty(SignatoryName) ? ", " : String.Empty) + SignatoryTitle : String.Empty) +
                    (!String.IsNullOrEmpty(SignatoryCompanyName) ? LINEFEED + SignatoryCompanyName : String.Empty));
            }

            if (Text.Contains("#PlaceAndDate"))
            {
                // ShippingDate is text; a value equal to the short-date form of DateTime.MinValue
                // counts as unset, so only the place is written.
                Text = Text.Replace("#PlaceAndDate", SignatoryPlace + (!String.IsNullOrEmpty(ShippingDate) && ShippingDate != DateTime.MinValue.ToShortDateString() ?
                    ", " + ShippingDate : String.Empty));
            }

            // An empty emergency number prints a hyphen instead of leaving the field blank.
            Text = Text.Replace("#24HourNumber", !String.IsNullOrEmpty(EmergencyTelephoneNumber) ? EmergencyTelephoneNumber : "-");
            // These fixed texts come from the application resources, not from this paper.
            Text = Text.Replace("#EngineInformation", Resources.ShippingPaperText_EngineInformation);
            Text = Text.Replace("#Disclaimer", Resources.ShippingPaperText_Disclaimer);

            return Text;
        }


        /// <summary>
        /// Loads every paper through GetList, projects it and filters in memory; the filter text
        /// joins name, description, shipping date and reference and is compared case-insensitively
        /// via ToLower, and the default empty filter matches every entry.
        /// </summary>
        public static List<ShippingPaperListEntry> GetViewableEntries(String Filter = "")
        {
            return GetList().Select(shippingPaper => new ShippingPaperListEntry()
            {
                ID = shippingPaper.ID,
                Filter = String.Format("{0}{1}{2}{3}", shippingPaper.Name, shippingPaper.Description, shippingPaper.ShippingDate, shippingPaper.Reference),
                Name = shippingPaper.Name.CurrentCulture,
                Description = shippingPaper.Description.CurrentCulture,
                ShippingDate = shippingPaper.ShippingDate,
                Reference = shippingPaper.Reference
            }).ToList().Where(shippingPaper => shippingPaper.Filter.ToLower().Contains(Filter.ToLower())).ToList();
        }
    }
}
