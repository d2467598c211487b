' Settings in rbackup.reg / rbackup.ini / rblabel.ini (loading, Make Default, SaveBackupOptions, prompt text,
' more options) and the legacy Carrick-form catalog value.
Imports System.Text.RegularExpressions

''' <summary>
''' Checks the settings files in Install.Dist. Edit changes them before the form opens, and Ini
''' parses them after the form's buttons have written to them.
''' </summary>
Public Class SettingsTests
    ''' <summary>
    ''' Collects name=value pairs, one per line, with optional quotes around either side. Lines
    ''' without '=', such as section headers, are skipped, and a name seen twice keeps its last
    ''' value.
    ''' </summary>
    Private Shared Function Ini(ByVal name As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(File.ReadAllText(Path.Combine(Install.Dist, name)), "^""?([^""=\r\n]+)""?=""?([^""\r\n]*)""?\r?$", RegexOptions.Multiline)
            d(m.Groups(1).Value) = m.Groups(2).Value
        Next
        Return d
    End Function

    ''' <summary>
    ''' Replaces every occurrence of find in the file; if find is absent, the file is written back
    ''' unchanged.
    ''' </summary>
    Private Shared Sub Edit(ByVal name As String, ByVal find As String, ByVal repl As String)
        Dim p = Path.Combine(Install.Dist, name)
        File.WriteAllText(p, File.ReadAllText(p).Replace(find, repl))
    End Sub

    ''' <summary>
    ''' Values edited in rbackup.reg and rbackup.ini before loading show up on the settings tabs
    ''' without any message box.
    ''' </summary>
    <Fact>
    Public Sub SettingsTabsShowRbackupReg()
        Install.Fresh()
        Edit("rbackup.reg", """Priority""=""2""", """Priority""=""3""")
        Edit("rbackup.reg", """QueueLimit""=""250""", """QueueLimit""=""400""")
        Edit("rbackup.reg", """InstallService""=""NO""", """InstallService""=""ASK""")
        Edit("rbackup.reg", """SkipHidden""=""False""", """SkipHidden""=""True""")
        Edit("rbackup.ini", "CompLevel=6", "CompLevel=9")
        Dim f = Install.OpenMain()
        Assert.Equal(New String() {}, Ui.Messages)
        ' Priority "3" shows as index 2, one less than the stored value.
        Assert.Equal(2, f.cmbPriority.SelectedIndex)
        Assert.Equal("400", f.txtQueueLimit.Text)
        Assert.True(f.radServiceAsk.Checked)
        Assert.True(f.chkHiddenFiles.Checked)
        Assert.True(f.chkSystemFiles.Checked)
        ' CompLevel 9 shows as index 2, the same pairing that the Make Default test writes back.
        Assert.Equal(2, f.cmbCompression.SelectedIndex)
        Assert.Equal("C:\Temp\RBackup\", f.txtTempPath.Text)
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' Each of the three Make Default buttons writes its page's controls to rbackup.ini. The tab
    ''' pages are selected first, as a user would.
    ''' </summary>
    <Fact>
    Public Sub MakeDefaultButtonsWriteScheduleDefaults()
        Install.Fresh()
        Dim f = Install.OpenMain()
        f.Tab1.SelectedTab = f.BackupSetsTab
        f.tab2.SelectedTab = f.SchedulerTab
        f.chkThresholdValue.Checked = True
        f.NumericUpDown3.Value = 5
        Ui.Click(f, "btnDefault")
        f.tab2.SelectedTab = f.PurgeTab
        f.chkKLV.Checked = True
        f.chkPurgeDays.Checked = True
        f.UpDownDays.Value = 45
        Ui.Click(f, "btnDefault1")
        f.cmbCompression.SelectedIndex = 2
        f.cmbSelection.SelectedIndex = 1
        f.chkUnlimited.Checked = False
        f.txtSessionQuota.Text = "2"
        f.cmbMBGB.SelectedIndex = 1
        Ui.Click(f, "btnDefault2")
        Dim s = Ini("rbackup.ini")
        ' The 2 GB quota is written as 2048, compression index 2 as 9 and selection index 1 as 1.
        Assert.Equal({"0", "5", "True", "0", "45", "9", "1", "2048"},
                     {s("RollForwardOption"), s("RollForwardThreshold"), s("KeepOnline"), s("PurgeMethod"), s("PurgeDays"), s("CompLevel"), s("FileSelection"), s("SessionQuota")})
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' Apply writes the backup options to rbackup.reg. Subset checks that every listed key is
    ''' present, and the values check the edits.
    ''' </summary>
    <Fact>
    Public Sub ApplyWritesEveryBackupOption()
        Install.Fresh()
        ' Trace is added as True before loading, and the values check below expects Apply to write
        ' it back as False.
        Edit("rbackup.reg", """LogLevel""=""0""", """LogLevel""=""1""" & vbLf & """Trace""=""True""")
        Dim f = Install.OpenMain()
        f.Tab1.SelectedTab = f.AdvancedTab
        f.txtQueueLimit.Text = "400"
        f.radServiceAsk.Checked = True
        f.cmbPriority.SelectedIndex = 2
        f.cmbLogLevel.SelectedIndex = 1
        ' These answers reach the click because Run empties the queue only when it finishes.
        Ui.Answers.Enqueue("Yes")
        Ui.Answers.Enqueue("No")
        Ui.Click(f, "btnApply")
        Dim r = Ini("rbackup.reg")
        Assert.Subset(New HashSet(Of String)(r.Keys), New HashSet(Of String)({"Priority", "LogLevel", "VerifyEach", "QuietMode", "StealthMode", "SaveCat", "SkipHidden", "SkipSystem", "SkipReadOnly", "SkipTemporary", "QueueLimit", "UseSubfolders", "SubfolderLimit", "Timeout", "StoreNameChars", "RetainLogs", "ShowSchedule", "BitBackupFolderLimit", "BitMaxMemoryUsage", "BitSpeedLevel", "SkipTempFiles", "AdvancedMode", "InstallService", "InstallOFA", "EnableVSS", "OverrideAS", "PromptTemp", "PromptBit"}))
        Assert.Equal({"3", "400", "ASK", "True", "1", "False"}, {r("Priority"), r("QueueLimit"), r("InstallService"), r("UseSubfolders"), r("LogLevel"), r("Trace")})
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' A Timeout of 30 is refused on Apply with an error box, and the file keeps 60.
    ''' </summary>
    <Fact>
    Public Sub ApplyRefusesOutOfRangeValue()
        Install.Fresh()
        Dim f = Install.OpenMain()
        f.Tab1.SelectedTab = f.AdvancedTab
        f.txtTimeout.Text = "30"
        Ui.Answers.Enqueue("Yes")
        Ui.Click(f, "btnApply")
        Assert.Contains(Ui.Messages, Function(m) m.EndsWith("|Incorrect Value for 'Timeout' specified."))
        Assert.Equal("60", Ini("rbackup.reg")("Timeout"))
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' The custom text dialog opens with the current caption and saves its fields to rblabel.ini.
    ''' Opening it again shows the saved text.
    ''' </summary>
    <Fact>
    Public Sub PromptTextSavesAndShowsAgain()
        Install.Fresh()
        Dim f = Install.OpenMain()
        f.Tab1.SelectedTab = f.BackupSettingsTab
        f.chkPromptTemp.Checked = True
        Dim shown As String = Nothing
        Ui.OnDialog = Sub(fm)
                          Dim c = CType(fm, MideRia.frmCustomText)
                          shown = c.txtformcaption.Text
                          c.txtformcaption.Text = "Acme Backup Setup"
                          c.txtTemp.Text = "Cache folder:" & vbCrLf & "(temporary files)"
                          c.txtBit.Text = ""
                          c.Button1.PerformClick()
                      End Sub
        ' The OnDialog handler answers a single dialog, and Run clears it afterwards.
        Ui.Click(f, "btnPromptText")
        Assert.Equal("Remote Backup Setup", shown)
        Assert.Equal("Acme Backup Setup", Ini("rblabel.ini")("FormCaption"))
        Assert.Equal("", Ini("rblabel.ini")("Bit"))
        Ui.OnDialog = Sub(fm)
                          Dim c = CType(fm, MideRia.frmCustomText)
                          shown = c.txtformcaption.Text & "|" & c.txtTemp.Text
                          fm.Close()
                      End Sub
        Ui.Click(f, "btnPromptText")
        ' The two-line text comes back on one line, with its line break shown as a space.
        Assert.Equal("Acme Backup Setup|Cache folder: (temporary files)", shown)
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' A non-numeric maximum size is refused and MaxFileSizeLimit stays 0. A size of 2 in GB is
    ''' saved as 2048 and shown back as "2.00 GB".
    ''' </summary>
    <Fact>
    Public Sub MoreOptionsSaveAndRefuseNonNumericSize()
        Install.Fresh()
        Dim f = Install.OpenMain()
        f.Tab1.SelectedTab = f.AdvancedTab
        Dim onOpen = Sub(size As String) Ui.OnDialog = Sub(fm)
                                                           Dim m = CType(fm, MideRia.frmMoreOptions)
                                                           m.optMaxFileSize.Checked = True
                                                           m.txtMaxFileSize.Text = size
                                                           m.cmbMBGB.SelectedIndex = 1
                                                           m.btnSaveOptions.PerformClick()
                                                           ' The form is closed here only if saving left it
                                                           ' open.
                                                           If m.Visible Then m.Close()
                                                       End Sub
        onOpen("abc")
        ' The link handler is private, so it is raised through Ui.Invoke with a null event
        ' argument.
        Ui.Run(Sub() Ui.Invoke(f, "LinkLabel1_LinkClicked", f.LinkLabel1, Nothing))
        Assert.Single(Ui.Messages, Function(m) m.EndsWith("|Invalid Entry in Max FileSize Limit."))
        Assert.Equal("0", Ini("rbackup.reg")("MaxFileSizeLimit"))
        onOpen("2")
        Ui.Run(Sub() Ui.Invoke(f, "LinkLabel1_LinkClicked", f.LinkLabel1, Nothing))
        Assert.Equal("2048", Ini("rbackup.reg")("MaxFileSizeLimit"))
        Dim shown As String = Nothing
        Ui.OnDialog = Sub(fm)
                          Dim m = CType(fm, MideRia.frmMoreOptions)
                          shown = m.txtMaxFileSize.Text & " " & m.cmbMBGB.Text
                          fm.Close()
                      End Sub
        Ui.Run(Sub() Ui.Invoke(f, "LinkLabel1_LinkClicked", f.LinkLabel1, Nothing))
        Assert.Equal("2.00 GB", shown)
        Ui.Run(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' An OverridePW value encrypted with the program's own routines and key must load decrypted
    ''' into txtOverride.
    ''' </summary>
    <Fact>
    Public Sub LegacyCarrickValueDecryptsOnLoad()
        Install.Fresh()
        ' Encrypt as the old client did, with the program's own cardes32 declares and key.
        Dim key = CStr(GetType(MideRia.frmUtility).GetField("DataKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Dim h = MideRia.frmUtility.CARRCREATEKEYSPACE()
        MideRia.frmUtility.CARRINITIALIZEKEYSPACE(h, key, 8)
        Dim plain = "", cipher = "", bytes As Byte() = Nothing
        ' Tries Legacy01 to Legacy99 and stops at the first 8-character cipher text whose UTF-8
        ' form is longer than 8 bytes. Byte 8 must also be a continuation byte (And &HC0 = &H80),
        ' so the first 8 bytes end inside a character.
        For i = 1 To 99
            ' A cipher text ending in a space or holding a zero byte does not survive as a catalog string.
            ' Wanted: one whose first 8 bytes of UTF-8 end inside a character (Mono cut such an input
            ' when it copied it back).
            plain = "Legacy" & i.ToString("00")
            Dim buf = Space(64)
            MideRia.frmUtility.CARRENCRYPT(h, plain, buf, 1)
            ' RTrim drops the padding left in the 64-space buffer.
            cipher = RTrim(buf)
            bytes = Text.Encoding.UTF8.GetBytes(cipher)
            If cipher.Length = 8 AndAlso bytes.Length > 8 AndAlso (bytes(8) And &HC0) = &H80 Then Exit For
        Next
        MideRia.frmUtility.CARRDESTROYKEYSPACE(h)
        ' The UTF-8 bytes go in as a hex blob cast to TEXT, so SQLite stores them without quoting
        ' any character.
        Install.Catalog("UPDATE Preferences SET OverridePW=CAST(X'" & BitConverter.ToString(bytes).Replace("-", "") & "' AS TEXT)")
        Dim f = Install.OpenMain()
        Assert.Equal(plain, f.txtOverride.Text)
        Ui.Run(Sub() f.Close())
    End Sub
End Class
