' Building installers: the client installer on disk and as one .exe per edition, the restore
' agents, the estimator and an EXE's icon.
Imports Microsoft.Win32

''' <summary>
''' xUnit builds a new instance of the class for each test, so the constructor and Dispose run
''' around every test.
''' </summary>
Public Class InstallerTests
    Implements IDisposable

    ' Under the test runner the program's exe folder (Application.StartupPath) is the test host's: the
    ' files the build puts beside MideRia.exe are put there for each test and taken away after it.
    Private ReadOnly placed As New List(Of String) From {Path.Combine(Application.StartupPath, "ServerConfig.ini")}

    ''' <summary>
    ''' Files that already exist beside the exe are left alone and are not recorded. Dispose
    ''' therefore removes only what this instance copied, plus ServerConfig.ini.
    ''' </summary>
    Public Sub New()
        For Each name In {"_Setup.dll", "data1.cab", "data1.hdr", "data2.cab", "ISSetup.dll", "layout.bin", "setup.exe", "setup.ini", "setup.inx", "xcdsfx32.bin", "rbicon.ico", "LANREROIcon.exe", "signcode.exe", "Estimator"}
            Dim dest = Path.Combine(Application.StartupPath, name)
            If File.Exists(dest) OrElse Directory.Exists(dest) Then Continue For
            placed.Add(dest)
            ' "cp -R" copies both plain files and the Estimator folder.
            Process.Start("cp", "-R """ & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name) & """ """ & dest & """").WaitForExit()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In placed
            ' A folder is removed with its contents. File.Delete raises no error when the file,
            ' such as an unwritten ServerConfig.ini, does not exist.
            If Directory.Exists(p) Then Directory.Delete(p, True) Else File.Delete(p)
        Next
    End Sub

    <Fact>
    Public Sub DiskInstallerCopiesTheDistributionWithTheEditionAndWithoutTheLicence()
        Install.Fresh()
        ' The licence file is created empty, so that leaving it out of the copy can be checked.
        File.WriteAllText(Path.Combine(Dist, "userlicense.txt"), "")   ' an empty licence is not included
        Dim f = Install.OpenMain()
        Dim target = Path.Combine(Home, "disk")
        Try
            Build(f, "btnDisk", Sub(c)
                                    c.txtTargetDir.Text = target
                                    c.cmbEdition.SelectedIndex = 2
                                    c.Button2.PerformClick()
                                End Sub)
            ' The reported target ends with a backslash appended to the folder typed in.
            Assert.Equal({"RBS Utility|Installation Created on Target: " & target & "\"}, Ui.Messages)
            Assert.True(File.Exists(Path.Combine(target, "backup.mdb")))
            Assert.False(File.Exists(Path.Combine(target, "userlicense.txt")))
            ' Edition index 2 selected in the copy form shows up as 2 in each of the three config
            ' files.
            Assert.Contains("""PType""=""2""", File.ReadAllText(Path.Combine(target, "rbackup.reg")))
            Assert.Contains("AccountType=2", File.ReadAllText(Path.Combine(target, "rbackup.ini")))
            Assert.Contains("PType=2", File.ReadAllText(Path.Combine(target, "clsetup.ini")))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub DiskInstallerRefusesATargetInsideTheDistribution()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Try
            Build(f, "btnDisk", Sub(c)
                                    c.txtTargetDir.Text = Path.Combine(Dist, "copy")
                                    c.Button2.PerformClick()
                                End Sub)
            ' A target inside the distribution gets a refusal followed by a failure message, and
            ' the folder is never created.
            Assert.Equal({"MideRia|Invalid Copy Location. Please choose another destination folder.", "MideRia|Unable to complete Copy! Procedure."}, Ui.Messages)
            Assert.False(Directory.Exists(Path.Combine(Dist, "copy")))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub SingleExeBuildsOneSignedSetupPerEditionTicked()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim target = Directory.CreateDirectory(Path.Combine(Home, "exe")).FullName
        Try
            Dim fill = Sub(c As MideRia.frmCopy)
                           ' Build Editions: Desktop is unticked.
                           Ui.Invoke(c, "LinkLabel1_LinkClicked", Nothing, Nothing)
                           Dim editions = Application.OpenForms.OfType(Of MideRia.frmpackages)().First()
                           editions.chkPackage2.Checked = False
                           editions.Button1.PerformClick()
                           c.txtSelfExeName.Text = "backup"
                           c.txtExeDestFolder.Text = target
                           c.chkSign.Checked = True
                           c.Button5.PerformClick()
                       End Sub
            ' Signing is recorded for two runs, one per edition still ticked.
            Dim signed = Recording("signcode.exe", 2, Sub() Build(f, "btnSingleExe", fill))
            Assert.Equal({"MideRia|Self-extracting Executable(s) created successfully."}, Ui.Messages)
            Assert.Equal(2, signed.Length)
            Using k = Registry.LocalMachine.OpenSubKey(MideRia.frmUtility.REG_UTILITY)
                ' There is one character per edition checkbox, in order. With chkPackage2
                ' unticked, "111" becomes "101".
                Assert.Equal("101", k.GetValue("Editions"))
            End Using
            Assert.Equal({"backup-pers-setup.exe", "backup-serv-setup.exe"}, Directory.GetFiles(target).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
            ' Each pair is the file name part and the PType expected inside that edition's exe.
            ' For example, "serv=2" checks backup-serv-setup.exe for PType=2.
            For Each edition In {"pers=0", "serv=2"}
                Dim exe = """" & Path.Combine(target, "backup-" & edition.Split("="c)(0) & "-setup.exe") & """"
                ' "unzip -z" prints the archive comment, which holds the self-extractor settings.
                ' After extraction it runs setup.exe from the distribution folder with -s.
                Assert.Contains("ExecuteAfter=%w" & Dist & "\setup.exe|-s", Unzip("-z " & exe))
                Assert.Contains("PType=" & edition.Split("="c)(1), Unzip("-p " & exe & " ""*/clsetup.ini"""))
            Next
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub SingleExeWithNoEditionTickedReportsNoSuccess()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim target = Directory.CreateDirectory(Path.Combine(Home, "noedition")).FullName
        Try
            Build(f, "btnSingleExe", Sub(c)
                                         Ui.Invoke(c, "LinkLabel1_LinkClicked", Nothing, Nothing)
                                         Dim editions = Application.OpenForms.OfType(Of MideRia.frmpackages)().First()
                                         editions.chkPackage1.Checked = False
                                         editions.chkPackage2.Checked = False
                                         editions.chkPackage3.Checked = False
                                         editions.Button1.PerformClick()
                                         c.txtSelfExeName.Text = "backup"
                                         c.txtExeDestFolder.Text = target
                                         c.Button5.PerformClick()
                                     End Sub)
            ' With every edition unticked no exe is written, and no success message appears.
            Assert.Empty(Directory.GetFiles(target))
            Assert.DoesNotContain("MideRia|Self-extracting Executable(s) created successfully.", Ui.Messages)
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    <Fact>
    Public Sub EditionsNotSavedAreReported()
        Install.Fresh()
        ' Without the utility key, saving editions must end in an error box captioned with the
        ' form's name.
        Registry.LocalMachine.DeleteSubKeyTree(MideRia.frmUtility.REG_UTILITY)
        Dim p As New MideRia.frmpackages
        Ui.Run(Sub() p.Show())
        Ui.Click(p, "Button1")
        Assert.StartsWith("MideRia.frmpackages|Error: 91.", Assert.Single(Ui.Messages))
    End Sub

    <Fact>
    Public Sub WebAgentNeedsTheServerAndPacksItsConfiguration()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim target = Directory.CreateDirectory(Path.Combine(Home, "agents")).FullName
        Dim exe = """" & Path.Combine(target, "webrestore-setup.exe") & """"
        Ui.Click(f, "btnRestoreAgents")
        Dim a = Application.OpenForms.OfType(Of MideRia.frmAgents)().First()
        Try
            ' An empty server address is refused before any build starts.
            Ui.Run(Sub() a.txtIP.Text = "")
            Ui.Click(a, "btnBuildWeb")
            Assert.Equal({"Validate Entries|Invalid Server IP. Please specify LANRERO Server's IP Address or Domain Name."}, Ui.Messages)
            Ui.Run(Sub()
                       a.txtIP.Text = "rbs.example.net"
                       a.txtDest.Text = target
                   End Sub)
            Ui.Click(a, "btnBuildWeb")
            Assert.Equal({"MideRia|Web Restore Agent Executable created successfully."}, Ui.Messages)
            ' The server address is packed into the exe inside ServerConfig.ini.
            Assert.Contains("Server=rbs.example.net", Unzip("-p " & exe & " ""*/ServerConfig.ini"""))
            Assert.Contains("ExecuteAfter=%w" & Application.StartupPath & "\setup.exe|", Unzip("-z " & exe))
            ' The ServerConfig.ini written beside the exe for packing is removed once the build is
            ' done.
            Assert.False(File.Exists(Path.Combine(Application.StartupPath, "ServerConfig.ini")))
        Finally
            ' The agent form is closed before the main form is disposed, both on the UI thread.
            Ui.Run(Sub()
                       a.Close()
                       f.Dispose()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub DiskAgentPacksTheSetupFiles()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim target = Directory.CreateDirectory(Path.Combine(Home, "agents")).FullName
        Ui.Click(f, "btnRestoreAgents")
        Dim a = Application.OpenForms.OfType(Of MideRia.frmAgents)().First()
        Try
            Ui.Run(Sub()
                       a.TabControl1.SelectedTab = a.DiskRestoreAgent
                       a.DRDestination.Text = target
                   End Sub)
            Ui.Click(a, "btnBuildDRAgent")
            Assert.Equal({"MideRia|Disk Restore Agent Executable created successfully."}, Ui.Messages)
            ' "unzip -Z1" lists one name per line. GetFileName drops the folder part of each name.
            Dim names = Unzip("-Z1 """ & Path.Combine(target, "diskrestore-setup.exe") & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) Path.GetFileName(x))
            ' These are the installer files the constructor places, plus rbicon.ico. The
            ' self-extractor, the tools and the Estimator folder are not packed.
            Assert.Equal({"_Setup.dll", "data1.cab", "data1.hdr", "data2.cab", "ISSetup.dll", "layout.bin", "setup.exe", "setup.ini", "setup.inx", "rbicon.ico"}, names)
        Finally
            Ui.Run(Sub()
                       a.Close()
                       f.Dispose()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub EstimatorTakesCaptionAndIconRunsAndBuilds()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim target = Directory.CreateDirectory(Path.Combine(Home, "estimator")).FullName
        Dim estimator = Path.Combine(Application.StartupPath, "Estimator")
        Dim ico = Path.Combine(Dist, "icon1.ico")
        Ui.Click(f, "btnEstimator")
        Dim e = Application.OpenForms.OfType(Of MideRia.frmEstimator)().First()
        Try
            ' The next file dialog the form opens is answered with the icon file.
            Ui.OnDialog = Sub(d) PickFile(d, ico)
            Ui.Click(e, "Button6")
            ' LANREROIcon.exe gets the Estimator's exe path and the icon joined by '$', in a
            ' single argument.
            Assert.Equal({Application.StartupPath & "\Estimator\Estimator.exe$" & ico}, Recording("LANREROIcon.exe", 1, Sub() Ui.Click(e, "Button7")))
            Assert.Equal({"editmode"}, Recording("Estimator/Estimator.exe", 1, Sub() Ui.Click(e, "btnRunViewMode")))
            Ui.Run(Sub()
                       e.txtCaption.Text = "Acme Estimator"
                       e.txtExeName.Text = "estimator-setup"
                       e.txtDestination.Text = target
                   End Sub)
            Ui.Click(e, "btnBuildEstimator")
            Assert.Equal({"MideRia|Self-extracting Executable created successfully."}, Ui.Messages)
            ' The caption is written to estimator.ini in the Estimator folder beside the exe
            ' before packing.
            Assert.Contains("caption=Acme Estimator", File.ReadAllText(Path.Combine(estimator, "estimator.ini")))
            Dim exe = """" & Path.Combine(target, "estimator-setup.exe") & """"
            Assert.Equal({"logo.bmp", "Estimator.exe", "estimator.ini", "Estimator Libs/placeholder.txt"}, Unzip("-Z1 " & exe).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
            ' The caption also names the folder under %p that the extracted Estimator is run from.
            Assert.Contains("ExecuteAfter=%p\Acme Estimator\Estimator.exe|", Unzip("-z " & exe))
        Finally
            Ui.Run(Sub()
                       e.Close()
                       f.Dispose()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub EstimatorLogoIsReplacedOnlyByALogoBmp()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim logo = Path.Combine(Application.StartupPath, "Estimator", "logo.bmp")
        ' logo.bmp lives beside the test host's exe, where another test may use it, so its bytes
        ' are kept and written back in Finally.
        Dim before = File.ReadAllBytes(logo)
        Ui.Click(f, "btnEstimator")
        Dim e = Application.OpenForms.OfType(Of MideRia.frmEstimator)().First()
        Try
            Ui.OnDialog = Sub(d) PickFile(d, Path.Combine(Dist, "rbsplash.bmp"))
            Ui.Click(e, "Button2")
            ' A file not named logo.bmp is refused, and the logo keeps its old bytes.
            Assert.Equal({"Filename Invalid|Filename Mismatch. Make sure the filename for customization files remain the same."}, Ui.Messages)
            Assert.Equal(before, File.ReadAllBytes(logo))
            Ui.OnDialog = Sub(d) PickFile(d, Path.Combine(Dist, "logo.bmp"))
            Ui.Click(e, "Button2")
            Assert.Equal(File.ReadAllBytes(Path.Combine(Dist, "logo.bmp")), File.ReadAllBytes(logo))
        Finally
            File.WriteAllBytes(logo, before)
            Ui.Run(Sub()
                       e.Close()
                       f.Dispose()
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ChangeExeIconRunsLANREROIconWithExeAndIcon()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim exe = Path.Combine(Dist, "rbclient.exe"), ico = Path.Combine(Dist, "icon1.ico")
        Try
            Ui.Run(Sub() f.Tab1.SelectedTab = f.ChangeDispTab)
            Ui.OnDialog = Sub(d) PickFile(d, exe)
            Ui.Click(f, "Button1")
            Ui.OnDialog = Sub(d) PickFile(d, ico)
            Ui.Click(f, "Button2")
            ' One run is expected, with the picked exe and icon joined by '$'.
            Assert.Equal({exe & "$" & ico}, Recording("LANREROIcon.exe", 1, Sub() Ui.Click(f, "btnChange")))
            Assert.Equal(New String() {}, Ui.Messages)
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>Clicks Build Client Installer, picks the kind of installer, fills in frmCopy and closes it.</summary>
    Private Shared Sub Build(ByVal f As MideRia.frmUtility, ByVal kind As String, ByVal fill As Action(Of MideRia.frmCopy))
        ' The first dialog is the installer-kind chooser. Before clicking its button the handler
        ' replaces itself, so the frmCopy dialog that the click opens is filled and then closed.
        Ui.OnDialog = Sub(options)
                          Ui.OnDialog = Sub(copy)
                                            fill(CType(copy, MideRia.frmCopy))
                                            copy.Close()
                                        End Sub
                          CType(Ui.GetControl(options, kind), Button).PerformClick()
                      End Sub
        Ui.Click(f, "btnCopy")
    End Sub

    ''' <summary>Answers a file dialog as a user does who types the file's name into it.</summary>
    Private Shared Sub PickFile(ByVal dialog As Form, ByVal file As String)
        ' The first ComboBox with DropDown style is taken as the file dialog's name box.
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        CType(dialog.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>Runs an action with the outside program beside the exe replaced by a script that notes
    ''' its arguments, and returns them, one line a run.</summary>
    Private Shared Function Recording(ByVal tool As String, ByVal runs As Integer, ByVal action As Action) As String()
        ' The real tool is renamed to .keep and a shell script takes its place. Finally puts the
        ' tool back even when the action throws.
        Dim exe = Path.Combine(Application.StartupPath, tool), log = Path.Combine(Home, "tool.log")
        File.Delete(log)
        File.Move(exe, exe & ".keep")
        Try
            ' The script appends all of its arguments, joined by spaces, as one line per run.
            File.WriteAllText(exe, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & log & "'" & vbLf)
            Process.Start("chmod", "+x """ & exe & """").WaitForExit()
            action()
            ' signcode.exe is started without waiting for it.
            For i = 1 To 100
                If File.Exists(log) AndAlso File.ReadAllLines(log).Length >= runs Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            File.Delete(exe)
            File.Move(exe & ".keep", exe)
        End Try
        ' If the tool never ran, an empty array is returned, so the assertion shows zero runs.
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>Runs unzip on an archive the program made (-Z1 lists the names, -z shows the
    ''' self-extractor settings, -p prints a file).</summary>
    Private Shared Function Unzip(ByVal args As String) As String
        ' Standard output is read to the end before WaitForExit, so a full pipe cannot stall the
        ' child process.
        Dim p = Process.Start(New ProcessStartInfo("unzip", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function
End Class
