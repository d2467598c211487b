// Stands in for CryptoSysAPI (CryptoSys API .NET, a commercial library): only Blowfish.Encrypt/Decrypt and Mode.ECB,
// as EscrowCheck calls them. The Blowfish cipher is BouncyCastle's.
using System;
using Org.BouncyCastle.Crypto.Engines;
using Org.BouncyCastle.Crypto.Parameters;

namespace CryptoSysAPI
{
    public enum Mode { ECB = 0 }

    public static class Blowfish
    {
        public static byte[] Encrypt(byte[] input, byte[] key, Mode mode, byte[] iv) => Run(true, input, key);
        public static byte[] Decrypt(byte[] input, byte[] key, Mode mode, byte[] iv) => Run(false, input, key);

        // ECB, no padding: the input must be whole 8-byte blocks. On error an empty array, as CryptoSys does.
        static byte[] Run(bool encrypt, byte[] input, byte[] key)
        {
            try
            {
                if (input.Length % 8 != 0) return new byte[0];
                var engine = new BlowfishEngine();
                engine.Init(encrypt, new KeyParameter(key));
                var output = new byte[input.Length];
                for (int i = 0; i < input.Length; i += 8) engine.ProcessBlock(input, i, output, i);
                return output;
            }
            catch (Exception) { return new byte[0]; }
        }
    }
}
