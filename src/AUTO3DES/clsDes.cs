/*
 * Encrypts or decrypts a whole file with Triple DES in CBC mode with PKCS7 padding, deriving both
 * key and IV from a text key. The public encrypt and decrypt both go through Transform, which logs
 * entry and exit through the BaseLogger singleton and turns any thrown exception into 999.
 * TransformFile checks the paths, reads the whole source into memory, transforms it in a single
 * call and writes the result. Every logging call is wrapped so that a logger failure can't change
 * the return code.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace AUTO3DES
{
    /// <summary>
    /// Triple DES over a whole file, for the .PY2 and .MCQ files.
    /// Return codes: 0 done, 101 source file not found, 102 source file invalid,
    /// 201 destination file path not found, 999 system error.
    /// </summary>
    public class clsDes
    {
        public const short RC_OK = 0;
        public const short RC_SOURCE_NOT_FOUND = 101;
        public const short RC_SOURCE_INVALID = 102;
        public const short RC_DEST_PATH_NOT_FOUND = 201;
        public const short RC_SYSTEM_ERROR = 999;

        public short encrypt(string sourceFile, string destinationFile, string key)
        {
            return Transform("clsDes.encrypt", sourceFile, destinationFile, key, true);
        }

        public short decrypt(string sourceFile, string destinationFile, string key)
        {
            return Transform("clsDes.decrypt", sourceFile, destinationFile, key, false);
        }

        private short Transform(string id, string sourceFile, string destinationFile, string key, bool isEncrypt)
        {
            BaseLogger logger = BaseLogger.GetInstance();
            Log(() => logger.WriteLog(EntryStatus.ENTER, id));
            short result;
            try
            {
                result = TransformFile(sourceFile, destinationFile, key, isEncrypt);
            }
            catch (Exception ex)
            {
                Log(() => logger.WriteLog(ex.ToString(), id, LogLevel.Error));
                result = RC_SYSTEM_ERROR;
            }
            // 999 is skipped here because its exception text was already logged in the catch.
            if (result != RC_OK && result != RC_SYSTEM_ERROR)
            {
                Log(() => logger.WriteLog("return code " + result, id, LogLevel.Error));
            }
            Log(() => logger.WriteLog(EntryStatus.EXIT, id));
            return result;
        }

        private static short TransformFile(string sourceFile, string destinationFile, string key, bool isEncrypt)
        {
            if (string.IsNullOrEmpty(sourceFile) || !File.Exists(sourceFile))
                return RC_SOURCE_NOT_FOUND;
            // The path is made full first, so a bare file name is checked against the current
            // directory. A null destination throws here and ends as 999.
            string folder = Path.GetDirectoryName(Path.GetFullPath(destinationFile));
            if (!Directory.Exists(folder))
                return RC_DEST_PATH_NOT_FOUND;

            byte[] input = File.ReadAllBytes(sourceFile);
            byte[] output;
            using (TripleDES des = CreateDes(key))
            {
                if (isEncrypt)
                {
                    using (ICryptoTransform transform = des.CreateEncryptor())
                        output = transform.TransformFinalBlock(input, 0, input.Length);
                }
                else
                {
                    // Ciphertext is always a non-empty multiple of the 8-byte block, because PKCS7
                    // adds 1 to 8 bytes. For example, 13 bytes of plaintext encrypt to 16 bytes.
                    // Any other length is rejected without decrypting.
                    if (input.Length == 0 || input.Length % 8 != 0)
                        return RC_SOURCE_INVALID;
                    try
                    {
                        using (ICryptoTransform transform = des.CreateDecryptor())
                            output = transform.TransformFinalBlock(input, 0, input.Length);
                    }
                    catch (CryptographicException)
                    {
                        // A bad padding, as from a wrong key or damaged data, is reported as an
                        // invalid source rather than 999.
                        return RC_SOURCE_INVALID;
                    }
                }
            }
            // The destination is reached only after a successful transform, so an invalid source
            // leaves it untouched. An existing file is overwritten.
            File.WriteAllBytes(destinationFile, output);
            return RC_OK;
        }

        /// <summary>
        /// The 16-byte key is the MD5 of the key text, the IV the first 8 bytes of its SHA-1.
        /// </summary>
        private static TripleDES CreateDes(string key)
        {
            byte[] keyText = Encoding.UTF8.GetBytes(key ?? string.Empty);
            TripleDES des = TripleDES.Create();
            des.Mode = CipherMode.CBC;
            des.Padding = PaddingMode.PKCS7;
            using (MD5 md5 = MD5.Create())
                des.Key = md5.ComputeHash(keyText);
            using (SHA1 sha1 = SHA1.Create())
            {
                byte[] iv = new byte[8];
                // SHA-1 yields 20 bytes, and only the first 8 are kept to match the block size.
                Array.Copy(sha1.ComputeHash(keyText), iv, 8);
                des.IV = iv;
            }
            return des;
        }

        private static void Log(Action write)
        {
            try { write(); } catch (Exception) { }
        }
    }
}
