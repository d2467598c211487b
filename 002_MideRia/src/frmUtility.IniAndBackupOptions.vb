' Backs the backup options form: it fills a time list, keeps the backup-type and threshold
' controls enabled or disabled in step, and stores the user's choices in two INI-format files and
' in the backup.mdb database. Most handlers only turn btnApply and btnDefault on, and bLoading
' keeps some of them from reacting while the form is being filled. INIRead and INIWrite wrap
' GetPrivateProfileString and WritePrivateProfileString. The settings file gRBackupReg keeps keys
' and values wrapped in double quotes under the section held in sRegRoot, while gRBackupINI uses
' plain keys under "Schedule". SaveBackupOptions writes settings one at a time and stops at the
' first invalid entry, and btnSaveSet_Click saves the set type through DAO before the schedule,
' auto-select and extension data.
Imports System
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports ADODB
Imports DAO
Imports MideRia.clsUtility
Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills cbo with "HH:mm" entries in 15-minute steps, from 23:45 downward to Earliest, then
    ''' appends 00:00. With the default 00:15 the list runs 23:45, 23:30 … 00:15, 00:00. Because of
    ''' On Error Resume Next, a failure part way through leaves a partly filled list with no
    ''' message.
    ''' </summary>
    Private Sub LoadTimes(ByVal cbo As ComboBox, Optional ByVal Earliest As Date = #12:15:00 AM#)
        'ComboBox Load function.
        'arguments:
        'cbo ComboBox to load with times
        'Earliest (optional) - Minimum value that can be returned
        On Error Resume Next
        cbo.Items.Clear()
        Dim bStop As Boolean
        ' Midnight at the end of the day, so that the first step back stays within the Date range.
        Dim datTime As Date = DateAdd(DateInterval.Day, 1, #12:00:00 AM#)
        Dim lastTime As Date = #12:00:00 AM#

        Do While bStop = False
            datTime = DateAdd(DateInterval.Minute, -15, datTime)
            cbo.Items.Add(Format(datTime, "HH:mm"))
            ' The minute is tested only once the hour is at or below Earliest's hour. For Earliest
            ' 06:30, 06:45 passes (45 > 30) and 06:30 is the last entry the loop adds.
            If Hour(datTime) <= Hour(Earliest) Then
                If Minute(datTime) <= Minute(Earliest) Then
                    bStop = True
                End If
            End If
        Loop
        ' Midnight is appended after the loop, so the list ends with 00:00 rather than stopping at
        ' Earliest.
        cbo.Items.Add(Format(lastTime, "HH:mm"))
    End Sub

    ''' <summary>
    ''' At 0 the box shows the word "Unlimited" instead of a number. Any change enables both Default
    ''' and Apply.
    ''' </summary>
    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        '01/29/2009 - Unlimited wasn't defaulting to 0 when 0 value
        If NumericUpDown3.Value = 0 Then NumericUpDown3.Text = "Unlimited"
        btnDefault.Enabled = True
        btnApply.Enabled = True
    End Sub
    Private Sub cmbBackupSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBackupSet.SelectedIndexChanged
        ' mCurrentSetID counts from 1 while SelectedIndex counts from 0, hence the -1 and +1. The
        ' test skips reloading when the selection already matches the current set, or while
        ' bLoading is set.
        If cmbBackupSet.SelectedIndex <> mCurrentSetID - 1 And Not bLoading Then
            ' The old set's checks are cleared before mCurrentSetID moves, and the new set is
            ' loaded before its wildcards are read.
            UncheckAll(False)
            mCurrentSetID = cmbBackupSet.SelectedIndex + 1
            LoadBackupSets(cmbBackupSet.SelectedIndex, False)
            LoadWildcards(GetSetID)
        End If
    End Sub

    ''' <summary>
    ''' Incremental, differential and full backups share one rule: all threshold and diff-mode
    ''' controls are switched off. Only rbBit_CheckedChanged turns them back on.
    ''' </summary>
    Private Sub rbIncre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIncre.CheckedChanged
        If rbIncre.Checked = True Then
            chkThresholdValue.Enabled = False
            NumericUpDown3.Enabled = False
            cmbThresholdSize.Enabled = False
            chkDiffMode.Enabled = False
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub rbdiff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbdiff.CheckedChanged
        If rbdiff.Checked = True Then
            chkThresholdValue.Enabled = False
            NumericUpDown3.Enabled = False
            cmbThresholdSize.Enabled = False
            chkDiffMode.Enabled = False
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub rbFull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFull.CheckedChanged
        If rbFull.Checked = True Then
            chkThresholdValue.Enabled = False
            NumericUpDown3.Enabled = False
            cmbThresholdSize.Enabled = False
            chkDiffMode.Enabled = False
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub rbBit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBit.CheckedChanged
        If rbBit.Checked = True Then
            chkThresholdValue.Enabled = True
            ' If the box was checked, unchecking it fires chkThresholdValue_CheckedChanged, which
            ' enables cmbThresholdSize and disables NumericUpDown3. NumericUpDown3 is never
            ' enabled directly here.
            chkThresholdValue.Checked = False
            cmbThresholdSize.Enabled = True
            ' SelectedItem is Nothing when no item is chosen, and Nothing equals "" in a VB
            ' comparison, so the list's second entry becomes the default size.
            If cmbThresholdSize.SelectedItem = "" Then
                cmbThresholdSize.SelectedIndex = 1
            End If
            chkDiffMode.Enabled = True
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' The numeric box and the size list are mutually exclusive. Checked means a numeric threshold
    ''' from NumericUpDown3; unchecked means a size picked from cmbThresholdSize. btnDefault_Click
    ''' stores the two cases differently.
    ''' </summary>
    Private Sub chkThresholdValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkThresholdValue.CheckedChanged
        If chkThresholdValue.Checked Then
            cmbThresholdSize.Enabled = False
            NumericUpDown3.Enabled = True
        Else
            cmbThresholdSize.Enabled = True
            NumericUpDown3.Enabled = False
        End If
        If Not bLoading Then btnDefault.Enabled = True
    End Sub

    ''' <summary>
    ''' GetPrivateProfileString returns the number of characters it copied, so Left trims the
    ''' 255-space buffer down to the value. A missing key gives "", and values longer than the
    ''' buffer holds come back cut short.
    ''' </summary>
    Public Function ReadINI(ByVal AppName As String, ByVal Keyname As String, ByVal filename As String) As String
        Dim Temp As String
        Temp = Space(255)
        Dim Mfile As String = ""
        ReadINI = Strings.Left(Temp, GetPrivateProfileString(AppName, Keyname, Mfile, Temp, Len(Temp), filename))
    End Function
    ''' <summary>
    ''' Writes Value under Keyname in section AppName of filename. Unlike INIWrite, it does not pass
    ''' the API's success flag back to the caller.
    ''' </summary>
    Public Function WriteINI(ByVal AppName As String, ByVal Keyname As String, ByVal Value As String, ByVal filename As String)
        WritePrivateProfileString(AppName, Keyname, Value, filename)
    End Function
    Private Function GetINI(ByVal sAppname As String, ByVal sKeyname As String) As String
        'Purpose: Read value under Key under Appname in the INI file (function returns empty string on error)
        GetINI = ReadINI(sAppname, sKeyname, gRBackupINI)
    End Function
    Private Sub PutINI(ByVal sAppname As String, ByVal sKeyname As String, ByVal sData As String)
        'Purpose: Initialize an INI item in the INI file
        WriteINI(sAppname, sKeyname, sData, gRBackupINI)
    End Sub
    ''' <summary>
    ''' The key is passed exactly as given. Unlike INIRead, no quotes are added for the settings
    ''' file.
    ''' </summary>
    Private Function GetReg(ByVal sAppname As String, ByVal sKeyname As String) As String
        'Purpose: Read value under Key under Appname in the settings file (function returns empty string on error)
        GetReg = ReadINI(sAppname, sKeyname, gRBackupReg)
    End Function
    Private Sub PutReg(ByVal sAppname As String, ByVal sKeyname As String, ByVal sData As String)
        'Purpose: Initialize an INI item in the INI file
        WriteINI(sAppname, sKeyname, sData, gRBackupReg)
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' With On Error Resume Next, a failed read or write still lets the button states below
        ' change.
        On Error Resume Next
        Dim intIndex As Integer
        Dim strThresholdValue As String
        ' Checked stores RollForwardOption 0 plus the number in RollForwardThreshold, so 5 is
        ' written as "5". Unchecked stores option 1 plus the selected size text in ThresholdSize.
        ' The other value key is left as it was in gRBackupINI.
        If chkThresholdValue.Checked = True Then
            strThresholdValue = NumericUpDown3.Value
            INIWrite(gRBackupINI, "Schedule", "RollForwardOption", "0")
            INIWrite(gRBackupINI, "Schedule", "RollForwardThreshold", strThresholdValue)
        Else
            If chkThresholdValue.Checked = False Then
                intIndex = cmbThresholdSize.SelectedIndex
                strThresholdValue = cmbThresholdSize.Items.Item(intIndex)
                INIWrite(gRBackupINI, "Schedule", "RollForwardOption", "1")
                INIWrite(gRBackupINI, "Schedule", "ThresholdSize", strThresholdValue)
            End If
        End If
        ' Default turns itself off once the values are stored, and Apply stays available.
        btnDefault.Enabled = False
        btnApply.Enabled = True
    End Sub



#Region " INIRead/Write Functions "


    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String

        ' Returns a String from an INI File
        ' SectionName= the section in the INI file
        ' KeyName = the key name in the section
        ' DefaultValue = Specifies the default value to the key name specified in KeyName. 
        '				 If the value in the key name is empty INI_VALUE will be equal to DefaultValue


        Dim INI_VALUE As String
        Dim mLen As Integer

        ' The 1024-character buffer sets the longest value, or name list, that one call can
        ' return.
        INI_VALUE = Space(1024)

        ' The settings file holds keys and defaults inside double quotes, as SaveBackupOptions
        ' writes them, so a lookup of Priority searches for "Priority" with the quotes included.
        If INIPath = gRBackupReg Then
            KeyName = """" & KeyName & """"
            DefaultValue = """" & DefaultValue & """"
        End If

        mLen = GetPrivateProfileString(SectionName, KeyName, DefaultValue, INI_VALUE, INI_VALUE.Length, INIPath)


        ' mLen counts the characters copied, not the terminating null. A result of 0 gives an
        ' empty string instead of the blank buffer.
        If mLen > 0 Then
            INIRead = INI_VALUE.Substring(0, mLen)
        Else
            INIRead = ""
        End If
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    ''' <summary>
    ''' Passing Nothing as the key asks the API for the section's key names, separated by nulls,
    ''' instead of one value. For gRBackupReg, INIRead quotes the key first, so Nothing becomes a
    ''' key made of two quote marks and that key is looked up instead.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function

    ''' <summary>
    ''' Passing Nothing as the section asks the API for the file's section names.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String) As String
        Return INIRead(INIPath, Nothing, Nothing, "")
    End Function

    ''' <summary>
    ''' Keys and values are passed through unchanged. Callers writing to gRBackupReg must supply the
    ''' quotes themselves, as SaveBackupOptions does.
    ''' </summary>
    Public Function INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String) As Boolean
        'INI INI Write procedure, KeyName updates a [SectionName] on a INI file 
        'SectionName = the section where the Key should be written (e.g. [DBMaint5a4])
        'KeyName = the Key that will be written (e.g. [VersionCheck]
        'TheValue =  the Key value depending on the specified KeyName
        'Returns False when the write failed.

        INIWrite = (WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath) <> 0)
    End Function

    ''' <summary>
    ''' A Nothing value tells WritePrivateProfileString to remove KeyName from the section.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        Dim fNoSectionKey As String = Nothing

        WritePrivateProfileString(SectionName, KeyName, fNoSectionKey, INIPath)
    End Sub

    ''' <summary>
    ''' A Nothing key tells WritePrivateProfileString to remove the whole section with all of its
    ''' keys.
    ''' </summary>
    Public Sub INIDelete(ByVal INIPath As String, ByVal SectionName As String)
        Dim fNoSectionKey As String = Nothing
        Dim fNoData As String = Nothing

        WritePrivateProfileString(SectionName, fNoSectionKey, fNoData, INIPath)
    End Sub

