namespace TELTATRA.PELSALIA.App.Security
{
    using System;
    using System.Security.Cryptography;
    using System.Text;

    /// <summary>
    /// Numbers that identify an installation for a licence order.
    /// </summary>
    public static class Serial
    {
        /// <summary>
        /// 16 characters (0-9, A-F) derived from the computer's name and the edition, so the same
        /// installation always shows the same ID.
        /// </summary>
        public static string GetProductId(bool IsServerVersion)
        {
            using (SHA256 sha256 = SHA256.Create())
            {
                byte[] hash = sha256.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant() + (IsServerVersion ? "|SERVER" : "|SINGLE")));
                return BitConverter.ToString(hash, 0, 8).Replace("-", string.Empty);
            }
        }

        /// <summary>
        /// No key scheme exists here: no activation key is made, the result is empty.
        /// </summary>
        public static string GetActivationKey(string ProductId)
        {
            return string.Empty;
        }

        /// <summary>
        /// The key or ID in groups of four, e.g. "0A1B-2C3D".
        /// </summary>
        public static string ConvertToReadable(string Key)
        {
            return System.Text.RegularExpressions.Regex.Replace(Key ?? string.Empty, "(.{4})(?=.)", "$1-");
        }

        /// <summary>
        /// The product key of the Windows installation; there is none outside Windows.
        /// </summary>
        public static string GetWindowsProductKey()
        {
            return string.Empty;
        }
    }
}
