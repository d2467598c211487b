/*
 * Re-encrypts escrow files from an older form into a Blowfish-encrypted form that carries a
 * versioned header. Main either scans one folder given on the command line or reads database
 * connection settings from the registry and then scans every root directory listed in the FTPUSers
 * table. SearchFolders walks each tree recursively and passes every file matching escrow.* to
 * ReadandConvertEscrow. That method leaves files already in the new form alone and converts the
 * rest through Decrypt_Old and Encrypt_New. The static connection fields must be loaded by
 * LoadRegValues before GetRootFolders opens the database.
 */
using Microsoft.Win32;
using System;
using System.Collections;
using System.Data;
using System.IO;
using System.Text;
using RBSysLibNet82;
using CryptoSysAPI;

namespace EscrowCheck
{
	class Program
	{
        /// <summary>
        /// Connection settings shared by LoadRegValues, which fills them, and GetRootFolders, which
        /// passes the first three to the ADO connection; they stay null if the registry key is
        /// missing or reading fails.
        /// </summary>
        static string gDSName = null;
        static string gDBUser = null;
        static string gDBPass = null;
        static string gDBType = null;
        static void Main(string[] args)
        {
            // With a path argument only that folder tree is processed, and neither the registry
            // nor the database is touched.
            if (args.Length > 0)
            {
                SearchFolders(args[0]);
                return;
            }

            LoadRegValues();

            GetRootFolders();
		}

        public static void LoadRegValues()
        {
            try
            {
                RegistryKey rsBuild;
                // The native registry view is tried first; the Wow6432Node path is the fallback
                // where the settings were written under the 32-bit view.
                rsBuild = Registry.LocalMachine.OpenSubKey(@"Software\FennoVik, Inc.\LANREROServer\Settings");
                if (rsBuild == null)
                {
                    rsBuild = Registry.LocalMachine.OpenSubKey(@"Software\Wow6432Node\FennoVik, Inc.\LANREROServer\Settings");
                }
                if (rsBuild != null)
                {
                    gDSName = (string)rsBuild.GetValue("DSName");
                    gDBUser= (string)rsBuild.GetValue("DBUser");
                    gDBPass = (string)rsBuild.GetValue("DBPass");
                    // DBType falls back to "0" when the value is absent, while the other three
                    // become null.
                    gDBType = (string)rsBuild.GetValue("DBType", "0");


                }
            }
            catch (Exception ex)
            {
            }

        }
        /// <summary>
        /// Reads every root directory from the FTPUSers table and then scans each one; any error is
        /// written to standard error and ends the whole run.
        /// </summary>
        public static void GetRootFolders()
        {
            ADODB.Connection adoConn = new ADODB.Connection();
            ADODB.Recordset adoRSFTPUser = null;
            bool isOpen = false;
            try
            {
                // All roots are collected before any scanning, so the database connection is
                // closed before the slow folder walk begins.
                ArrayList arrRoot = new ArrayList();
                adoConn.Open(gDSName, gDBUser, gDBPass, 0);
                // The flag tells the catch block whether the connection and recordset still need
                // closing.
                isOpen = true;
                string strRootName = null;


                adoRSFTPUser = ADORecordSet(adoConn, "SELECT RootDirectory FROM FTPUSers");
                while (adoRSFTPUser.EOF == false)
                {
                    strRootName = (string)adoRSFTPUser.Fields[0].Value;
                    arrRoot.Add(strRootName);
                   
                    adoRSFTPUser.MoveNext();

                }
                //Close Recordset and Connection
                
                adoRSFTPUser.Close();
                adoConn.Close();
                isOpen = false;

                if (arrRoot.Count > 0)
                {
                    for (int i = 0; i < arrRoot.Count; i++)
                    {
                        SearchFolders(arrRoot[i].ToString());
                    }
                }

              
              
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
                if (isOpen)
                {
                    if (adoRSFTPUser != null)
                    {
                        adoRSFTPUser.Close();
                    }
                    adoConn.Close();
                }
            }

        }

        /// <summary>
        /// Opens a static, optimistically locked recordset for the query and rethrows any failure
        /// so the caller's handler closes the connection.
        /// </summary>
        public static ADODB.Recordset ADORecordSet(ADODB.Connection conn, string sSQL)
        {
            ADODB.Recordset rsIn = null;
            try
            {
                rsIn = new ADODB.Recordset();
                rsIn.Open(sSQL, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic, 0);
            }
            catch (Exception ex)
            {
                throw;
            }
            return rsIn;
        }

