' Backup sets and their schedule, roll-forward, purge and quota, on the Backup Sets tab.
Public Class SetsTests
    ''' <summary>
    ''' Takes one set through its whole life on the tab: switching between the two installed sets,
    ''' copying set 1, saving the copy with another type and deleting it. Each step reads the
    ''' catalog back rather than trusting the form.
    ''' </summary>
    <Fact>
    Public Sub SwitchNewDeleteAndSaveSet()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            ' Switch: set 2 "Mail Archive" is a Full backup, set 1 "Documents" a BitBackup.
            Ui.Run(Sub() f.cmbBackupSet.SelectedIndex = 1)
            Assert.True(f.rbFull.Checked)
            Ui.Run(Sub() f.cmbBackupSet.SelectedIndex = 0)
            Assert.True(f.rbBit.Checked)
            ' Ui.Run clears Messages each time it starts, so this empty list covers only the
            ' switch back to set 1.
            Assert.Equal(New String() {}, Ui.Messages)

            ' New: set 1 is copied under the name asked for.
            Sets.Show(f.btnNewSet)
            ' The queue is filled after Sets.Show because Show goes through Ui.Run, which empties
            ' Answers when it ends; the input box for the set name takes "Copy" from here.
            Ui.Answers = New Queue(Of String)({"Copy"})
            Ui.Click(f, "btnNewSet")
            ' The copy takes ID 3, the next after the two installed sets.
            Assert.Equal({"1|Documents", "2|Mail Archive", "3|Copy"}, Install.Catalog("SELECT ID || '|' || Name FROM SetNames ORDER BY ID"))
            Assert.Equal("Copy", f.cmbBackupSet.Text)
            ' Nine BackupSet rows belong to the copy, and the next assertion checks that they
            ' repeat set 1's path, name and status in ID order.
            Assert.Equal(9, Install.Catalog("SELECT ID FROM BackupSet WHERE SetNameID = 3").Count)
            Assert.Equal(Install.Catalog("SELECT FilePath || FileName || Status FROM BackupSet WHERE SetNameID = 1 ORDER BY ID"), Install.Catalog("SELECT FilePath || FileName || Status FROM BackupSet WHERE SetNameID = 3 ORDER BY ID"))
            ' The two schedules are compared on frequency, start time and three weekday flags.
            ' Each flag is reduced to true or false by <> 0, so any nonzero values match.
            Assert.Equal(Install.Catalog("SELECT Frequency, StartTime, Mon <> 0, Wed <> 0, Tue <> 0 FROM Schedule WHERE SetNameID = 1"), Install.Catalog("SELECT Frequency, StartTime, Mon <> 0, Wed <> 0, Tue <> 0 FROM Schedule WHERE SetNameID = 3"))

            ' Save Set: the copy becomes Incremental.
            Ui.Run(Sub() f.rbIncre.Checked = True)
            ' Save Set stores the checked type in SetNames, so the Incremental button ends up as
            ' BUType 1 for set 3.
            Ui.Click(f, "btnSaveSet")
            Assert.Equal({"Save Set|Preferences Saved."}, Ui.Messages)
            Assert.Equal({"1"}, Install.Catalog("SELECT BUType FROM SetNames WHERE ID = 3"))

            ' Delete: the copy has BackupSet rows, so it asks first; No keeps it, Yes deletes it.
            Ui.Answers = New Queue(Of String)({"No"})
            ' The copy owns BackupSet rows, so Delete asks before removing it; the queued No keeps
            ' the set, which the count of 1 proves.
            Ui.Click(f, "btnDelete")
            Assert.Equal(1, Ui.Messages.Count)
            Assert.Equal("1", Install.Catalog("SELECT count(*) FROM SetNames WHERE ID = 3")(0))
            Ui.Answers = New Queue(Of String)({"Yes"})
            ' With Yes, the set name, its file rows and its schedule row are all removed, and the
            ' combo falls back to the two installed names.
            Ui.Click(f, "btnDelete")
            Assert.Equal({"0", "0", "0"}, {Install.Catalog("SELECT count(*) FROM SetNames WHERE ID = 3")(0), Install.Catalog("SELECT count(*) FROM BackupSet WHERE SetNameID = 3")(0), Install.Catalog("SELECT count(*) FROM Schedule WHERE SetNameID = 3")(0)})
            Assert.Equal({"Documents", "Mail Archive"}, f.cmbBackupSet.Items.Cast(Of String)())
        Finally
            ' The form is disposed inside Ui.Run, so the answering timer still runs if a box
            ' appears while it closes.
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' A name already in use makes New Set prompt again, and a name holding '(' is refused with an
    ''' error box. Either way no set is added to the catalog.
    ''' </summary>
    <Fact>
    Public Sub NewSetAsksAgainForAUsedNameAndRefusesParenthesis()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.btnNewSet)
            Ui.Answers = New Queue(Of String)({"Documents", "Bad(name"})
            Ui.Click(f, "btnNewSet")
            ' The three boxes appear in order: the first prompt, the repeated prompt after
            ' "Documents", then the error for "Bad(name".
            Assert.Equal({"New Set|Please, enter a set name:", "New Set|That set name is used already! Please, enter a new set name:", "MideRia|Illegal Character '(' in Set Name"}, Ui.Messages)
            Assert.Equal({"Documents", "Mail Archive"}, Install.Catalog("SELECT Name FROM SetNames ORDER BY ID"))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' The first Delete, answered Yes, removes set 1 "Documents". The second finds only one set
    ''' left and refuses.
    ''' </summary>
    <Fact>
    Public Sub TheLastSetCannotBeDeleted()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.btnDelete)
            Ui.Answers = New Queue(Of String)({"Yes"})
            Ui.Click(f, "btnDelete")
            Ui.Click(f, "btnDelete")
            ' Only the refusal is listed because the second Ui.Click clears the first click's
            ' boxes.
            Assert.Equal({"Delete Set|You cannot delete the last Backup Set. Please add a new set before deleting this one"}, Ui.Messages)
            Assert.Equal({"Mail Archive"}, Install.Catalog("SELECT Name FROM SetNames"))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' Values given to set 1's schedule, roll-forward, purge and quota controls must reach its
    ''' Schedule row. They must also come back when the set is shown again after switching away.
    ''' </summary>
    <Fact>
    Public Sub ScheduleRollForwardPurgeAndQuotaSaveToTheSetAndShowAgain()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            ' Set 1 "Documents" (BitBackup): daily at 06:30 within 5 hours, roll forward after 5,
            ' purge after 45 days, a 2 GB quota.
            Sets.Show(f.chkPurgeDays)
            Ui.Run(Sub()
                       f.rbDaily.Checked = True
                       f.cmbStartTime1.Text = "06:30"
                       ' Index 18 of the window list is the entry shown as "5 Hour(s)" below, and
                       ' it is stored as Window 5.
                       f.cmbAttemptWindow.SelectedIndex = 18
                       f.chkThresholdValue.Checked = True
                       f.NumericUpDown3.Value = 5
                       f.chkPurgeDays.Checked = True
                       f.UpDownDays.Value = 45
                       f.chkUnlimited.Checked = False
                       f.txtSessionQuota.Text = "2"
                       ' With index 1 (GB) chosen, the quota of 2 is stored in megabytes: 2 × 1024
                       ' = 2048.0.
                       f.cmbMBGB.SelectedIndex = 1
                   End Sub)
            Sets.Show(f.btnSaveSet)
            Ui.Click(f, "btnSaveSet")
            Assert.Equal({"Save Set|Preferences Saved."}, Ui.Messages)
            ' strftime cuts StartTime to hours and minutes, so only "06:30" is compared. The daily
            ' choice is stored as Frequency 0, the roll-forward count as PatchNumber 5 and the
            ' purge age as PurgeDays 45.
            Assert.Equal({"0|06:30|5|5|0|45|0|2048.0"}, Install.Catalog("SELECT Frequency || '|' || strftime('%H:%M', StartTime) || '|' || Window || '|' || PatchNumber || '|' || PatchThreshold || '|' || PurgeDays || '|' || SetsOnServer || '|' || SizeLimit FROM Schedule WHERE SetNameID = 1"))

            ' Switching to set 2 and back makes the form reload set 1 from the catalog; set 2 is
            ' not daily, so the radio button visibly changes in between.
            Ui.Run(Sub() f.cmbBackupSet.SelectedIndex = 1)
            Assert.False(f.rbDaily.Checked)
            Ui.Run(Sub() f.cmbBackupSet.SelectedIndex = 0)
            Assert.Equal(New String() {}, Ui.Messages)
            Assert.True(f.rbDaily.Checked)
            ' The quota is shown again in the unit it was saved with, as "2.00" with two decimals
            ' and "GB".
            Assert.Equal({"06:30", "5 Hour(s)", "True", "5", "True", "45", "2.00", "GB"}, {f.cmbStartTime1.Text, f.cmbAttemptWindow.Text, f.chkThresholdValue.Checked.ToString(), f.NumericUpDown3.Value.ToString(), f.chkPurgeDays.Checked.ToString(), f.UpDownDays.Value.ToString(), f.txtSessionQuota.Text, f.cmbMBGB.Text})
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' A set whose Schedule row has been deleted still saves without error. Afterwards its row
    ''' holds the roll-forward, difference-mode, purge-deleted and log-off choices.
    ''' </summary>
    <Fact>
    Public Sub ScheduleOfASetWithoutAScheduleRowSavesRollForwardPurgeAndShutdown()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Install.Catalog("DELETE FROM Schedule WHERE SetNameID = 1")
            Sets.Show(f.chkPurgeDeleted)
            Ui.Run(Sub()
                       f.chkThresholdValue.Checked = True
                       f.NumericUpDown3.Value = 5
                       f.chkDiffMode.Checked = True
                       f.chkPurgeDeleted.Checked = True
                       f.chkLogoff.Checked = True
                   End Sub)
            Ui.Click(f, "btnSaveSet")
            Assert.Equal({"Save Set|Preferences Saved."}, Ui.Messages)
            ' The three check boxes come back as PatchMode 1, PurgeDeleted 1 and Shutdown 1, while
            ' PatchThreshold stays 0.
            Assert.Equal({"5|0|1|1|1"}, Install.Catalog("SELECT PatchNumber || '|' || PatchThreshold || '|' || PatchMode || '|' || PurgeDeleted || '|' || Shutdown FROM Schedule WHERE SetNameID = 1"))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' A monthly schedule with a weekday but no week of the month leaves the week box red, and
    ''' ValidateOK returns False.
    ''' </summary>
    <Fact>
    Public Sub MonthlyScheduleWithoutAWeekStaysMarked()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.chkFirst)
            Ui.Run(Sub()
                       f.rbMonthly.Checked = True
                       f.chkMonday.Checked = True
                       f.chkFirst.Checked = True
                       f.chkFirst.Checked = False
                   End Sub)
            ' ValidateOK is private, so it is called by reflection through Ui.Invoke; ToString
            ' makes its Boolean comparable as text.
            Assert.Equal({"Red", "False"}, {f.chkFirst.ForeColor.Name, Ui.Invoke(f, "ValidateOK").ToString()})
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' LoadTimes fills whichever combo it is passed with the same list as cmbStartTime1, and it
    ''' shows no message.
    ''' </summary>
    <Fact>
    Public Sub StartTimesLoadIntoTheComboPassedIn()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Dim cbo As New ComboBox
            ' Ui.Invoke picks LoadTimes by its name and its two arguments, the combo and a time
            ' value.
            Ui.Run(Sub() Ui.Invoke(f, "LoadTimes", cbo, #12:15:00 AM#))
            Assert.Equal(New String() {}, Ui.Messages)
            Assert.Equal(f.cmbStartTime1.Items.Cast(Of String)(), cbo.Items.Cast(Of String)())
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' New Set copies set 1 but takes its backup type from the radio buttons: with Full checked the
    ''' copy gets BUType 3, while Documents keeps 4.
    ''' </summary>
    <Fact>
    Public Sub NewSetTakesTheTypeChosenOnScreen()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        Try
            ' Set 1 "Documents" is a BitBackup; the copy is made as a Full backup.
            Sets.Show(f.btnNewSet)
            Ui.Run(Sub() f.rbFull.Checked = True)
            Ui.Answers = New Queue(Of String)({"Copy"})
            Ui.Click(f, "btnNewSet")
            Assert.Equal({"Copy|3", "Documents|4"}, Install.Catalog("SELECT Name || '|' || BUType FROM SetNames WHERE ID IN (1, 3) ORDER BY Name"))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' With SetNames emptied before the form opens, the first set made by New Set gets ID 1.
    ''' </summary>
    <Fact>
    Public Sub NewSetOnACatalogWithoutSets()
        Install.Fresh()
        Install.Catalog("DELETE FROM SetNames")
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Sets.Show(f.btnNewSet)
            Ui.Answers = New Queue(Of String)({"First"})
            Ui.Click(f, "btnNewSet")
            Assert.Equal({"1|First"}, Install.Catalog("SELECT ID || '|' || Name FROM SetNames"))
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' With backup.mdb deleted under an open form, New Set must show its NewSetNameID error once
    ''' and return.
    ''' </summary>
    <Fact>
    Public Sub NewSetEndsWhenTheCatalogCannotBeOpened()
        Install.Fresh()
        Dim f = Install.OpenMain(lockCode:="")
        ' A routine that keeps showing its error box never returns: the watchdog ends the click.
        Dim main = Threading.Thread.CurrentThread, watchdog As New Timer With {.Interval = 200}
        AddHandler watchdog.Tick, Sub()
                                      If Ui.Messages.Count > 20 Then
                                          watchdog.Stop()
                                          main.Abort()
                                      End If
                                  End Sub
        Try
            Sets.Show(f.btnNewSet)
            ' Deleting the catalog file after the form has loaded is what makes NewSetNameID
            ' report an error.
            File.Delete(Path.Combine(Install.Dist, "backup.mdb"))
            Ui.Answers = New Queue(Of String)({"Copy"})
            ' Ui.Click clears Messages as it starts, so the watchdog's count covers only this
            ' click.
            watchdog.Start()
            Ui.Click(f, "btnNewSet")
            Assert.Single(Ui.Messages.Where(Function(m) m.StartsWith("MideRia.NewSetNameID()|")))
        Catch ex As Threading.ThreadAbortException
            ' ResetAbort cancels the abort so the thread lives on and the failure can quote the
            ' last message.
            Threading.Thread.ResetAbort()
            Assert.True(False, "New Set shows its error again and again: " & Ui.Messages.Last())
        Finally
            watchdog.Dispose()
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub

    ''' <summary>
    ''' A set whose schedule row is missing shows one BackupScheduleText error when selected. The
    ''' form still works afterwards, and turning Keep Last Version off asks before changing.
    ''' </summary>
    <Fact>
    Public Sub ASetThatCannotBeShownLeavesChangesToTheUser()
        Install.Fresh()
        ' Set 2 "Mail Archive" has no schedule row, so showing it fails.
        Install.Catalog("DELETE FROM Schedule WHERE SetNameID = 2")
        Dim f = Install.OpenMain(lockCode:="")
        Try
            Ui.Run(Sub() f.cmbBackupSet.SelectedIndex = 1)
            Assert.StartsWith("MideRia.BackupScheduleText()|", Ui.Messages.Single())
            ' Turning Keep Last Version off asks first.
            Sets.Show(f.chkKLV)
            Ui.Run(Sub()
                       f.chkKLV.Checked = True
                       f.chkKLV.Checked = False
                   End Sub)
            ' Single proves that exactly one box appeared in this Run.
            Assert.StartsWith("Keep Latest Version|", Ui.Messages.Single())
        Finally
            Ui.Run(Sub() f.Dispose())
        End Try
    End Sub
End Class

''' <summary>
''' Test helper used before a control is set or clicked, so that the page holding it is the one
''' showing.
''' </summary>
Public Module Sets
    ''' <summary>Brings the tab pages holding a control to the front, as a user clicks them.</summary>
    Public Sub Show(ByVal c As Control)
        ' The loop runs through Ui.Run, which empties Answers at its end, so callers fill the
        ' queue only after calling Show.
        Ui.Run(Sub()
                   ' Climbing through every ancestor means that a page nested inside another
                   ' page's TabControl brings both pages forward, the inner one first.
                   Dim p = c.Parent
                   While p IsNot Nothing
                       If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
                       p = p.Parent
                   End While
               End Sub)
    End Sub
End Module
