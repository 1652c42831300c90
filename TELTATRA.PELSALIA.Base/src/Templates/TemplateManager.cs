/*
 * Finds template files for package markings and packing instructions, and reads HTML mail
 * templates embedded in the assembly. The file-based methods build their paths from the
 * application base directory and the current property values, then copy the file over a
 * destination. GetHtmlTemplate tries a language-specific resource first and falls back to the
 * plain name. The helper methods test HTML nodes for the application's resource attribute.
 */
using TELTATRA.PELSALIA.Base.Client;
using HtmlAgilityPack;
using System;
using System.IO;
using System.Reflection;
using System.Text;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.Config;

namespace TELTATRA.PELSALIA.Base.Templates
{
    public class TemplateManager
    {
        #region Constants

        private const string RESSOURCE_BASE_DIRECTORY = "Templates";

        private const string RESSOURCE_SUB_DIRECTORY = "Mailings";

        private const string FILEEXTENSION_HTML_DOCUMENT = "HTML";

        public const string PACKAGE_MARKING_FOLDERNAME = "PackageMarkings";
        public const string PACKAGE_MARKING_FILENAME = "package-marking";
        public const string PACKAGE_MARKING_FILENAME_EXTENSION = "doc";

        public const string PACKING_INSTRUCTIONS_FOLDERNAME = "PackingInstructions";
        public const string PACKING_INSTRUCTIONS_FILENAME = "packing-instruction";
        public const string PACKING_INSTRUCTIONS_FILENAME_EXTENSION = "html";

        #endregion

        #region Properties

        public TransportMode TransportMode { get; set; }

        public DinPageSize PackageMarkingPageSize { get; set; }

        /// <summary>
        /// Landscape unless set otherwise. Together with PackageMarkingPageSize it selects which
        /// marking file is used.
        /// </summary>
        public PageOrientation PackageMarkingPageOrientation { get; set; } = PageOrientation.Landscape;

        #endregion

        #region Constructors

        public TemplateManager()
        {
        }

        #endregion

        #region PackingInstructions

        public string GetPackageMarkingFilename()
        {
            // The result has the form "<base>Templates\PackageMarkings\package-marking-din-<size
            // name>-Landscape.doc". Enum.GetName returns null for an undefined value, which leaves
            // that part empty.
            return string.Format("{0}{1}\\{2}\\{3}-din-{4}-{5}.{6}", InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash(), RESSOURCE_BASE_DIRECTORY, PACKAGE_MARKING_FOLDERNAME, PACKAGE_MARKING_FILENAME, Enum.GetName(typeof(DinPageSize), PackageMarkingPageSize), Enum.GetName(typeof(PageOrientation), PackageMarkingPageOrientation), PACKAGE_MARKING_FILENAME_EXTENSION);
        }

        public string GetPackingInstructionFilename()
        {
            // The transport mode name is lower-cased. For example, Road gives
            // "<base>Templates\PackingInstructions\packing-instruction-road.html".
            return string.Format("{0}{1}\\{2}\\{3}-{4}.{5}", InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash(), RESSOURCE_BASE_DIRECTORY, PACKING_INSTRUCTIONS_FOLDERNAME, PACKING_INSTRUCTIONS_FILENAME, Enum.GetName(typeof(TransportMode), TransportMode).ToLower(), PACKING_INSTRUCTIONS_FILENAME_EXTENSION);
        }

        public void CopyPackageMarkingTemplate(string DestinationFilename)
        {
            // An existing destination file is overwritten.
            File.Copy(GetPackageMarkingFilename(), DestinationFilename, true);
        }

        public void CopyPackingInstructionTemplate(string DestinationFilename)
        {
            File.Copy(GetPackingInstructionFilename(), DestinationFilename, true);
        }

        #endregion

        #region Helper Methods

        public static bool HasApplicationResourceAttribute(HtmlNode HtmlNode)
        {
            return GetApplicationResourceAttribute(HtmlNode) != null;
        }

        public static HtmlAttribute GetApplicationResourceAttribute(HtmlNode HtmlNode)
        {
            // The attribute collection indexer returns null when the node has no "obdalio-resource"
            // attribute.
            return HtmlNode.Attributes["obdalio-resource"];
        }

        #endregion

        #region Ressource methods

        public static string GetHtmlTemplate(string FileName)
        {
            // Falls back to the plain name when the language-specific lookup gives null or an
            // empty string.
            string template = GetHtmlDocumentFromRessource(GetCultureSpecificFilename(FileName));

            if (string.IsNullOrEmpty(template))
            {
                template = GetHtmlDocumentFromRessource(FileName);
            }

            return template;
        }

        private static string GetHtmlDocumentFromRessource(string ResourceName)
        {
            string htmlCode = "";

            // The name must end in "HTML", checked without regard to case. Any other name gives an
            // empty string, which makes GetHtmlTemplate try the fallback.
            if (ResourceName.ToUpper().EndsWith(FILEEXTENSION_HTML_DOCUMENT))
            {
                try
                {
                    // The resource is decoded as UTF-8. A missing resource gives a null stream, so
                    // this fails and is caught below.
                    using (StreamReader ressourceStreamReader = new StreamReader(GetResourceStream(ResourceName), Encoding.UTF8))
                    {
                        htmlCode = ressourceStreamReader.ReadToEnd();
                    }
                }
                catch
                {
                    htmlCode = null;
                }
            }

            return htmlCode;
        }

        private static Stream GetResourceStream(string ResourceName)
        {
            string resourceName = GetFullResourceName(ResourceName);
            if(Assembly.GetExecutingAssembly().GetManifestResourceInfo(resourceName) != null)
            {
                return Assembly.GetExecutingAssembly().GetManifestResourceStream(GetFullResourceName(ResourceName));
            }

            // Resource not exists!
            return null;
        }

        private static string GetFullResourceName(string ResourceName)
        {
            // Drops the last namespace segment. From CH.PELSALIA.Base.Templates, "X.HTML" becomes
            // "CH.PELSALIA.Base.Templates.Mailings.X.HTML".
            return typeof(TemplateManager).Namespace.Substring(0, typeof(TemplateManager).Namespace.LastIndexOf('.')) + "." + RESSOURCE_BASE_DIRECTORY + "." + RESSOURCE_SUB_DIRECTORY + "." + ResourceName;
        }

        private static string GetCultureSpecificFilename(string FileName)
        {
            // The replace is case-sensitive. For example, "Offer.HTML" with language "FR" becomes
            // "Offer_fr.HTML", while a name ending in ".html" stays unchanged.
            return FileName.Replace(".HTML", "_" + Configuration<AppConfiguration>.GetInstance().TwoLetterLanguageCode.ToLower() + ".HTML");
        }

        #endregion
    
    }
}
