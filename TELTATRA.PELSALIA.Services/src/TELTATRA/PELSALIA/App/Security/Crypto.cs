namespace TELTATRA.PELSALIA.App.Security
{
    using System;
    using System.IO;
    using System.Security.Cryptography;
    using System.Text;

    /// <summary>
    /// Encrypts the passwords kept in the user table. The format is the one SimplyShipping reads
    /// and writes: Base64 of a random 16-byte IV followed by the Rijndael (AES, CBC, PKCS7)
    /// cipher text of the UTF-8 text, keyed with the MD5 hash of the passphrase.
    /// </summary>
    public static class Crypto
    {
        private const string PASSPHRASE = "ENCRYPTION_PASSPHRASE";
        private const int IV_LENGTH = 16;

        public static string Encrypt(string Text)
        {
            using (RijndaelManaged rijndael = new RijndaelManaged())
            {
                rijndael.Key = GetKey();
                rijndael.GenerateIV();
                using (MemoryStream memoryStream = new MemoryStream())
                {
                    memoryStream.Write(rijndael.IV, 0, rijndael.IV.Length);
                    using (CryptoStream cryptoStream = new CryptoStream(memoryStream, rijndael.CreateEncryptor(), CryptoStreamMode.Write))
                    {
                        byte[] textBytes = Encoding.UTF8.GetBytes(Text);
                        cryptoStream.Write(textBytes, 0, textBytes.Length);
                        cryptoStream.FlushFinalBlock();
                        return Convert.ToBase64String(memoryStream.ToArray());
                    }
                }
            }
        }

        /// <summary>
        /// Text that Encrypt did not make throws (FormatException, ArgumentException or
        /// CryptographicException); no text (a user without a password) gives no text.
        /// </summary>
        public static string Decrypt(string EncryptedText)
        {
            if (string.IsNullOrEmpty(EncryptedText))
                return string.Empty;
            byte[] encryptedBytes = Convert.FromBase64String(EncryptedText);
            byte[] iv = new byte[IV_LENGTH];
            Array.Copy(encryptedBytes, iv, IV_LENGTH);
            using (RijndaelManaged rijndael = new RijndaelManaged())
            {
                rijndael.Key = GetKey();
                rijndael.IV = iv;
                using (MemoryStream memoryStream = new MemoryStream(encryptedBytes, IV_LENGTH, encryptedBytes.Length - IV_LENGTH))
                using (CryptoStream cryptoStream = new CryptoStream(memoryStream, rijndael.CreateDecryptor(), CryptoStreamMode.Read))
                using (MemoryStream textStream = new MemoryStream())
                {
                    cryptoStream.CopyTo(textStream);
                    return Encoding.UTF8.GetString(textStream.ToArray());
                }
            }
        }

        private static byte[] GetKey()
        {
            using (MD5 md5 = MD5.Create())
            {
                return md5.ComputeHash(Encoding.UTF8.GetBytes(PASSPHRASE));
            }
        }
    }
}
