/*
 * Builds a packing instruction for one packing inspector item as a PDF and opens it. CreateAndShow
 * first creates a time-stamped working folder under the application data directory and copies the
 * HTML template from the TemplateManager into it. It then edits that index.html in three passes,
 * each loading and saving the file again: fill in the item's property values, turn relative link
 * paths into absolute ones, and extract embedded images into an Images subfolder. The HTML is
 * converted to PDF and opened. Every path helper reads the working folder name held in a field, so
 * that name must be set first.
 */
using System.Diagnostics;
using TELTATRA.PELSALIA.Base.Models;
using TELTATRA.PELSALIA.Base.Templates;
using TELTATRA.PELSALIA.Services;
using TELTATRA.PELSALIA.Services.HTML;
using TELTATRA.PELSALIA.Services.Resources;
using HtmlAgilityPack;

namespace TELTATRA.PELSALIA.Base.Regulations
{
    public class PackingInstructionGenerator
    {
        #region Constants

        const string PACKING_INSTRUCTION_SUBFOLDER_NAME = "PackingInstructions";
        const string PACKING_INSTRUCTION_HTML_FILENAME = "index.html";
        const string PACKING_INSTRUCTION_PDF_FILENAME = "PackingInstruction.pdf";

        #endregion

        #region Fields

        TemplateManager templateManager = new TemplateManager();
        PackingInspectorItem packingInspectorItem = new PackingInspectorItem();
        /// <summary>
        /// Filled by SetPackingInstructionWorkingFoldername at the start of each CreateAndShow and
        /// read by every path helper, so each run works in its own folder.
        /// </summary>
        string packingInstructionWorkingFoldername = "";

        #endregion

        #region Properties

        public TemplateManager TemplateManager
        {
            get { return this.templateManager; }
            protected set
            {
                if (value == this.templateManager)
                    return;

                this.templateManager = value;
            }
        }

        public PackingInspectorItem PackingInspectorItem
        {
            get { return this.packingInspectorItem; }
            set
            {
                if (value == this.packingInspectorItem)
                    return;

                this.packingInspectorItem = value;
                // Keeps the template manager's transport mode in step with the item, because the
                // working folder name and the DangerousGoods lookup read the mode from the
                // template manager; assign the item before calling CreateAndShow.
                this.templateManager.TransportMode = this.packingInspectorItem.TransportMode;
            }
        }

        #endregion

        #region Methods

        #region Public

        public void RemoveTemporaryFiles()
        {
            try
            {
                // Deletes the whole PackingInstructions folder, so the working folders of all
                // earlier runs go with it; an IOException is rethrown with a clearer message and
                // the original as inner exception.
                InstallationInfo.RemoveDirectory(GetPackingInstructionTemporaryFilesFoldername());
            }
            catch (System.IO.IOException e)
            {
                throw new System.IO.IOException("Could not remove temporary files of packing instruction generator!", e);
            }
        }

        public void CreateAndShow()
        {
            // Must run first: it sets the working folder name that GetHtmlFilename and
            // GetPdfFilename build on, and it writes the filled-in HTML there.
            SetupFilesAndFolders();
            var htmlDoc = HtmlConverter.LoadHtmlDocumentFromFile(GetHtmlFilename());
            HtmlConverter.SaveHtmlDocumentAsPdf(htmlDoc, GetPdfFilename());
            // Starting a process with a file path opens the PDF in the program associated with
            // that file type; the process is neither awaited nor tracked.
            Process.Start(GetPdfFilename());
        }

        void SetupFilesAndFolders()
        {
            SetPackingInstructionWorkingFoldername();
            InstallationInfo.CreateDirectoryIfNotExisting(packingInstructionWorkingFoldername);
            // The template must be copied before SetDynamicDataInHtmlFile, which reads and
            // rewrites this copy.
            templateManager.CopyPackingInstructionTemplate(GetHtmlFilename());
            SetDynamicDataInHtmlFile();
        }

