/*
 * Loads templates embedded as manifest resources in the Templates folder of this assembly.
 * GetXmlDocument parses the stream that GetResourceStream opens, and both return null when no
 * resource has the given name.
 */
using System.Reflection;
using System.IO;

namespace TELTATRA.PELSALIA.Base
{
    using TELTATRA.PELSALIA.Base.Client;
    using TELTATRA.PELSALIA.Services.Config;
    using System.Xml;

    public class TemplateHandler
    {
        #region old class methods

        private const string TEMPLATE_FOLDERNAME = "Templates";

        public static XmlDocument GetXmlDocument(string ResourceName)
        {
            XmlDocument doc = null;
            // This first call only tests that the resource exists. A second stream is then opened
            // for parsing.
            if (GetResourceStream(ResourceName) != null)
            {
                doc = new XmlDocument();
                doc.Load(GetResourceStream(ResourceName));
            }
            return doc;
        }

        public static Stream GetResourceStream(string ResourceName)
        {
            // The template must be an embedded resource in this assembly's Templates folder, e.g.
            // "TELTATRA.PELSALIA.Base.Templates." followed by the name.
            string resource = typeof(TemplateHandler).Namespace + "." + TEMPLATE_FOLDERNAME + "." + ResourceName;
            // GetManifestResourceInfo returns null for an unknown name, so a missing template
            // yields null here instead of an exception.
            if (Assembly.GetExecutingAssembly().GetManifestResourceInfo(resource) == null)
                return null;
            return Assembly.GetExecutingAssembly().GetManifestResourceStream(resource);
        }
        #endregion
    }
}