#End Region

    Private Sub btnDefault1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault1.Click
        ' 2/17/09 - keeponline was not comparing chkKLV.checked properly
        On Error Resume Next
        ' KeepOnline is always rewritten, as the text "True" or "False".
        If chkKLV.Checked = True Then
            INIWrite(gRBackupINI, "Schedule", "KeepOnline", "True")
        Else
            INIWrite(gRBackupINI, "Schedule", "KeepOnline", "False")
        End If

        Dim strKeepValue As String
        ' The days option takes precedence: PurgeMethod 0 plus PurgeDays. Only when days is
        ' unchecked and sets is checked does it store PurgeMethod 1 plus PurgeSets. With neither
        ' checked, the purge keys keep their old values.
        If chkPurgeDays.Checked = True Then
            strKeepValue = UpDownDays.Value
            INIWrite(gRBackupINI, "Schedule", "PurgeMethod", "0")
            INIWrite(gRBackupINI, "Schedule", "PurgeDays", strKeepValue)
        Else
            If chkPurgeSets.Checked = True Then
                strKeepValue = UpDownSets.Value
                INIWrite(gRBackupINI, "Schedule", "PurgeMethod", "1")
                INIWrite(gRBackupINI, "Schedule", "PurgeSets", strKeepValue)
            End If
        End If

        ' PurgeDeleted is stored as "1" or "0", not as True or False like KeepOnline.
        If chkPurgeDeleted.Checked = True Then
            INIWrite(gRBackupINI, "Schedule", "PurgeDeleted", "1")
        Else
            INIWrite(gRBackupINI, "Schedule", "PurgeDeleted", "0")
        End If
        btnDefault1.Enabled = False
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns True only when it reaches the end. A rejected value shows a message, focuses its
    ''' field and returns False. Every setting written before that point stays in the file, because
    ''' each INIWrite goes straight to disk. Runtime errors, such as CInt on non-numeric text, go to
    ''' PROC_ERR, are reported through StdError, and also return False.
    ''' </summary>
    Private Function SaveBackupOptions() As Boolean
        On Error GoTo PROC_ERR
        Dim intIndex As Integer
        Dim sValue As String
        Dim bSaved As Boolean = False
        Dim sQueueLimit As String
        Dim sWaitSeconds As String
        Dim sStoreNameChars As String
        Dim sRetainLogs As String
        Dim sBitBackupFolderLimit As String
        Dim sMaxMemoryUsage As String
        Dim sBitSpeedLevel As String
        Dim sProCaption As String
        Dim sProURL As String
        Dim sCMenuCaption As String
        Dim sCCaption0 As String
        Dim sCCaption1 As String
        Dim sCCaption2 As String
        Dim sCUrl0 As String
        Dim sCUrl1 As String
        Dim sCUrl2 As String
        Dim sUseSubfolders As String

        ' This text is used only as the INI section name inside gRBackupReg, given to INIWrite
        ' like any other section.
        Dim sRegRoot As String = "HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings"

        intIndex = cmbPriority.SelectedIndex
        ' With no selection (-1) no Case matches and sValue is empty. Each later Select block
        ' empties sValue first, so it never stores the previous block's value.
        Select Case intIndex
            Case 0
                sValue = "1"
            Case 1
                sValue = "2"
            Case 2
                sValue = "3"
        End Select
        ' Both the key and the value carry quotes to match INIRead. Index 1, for example, stores
        ' key "Priority" with value "2", quotes included.
        INIWrite(gRBackupReg, sRegRoot, """Priority""", """" & sValue & """")

        intIndex = cmbLogLevel.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "0" 'none
            Case 1
                sValue = "1" 'Errors only
            Case 2
                sValue = "2" 'FOP Actions?
            Case 3
                ' Debugging is stored as LogLevel 1 plus Trace=True. Any other choice stores
                ' Trace=False.
                sValue = "1" 'Debugging (sets LogLevel=1 and Trace = True)
        End Select
        INIWrite(gRBackupReg, sRegRoot, """LogLevel""", """" & sValue & """")
        If intIndex = 3 Then
            INIWrite(gRBackupReg, sRegRoot, """Trace""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """Trace""", """False""")
        End If

        ' Index 0 stores False and index 1 stores True. With no selection an empty quoted value is
        ' written.
        intIndex = cmbTransferVerification.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "False"
            Case 1
                sValue = "True"
        End Select
        INIWrite(gRBackupReg, sRegRoot, """VerifyEach""", """" & sValue & """")

        ' Each check box writes "True" or "False" in both states, so unchecking is stored too.
        If chkHideProgress.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """QuietMode""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """QuietMode""", """False""")
        End If

        If chkStealth.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """StealthMode""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """StealthMode""", """False""")
        End If

        If chkSaveCat.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """SaveCat""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """SaveCat""", """False""")
        End If

        If chkHiddenFiles.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """SkipHidden""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """SkipHidden""", """False""")
        End If

        If chkSystemFiles.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """SkipSystem""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """SkipSystem""", """False""")
        End If

        If chkReadOnlyFiles.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """SkipReadOnly""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """SkipReadOnly""", """False""")
        End If

        If chkTempFiles.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """SkipTemporary""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """SkipTemporary""", """False""")
        End If

        ' Empty text leaves QueueLimit untouched. The bounds are inclusive. CInt rounds, but the
        ' raw text is written, so "10000.4" passes as 10000 and is stored as "10000.4".
        sQueueLimit = txtQueueLimit.Text
        If Not sQueueLimit = "" Then
            If CInt(sQueueLimit) >= 1 And CInt(sQueueLimit) <= 10000 Then
                INIWrite(gRBackupReg, sRegRoot, """QueueLimit""", """" & sQueueLimit & """")
            Else
                MsgBox("Incorrect Value for 'QueueLimit' specified.", MsgBoxStyle.Critical)
                txtQueueLimit.Focus()
                bSaved = False
                Return bSaved
            End If

        End If

        ' A valid limit also sets UseSubfolders to True. Empty text writes neither key, so
        ' UseSubfolders is never set False here.
        sUseSubfolders = txtSubfolderlimit.Text
        If Not sUseSubfolders = "" Then
            If CInt(sUseSubfolders) >= 1 And CInt(sUseSubfolders) <= 10000 Then
                INIWrite(gRBackupReg, sRegRoot, """UseSubfolders""", """True""")
                INIWrite(gRBackupReg, sRegRoot, """SubfolderLimit""", """" & sUseSubfolders & """")
            Else
                MsgBox("Incorrect Value for 'SubfolderLimit' specified.", MsgBoxStyle.Critical)
                txtSubfolderlimit.Focus()
                bSaved = False
                Return bSaved
            End If

        End If

        sWaitSeconds = txtTimeout.Text
        If Not sWaitSeconds = "" Then
            ' Timeout accepts 60 to 6000 inclusive. StoreNameChars below allows 0 to 55, and
            ' RetainLogs rejects 0 and accepts 1 to 365.
            If CInt(sWaitSeconds) >= 60 And (CInt(sWaitSeconds) <= 6000) Then
                INIWrite(gRBackupReg, sRegRoot, """Timeout""", """" & sWaitSeconds & """")
            Else
                MsgBox("Incorrect Value for 'Timeout' specified.", MsgBoxStyle.Critical)
                txtTimeout.Focus()
                bSaved = False
                Return bSaved
            End If

        End If

        sStoreNameChars = txtStoreNameChars.Text
        If Not sStoreNameChars = "" Then
            If CInt(sStoreNameChars) >= 0 And CInt(sStoreNameChars) <= 55 Then
                INIWrite(gRBackupReg, sRegRoot, """StoreNameChars""", """" & sStoreNameChars & """")
            Else
                MsgBox("Incorrect Value for 'StoreNameChars' specified.", MsgBoxStyle.Critical)
                txtStoreNameChars.Focus()
                bSaved = False
                Return bSaved
            End If

        End If
        sRetainLogs = txtRetainLogs.Text
        If Not sRetainLogs = "" Then
            If CInt(sRetainLogs) > 0 And CInt(sRetainLogs) <= 365 Then
                INIWrite(gRBackupReg, sRegRoot, """RetainLogs""", """" & sRetainLogs & """")
            Else
                MsgBox("Incorrect Value for 'RetainLogs' specified.", MsgBoxStyle.Critical)
                txtRetainLogs.Focus()
                bSaved = False
                Return bSaved
            End If

        End If
        intIndex = cmbShowSchedule.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "False"
            Case 1
                sValue = "True"
        End Select

        INIWrite(gRBackupReg, sRegRoot, """ShowSchedule""", """" & sValue & """")

        sBitBackupFolderLimit = txtBitBackupFolderLimit.Text
        If Not sBitBackupFolderLimit = "" Then
            ' The folder limit accepts 100 to 10000 inclusive.
            If CInt(sBitBackupFolderLimit) >= 100 And CInt(sBitBackupFolderLimit) <= 10000 Then
                INIWrite(gRBackupReg, sRegRoot, """BitBackupFolderLimit""", """" & sBitBackupFolderLimit & """")
            Else
                MsgBox("Incorrect Value for 'BitBackupFolderLimit' specified.", MsgBoxStyle.Critical)
                txtBitBackupFolderLimit.Focus()
                bSaved = False
                Return bSaved
            End If

        End If

        intIndex = cmbMaxMemory.SelectedIndex
        ' The item's text is stored as shown. With no selection, Items.Item(-1) raises an error,
        ' so the save ends through PROC_ERR and returns False.
        sMaxMemoryUsage = cmbMaxMemory.Items.Item(intIndex)
        INIWrite(gRBackupReg, sRegRoot, """BitMaxMemoryUsage""", """" & sMaxMemoryUsage & """")

        intIndex = cmbSpeedLevel.SelectedIndex
        sBitSpeedLevel = cmbSpeedLevel.Items.Item(intIndex)
        INIWrite(gRBackupReg, sRegRoot, """BitSpeedLevel""", """" & sBitSpeedLevel & """")

        sProCaption = txtProCaption.Text
        ' The caption is stored even without a URL. A URL, however, is rejected unless a caption
        ' is entered in the same save. An empty box never clears a stored value.
        If Not sProCaption = "" Then
            INIWrite(gRBackupReg, sRegRoot, """ProURLCaption""", """" & sProCaption & """")
        End If

        sProURL = txtProUrl.Text
        If Not sProURL = "" Then
            If Not sProCaption = "" Then
                INIWrite(gRBackupReg, sRegRoot, """ProURL""", """" & sProURL & """")
            Else
                MsgBox("Specify 'Menu Caption' for MenuLink", MsgBoxStyle.Critical)
                txtProCaption.Focus()
                bSaved = False
                Return bSaved
            End If

        End If

        ' The custom menu caption and the three sub-captions and URLs are independent of each
        ' other. Each empty box skips its key rather than clearing it.
        sCMenuCaption = txtCMenuCaption.Text
        If Not sCMenuCaption = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomMenuCaption""", """" & sCMenuCaption & """")
        End If

        sCCaption0 = txtCcaption0.Text
        If Not sCCaption0 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubMenu0""", """" & sCCaption0 & """")
        End If

        sCCaption1 = txtCcaption1.Text
        If Not sCCaption1 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubMenu1""", """" & sCCaption1 & """")
        End If

        sCCaption2 = txtCcaption2.Text
        If Not sCCaption2 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubMenu2""", """" & sCCaption2 & """")
        End If

        sCUrl0 = txtCUrl0.Text
        If Not sCUrl0 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubURL0""", """" & sCUrl0 & """")
        End If

        sCUrl1 = txtCUrl1.Text
        If Not sCUrl1 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubURL1""", """" & sCUrl1 & """")
        End If

        sCUrl2 = txtCUrl2.Text
        If Not sCUrl2 = "" Then
            INIWrite(gRBackupReg, sRegRoot, """CustomSubURL2""", """" & sCUrl2 & """")
        End If


        ' Here index 0 means True and index 1 means False, the reverse of cmbTransferVerification
        ' and cmbMode. cmbOverrideAS below uses the same reversed order.
        intIndex = cmbSkipTempFiles.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "True"
            Case 1
                sValue = "False"
        End Select

        INIWrite(gRBackupReg, sRegRoot, """SkipTempFiles""", """" & sValue & """")

        intIndex = cmbMode.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "False"
            Case 1
                sValue = "True"
        End Select
        INIWrite(gRBackupReg, sRegRoot, """AdvancedMode""", """" & sValue & """")

        ' If none of the three buttons is checked, InstallService keeps its stored value.
        If radServiceYes.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallService""", """YES""")
        ElseIf radServiceNo.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallService""", """NO""")
        ElseIf radServiceAsk.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallService""", """ASK""")
        End If

        'ofa
        If bDemo Then
            ' The checks run in order. bDemo forces NO first. Next, a "2" at position 22 of
            ' gServerLock forces NO. Only after that do the OFA buttons decide, and with none
            ' checked the key is left alone.
            INIWrite(gRBackupReg, sRegRoot, """InstallOFA""", """NO""")

        ElseIf Mid$(gServerLock, 22, 1) = "2" Then
            INIWrite(gRBackupReg, sRegRoot, """InstallOFA""", """NO""")
        ElseIf radOFAYes.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallOFA""", """YES""")
        ElseIf radOFANo.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallOFA""", """NO""")
        ElseIf radOFAAsk.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """InstallOFA""", """ASK""")
        End If

        ' The same position-22 test forces EnableVSS to False ahead of VSSON. Mid$ returns "" past
        ' the end of a shorter gServerLock, and then the check box decides.
        If Mid$(gServerLock, 22, 1) = "2" Then
            INIWrite(gRBackupReg, sRegRoot, """EnableVSS""", """False""")
        ElseIf VSSON.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """EnableVSS""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """EnableVSS""", """False""")
        End If

        intIndex = cmbOverrideAS.SelectedIndex
        sValue = ""
        Select Case intIndex
            Case 0
                sValue = "True"
            Case 1
                sValue = "False"
        End Select
        INIWrite(gRBackupReg, sRegRoot, """OverrideAS""", """" & sValue & """")

        ' CreateSchJobs is written only as True. Unchecking the box stores nothing, so an earlier
        ' True remains.
        If chkTskScheduler.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """CreateSchJobs""", """True""")

        End If

        ' AutoRun goes to the Preferences table through SetAutoRun, not to the settings file.
        ' SetAutoRun reports its own errors, and the save continues afterwards.
        If chkRunSchedule.Checked = False Then
            SetAutoRun(False)
        Else
            SetAutoRun(True)
        End If

        ' A "2" at position 23 writes AutoUpdate False. Otherwise AutoUpdate is not touched here.
        If Mid$(gServerLock, 23, 1) = "2" Then
            INIWrite(gRBackupReg, sRegRoot, """AutoUpdate""", """False""")
        End If

        If chkPromptTemp.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """PromptTemp""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """PromptTemp""", """False""")
        End If

        If chkPromptBit.Checked = True Then
            INIWrite(gRBackupReg, sRegRoot, """PromptBit""", """True""")
        Else
            INIWrite(gRBackupReg, sRegRoot, """PromptBit""", """False""")
        End If
        ' bSaved becomes True only after every write above has run. PROC_EXIT returns it for both
        ' the normal path and the error path.
        bSaved = True
PROC_EXIT:
        On Error Resume Next
        Return bSaved
PROC_ERR:
        ' bSaved is still False on this path, so after StdError reports the error, Resume
        ' PROC_EXIT makes the function return False.
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.SaveBackupOptions()")
        Resume PROC_EXIT
        Resume
        Return bSaved

    End Function

    ''' <summary>
    ''' Opens backup.mdb in setdbpath through the Jet OLE DB provider. It sets AutoRun on the first
    ''' row of Preferences, the recordset's current row after Open, and saves it with Update; other
    ''' rows are untouched. An empty table or a failed open raises an error, which is shown in a
    ''' message box.
    ''' </summary>
    Private Function SetAutoRun(ByVal value As Boolean)
        On Error GoTo PROC_ERR
        Dim rstSet As ADODB.Recordset
        Dim conSQLConn As ADODB.Connection
        Dim strDatabasePath As String

        'Database Path
        strDatabasePath = AppendBS(setdbpath) & "backup.mdb"

        'Connection
        conSQLConn = New ADODB.Connection
        rstSet = New ADODB.Recordset

        'Open database & set
        With conSQLConn
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabasePath
            .Mode = ADODB.ConnectModeEnum.adModeReadWrite
            .Open()
        End With
        With rstSet
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic 'AdLockOptimistic
            .Open("Select * From Preferences", conSQLConn)
            .Fields("AutoRun").Value = value
            .Update()
        End With

PROC_EXIT:
        ' Cleanup runs under On Error Resume Next, so closing an object that never opened does not
        ' raise a second error.
        On Error Resume Next
        rstSet.Close()
        conSQLConn.Close()

        rstSet = Nothing : conSQLConn = Nothing

        Exit Function

PROC_ERR:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SetAutoRun")
        Resume PROC_EXIT
        Resume
    End Function

    ''' <summary>
    ''' Reads AutoRun from the first row of Preferences, using the same connection setup as
    ''' SetAutoRun. On any error it shows a message and returns False, because GetAutoRun is never
    ''' assigned on that path.
    ''' </summary>
    Private Function GetAutoRun(ByVal value As Boolean) As Boolean
        On Error GoTo PROC_ERR
        Dim rstSet As ADODB.Recordset
        Dim conSQLConn As ADODB.Connection
        Dim strDatabasePath As String

        'Database Path
        strDatabasePath = AppendBS(setdbpath) & "backup.mdb"

        'Connection
        conSQLConn = New ADODB.Connection
        rstSet = New ADODB.Recordset

        'Open database & set
        With conSQLConn
            .ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabasePath
            .Mode = ADODB.ConnectModeEnum.adModeReadWrite
            .Open()
        End With
        With rstSet
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic
            .LockType = ADODB.LockTypeEnum.adLockOptimistic
            .Open("Select * From Preferences", conSQLConn)
            GetAutoRun = .Fields("AutoRun").Value
        End With

PROC_EXIT:
        On Error Resume Next
        rstSet.Close()
        conSQLConn.Close()

        rstSet = Nothing : conSQLConn = Nothing

        Exit Function

PROC_ERR:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.GetAutoRun")
        Resume PROC_EXIT
        Resume
    End Function

    Private Sub btnSaveSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSet.Click
        Dim SetID As Integer
        Dim intType As Integer

        SetID = GetSetID()

        ' The radio buttons map to set types: incremental 1, differential 2, full 3, bit 4. With
        ' none checked it falls back to 1, so SaveSet never gets 0 from here and always runs its
        ' update.
        If rbIncre.Checked = True Then
            intType = 1
        ElseIf rbdiff.Checked = True Then
            intType = 2
        ElseIf rbFull.Checked = True Then
            intType = 3
        ElseIf rbBit.Checked = True Then
            intType = 4
        Else
            intType = 1
        End If

        'we need to update the set before call saveschedule
        SaveSet(SetID, intType)

        SaveSchedule()
        SaveAutoSelect(SetID)
        SaveFileExtensions(SetID)

        ' The message appears once all four calls have returned.
        MsgBox("Preferences Saved.", MsgBoxStyle.OkOnly, "Save Set")

    End Sub

    ''' <summary>
    ''' Runs the SQL in sSetBUType through a temporary QueryDef, whose empty name keeps it out of
    ''' the database. SetNameID and SetType are bound as parameters. A type of 0 skips the update
    ''' but still opens and closes the database.
    ''' </summary>
    Private Sub SaveSet(ByVal lngSetID As Integer, ByVal intType As Integer)
        Dim db As DAO.Database
        Dim dbEngine As DAO.DBEngine
        Dim dbQueryDef As DAO.QueryDef
        Dim dbPath As String
        Dim lngType As Integer

        dbEngine = New DAO.DBEngine
        dbPath = AppendBS(setdbpath) & "backup.mdb"

        On Error GoTo PROC_ERR
        lngType = intType
        db = dbEngine.OpenDatabase(dbPath)
        If lngType <> 0 Then
            dbQueryDef = db.CreateQueryDef("", sSetBUType)
            With dbQueryDef
                .Parameters("SetNameID").Value = lngSetID
                .Parameters("SetType").Value = lngType
                .Execute()
            End With


        End If
PROC_EXIT:
        ' Cleanup runs under On Error Resume Next, so db.Close is attempted even when OpenDatabase
        ' failed and db was never set.
        On Error Resume Next
        dbQueryDef = Nothing
        db.Close()
        db = Nothing

        Exit Sub

PROC_ERR:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.SaveSet()")
        Resume PROC_EXIT

    End Sub

End Class