        void SetPackingInstructionWorkingFoldername()
        {
            // Combines the transport mode name, the ID of the dangerous good at that mode's index
            // and the current date and time, with '.' and ':' replaced by '-' since ':' may not
            // appear in Windows file names. A mode named M with good ID 42 gives M_DG-ID_42_
            // followed by the date and time parts, so runs a second apart get different folders.
            packingInstructionWorkingFoldername = string.Format("{0}\\{1}_DG-ID_{2}_{3}_{4}", GetPackingInstructionTemporaryFilesFoldername(), System.Enum.GetName(typeof(Client.TransportMode), this.templateManager.TransportMode), this.packingInspectorItem.ArticleItem.TransportationProperty.DangerousGoods[(int)this.templateManager.TransportMode].ID, System.DateTime.Now.ToShortDateString().Replace('.', '-'), System.DateTime.Now.ToLongTimeString().Replace(':', '-'));
        }

        #endregion

        #region Private

        #region Paths, Filenames and Foldernames

        string GetPackingInstructionTemporaryFilesFoldername()
        {
            // Appends PackingInstructions directly to the application data directory path, adding
            // no separator here; this folder is the parent of every run's working folder.
            return string.Format("{0}{1}", InstallationInfo.GetApplicationDataDirectoryWithEndingBackslash(), PACKING_INSTRUCTION_SUBFOLDER_NAME);
        }

        #endregion

        #region Content Generation

        void SetDynamicDataInHtmlFile()
        {
            // Order matters: property values are filled in first, the Images folder must exist
            // before images are saved into it, and each pass reloads the file the previous pass
            // saved.
            ReplaceObjectModelProperties();
            InstallationInfo.CreateDirectoryIfNotExisting(GetSpecificPackingInstructionImageFoldername());
            ChangeAllLinkFilePathFromRelativeToAbsolute();
            ReplacSetAllImageResources();
        }

        /// <summary>
        /// Replaces specific elements by their texts. Elements are assigned respectively. Procedure: Element attribute --> Property dictionary entry (Object-Type/Property -Name) --> Set inner text on the element.
        /// </summary>
        void ReplaceObjectModelProperties()
        {
            var htmlModifier = new HtmlModifier();
            htmlModifier.LoadHtmlFromFile(GetHtmlFilename());
            htmlModifier.SetElementInnerHtmlByPropertyNamesAndTypes<PackingInspectorItem>(this.packingInspectorItem);
            htmlModifier.SaveToFile(GetHtmlFilename());
        }

