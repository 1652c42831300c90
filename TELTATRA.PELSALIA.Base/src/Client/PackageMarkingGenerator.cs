/*
 * Builds a filled-in package marking Word document for a shipment and opens it. Setting
 * ShippingPaper copies shipper, consignee and reference into the shared PackageMarkingItem and
 * sets the template manager's transport mode. A CreateAndShow call then creates a fresh working
 * folder under the application data directory, copies the template into it and can add
 * dangerous-good and quantity data from an article. It then passes the item to the Word modifier,
 * which saves and shows the document. RemoveTemporaryFiles deletes all working folders at once.
 */
using TELTATRA.PELSALIA.Base.Regulations;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.MsOffice;
using System;
using System.Text;


namespace TELTATRA.PELSALIA.Base.Client
{
    public class PackageMarkingGenerator
    {
        private const String PACKAGE_MARKING_SUBFOLDER_NAME = "PackageMarkings";

        private String packageMarkingWorkingFoldername = "";
        /// <summary>
        /// Shared target of all data setters; the constructor taking an item replaces it, so
        /// shipping data set afterwards is written into the caller's object.
        /// </summary>
        private PackageMarkingItem packageMarkingItem = new PackageMarkingItem();

        WordDocumentModifier wordDocumentModifier = new WordDocumentModifier();


        private IShippingPaper shippingPaper;
        public IShippingPaper ShippingPaper
        {
            set
            {
                // Stored before the copy below because SetPackageMarkingItemShippingData reads
                // through the ShippingPaper getter; the transport mode set next drives folder
                // names and dangerous-good lookups, so set this before calling CreateAndShow.
                shippingPaper = value;
                SetPackageMarkingItemShippingData();
                TemplateManager.TransportMode = shippingPaper.Layout.TransportMode;
            }
            get { return shippingPaper; }
        }

        public TemplateManager TemplateManager { get; private set; } = new TemplateManager();

        // ------------------------------------------------

        public PackageMarkingGenerator()
        {

        }


        public PackageMarkingGenerator(PackageMarkingItem PackageMarkingItem)
        {
            this.packageMarkingItem = PackageMarkingItem;
        }


        private void SetPackageMarkingItemShippingData()
        {
            packageMarkingItem.Shipper = ShippingPaper.ShipperText;
            packageMarkingItem.Consignee = ShippingPaper.ConsigneeText;
            packageMarkingItem.ShippersReference = ShippingPaper.Reference;
        }

        public void RemoveTemporaryFiles()
        {
            try
            {
                // Deletes the whole PackageMarkings folder, including the working folders of
                // earlier calls; an IOException is rethrown with a message and the original as
                // inner exception.
                InstallationInfo.RemoveDirectory(GetPackageMarkingTemporaryFilesFoldername());
            }
            catch (System.IO.IOException exception)
            {
                throw new System.IO.IOException("Could not remove temporary files of package marking generator!", exception);
            }
        }


        // --------------------------------------------

        public void CreateAndShow()
        {
            if (packageMarkingItem != null)
            {
                SetupFilesAndFolders();
                ShowSinglePackingMarking();
            }
        }


        public void CreateAndShow(ArticleItem ArticleItem)
        {
            if (ArticleItem != null)
            {
                SetupFilesAndFolders();
                // Dangerous-good data and quantity are both chosen for the template manager's
                // current transport mode.
                SetDangerousGoodData(ArticleItem.TransportationProperty.GetShipmentInfoDangerousGood(TemplateManager.TransportMode));
                SetNetQuantityExpression(ArticleItem);
                ShowSinglePackingMarking();
            }
            else
            {
                ShowSinglePackingMarking();
            }
        }


        private void SetupFilesAndFolders()
        {
            // The folder name must be set first because the template copy target and the later
            // load both come from GetSpecificPackageMarkingFilename.
            SetPackageMarkingWorkingFoldername();
            InstallationInfo.CreateDirectoryIfNotExisting(packageMarkingWorkingFoldername);
            TemplateManager.CopyPackageMarkingTemplate(GetSpecificPackageMarkingFilename());
        }


        private void SetPackageMarkingWorkingFoldername()
        {
            // Dots in the date and colons in the time become hyphens, so a time of 14:05:09
            // appears as 14-05-09 in the folder name; calls within the same second share one
            // folder.
            packageMarkingWorkingFoldername = String.Format("{0}\\{1}_{2}_{3}", GetPackageMarkingTemporaryFilesFoldername(), TemplateManager.TransportMode.ToString(),
                DateTime.Now.ToShortDateString().Replace('.', '-'), DateTime.Now.ToLongTimeString().Replace(':', '-'));
        }


        private String GetPackageMarkingTemporaryFilesFoldername()
        {
            return InstallationInfo.GetApplicationDataDirectoryWithEndingBackslash() + PACKAGE_MARKING_SUBFOLDER_NAME;
        }


        private void SetDangerousGoodData(ShipmentInfoDangerousGood ShipmentInfoDangerousGood)
        {
            packageMarkingItem.UnNumber = ShipmentInfoDangerousGood.UnNumber;
            packageMarkingItem.ProperShippingName = ShipmentInfoDangerousGood.ProperShippingName;
        }


        private void ShowSinglePackingMarking()
        {
            wordDocumentModifier.LoadDocument(GetSpecificPackageMarkingFilename());
            wordDocumentModifier.SetBookmarkTextByStringProperties(packageMarkingItem);
            wordDocumentModifier.SaveDocument();
            wordDocumentModifier.ShowDocument();
        }


        private void SetNetQuantityExpression(ArticleItem ArticleItem)
        {
            StringBuilder NetQuantityExpression = new StringBuilder("Qty: ");
            NetQuantityExpression.Append(ArticleItem.GetApplicableDangerousGoodQuantityPerArticle(TemplateManager.TransportMode).ToString());

            // Only quantity text not ending in an uppercase G gets the Net prefix: a quantity
            // shown as 5 L gives "Net Qty: 5 L", while one ending in G stays "Qty: ...".
            if (!NetQuantityExpression.ToString().EndsWith("G"))
                NetQuantityExpression.Insert(0, "Net ");

            packageMarkingItem.Quantity = NetQuantityExpression.ToString();
        }


        private string GetSpecificPackageMarkingFilename()
        {
            // Every working folder holds its copy of the template under this fixed file name.
            return packageMarkingWorkingFoldername + "\\" + "package-marking.doc";
        }


        // -------------

        public void Dispose()
        {
            if (wordDocumentModifier != null)
                wordDocumentModifier.Dispose();
        }
    }
}
