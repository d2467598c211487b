Imports System.Security.Cryptography
Imports DESBytes.lanreroCipher
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports MideRia.clsUtility


Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

End Class
