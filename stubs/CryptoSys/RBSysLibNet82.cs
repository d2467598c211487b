// Stands in for RBSysLibNet82.dll (the maker's library): only cCryptoSys.carrickDecryptDES_Str, as EscrowCheck calls it.
// Old escrow file form read here: lines of hex digits that, joined, are the DES-ECB ciphertext (PKCS#7 padding)
// of the escrow text in UTF-8, then a line "^^End" (reading also stops at the file's end); lines after "^^End" are
// ignored. DES key: the first 8 bytes of the key string (ASCII, zero-filled when shorter). mode 1 = ECB decrypt.
// Returns 0 with the text in `text`; 1 file unreadable, 2 not whole hex blocks, 3 DES failed (wrong key), 4 mode not 1.
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace RBSysLibNet82
{
    public class cCryptoSys
    {
        public int carrickDecryptDES_Str(string file, ref string text, string key, int mode)
        {
            if (mode != 1) return 4;
            var hex = new StringBuilder();
            try
            {
                foreach (var line in File.ReadLines(file))
                {
                    if (line == "^^End") break;
                    hex.Append(line.Trim());
                }
            }
            catch (Exception) { return 1; }
            if (hex.Length == 0 || hex.Length % 16 != 0) return 2;
            var cipher = new byte[hex.Length / 2];
            for (int i = 0; i < hex.Length; i++)
            {
                if (!Uri.IsHexDigit(hex[i])) return 2;
                cipher[i / 2] = (byte)(cipher[i / 2] << 4 | Uri.FromHex(hex[i]));
            }
            var k = new byte[8];
            Array.Copy(Encoding.ASCII.GetBytes(key), k, Math.Min(8, key.Length));
            try
            {
                using (var des = DES.Create())
                {
                    des.Mode = CipherMode.ECB;
                    des.Padding = PaddingMode.PKCS7;
                    des.Key = k;
                    text = Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(cipher, 0, cipher.Length));
                }
            }
            catch (Exception) { return 3; }
            return 0;
        }
    }
}
