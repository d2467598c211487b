' Test helper: the stand-in server installation (stubs/install/layout.sh), laid out afresh for a test,
' with the environment the start command gives MideRia (registry, DSN).
Imports Microsoft.Win32

Public Module Install
    Public ReadOnly Repo As String = FindRepo()
    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "mideria-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly Dist As String = Path.Combine(Home, "dist")

    Private Function FindRepo() As String
        Dim d = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "MideRia.sln"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    ''' <summary>Lays the installation out afresh and points the registry and ODBC at it.</summary>
    Public Sub Fresh()
        Dim p = Process.Start(New ProcessStartInfo("sh", """" & Path.Combine(Repo, "stubs/install/layout.sh") & """ """ & Home & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Home, "registry"))
        Environment.SetEnvironmentVariable("ODBCINI", Path.Combine(Home, "odbc.ini"))
        ' Mono keeps registry keys it has read in memory: set what tests change back to the layout's values.
        Using k = Registry.LocalMachine.CreateSubKey(MideRia.frmUtility.REG_UTILITY)
            k.SetValue("DBPath", Dist)
            k.SetValue("chklocator", "False")
            k.SetValue("Editions", "111")
        End Using
    End Sub

    ''' <summary>Runs a query on a SQLite file of the installation and returns the first column of each row.</summary>
    Public Function Query(ByVal db As String, ByVal sql As String) As List(Of String)
        Dim p = Process.Start(New ProcessStartInfo("sqlite3", """" & db & """ """ & sql.Replace("""", "\""") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim rows = p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).ToList()
        p.WaitForExit()
        Return rows
    End Function

    Public Function Catalog(ByVal sql As String) As List(Of String)
        Return Query(Path.Combine(Dist, "backup.mdb"), sql)
    End Function

    ''' <summary>Opens the main window as the program does after its start arguments are read.</summary>
    Public Function OpenMain(Optional ByVal locked As Boolean = False, Optional ByVal lockCode As String = "0000000000000000000000000000") As MideRia.frmUtility
        MideRia.mainModule.paramlock = locked
        MideRia.mainModule.gServerLock = lockCode
        MideRia.mainModule.bDemo = False
        Dim f As New MideRia.frmUtility
        Ui.Run(Sub() f.Show())
        Return f
    End Function
End Module
