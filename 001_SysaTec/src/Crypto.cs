using System;
using System.Security.Cryptography;
using System.Text;

namespace SysaTec
{
    /// <summary>
    /// Triple DES as the preferences and the licence check use it: the key is the MD5 hash of the
    /// passphrase (UTF-8), ECB with PKCS7 padding, the cipher text in Base64, the plain text UTF-8.
    /// </summary>
    public class Crypto
    {
        public static Crypto i = new Crypto();

        /// <summary>
        /// The counterpart of DecryptTripleDES, for the settings the console stores (the SQL
        /// password).
        /// </summary>
        public string EncryptTripleDES(string Plain_Text, string Key)
        {
            using (var Hash = new MD5CryptoServiceProvider())
            using (var DES = new TripleDESCryptoServiceProvider())
            {
                DES.Key = Hash.ComputeHash(Encoding.UTF8.GetBytes(Key));
                DES.Mode = CipherMode.ECB;
                DES.Padding = PaddingMode.PKCS7;
                byte[] Buffer = Encoding.UTF8.GetBytes(Plain_Text);
                return Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length));
            }
        }

        /// <summary>
        /// A text that does not decrypt under the passphrase gives "0", the count of a key that
        /// is not valid.
        /// </summary>
        public string DecryptTripleDES(string Encrypted_Text, string Key)
        {
            try
            {
                using (var Hash = new MD5CryptoServiceProvider())
                using (var DES = new TripleDESCryptoServiceProvider())
                {
                    DES.Key = Hash.ComputeHash(Encoding.UTF8.GetBytes(Key));
                    DES.Mode = CipherMode.ECB;
                    DES.Padding = PaddingMode.PKCS7;
                    byte[] Buffer = Convert.FromBase64String(Encrypted_Text);
                    byte[] Plain = DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length);
                    return Encoding.UTF8.GetString(Plain);
                }
            }
            catch (Exception)
            {
                return "0";
            }
        }
    }
}