        /// <summary>
        /// Recursive: a path that does not exist is skipped quietly, and an exception at one level
        /// ends the walk below that folder only.
        /// </summary>
        public static void SearchFolders(string strPath)
        {
            try
            {
                DirectoryInfo folder = new DirectoryInfo(strPath);

                if (folder.Exists)
                {
                    FileInfo[] rgFiles = folder.GetFiles("escrow.*");                

                    foreach (FileInfo f in rgFiles)
                    {
                        ReadandConvertEscrow(f.FullName);
                    }
                    // Each subfolder on its own, so one that cannot be read does not stop the others.
                    foreach (DirectoryInfo d in folder.GetDirectories())
                    {
                        SearchFolders(d.FullName);
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// Files ending in a line exactly "^^End" are treated as old; any other file is converted
        /// too unless it already decrypts to the new header. A file is rewritten only when
        /// Decrypt_Old returns 0. The result is true whatever happens.
        /// </summary>
        public static bool ReadandConvertEscrow (string strInput)
        {
            string strOutput = null;
            int ret = 100;
            try
            {
                if (System.IO.File.Exists(strInput))
                {
                    if (IsOldEncryption(strInput))
                    {
                        ret = Decrypt_Old(strInput, ref strOutput);
                        if (ret == 0)
                        {
                            Encrypt_New(strOutput, strInput);
                        }
                    }
                    else if (!isNewEncryption(strInput))
                    {
                        ret = Decrypt_Old(strInput, ref strOutput);
                        if (ret == 0)
                        {
                            Encrypt_New(strOutput, strInput);
                        }
                    }
                }
            }
            catch (Exception ex)
            {

            }
            return true;
        }

        /// <summary>
        /// Returns true at the first line that equals "^^End" exactly; a read failure closes the
        /// reader and returns whatever had been found so far.
        /// </summary>
        public static bool IsOldEncryption(string strInput)
        {
            bool isOld = false;
            StreamReader objReader = null;
            bool isOpen = false;
            string sLine = null;
            try
            {
                objReader = new StreamReader(strInput);
                isOpen = true;
                while (objReader.EndOfStream == false)
                {
                    sLine = objReader.ReadLine();
                    if (sLine == "^^End")
                    {
                        isOld = true;
                        break;
                    }

                }
                objReader.Close();
                isOpen = false;

                
            }
            catch (Exception ex)
            {
                if (isOpen)
                {
                    objReader.Close();
                }
            }
            return isOld;
        }

        /// <summary>
        /// Return 0 means the decryption succeeded, which is the only case the caller goes on to
        /// re-encrypt; 101 is kept if the call throws.
        /// </summary>
        public static int Decrypt_Old(String strInput, ref String strOutput)
        {
            int functionReturnValue = 101;
            cCryptoSys objClient = new cCryptoSys();

            try
            {
                functionReturnValue = objClient.carrickDecryptDES_Str(strInput, ref strOutput, "<DES_KEY>", 1);

            }
            catch (Exception ex)
            {

            }
            return functionReturnValue;
        }

        /// <summary>
        /// Decrypts the whole file with Blowfish in ECB mode and checks the plain text for the
        /// versioned header; any failure counts as not new.
        /// </summary>
        public static bool isNewEncryption(string strInputFile)
        {
            string strInfo = null;
            bool isNew = false;

            byte[] KeyBytes = null;
            byte[] EncoutBytes = null;
            byte[] outbyts = null;
            int lenK = 0;
            try
            {

                KeyBytes = System.Text.Encoding.ASCII.GetBytes("<BLOWFISH_KEY>");

                FileStream fs = new FileStream(strInputFile, FileMode.Open, FileAccess.Read);
                byte[] text = new byte[fs.Length];
                fs.Read(text, 0, Convert.ToInt32(fs.Length));
                fs.Close();
               
                // Blowfish works on 8-byte blocks, so the length is rounded up and the tail is
                // left as zero bytes; for example 13 bytes become 16.
                lenK = text.Length;

              

                while (lenK % 8 != 0)
                {
                    lenK = 1 + lenK;
                }
                EncoutBytes = new byte[lenK];
                Array.Copy(text, EncoutBytes, text.Length);



                if (EncoutBytes.Length > 0)
                {
                    outbyts = CryptoSysAPI.Blowfish.Decrypt(EncoutBytes, KeyBytes, CryptoSysAPI.Mode.ECB, null);
                    if (outbyts.Length > 0)
                    {
                        strInfo = System.Text.Encoding.ASCII.GetString(outbyts);

                        // The search text lacks the first dash of the header that Encrypt_New
                        // writes, so a header at the very start of the file is found at index 1
                        // and passes the greater-than-zero test.
                        if (strInfo.IndexOf("-- Escrow Information --- (10.0)") > 0)
                        {
                            isNew = true;
                        }

                    }

                }
            }
            catch (Exception ex)
            {
            }
            return isNew;

        }

        /// <summary>
        /// Returns 0 only after the encrypted file has replaced the original; 101 means nothing was
        /// replaced.
        /// </summary>
        public static int Encrypt_New(string strNInput, string strFile)
        { 
            int iRet = 101;
            string strNew = null;
            byte[] KeyBytes = null;
            byte[] plainbyts = null;
            byte[] inBytes = null;
            byte[] outbyts = null;
            int lenK = 0;
           
            try
            {
                // Adds the "(10.0)" tag to the header, which is the marker isNewEncryption
                // searches for on later runs.
                strNew = strNInput.Replace("--- Escrow Information ---", "--- Escrow Information --- (10.0)");
                

                KeyBytes = System.Text.Encoding.UTF8.GetBytes("<BLOWFISH_KEY>");
                inBytes =  System.Text.Encoding.UTF8.GetBytes(strNew);

                // Same rounding to a multiple of 8 as in isNewEncryption: 21 bytes of plain text
                // are padded with zeros to 24.
                lenK = inBytes.Length;
                while (lenK % 8 != 0)
                {
                    lenK = 1 + lenK;
                }
                plainbyts = new byte[lenK];
                Array.Copy(inBytes, plainbyts, inBytes.Length);

                outbyts = CryptoSysAPI.Blowfish.Encrypt(plainbyts, KeyBytes, CryptoSysAPI.Mode.ECB, null);
                if (outbyts.Length > 0)
                {
                    // The new form is written beside the old file first, so a failed write leaves the old file in place.
                    string strTemp = strFile + ".tmp";
                    FileStream fs = new FileStream(strTemp, FileMode.Create, FileAccess.Write);
                    fs.Write(outbyts, 0, outbyts.Length);
                    fs.Close();
                    // The original is deleted first because File.Move fails when the destination
                    // already exists.
                    if (File.Exists(strFile))
                    {
                        File.Delete(strFile);
                    }
                    File.Move(strTemp, strFile);
                    iRet = 0;
                }
            }
            catch (Exception ex)
            {
            }
            return iRet;
        }
    }
}
