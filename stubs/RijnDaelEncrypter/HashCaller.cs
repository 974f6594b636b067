// Stands in for the RijnDaelEncrypter assembly's HashCaller (string encryption for licence file lines and saved settings).
using System;
using System.Security.Cryptography;
using System.Text;

namespace RijnDaelEncrypter
{
    /// <summary>
    /// Encrypts a string with AES (Rijndael, 128-bit block) under this stand-in's own key and returns
    /// Base64; strDecrypt reverses it. The same text always gives the same cipher text (fixed IV),
    /// so a licence line can be searched for by its encrypted key.
    /// </summary>
    public class HashCaller
    {
        // The stand-in's own key material; files written by another implementation do not decrypt.
        private const string Passphrase = "stand-in HashCaller key";
        private static readonly byte[] Salt = Encoding.ASCII.GetBytes("HashCallerSalt01");

        private static SymmetricAlgorithm CreateAlgorithm()
        {
            var aes = Rijndael.Create();
            aes.BlockSize = 128;
            aes.Mode = CipherMode.CBC;
            aes.Padding = PaddingMode.PKCS7;
            using (var derive = new Rfc2898DeriveBytes(Passphrase, Salt, 1000))
            {
                aes.Key = derive.GetBytes(32);
                aes.IV = derive.GetBytes(16);
            }
            return aes;
        }

        public string strEncrypt(string plainText)
        {
            if (plainText == null) plainText = "";
            byte[] input = Encoding.UTF8.GetBytes(plainText);
            using (var aes = CreateAlgorithm())
            using (var enc = aes.CreateEncryptor())
            {
                return Convert.ToBase64String(enc.TransformFinalBlock(input, 0, input.Length));
            }
        }

        public string strDecrypt(string cipherText)
        {
            byte[] input = Convert.FromBase64String((cipherText ?? "").Trim());
            using (var aes = CreateAlgorithm())
            using (var dec = aes.CreateDecryptor())
            {
                return Encoding.UTF8.GetString(dec.TransformFinalBlock(input, 0, input.Length));
            }
        }
    }
}
