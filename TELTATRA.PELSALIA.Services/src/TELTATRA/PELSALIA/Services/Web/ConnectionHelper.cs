namespace TELTATRA.PELSALIA.Services.Web
{
    using System;
    using System.Net.Sockets;

    /// <summary>
    /// Tells whether a host can be reached before the program opens or downloads anything from it.
    /// </summary>
    public static class ConnectionHelper
    {
        private const int CONNECT_TIMEOUT_MILLISECONDS = 3000;

        /// <summary>
        /// True when the address's host accepts a connection on the address's port in time.
        /// </summary>
        public static bool IsHostAvailable(Uri Address)
        {
            try
            {
                using (TcpClient client = new TcpClient())
                {
                    IAsyncResult connecting = client.BeginConnect(Address.Host, Address.Port, null, null);
                    if (!connecting.AsyncWaitHandle.WaitOne(CONNECT_TIMEOUT_MILLISECONDS))
                        return false;
                    client.EndConnect(connecting);
                    return true;
                }
            }
            catch (Exception)
            {
                return false;
            }
        }
    }
}
