' Branding, the licence agreement and the help desk.
Public Class BrandingTests
    ''' <summary>
    ''' Each test starts from a fresh installation, so branding files replaced by one test do not
    ''' carry over into the next.
    ''' </summary>
    Public Sub New()
        Install.Fresh()
        ' The start command's PATH: stubs/bin holds notepad.exe and xdg-open.
        Dim bin = Path.Combine(Install.Repo, "stubs", "bin")
        ' The folder is prepended only when it is not already first, so PATH does not grow with
        ' each test; ":" is the Unix list separator.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(bin) Then Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    ''' <summary>Answers Mono's file dialog as a user does: types the path and clicks Open.</summary>
    Private Shared Function Pick(ByVal file As String) As Action(Of Form)
        ' The file-name box is found as the combo box with DropDown style, and the button by its
        ' "Open" text.
        Return Sub(fm)
                   Dim name = fm.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   Dim open = fm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open")
                   ' First to a folder that exists (Mono reopens the last one, which may be gone) and has no
                   ' pictures (Mono's thumbnail thread fails on a dialog closed before it ends).
                   name.Text = Install.Home
                   open.PerformClick()
                   name.Text = file
                   ' The first Open only changes the folder; this second one, given a file path,
                   ' selects the file and closes the dialog.
                   open.PerformClick()
               End Sub
    End Function

    ''' <summary>Brings the button's tab to the front first, as a user must (Mono clicks no button that is hidden).</summary>
    Private Shared Sub ClickOnTab(ByVal f As MideRia.frmUtility, ByVal name As String)
        ' The walk goes up the parent chain to the enclosing TabPage, so the named control must
        ' sit on some tab page.
        Dim c = CType(Ui.GetControl(f, name), Control)
        While Not TypeOf c Is TabPage
            c = c.Parent
        End While
        f.Tab1.SelectedTab = CType(c, TabPage)
        Ui.Click(f, name)
    End Sub

    ''' <summary>A picture made with ImageMagick (as layout.sh makes the installation's), outside the installation.</summary>
    Private Shared Function Picture(ByVal name As String, ByVal size As String) As String
        Dim file = Path.Combine(Install.Home, "pick", name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' ImageMagick's convert makes a solid picture of the given size, for example "32x32".
        ' WaitForExit makes sure the file exists before a dialog picks it.
        Process.Start(New ProcessStartInfo("convert", "-size " & size & " xc:orange """ & file & """") With {.UseShellExecute = False}).WaitForExit()
        Return file
    End Function

    Private Shared Function Dist(ByVal name As String) As Byte()
        Return File.ReadAllBytes(Path.Combine(Install.Dist, name))
    End Function

    ''' <summary>Ends the viewers showing a file under the test home; returns how many there were.</summary>
    Private Shared Function CloseViewers() As Integer
        Dim n = 0
        ' Each numeric folder under /proc is a running process whose id is its name.
        For Each d In Directory.GetDirectories("/proc").Where(Function(x) IsNumeric(Path.GetFileName(x)))
            ' cmdline holds the arguments separated by NUL, so a match means "display" was started
            ' with a path under the test home. An IOException, for example from a process that has
            ' already ended, skips that entry.
            Try
                If File.ReadAllText(d & "/cmdline").StartsWith("display" & vbNullChar & Install.Home) Then
                    Process.GetProcessById(CInt(Path.GetFileName(d))).Kill()
                    n += 1
                End If
            Catch ex As IOException
            End Try
        Next
        Return n
    End Function

    Private Shared Sub Apply(ByVal f As MideRia.frmUtility)
        ' Reinitialize: Yes; initialized: OK; copy to the online installer: No.
        Array.ForEach({"Yes", "OK", "No"}, AddressOf Ui.Answers.Enqueue)
        Ui.Click(f, "btnApply")
    End Sub

    <Fact>
    Public Sub BrandingReplacesFilesOfTheSameNameAndSavesCaptions()
        Dim splash = Picture("rbsplash.bmp", "120x60")
        Dim icon = Picture("rbicon.ico", "32x32")
        Dim about = Dist("rbabout.bmp")
        Dim f = Install.OpenMain()
        Dim aboutField = f.txtAbout.Text

        Ui.OnDialog = Pick(splash)
        ClickOnTab(f, "btnSplashChange")
        Ui.OnDialog = Pick(icon)
        ClickOnTab(f, "btnrbicon")
        ' Pictures with the customization file's own name are taken without any message and copied
        ' byte for byte over the distribution files.
        Assert.Equal(New String() {}, Ui.Messages)
        Assert.Equal(File.ReadAllBytes(splash), Dist("rbsplash.bmp"))
        Assert.Equal(File.ReadAllBytes(icon), Dist("rbicon.ico"))

        Ui.OnDialog = Pick(splash)
        ' The splash file offered for the about picture has a different name, so it is refused and
        ' both the text field and the file stay unchanged.
        ClickOnTab(f, "btnAboutChange")
        Assert.Equal({"Filename Invalid|Filename Mismatch. Make sure the filename for customization files remain the same."}, Ui.Messages)
        Assert.Equal(aboutField, f.txtAbout.Text)
        Assert.Equal(about, Dist("rbabout.bmp"))

        ClickOnTab(f, "btnSplashPreview")
        Dim viewers = 0
        ' The test polls up to 50 times at 100 ms, about five seconds, for the viewer started by
        ' the preview. Finding it also kills it.
        For i = 1 To 50
            viewers = CloseViewers()
            If viewers > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(1, viewers)

        f.txtrcap.Text = "Acme Backup"
        f.txtprintcap.Text = "Acme Report"
        Apply(f)
        ' Disposing the form and opening a new one makes the captions come back from the saved
        ' files rather than from the old controls.
        f.Dispose()
        Assert.Equal("Acme Backup", File.ReadAllText(Path.Combine(Install.Dist, "rcap.ini")).TrimEnd())
        Dim g = Install.OpenMain()
        Assert.Equal("Acme Backup", g.txtrcap.Text)
        Assert.Equal(" Acme Report", g.txtprintcap.Text) ' LoadGraphics puts a space before each field
        g.Dispose()
    End Sub

    <Fact>
    Public Sub IconThatIsNoIconIsRefused()
        Dim icon = Path.Combine(Install.Home, "pick", "rbicon1.ico")
        Directory.CreateDirectory(Path.GetDirectoryName(icon))
        File.WriteAllText(icon, "not an icon")
        Dim before = Dist("rbicon1.ico")
        Dim f = Install.OpenMain()
        Ui.OnDialog = Pick(icon)
        ClickOnTab(f, "btnrbicon1")
        ' A text file with an icon's name fails the icon check first and then gets the
        ' name-and-format message.
        Assert.StartsWith("CheckIcon|Error - ", Ui.Messages(0))
        Assert.Equal("Filename Invalid|Filename Mismatch. Make sure the filename and format for customization files remain the same.", Ui.Messages(1))
        Assert.Equal(before, Dist("rbicon1.ico"))
        ' An icon of the wrong size (rbicon1 must be 16x16) is refused as well.
        Ui.OnDialog = Pick(Picture("rbicon1.ico", "32x32"))
        ClickOnTab(f, "btnrbicon1")
        ' This time only the mismatch message appears, since the picture loads as an icon but has
        ' the wrong size.
        Assert.Equal({"Filename Invalid|Filename Mismatch. Make sure the filename and format for customization files remain the same."}, Ui.Messages)
        Assert.Equal(before, Dist("rbicon1.ico"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub LicenceYesCreatesTheFileNoDisablesEditingApplyRecordsIt()
        Dim licence = Path.Combine(Install.Dist, "userlicense.txt")
        File.Delete(licence)
        ' First on the PATH: a notepad.exe that writes down each existing file it is given.
        Dim bin = Path.Combine(Install.Home, "bin"), log = Path.Combine(Install.Home, "notepad.log")
        Directory.CreateDirectory(bin)
        ' The script logs its first argument only when that argument is an existing file, so the
        ' log records which files the form opened in the editor.
        File.WriteAllText(Path.Combine(bin, "notepad.exe"), "#!/bin/sh" & vbLf & "[ -f ""$1"" ] && echo ""$1"" >> """ & log & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(bin, "notepad.exe") & """").WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Dim f = Install.OpenMain()
        ' A fresh installation starts with No selected, and the tab holding the checkboxes is
        ' brought forward before they are used.
        Assert.True(f.chkLicenseNo.Checked)
        f.Tab1.SelectedTab = CType(f.chkLicenseYes.Parent.Parent, TabPage)

        Ui.Answers.Enqueue("Yes")
        Ui.Run(Sub() f.chkLicenseYes.Checked = True)
        Assert.Equal({"MideRia|No 'Supplemental Service and License Agreement' was found. Do you wish to create one?"}, Ui.Messages)
        ' Answering Yes creates an empty licence file, which enables the edit button.
        Assert.Equal(0, New FileInfo(licence).Length)
        Assert.True(f.EditNotepad.Enabled)
        ' Checking No unchecks Yes and disables editing again, so the two boxes work as a pair.
        Ui.Run(Sub() f.chkLicenseNo.Checked = True)
        Assert.False(f.EditNotepad.Enabled)
        Assert.False(f.chkLicenseYes.Checked)
        ' With the file now present but empty, checking Yes shows the blank-file prompt instead of
        ' the create prompt.
        Ui.Run(Sub() f.chkLicenseYes.Checked = True)
        Assert.Equal({"MideRia|The 'Supplemental Service and License Agreement' is Blank. Click OK to edit the file now."}, Ui.Messages)
        Ui.Click(f, "EditNotepad")
        ' The wait ends once three lines are logged, or after about five seconds.
        For i = 1 To 50
            If File.Exists(log) AndAlso File.ReadAllLines(log).Length = 3 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' PATH is restored before the assertion, so a failure does not leave the logging script
        ' first for later tests.
        Environment.SetEnvironmentVariable("PATH", oldPath)
        Assert.Equal({licence, licence, licence}, File.ReadAllLines(log))

        ' IncludeLicense is a shared flag that changes only when Apply runs.
        Assert.False(MideRia.frmUtility.IncludeLicense)
        Apply(f)
        Assert.True(MideRia.frmUtility.IncludeLicense)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub HelpDeskSavesAndUndoesTextAndReplacesImages()
        Dim f = Install.OpenMain()
        ' The button shows only with a helpdesk folder beside the exe (the test host has none).
        Assert.Equal(Directory.Exists(Path.Combine(Application.StartupPath, "helpdesk")), f.btnHelpDesk.Visible)
        ' The handler is invoked directly because the button may be hidden on the test host.
        Ui.Run(Sub() Ui.Invoke(f, "btnHelpDesk_Click", f, EventArgs.Empty))
        Dim t = Application.OpenForms.OfType(Of MideRia.frmTechInfo)().Single()
        Assert.Equal("Help desk: call 555-0100 or write to helpdesk@example.com.", t.rtbTechInfo.Text.TrimEnd())

        t.rtbTechInfo.Text = "Call 555-0199"
        ' Putting focus on Save first lets the test see that a successful save returns focus to
        ' the text box.
        t.ActiveControl = t.btnSave
        Ui.Click(t, "btnSave")
        Assert.Equal({"Information|Changes saved successfully."}, Ui.Messages)
        Assert.Same(t.rtbTechInfo, t.ActiveControl)
        Assert.Equal("Call 555-0199", File.ReadAllText(Path.Combine(Install.Dist, "helpdesk.txt")).TrimEnd())
        t.rtbTechInfo.Text = "unsaved"
        Ui.Click(t, "btnUndoChanges")
        Assert.Equal("Call 555-0199", t.rtbTechInfo.Text.TrimEnd())
        t.rtbTechInfo.Text = "Call 555-0123"
        ' Holding the file open with FileShare.None makes the save fail, so no success message
        ' appears and Save stays enabled.
        Using New FileStream(Path.Combine(Install.Dist, "helpdesk.txt"), FileMode.Open, FileAccess.Read, FileShare.None)
            Ui.Click(t, "btnSave")
        End Using
        Assert.DoesNotContain("Information|Changes saved successfully.", Ui.Messages)
        Assert.True(t.btnSave.Enabled)

        Dim picks = {Picture("logo.bmp", "90x40"), Picture("background.bmp", "90x40"), Picture("icon1.ico", "32x32"), Picture("icon2.ico", "16x16")}
        ' Zip pairs each picture with its button in order, so each file dialog gets the file meant
        ' for that button.
        For Each p In picks.Zip({"btnLogo", "btnBackground", "btnIcon1", "btnIcon2"}, Function(file, button) Tuple.Create(file, button))
            Ui.OnDialog = Pick(p.Item1)
            Ui.Click(t, p.Item2)
        Next
        ' The picked pictures are copied only by this button, after which each distribution file
        ' of the same name equals its picked file.
        Ui.Click(t, "btnChangeImage")
        Assert.Equal({"Change Images|Images replaced successfully."}, Ui.Messages)
        For Each p In picks
            Assert.Equal(File.ReadAllBytes(p), Dist(Path.GetFileName(p)))
        Next
        t.Dispose()
        f.Dispose()
    End Sub
End Class