        void ChangeAllLinkFilePathFromRelativeToAbsolute()
        {
            var htmlModifier = new HtmlModifier();
            htmlModifier.LoadHtmlFromFile(GetHtmlFilename());
            HtmlNodeCollection linkNodes = htmlModifier.GetAllLinkNodes();

            // Nothing is saved when the document has no link nodes.
            if (linkNodes != null)
            {
                foreach (HtmlNode item in linkNodes)
                {
                    int i = 0;
                    // Counts the leading characters that are not letters, such as dots and
                    // slashes. For the href ../css/style.css the loop stops with i at 3.
                    for (; (i < item.Attributes["href"].Value.Length) && !char.IsLetter(item.Attributes["href"].Value[i]); i++)
                    { }

                    // Only hrefs with a leading non-letter part are rewritten, e.g.
                    // ../css/style.css becomes the base directory plus css\style.css; forward
                    // slashes turn into backslashes to form a Windows path, and hrefs starting
                    // with a letter stay unchanged.
                    if (i > 0)
                        item.Attributes["href"].Value = string.Format(@"{0}{1}", InstallationInfo.GetCurrentDomainBaseDirectoryWithEndingBackslash(), item.Attributes["href"].Value.Remove(0, i).Replace("/", @"\"));
                }
                htmlModifier.SaveToFile(GetHtmlFilename());
            }
        }

        void ReplacSetAllImageResources()
        {
            var htmlModifier = new HtmlModifier();
            htmlModifier.LoadHtmlFromFile(GetHtmlFilename());

            var imageNodes = htmlModifier.GetAllImageNodes();
            if (imageNodes != null)
            {
                foreach (var imageNode in imageNodes)
                {
                    //Images represent a logo or an applicable UN symbol -> ignore other pictures (always with attribute "src")
                    if (TemplateManager.HasApplicationResourceAttribute(imageNode))
                    {
                        // Extracts the embedded resource named by the application attribute into
                        // the Images folder.
                        ResourceHandler.SaveResourceToFile(GetFullQualifiedResourceName(imageNode), GetImageFilename(imageNode));
                        SetResourceImageAttributes(imageNode);
                        // Removing the attribute must come last, because GetImageFilename and
                        // SetResourceImageAttributes both read it.
                        RemoveApplicationAttribute(imageNode);
                    }
                }
                // Saved once after all image nodes are edited; skipped when the document has no
                // image nodes.
                htmlModifier.SaveToFile(GetHtmlFilename());
            }
        }

        void SetResourceImageAttributes(HtmlNode ImageNode)
        {
            ImageNode.Attributes["src"].Value = GetImageFilename(ImageNode);
            // src now points to the extracted file, and alt takes the raw resource attribute
            // value.
            ImageNode.Attributes["alt"].Value = TemplateManager.GetApplicationResourceAttribute(ImageNode).Value;
        }

        /// <summary>
        /// Applicationn attribute demands when the html file is read from the Html agility pack / it only accepts html 5 compliant code 
        /// -> attribute has to be removed cause it is only for the application itself and does not affect the rendering
        /// </summary>
        void RemoveApplicationAttribute(HtmlNode HtmlNode)
        {
            if (TemplateManager.HasApplicationResourceAttribute(HtmlNode))
            {
                HtmlNode.Attributes.Remove(TemplateManager.GetApplicationResourceAttribute(HtmlNode));
            }
        }

        #endregion

        #endregion

        #region Getter
        
        IDangerousGood GetApplicableDangerousGood()
        {
            // Same lookup as in the working folder name: DangerousGoods is indexed by the integer
            // value of the transport mode.
            return this.packingInspectorItem.ArticleItem.TransportationProperty.DangerousGoods[(int)this.templateManager.TransportMode];
        }

        #endregion

        string GetHtmlFilename()
        {
            // The HTML and PDF files sit directly in the working folder; like the other path
            // helpers this depends on SetPackingInstructionWorkingFoldername having run.
            return string.Format(@"{0}\{1}", this.packingInstructionWorkingFoldername, PACKING_INSTRUCTION_HTML_FILENAME);
        }

        string GetPdfFilename()
        {
            return string.Format(@"{0}\{1}", this.packingInstructionWorkingFoldername, PACKING_INSTRUCTION_PDF_FILENAME);
        }

        string GetSpecificPackingInstructionImageFoldername()
        {
            return string.Format(@"{0}\Images", this.packingInstructionWorkingFoldername);
        }

        string GetImageFilename(HtmlNode HtmlNode)
        {
            // Drops the attribute text up to and including its first dot, e.g. Images.logo.png
            // becomes logo.png inside the Images folder; without a dot IndexOf returns -1, so
            // nothing is removed.
            return string.Format(@"{0}\{1}", GetSpecificPackingInstructionImageFoldername(), TemplateManager.GetApplicationResourceAttribute(HtmlNode).Value.Remove(0, TemplateManager.GetApplicationResourceAttribute(HtmlNode).Value.IndexOf(".") + 1));
        }

        string GetFullQualifiedResourceName(HtmlNode HtmlNode)
        {
            // For example, "Images.logo.png" becomes "TELTATRA.PELSALIA.Base.Images.logo.png".
            return string.Format("TELTATRA.PELSALIA.Base.{0}", TemplateManager.GetApplicationResourceAttribute(HtmlNode).Value);
        }

        #endregion
    }
}
