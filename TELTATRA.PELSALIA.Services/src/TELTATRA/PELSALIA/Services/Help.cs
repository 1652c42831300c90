namespace TELTATRA.PELSALIA.Services
{
    using System;
    using System.Diagnostics;
    using System.IO;
    using TELTATRA.PELSALIA.Services.Web;

    /// <summary>
    /// The program's manual: a PDF file fetched from HelpfileUrl into the temporary folder and
    /// opened with the desktop's viewer.
    /// </summary>
    public static class Help
    {
        public static string HelpfileName { get; set; }

        public static string HelpfileUrl { get; set; }

        public static bool IsAvailable
        {
            get { return DownloadHelper.IsRessourceExisting(GetHelpfileUri()); }
        }

        /// <summary>
        /// Opens the manual, downloading it first when no copy is in the temporary folder. False when
        /// it can't be had or opened.
        /// </summary>
        public static bool Show()
        {
            try
            {
                string localFilename = Path.Combine(Path.GetTempPath(), HelpfileName);
                if (!File.Exists(localFilename))
                {
                    using (DownloadHelper downloader = new DownloadHelper())
                    {
                        downloader.DownloadFile(GetHelpfileUri(), localFilename);
                    }
                }
                HtmlMail.OpenWithDesktop(localFilename);
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        private static Uri GetHelpfileUri()
        {
            return new Uri(new Uri(HelpfileUrl), HelpfileName);
        }
    }
}
