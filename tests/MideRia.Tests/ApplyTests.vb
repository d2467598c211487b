' Apply and OK, the server locator and the task-scheduler logon, run from the main window.
Imports Microsoft.Win32

''' <summary>
''' Each test queues its message-box answers in Ui.Answers before the action that raises the boxes,
''' then compares Ui.Messages, whose entries are a caption and a text joined by "|".
''' </summary>
Public Class ApplyTests
    ''' <summary>Clicks Apply and answers its message boxes in order.</summary>
    Friend Shared Sub Apply(ByVal f As MideRia.frmUtility, ParamArray answers() As String)
        ' The answers are used in queue order, so their number and order must follow the prompts
        ' that Apply will show.
        For Each a In answers
            Ui.Answers.Enqueue(a)
        Next
        Ui.Click(f, "btnApply")
    End Sub

    <Fact>
    Public Sub ApplySavesPreferencesResetsSetsAndCopiesToOnlineInstaller()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Ui.Run(Sub()
                   f.txtOverride.Text = "NewOverride"
                   f.chkClrSelections.Checked = True
                   f.txtprintcap.Text = "Print caption"
               End Sub)
        ' The four answers are: Yes to reinitialize, OK to the initialization notice, Yes to copy
        ' to the online installer, and OK to the copy notice. These match the four messages
        ' asserted next.
        Apply(f, "Yes", "OK", "Yes", "OK")
        Assert.Equal({"Save Changes|You are about to make changes to the backup.mdb database." & vbCrLf & vbCrLf & "*** IMPORTANT ***" & vbCrLf & vbCrLf & "This option will reinitialize the selected database and" & vbCrLf & "delete existing backup and user information (if any)" & vbCrLf & vbCrLf & "Do you want to continue?",
                      "Distribution DB Initialization|Distribution Database Initialized Successfully",
                      "Save Changes|Would you like to copy the changed database and customization files to the Online Installer?",
                      "Copied Successfully|Catalog Database and Customization Files copied to OnlineInstaller"}, Ui.Messages)
        ' The stored value must differ from the typed text and still decrypt back to it through
        ' the form's DecryptString, so the password is saved encrypted.
        Dim pw = Install.Catalog("SELECT OverridePW FROM Preferences").Single()
        Assert.NotEqual("NewOverride", pw)
        Assert.Equal("NewOverride", f.DecryptString(pw))
        ' Each UNION ALL branch gives one count, so {"0","0","0"} means the catalog and both audit
        ' tables were emptied by the reinitialization.
        Assert.Equal({"0", "0", "0"}, Install.Catalog("SELECT (SELECT COUNT(*) FROM Catalog) UNION ALL SELECT (SELECT COUNT(*) FROM BackupAudit) UNION ALL SELECT (SELECT COUNT(*) FROM BackupAuditLog)"))
        ' After reinitializing, the set names and backup sets must match their Dflt tables.
        Assert.Equal(Install.Catalog("SELECT * FROM SetNamesDflt"), Install.Catalog("SELECT * FROM SetNames"))
        Assert.Equal(Install.Catalog("SELECT COUNT(*) FROM BackupsetDflt"), Install.Catalog("SELECT COUNT(*) FROM Backupset"))
        ' Schedule has the columns createnewfields added after ScheduleDflt's own.
        Dim dflt = Install.Catalog("SELECT * FROM ScheduleDflt")
        ' Each Schedule row is cut to the length of ScheduleDflt's first row, so only the leading
        ' part is compared. For example, a 12-character default row is checked against the first
        ' 12 characters of each Schedule row. Math.Min stops Substring from throwing on shorter
        ' rows, and dflt needs at least one row.
        Assert.Equal(dflt, Install.Catalog("SELECT * FROM Schedule").Select(Function(r) r.Substring(0, Math.Min(r.Length, dflt(0).Length))))
        Assert.Equal("Print caption", File.ReadAllText(Path.Combine(Install.Dist, "printcap.ini")).TrimEnd())
        Dim online = Path.Combine(Install.Home, "Web", "OnlineInstaller")
        ' The installer copy must be byte-identical to the distribution database, although its
        ' name is written as Backup.mdb there.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Install.Dist, "backup.mdb")), File.ReadAllBytes(Path.Combine(online, "Backup.mdb")))
        Assert.Equal("Print caption", File.ReadAllText(Path.Combine(online, "printcap.ini")).TrimEnd())
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ApplyWithAFileMissingSaysTheCopyToOnlineInstallerFailed()
        Install.Fresh()
        Dim f = Install.OpenMain()
        ' Removing one file that the copy step needs makes that step fail. The same four answers
        ' are still queued because the first three prompts come before the copy.
        File.Delete(Path.Combine(Install.Dist, "rbclient.exe"))
        Apply(f, "Yes", "OK", "Yes", "OK")
        Assert.StartsWith("Copy Exception|", Ui.Messages.Last())
        Assert.True(File.Exists(Path.Combine(Install.Home, "Web", "OnlineInstaller", "clsetup.ini")))   ' the other files are still copied
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ApplyRefusesBlankServerAddress()
        Install.Fresh()
        Dim before = Install.Catalog("SELECT ServerURL FROM Preferences")
        Dim f = Install.OpenMain()
        ' Emptying the address disables Apply; choosing the account group enables it again.
        Ui.Run(Sub()
                   f.txtURL.Text = ""
                   ' Moving to the next account group, wrapping with Mod, always changes the
                   ' selection. With 3 groups and index 2 selected, the new index is 0.
                   f.cmbAccountGroup.SelectedIndex = (f.cmbAccountGroup.SelectedIndex + 1) Mod f.cmbAccountGroup.Items.Count
               End Sub)
        ' No answers are queued: the blank-address warning is the only box, and the unchanged
        ' ServerURL shows that nothing was saved.
        Apply(f)
        Assert.Equal(1, Ui.Messages.Count)
        Assert.EndsWith("|LANRERO Server IP Address or URL cannot be blank. Please enter a valid LANRERO Server IP/URL (Basic Settings).", Ui.Messages(0))
        Assert.Equal(before, Install.Catalog("SELECT ServerURL FROM Preferences"))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub OkAsksSavesBasicTabAndCloses()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Ui.Run(Sub() f.txtURL.Text = "ok.example.com")
        ' OK is a hidden button on the form; its handler is what runs it.
        Ui.Answers.Enqueue("Yes")
        Ui.Answers.Enqueue("OK")
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() Ui.Invoke(f, "btnOK_Click", f.btnOK, EventArgs.Empty))
        Assert.Equal(3, Ui.Messages.Count)
        Assert.StartsWith("Save Changes|You are about to make changes", Ui.Messages(0))
        ' ServerURL is stored encrypted too, so it is read back through DecryptString.
        Assert.Equal("ok.example.com", f.DecryptString(Install.Catalog("SELECT ServerURL FROM Preferences").Single()))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub OkDeclinedLeavesPreferencesAndCloses()
        Install.Fresh()
        Dim before = Install.Catalog("SELECT ServerURL, OverridePW FROM Preferences")
        Dim f = Install.OpenMain()
        Ui.Run(Sub() f.txtURL.Text = "ok.example.com")
        ' Declining the first prompt saves nothing: one message only, both columns unchanged, and
        ' the form still closes.
        Ui.Answers.Enqueue("No")
        Ui.Run(Sub() Ui.Invoke(f, "btnOK_Click", f.btnOK, EventArgs.Empty))
        Assert.Equal(1, Ui.Messages.Count)
        Assert.Equal(before, Install.Catalog("SELECT ServerURL, OverridePW FROM Preferences"))
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ServerLocatorSetsAddressAndRegistry()
        Install.Fresh()
        Dim f = Install.OpenMain()
        ' The key is reopened on each call, so each read sees the value stored at that moment,
        ' which is compared as the text "True" or "False".
        Dim reg = Function() Registry.LocalMachine.OpenSubKey(MideRia.frmUtility.REG_UTILITY).GetValue("chklocator")
        Ui.Run(Sub() f.chkUseLocator.Checked = True)
        ' Checking the box fills the address and records True; unchecking clears the address and
        ' records False.
        Assert.Equal("rbs-demo.ddns.locator.example", f.txtURL.Text)
        Assert.Equal("True", reg())
        Ui.Run(Sub() f.chkUseLocator.Checked = False)
        Assert.Equal("", f.txtURL.Text)
        Assert.Equal("False", reg())
        ' Without the key the toggle is reported, not thrown out of the event.
        Registry.LocalMachine.DeleteSubKeyTree(MideRia.frmUtility.REG_UTILITY)
        Ui.Run(Sub() f.chkUseLocator.Checked = True)
        ' Assert.Single also proves that exactly one box came up for the failed toggle.
        Assert.StartsWith("MideRia.chkUseLocator|Error: 91.", Assert.Single(Ui.Messages))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TaskSchedulerLogonReachesScheduleRow()
        Install.Fresh()
        Dim f = Install.OpenMain()
        ' The handler fills the scheduler dialog when it opens and clicks its OK, so the checkbox
        ' change returns with the logon values set.
        Ui.OnDialog = Sub(d)
                          Dim s = CType(d, MideRia.frmScheduler)
                          s.chkSystem.Checked = False
                          s.txtUsername.Text = "svcbackup"
                          s.txtPassword.Text = "S3cret"
                          s.chkStop.Checked = True
                          s.cmdOk.PerformClick()
                      End Sub
        Ui.Run(Sub() f.chkTskScheduler.Checked = True)
        ' Only three answers are needed because the final No declines the copy to the online
        ' installer.
        Apply(f, "Yes", "OK", "No")
        ' The four columns are joined with "|" into one string, so a single comparison checks the
        ' flag, user, password and flags of the current set's row.
        Assert.Equal({"-1|svcbackup|S3cret|011"}, Install.Catalog("SELECT UseTaskScheduler || '|' || WindowsUserName || '|' || WindowsPassword || '|' || SchedulerFlags FROM Schedule WHERE SetNameID = " & f.GetSetID()))
        Ui.Run(Sub() f.Close())
    End Sub
End Class
