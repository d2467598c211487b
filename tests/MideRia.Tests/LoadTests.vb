' Loading a client distribution, changing the distribution folder, cancel and close.
Imports Microsoft.Win32

Public Class LoadTests
    <Fact>
    Public Sub LoadShowsCatalogServerAndSets()
        Install.Fresh()
        Dim f = Install.OpenMain()
        ' A clean load raises no message box.
        Assert.Equal(New String() {}, Ui.Messages)
        Assert.Equal("backup.example.com", f.txtURL.Text)
        Assert.Equal("2121", f.txtport.Text)
        Assert.Equal("Admin123", f.txtOverride.Text)
        Assert.Equal({"Sales(SALES-7731)", "Engineering(ENG-4410)"}, f.cmbAccountGroup.Items.Cast(Of String)())
        Assert.Equal("Engineering(ENG-4410)", f.cmbAccountGroup.Text)
        ' HowHeard "101000...": locks 1 and 3 on.
        Assert.Equal({True, False, True, False}, {f.CheckBox1.Checked, f.CheckBox2.Checked, f.CheckBox3.Checked, f.CheckBox4.Checked})
        Assert.Equal({"Documents", "Mail Archive"}, f.cmbBackupSet.Items.Cast(Of String)())
        Assert.Equal(0, f.cmbBackupSet.SelectedIndex)
        Assert.True(f.rbBit.Checked)
        Assert.True(f.rbWeekly.Checked)
        Assert.Equal({True, True, False, True}, {f.chkMonday.Checked, f.chkWednesday.Checked, f.chkThursday.Checked, f.chkFriday.Checked})
        Assert.Equal("22:00", f.cmbStartTime1.Text)
        Assert.Equal(500, f.Height) ' the designer's MinimumSize, as Windows clamps it
        ' Headers are drawn, and hit, in the order of the pages.
        Dim headers = Enumerable.Range(0, f.Tab1.TabCount).Select(Function(i) f.Tab1.GetTabRect(i).X).ToList()
        ' The X positions of the tab headers must rise with the page index.
        Assert.Equal(headers.OrderBy(Function(x) x), headers)
        Dim cols = Install.Catalog("SELECT name FROM pragma_table_info('Schedule') UNION ALL SELECT name FROM pragma_table_info('Preferences')")
        ' Loading adds these columns to the Schedule and Preferences tables of the catalog. The
        ' set only has to contain them.
        Assert.Subset(New HashSet(Of String)(cols), New HashSet(Of String)({"PatchNumber", "PatchThreshold", "PatchMode", "Shutdown", "UseTaskScheduler", "WindowsUserName", "WindowsPassword", "SchedulerFlags", "FileSelection", "PurgeDeleted", "PatchRefPath"}))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub AColumnForAMissingTableIsNotReportedCreated()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Dim db = New DAO.DBEngineClass().OpenDatabase(Path.Combine(Install.Dist, "backup.mdb"))
        Try
            Dim created As Object = Nothing
            ' createFieldsCatalog is called on the UI thread for a Patches table the catalog
            ' lacks. It must return False and raise one message.
            Ui.Run(Sub() created = Ui.Invoke(f, "createFieldsCatalog", db, "Patches", "PatchNumber", DAO.DataTypeEnum.dbLong, 0, False))
            Assert.False(created)
            Assert.Equal(1, Ui.Messages.Count)
        Finally
            db.Close()
            Ui.Run(Sub() f.Close())
        End Try
    End Sub

    <Fact>
    Public Sub UnknownAccountKeyQuits()
        Install.Fresh()
        ' EncryptString of "NOPE-0000", a key the server's Accounts do not hold.
        Install.Catalog("UPDATE Preferences SET Authentication='8E587364CC81BAAC484A699F034FE40E'")
        Dim shown = False
        ' Any form shown modally is recorded and closed, so an unknown account cannot go on to
        ' open a window.
        Ui.OnDialog = Sub(fm)
                          shown = True
                          fm.Close()
                      End Sub
        MideRia.mainModule.f1 = New MideRia.frmUtility
        ' main is run with the gunlock argument and a lock code, as the program's start command
        ' does.
        Ui.Run(Sub() MideRia.mainModule.main({"gunlock", "0000000000000000000000000000"}))
        ' Once, whatever the number of account groups; no other message.
        Assert.StartsWith("Account Group Mismatch|Invalid Account Group encountered.", Assert.Single(Ui.Messages))
        Assert.Contains("NOPE-0000", Ui.Messages(0))
        Assert.False(shown)
    End Sub

    <Fact>
    Public Sub MissingUtilityKeyIsReported()
        Install.Fresh()
        ' Deleting the utility key makes the registry load report an error.
        Registry.LocalMachine.DeleteSubKeyTree(MideRia.frmUtility.REG_UTILITY)
        Dim f = Install.OpenMain()
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("MideRia.frmUtility.LoadRegValues|Error: 91."))
        Ui.Run(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ChangeDirectoryWritesDBPathAndCloses()
        Install.Fresh()
        Dim other = Path.Combine(Install.Home, "dist2")
        My.Computer.FileSystem.CopyDirectory(Install.Dist, other, True)
        Dim f = Install.OpenMain()
        ' The folder browser's path is preset. The dialog handler only presses OK.
        f.fldrbrowse.SelectedPath = other
        Ui.OnDialog = Sub(fm) fm.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
        Ui.Click(f, "btnChangeDir")
        Assert.Contains("Change Default Directory|Default Client Database location has been changed." & vbCrLf & "Restart the Utility to load the new set of values.", Ui.Messages)
        Using k = Registry.LocalMachine.OpenSubKey(MideRia.frmUtility.REG_UTILITY)
            ' DBPath is rewritten to the chosen folder. Install.Fresh sets it back for the next
            ' test.
            Assert.Equal(other, k.GetValue("DBPath"))
        End Using
        ' After the change the form is hidden, as the message asks for a restart.
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub CancelClearsAndCloses()
        Install.Fresh()
        Dim f = Install.OpenMain()
        Ui.Click(f, "btnCancel")
        ' Cancel clears the fields and disposes the form. The background extension thread must
        ' then end within 5 seconds.
        Assert.True(f.IsDisposed)
        Assert.Equal("", f.txtURL.Text)
        Assert.True(f.thrLoadExtensions.Join(5000))
    End Sub
End Class
