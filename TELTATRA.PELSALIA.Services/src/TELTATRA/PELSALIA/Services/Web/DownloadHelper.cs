namespace TELTATRA.PELSALIA.Services.Web
{
    using System;
    using System.ComponentModel;
    using System.Net;

    /// <summary>
    /// Reads resources from a web server and downloads files with progress and completion events.
    /// </summary>
    public class DownloadHelper : IDisposable
    {
        private readonly WebClient webClient = new WebClient();

        /// <summary>
        /// True when the server answers a HEAD request for the address with success.
        /// </summary>
        public static bool IsRessourceExisting(Uri Address)
        {
            try
            {
                HttpWebRequest request = (HttpWebRequest)WebRequest.Create(Address);
                request.Method = "HEAD";
                using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
                {
                    return response.StatusCode == HttpStatusCode.OK;
                }
            }
            catch (WebException)
            {
                return false;
            }
        }

        public string GetRessourceContent(Uri Address)
        {
            return webClient.DownloadString(Address).Trim();
        }

        public void DownloadFile(Uri Address, string LocalFilename)
        {
            webClient.DownloadFile(Address, LocalFilename);
        }

        public void StartDownload(Uri Address, string LocalFilename, DownloadProgressChangedEventHandler ProgressChanged, AsyncCompletedEventHandler DownloadCompleted)
        {
            webClient.DownloadProgressChanged += ProgressChanged;
            webClient.DownloadFileCompleted += DownloadCompleted;
            webClient.DownloadFileAsync(Address, LocalFilename);
        }

        public void StopDownload()
        {
            webClient.CancelAsync();
        }

        public void Dispose()
        {
            webClient.Dispose();
        }
    }
}
