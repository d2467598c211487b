/*
 * Runs EscrowCheck's Main through reflection against fresh temp folders and checks the escrow
 * files it leaves behind. Old-form files, written here as hex lines of DES ciphertext, should come
 * back as Blowfish-encrypted text with " (10.0)" added to the header line. Files already in
 * Blowfish form should stay byte-identical. The second test finds root folders with no arguments:
 * it sets up a registry key, an ODBC DSN and an FTPUsers table that lists them. Each test deletes
 * its folder only when every assert passes.
 */
using System;
using System.Data.Odbc;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using Microsoft.Win32;
using Org.BouncyCastle.Crypto.Engines;
using Org.BouncyCastle.Crypto.Parameters;
using Xunit;

public class EscrowTests
{
    const string Text = "--- Escrow Information ---\r\nAccount: 1001\r\nKey: 7F3A-22\r\n";
    /// <summary>
    /// Text with " (10.0)" appended to the first line, which is what conversion is expected to
    /// produce.
    /// </summary>
    const string Converted = "--- Escrow Information --- (10.0)\r\nAccount: 1001\r\nKey: 7F3A-22\r\n";

    /// <summary>
    /// Main is non-public and static, so it is found by its assembly-qualified type name and
    /// invoked with the arguments as one string array.
    /// </summary>
    static void RunEscrowCheck(params string[] args) =>
        Type.GetType("EscrowCheck.Program, EscrowCheck")
            .GetMethod("Main", System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.NonPublic)
            .Invoke(null, new object[] { args });

    static string NewDir()
    {
        // A GUID-named folder keeps each run apart from earlier or parallel ones.
        var d = Path.Combine(Path.GetTempPath(), "escrowtest-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(d);
        return d;
    }

    // Old form: hex lines of the DES-ECB ciphertext, then "^^End".
    static void WriteOld(string file, string text)
    {
        Directory.CreateDirectory(Path.GetDirectoryName(file));
        using (var des = DES.Create())
        {
            des.Mode = CipherMode.ECB;
            // The key is the first 8 ASCII bytes, the same way the reader takes its DES key. The
            // default PKCS7 padding matches the reader's padding.
            des.Key = Encoding.ASCII.GetBytes("<DES_KEY>".Substring(0, 8));
            var plain = Encoding.UTF8.GetBytes(text);
            var hex = BitConverter.ToString(des.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)).Replace("-", "");
            // Splits the hex into lines of 32 characters, so 80 characters give (80+31)/32 = 3
            // lines of 32, 32 and 16.
            var lines = Enumerable.Range(0, (hex.Length + 31) / 32).Select(i => hex.Substring(i * 32, Math.Min(32, hex.Length - i * 32)));
            File.WriteAllLines(file, lines.Concat(new[] { "^^End" }));
        }
    }

    /// <summary>
    /// ECB with no padding, one 8-byte block at a time, so the data length must be a multiple of 8.
    /// </summary>
    static byte[] Blowfish(bool encrypt, byte[] data)
    {
        var e = new BlowfishEngine();
        e.Init(encrypt, new KeyParameter(Encoding.ASCII.GetBytes("<BLOWFISH_KEY>")));
        var o = new byte[data.Length];
        for (int i = 0; i < data.Length; i += 8) e.ProcessBlock(data, i, o, i);
        return o;
    }

    /// <summary>
    /// TrimEnd drops the zero bytes that filled the plaintext out to whole blocks.
    /// </summary>
    static string ReadNew(string file) => Encoding.UTF8.GetString(Blowfish(false, File.ReadAllBytes(file))).TrimEnd('\0');

    [Fact]
    public void OldFilesAreRewrittenInBlowfishForm_NewOnesLeftAlone()
    {
        var dir = NewDir();
        WriteOld(Path.Combine(dir, "escrow.txt"), Text);
        WriteOld(Path.Combine(dir, "user1", "deep", "escrow.dat"), Text);
        var plainNew = Encoding.UTF8.GetBytes("--- Escrow Information --- (10.0)\r\nAccount: 2002\r\n");
        // Zero-fills to whole 8-byte blocks, for example 45 bytes to 48.
        Array.Resize(ref plainNew, (plainNew.Length + 7) / 8 * 8);
        var newFile = Path.Combine(dir, "user2", "escrow.txt");
        Directory.CreateDirectory(Path.GetDirectoryName(newFile));
        File.WriteAllBytes(newFile, Blowfish(true, plainNew));
        var newBytes = File.ReadAllBytes(newFile);

        // The old files lie up to two folders deep, so the search is expected to go into
        // subfolders.
        RunEscrowCheck(dir);

        Assert.Equal(Converted, ReadNew(Path.Combine(dir, "escrow.txt")));
        Assert.Equal(Converted, ReadNew(Path.Combine(dir, "user1", "deep", "escrow.dat")));
        // The bytes must be unchanged, which means the file was not rewritten.
        Assert.Equal(newBytes, File.ReadAllBytes(newFile));
        Directory.Delete(dir, true);
    }

    [Fact]
    public void RootFoldersFromRegistryAndDsnAreConverted_MissingOnePassedOver()
    {
        var dir = NewDir();
        // Points Mono's registry store into the test folder, so the key below is written there.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(dir, "registry"));
        var db = Path.Combine(dir, "server.db");
        File.WriteAllText(Path.Combine(dir, "odbc.ini"),
            "[EscrowTestDSN]\nDriver=SQLite3\nDatabase=" + db + "\n");
        // ODBCINI makes the ODBC driver manager read this odbc.ini, which maps the DSN to the
        // SQLite file.
        Environment.SetEnvironmentVariable("ODBCINI", Path.Combine(dir, "odbc.ini"));
        using (var key = Registry.LocalMachine.CreateSubKey(@"Software\FennoVik, Inc.\LANREROServer\Settings"))
        {
            key.SetValue("DSName", "EscrowTestDSN");
            key.SetValue("DBUser", "");
            key.SetValue("DBPass", "");
            key.SetValue("DBType", "0");
        }
        // missing is listed in the table but never created, so EscrowCheck must pass over it.
        string missing = Path.Combine(dir, "gone"), root1 = Path.Combine(dir, "root1"), root2 = Path.Combine(dir, "root2");
        using (var conn = new OdbcConnection("DSN=EscrowTestDSN"))
        {
            conn.Open();
            new OdbcCommand("CREATE TABLE FTPUsers (UserName TEXT, RootDirectory TEXT)", conn).ExecuteNonQuery();
            foreach (var root in new[] { missing, root1, root2 })
            {
                var cmd = new OdbcCommand("INSERT INTO FTPUsers (UserName, RootDirectory) VALUES (?, ?)", conn);
                cmd.Parameters.AddWithValue("u", Path.GetFileName(root));
                cmd.Parameters.AddWithValue("r", root);
                cmd.ExecuteNonQuery();
            }
        }
        WriteOld(Path.Combine(root1, "escrow.txt"), Text);
        WriteOld(Path.Combine(root2, "sub", "escrow.txt"), Text);

        RunEscrowCheck();

        Assert.Equal(Converted, ReadNew(Path.Combine(root1, "escrow.txt")));
        Assert.Equal(Converted, ReadNew(Path.Combine(root2, "sub", "escrow.txt")));
        // The run must not create a listed root folder that does not exist.
        Assert.False(Directory.Exists(missing));
        Directory.Delete(dir, true);
    }
}
