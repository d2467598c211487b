' Fills the utility form's backup controls from stored settings and fills the backup-set list from
' the sets database. LoadBackupSettings reads each named value through INIRead with a default. It
' maps the text onto a combo index, check box, radio group or text box, and uses a fixed fallback
' for most empty or out-of-range values. RefreshCombo and LoadBackupSets both open backup.mdb
' under setdbpath with the Jet OLE DB provider and walk the same SetNames/Schedule join;
' LoadBackupSets can also add the names and chooses the current set. Each function routes errors
' through StdError and then leaves by its CleanUp label.
#Region "Imports"
Imports ADODB
#End Region

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

#Region "Backup Functions"

    ''' <summary>
    ''' Order matters: the temp and bit reference paths are put into their text boxes first and may
    ''' later be cleared by the PromptTemp and PromptBit cases. Most settings follow one pattern: a
    ''' read with a default, an exact text match, and a fallback when the value is empty. A
    ''' non-empty value that matches no case leaves the control as it was.
    ''' </summary>
    Private Function LoadBackupSettings()
        On Error GoTo ErrHandler
        ' EncryptionIndex counts from 1 while the combo counts from 0, so an EncryptionIndex of 2
        ' selects index 1.
        cmbEncryptMethod.SelectedIndex = (EncryptionIndex - 1)
        txtTempPath.Text = strTempPath
        txtBitRefPath.Text = strBitRefPath
#Region "Advanced Backup Settings"
        Dim strValue As String
        Dim strQuotedDefault, strcaption0, strcaption1, strcaption2, strcurl0, strcurl1, strcurl2 As String
        Dim strSubfolderLimit, strQueueLimit As String

        ' Each setting below reuses strQuotedDefault to hold its default wrapped in literal double
        ' quotes, so a stored value that carries the quotes selects the same choice as the plain
        ' default.
        strQuotedDefault = """True"""

        ' Every setting below except CompLevel is read under this key path through gRBackupReg;
        ' CompLevel comes from the Schedule section of gRBackupINI instead.
        Dim RegPath2 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings"

        ' "False" picks entry 0; "True", the quoted default or an empty value pick entry 1; any
        ' other text leaves the current selection untouched.
        strValue = INIRead(gRBackupReg, RegPath2, "VerifyEach", "True")
        If strValue <> "" Then
            If strValue = "False" Then
                cmbTransferVerification.SelectedIndex = 0
            ElseIf strValue = "True" Or strValue = strQuotedDefault Then
                cmbTransferVerification.SelectedIndex = 1
            End If
        Else : cmbTransferVerification.SelectedIndex = 1
        End If


        strQuotedDefault = """2"""
        ' Stored values "1" to "3" map one-to-one onto indexes 0 to 2, e.g. "3" selects index 2;
        ' the quoted "2" selects the middle entry like the plain default.
        strValue = INIRead(gRBackupReg, RegPath2, "Priority", "2")
        If strValue <> "" Then
            Select Case strValue
                Case "1"
                    cmbPriority.SelectedIndex = 0
                Case "2"
                    cmbPriority.SelectedIndex = 1
                Case "3"
                    cmbPriority.SelectedIndex = 2
                Case strQuotedDefault
                    cmbPriority.SelectedIndex = 1
            End Select
        Else : cmbPriority.SelectedIndex = 1
        End If

        strQuotedDefault = """0"""
        ' Values "0" to "2" select the matching index; index 3 is not chosen here and is only
        ' reached through the Trace check below.
        strValue = INIRead(gRBackupReg, RegPath2, "LogLevel", "0")
        If strValue <> "" Then
            Select Case strValue
                Case "0"
                    cmbLogLevel.SelectedIndex = 0
                Case "1"
                    cmbLogLevel.SelectedIndex = 1
                Case "2"
                    cmbLogLevel.SelectedIndex = 2
                Case "3"
                    cmbLogLevel.SelectedIndex = 1
                Case strQuotedDefault
                    cmbLogLevel.SelectedIndex = 0
            End Select
        Else : cmbLogLevel.SelectedIndex = 0
        End If

        'Leaving for backwards compatibility
        strValue = INIRead(gRBackupReg, RegPath2, "Trace", "False")
        ' Must run after the LogLevel read: a Trace value of exactly "True" overrides whatever
        ' LogLevel chose and selects the fourth entry.
        If strValue = "True" Then
            cmbLogLevel.SelectedIndex = 3
        End If

        strQuotedDefault = """False"""
        ' Only the exact text "True" checks the box; "False", empty, quoted or any other value
        ' leaves it clear. QuietMode below behaves the same.
        strValue = INIRead(gRBackupReg, RegPath2, "StealthMode", "False")
        If strValue = "True" Then
            chkStealth.Checked = True
        Else : chkStealth.Checked = False
        End If

        strValue = INIRead(gRBackupReg, RegPath2, "QuietMode", "False")
        If strValue = "True" Then
            chkHideProgress.Checked = True
        Else : chkHideProgress.Checked = False
        End If

        ' Here anything other than exactly "False", including empty text, leaves the box checked,
        ' matching the "True" default.
        strValue = INIRead(gRBackupReg, RegPath2, "SaveCat", "True")
        If strValue = "True" Then
            chkSaveCat.Checked = True
        ElseIf strValue = "False" Then
            chkSaveCat.Checked = False
        Else : chkSaveCat.Checked = True
        End If

        ' Only exactly "True" checks this box; every other value clears it, matching the "False"
        ' default. SkipReadOnly below behaves the same.
        strValue = INIRead(gRBackupReg, RegPath2, "SkipHidden", "False")
        If strValue = "True" Then
            chkHiddenFiles.Checked = True
        ElseIf strValue = "False" Then
            chkHiddenFiles.Checked = False
        Else : chkHiddenFiles.Checked = False
        End If

        ' Like SaveCat, only exactly "False" clears this box, so unknown text falls back to the
        ' checked default. SkipTemporary below behaves the same.
        strValue = INIRead(gRBackupReg, RegPath2, "SkipSystem", "True")
        If strValue = "True" Then
            chkSystemFiles.Checked = True
        ElseIf strValue = "False" Then
            chkSystemFiles.Checked = False
        Else : chkSystemFiles.Checked = True
        End If

        strValue = INIRead(gRBackupReg, RegPath2, "SkipReadOnly", "False")
        If strValue = "True" Then
            chkReadOnlyFiles.Checked = True
        ElseIf strValue = "False" Then
            chkReadOnlyFiles.Checked = False
        Else : chkReadOnlyFiles.Checked = False
        End If

        strValue = INIRead(gRBackupReg, RegPath2, "SkipTemporary", "True")
        If strValue = "True" Then
            chkTempFiles.Checked = True
        ElseIf strValue = "False" Then
            chkTempFiles.Checked = False
        Else : chkTempFiles.Checked = True
        End If

        strQuotedDefault = """6"""
        ' Only compression levels "1", "6" and "9" are offered, mapped to indexes 0 to 2; a stored
        ' "5" matches no case and leaves the selection unchanged.
        strValue = INIRead(gRBackupINI, "Schedule", "CompLevel", "6")
        If strValue <> "" Then
            Select Case strValue
                Case "1"
                    cmbCompression.SelectedIndex = 0
                Case "6"
                    cmbCompression.SelectedIndex = 1
                Case "9"
                    cmbCompression.SelectedIndex = 2
                Case strQuotedDefault
                    cmbCompression.SelectedIndex = 1
            End Select
        Else : cmbCompression.SelectedIndex = 1
        End If

        ' CStr turns the Boolean from GetAutoRun into "True" or "False", so the comparison below
        ' tests that result as text.
        strValue = CStr(GetAutoRun(True))
        If strValue = "True" Then
            chkRunSchedule.Checked = True
        Else : chkRunSchedule.Checked = False
        End If


        strQuotedDefault = """250"""
        ' The limit is kept only if it lies within 1 to 10000; "0" or "20000" both show "250".
        ' CInt raises an error on non-numeric text, which jumps to ErrHandler and leaves the
        ' remaining settings unread.
        strQueueLimit = INIRead(gRBackupReg, RegPath2, "QueueLimit", "250")
        If strQueueLimit <> "" Then
            If strQueueLimit <> strQuotedDefault Then
                If CInt(strQueueLimit) >= 1 And CInt(strQueueLimit) <= 10000 Then
                    txtQueueLimit.Text = strQueueLimit
                Else : txtQueueLimit.Text = "250"
                End If
            Else : txtQueueLimit.Text = "250"
            End If
        Else : txtQueueLimit.Text = "250"
        End If

        strQuotedDefault = """5000"""
        ' Same check as QueueLimit, with range 1 to 10000 and fallback "5000".
        strSubfolderLimit = INIRead(gRBackupReg, RegPath2, "SubfolderLimit", "5000")
        If strSubfolderLimit <> "" Then
            If strSubfolderLimit <> strQuotedDefault Then
                If CInt(strSubfolderLimit) >= 1 And CInt(strSubfolderLimit) <= 10000 Then
                    txtSubfolderlimit.Text = strSubfolderLimit
                Else : txtSubfolderlimit.Text = "5000"
                End If
            Else : txtSubfolderlimit.Text = "5000"
            End If
        Else : txtSubfolderlimit.Text = "5000"
        End If

        strQuotedDefault = """60"""
        Dim timeout As String
        ' Timeouts below 60 or above 6000 fall back to "60", e.g. a stored "30" is shown as "60".
        timeout = INIRead(gRBackupReg, RegPath2, "Timeout", "60")
        If timeout <> "" Then
            If timeout <> strQuotedDefault Then
                If CInt(timeout) >= 60 And CInt(timeout) <= 6000 Then
                    txtTimeout.Text = timeout
                Else : txtTimeout.Text = "60"
                End If
            Else : txtTimeout.Text = "60"
            End If
        Else : txtTimeout.Text = "60"
        End If

        strQuotedDefault = """0"""
        Dim strStoreNameChars As String
        ' Accepted range is 1 to 55; a stored "0" fails the range test and is shown as "0" through
        ' the fallback, so zero and out-of-range values look the same.
        strStoreNameChars = INIRead(gRBackupReg, RegPath2, "StoreNameChars", "0")
        If strStoreNameChars <> "" Then
            If strStoreNameChars <> strQuotedDefault Then
                If CInt(strStoreNameChars) >= 1 And CInt(strStoreNameChars) <= 55 Then
                    txtStoreNameChars.Text = strStoreNameChars
                Else : txtStoreNameChars.Text = "0"
                End If
            Else : txtStoreNameChars.Text = "0"
            End If
        Else
            txtStoreNameChars.Text = "0"
        End If

        strQuotedDefault = """3"""
        Dim retain As String
        ' Any positive count is accepted with no upper bound; "0" or a negative number shows "3".
        retain = INIRead(gRBackupReg, RegPath2, "RetainLogs", "3")
        If retain <> "" Then
            If retain <> strQuotedDefault Then
                If CInt(retain) > 0 Then
                    txtRetainLogs.Text = retain
                Else : txtRetainLogs.Text = "3"
                End If
            Else : txtRetainLogs.Text = "3"
            End If
        Else : txtRetainLogs.Text = "3"
        End If

        strQuotedDefault = """False"""
        ' "True" selects index 1, while "False" or the quoted default select index 0.
        strValue = INIRead(gRBackupReg, RegPath2, "ShowSchedule", "False")
        If strValue <> "" Then
            Select Case strValue
                Case "True"
                    cmbShowSchedule.SelectedIndex = 1
                Case "False"
                    cmbShowSchedule.SelectedIndex = 0
                Case strQuotedDefault
                    cmbShowSchedule.SelectedIndex = 0
            End Select
        Else : cmbShowSchedule.SelectedIndex = 0
        End If

        'load Bit Settings from Registry
        strQuotedDefault = """10000"""
        Dim strSetting As String
        ' Range is 100 to 10000, e.g. a stored "50" shows "10000".
        strSetting = INIRead(gRBackupReg, RegPath2, "BitBackupFolderLimit", "10000")
        If strSetting <> "" Then
            If strSetting <> strQuotedDefault Then
                If CInt(strSetting) >= 100 And CInt(strSetting) <= 10000 Then
                    txtBitBackupFolderLimit.Text = strSetting
                Else : txtBitBackupFolderLimit.Text = "10000"
                End If
            Else : txtBitBackupFolderLimit.Text = "10000"
            End If
        Else : txtBitBackupFolderLimit.Text = "10000"
        End If

        strQuotedDefault = """16"""
        Dim memval As String
        ' The plain value is matched against the text of the first eight combo entries and selects
        ' the one that equals it; no match leaves the selection unchanged. The combo needs at
        ' least eight items, or reading a missing item raises an error and jumps to ErrHandler.
        ' The quoted default selects index 0.
        memval = INIRead(gRBackupReg, RegPath2, "BitMaxMemoryUsage", "16")
        If memval <> "" Then
            If memval <> strQuotedDefault Then
                Dim iCount As Integer
                For iCount = 0 To 7
                    If cmbMaxMemory.Items.Item(iCount) = memval Then
                        cmbMaxMemory.SelectedIndex = iCount
                    End If
                Next
            Else : cmbMaxMemory.SelectedIndex = 0
            End If
        Else : cmbMaxMemory.SelectedIndex = 0
        End If

        strQuotedDefault = """4"""
        Dim spval As String
        ' Same lookup over the first four entries; the quoted default and empty text select index
        ' 2.
        spval = INIRead(gRBackupReg, RegPath2, "BitSpeedLevel", "4")
        If spval <> "" Then
            If spval <> strQuotedDefault Then
                Dim iCount As Integer
                For iCount = 0 To 3
                    If cmbSpeedLevel.Items.Item(iCount) = spval Then
                        cmbSpeedLevel.SelectedIndex = iCount
                    End If
                Next
            Else : cmbSpeedLevel.SelectedIndex = 2
            End If
        Else : cmbSpeedLevel.SelectedIndex = 2
        End If

        strQuotedDefault = """"""
        ' Unlike the other settings, an empty value leaves the text box unchanged; only the
        ' two-quote text clears it. The six custom menu caption and URL reads below follow the
        ' same rule.
        strSetting = INIRead(gRBackupReg, RegPath2, "ProURLCaption", "")
        If strSetting <> "" Then
            If strSetting <> strQuotedDefault Then
                txtProCaption.Text = strSetting
            Else : txtProCaption.Text = ""
            End If
        End If
        strQuotedDefault = """"""
        Dim psurl As String
        psurl = INIRead(gRBackupReg, RegPath2, "ProURL", "")
        If psurl <> "" Then
            If psurl <> strQuotedDefault Then
                txtProUrl.Text = psurl
            Else : txtProUrl.Text = ""
            End If
        End If

        strQuotedDefault = """"""
        strSetting = INIRead(gRBackupReg, RegPath2, "CustomMenuCaption", "")
        If strSetting <> "" Then
            If strSetting <> strQuotedDefault Then
                txtCMenuCaption.Text = strSetting
            Else : txtCMenuCaption.Text = ""
            End If
        End If

        strQuotedDefault = """"""
        ' strQuotedDefault is not reassigned for the three captions and three URLs that follow, so
        ' each of them compares against the same two-quote text.
        strcaption0 = INIRead(gRBackupReg, RegPath2, "CustomSubMenu0", "")
        If strcaption0 <> "" Then
            If strcaption0 <> strQuotedDefault Then
                txtCcaption0.Text = strcaption0
            Else : txtCcaption0.Text = ""
            End If
        End If

        strcaption1 = INIRead(gRBackupReg, RegPath2, "CustomSubMenu1", "")
        If strcaption1 <> "" Then
            If strcaption1 <> strQuotedDefault Then
                txtCcaption1.Text = strcaption1
            Else : txtCcaption1.Text = ""
            End If
        End If

        strcaption2 = INIRead(gRBackupReg, RegPath2, "CustomSubMenu2", "")
        If strcaption2 <> "" Then
            If strcaption2 <> strQuotedDefault Then
                txtCcaption2.Text = strcaption2
            Else : txtCcaption2.Text = ""
            End If
        End If

        strcurl0 = INIRead(gRBackupReg, RegPath2, "CustomSubURL0", "")
        If strcurl0 <> "" Then
            If strcurl0 <> strQuotedDefault Then
                txtCUrl0.Text = strcurl0
            Else : txtCUrl0.Text = ""
            End If
        End If

        strcurl1 = INIRead(gRBackupReg, RegPath2, "CustomSubURL1", "")
        If strcurl1 <> "" Then
            If strcurl1 <> strQuotedDefault Then
                txtCUrl1.Text = strcurl1
            Else : txtCUrl1.Text = ""
            End If
        End If

        strcurl2 = INIRead(gRBackupReg, RegPath2, "CustomSubURL2", "")
        If strcurl2 <> "" Then
            If strcurl2 <> strQuotedDefault Then
                txtCUrl2.Text = strcurl2
            Else : txtCUrl2.Text = ""
            End If
        End If

        strQuotedDefault = """True"""
        ' No empty-value check here: "True" or the quoted default select index 0, "False" index 1,
        ' and empty or other text leaves the selection unchanged.
        strValue = INIRead(gRBackupReg, RegPath2, "SkipTempFiles", "True")
        Select Case strValue
            Case "True"
                cmbSkipTempFiles.SelectedIndex = 0
            Case "False"
                cmbSkipTempFiles.SelectedIndex = 1
            Case strQuotedDefault
                cmbSkipTempFiles.SelectedIndex = 0
        End Select

        strQuotedDefault = """False"""
        strValue = INIRead(gRBackupReg, RegPath2, "AdvancedMode", "False")
        ' "True" selects index 1, the reverse of the SkipTempFiles mapping just above.
        Select Case strValue
            Case "True"
                cmbMode.SelectedIndex = 1
            Case "False"
                cmbMode.SelectedIndex = 0
            Case strQuotedDefault
                cmbMode.SelectedIndex = 0
        End Select

        strQuotedDefault = """NO"""
        ' Each case sets all three radio buttons explicitly so exactly one ends up checked; text
        ' matching no case leaves them as they were.
        strValue = INIRead(gRBackupReg, RegPath2, "InstallService", "NO")
        Select Case strValue
            Case "YES"
                radServiceYes.Checked = True
                radServiceNo.Checked = False
                radServiceAsk.Checked = False
            Case "NO"
                radServiceYes.Checked = False
                radServiceNo.Checked = True
                radServiceAsk.Checked = False
            Case "ASK"
                radServiceYes.Checked = False
                radServiceNo.Checked = False
                radServiceAsk.Checked = True
            Case strQuotedDefault
                radServiceYes.Checked = False
                radServiceNo.Checked = True
                radServiceAsk.Checked = False
        End Select

        ' When bDemo is set the InstallOFA value is not read: No is forced and all three choices
        ' are disabled, so the stored value never shows in the form.
        If bDemo = True Then
            radOFANo.Checked = True
            radOFAYes.Checked = False
            radOFAAsk.Checked = False
            radOFAYes.Enabled = False
            radOFANo.Enabled = False
            radOFAAsk.Enabled = False
        Else
            strQuotedDefault = """ASK"""
            ' Outside demo mode both the plain and the quoted default select Ask, unlike
            ' InstallService, which defaults to No.
            strValue = INIRead(gRBackupReg, RegPath2, "InstallOFA", "ASK")
            Select Case strValue
                Case "YES"
                    radOFAYes.Checked = True
                    radOFANo.Checked = False
                    radOFAAsk.Checked = False
                Case "NO"
                    radOFAYes.Checked = False
                    radOFANo.Checked = True
                    radOFAAsk.Checked = False
                Case "ASK"
                    radOFAYes.Checked = False
                    radOFANo.Checked = False
                    radOFAAsk.Checked = True
                Case strQuotedDefault
                    radOFAYes.Checked = False
                    radOFANo.Checked = False
                    radOFAAsk.Checked = True
            End Select
        End If

        'Volume Shadow-Copy Service settings
        strQuotedDefault = """True"""
        ' The two buttons are set as a pair so that only one of them ends up checked.
        strValue = INIRead(gRBackupReg, RegPath2, "EnableVSS", "True")
        Select Case strValue
            Case "True"
                VSSON.Checked = True
                VSSOFF.Checked = False
            Case "False"
                VSSON.Checked = False
                VSSOFF.Checked = True
            Case strQuotedDefault
                VSSON.Checked = True
                VSSOFF.Checked = False
        End Select

        strQuotedDefault = """False"""
        ' Order is reversed here: "True" selects index 0, and "False" or the quoted default select
        ' index 1.
        strValue = INIRead(gRBackupReg, RegPath2, "OverrideAS", "False")
        Select Case strValue
            Case "True"
                cmbOverrideAS.SelectedIndex = 0
            Case "False"
                cmbOverrideAS.SelectedIndex = 1
            Case strQuotedDefault
                cmbOverrideAS.SelectedIndex = 1
        End Select

        strQuotedDefault = """False"""
        ' "True" clears and disables the path box filled at the top of the function and shows the
        ' prompt button; "False" restores strTempPath and hides it. This must stay after the
        ' earlier assignment, or the cleared box would be refilled.
        strValue = INIRead(gRBackupReg, RegPath2, "PromptTemp", "False")
        Select Case strValue
            Case "True"
                txtTempPath.Text = ""
                txtTempPath.Enabled = False
                chkPromptTemp.Checked = True
                btnPromptText.Visible = True
            Case "False"
                txtTempPath.Text = strTempPath
                txtTempPath.Enabled = True
                chkPromptTemp.Checked = False
                btnPromptText.Visible = False
            Case strQuotedDefault
                txtTempPath.Text = strTempPath
                txtTempPath.Enabled = True
                chkPromptTemp.Checked = False
                btnPromptText.Visible = False
        End Select

        strQuotedDefault = """False"""
        ' Same pattern as PromptTemp, applied to the bit reference path and its own prompt button.
        strValue = INIRead(gRBackupReg, RegPath2, "PromptBit", "False")
        Select Case strValue
            Case "True"
                txtBitRefPath.Text = ""
                txtBitRefPath.Enabled = False
                chkPromptBit.Checked = True
                btnPromptText1.Visible = True
            Case "False"
                txtBitRefPath.Text = strBitRefPath
                txtBitRefPath.Enabled = True
                chkPromptBit.Checked = False
                btnPromptText1.Visible = False
            Case strQuotedDefault
                txtBitRefPath.Text = strBitRefPath
                txtBitRefPath.Enabled = True
                chkPromptBit.Checked = False
                btnPromptText1.Visible = False
        End Select
#End Region
' Reached by falling through after the last setting or through Resume after an error; error
' trapping is switched off before leaving.
CleanUp:
        On Error Resume Next
        Exit Function
ErrHandler:
        ' Reports the error with the function name; Resume CleanUp then clears the error state and
        ' exits, so controls filled before the failure keep their values.
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.LoadBackupSettings()")
        Resume CleanUp
        Resume
    End Function

    ''' <summary>
    ''' Appends one name per joined row without clearing cmbBackupSet, so calling it twice lists
    ''' each set twice. Because of the LEFT JOIN, a set without a Schedule row still yields one row,
    ''' and a set with several Schedule rows yields one row per match.
    ''' </summary>
    Public Function RefreshCombo()
        On Error GoTo ErrHandler
        Dim strDB As String
        ' The database file is always backup.mdb inside setdbpath, with the folder and file name
        ' joined through AppendBS.
        strDB = AppendBS(setdbpath) & "backup.mdb"
        Dim Conn2 As New ADODB.Connection
        Dim rcSet As Recordset
        Dim strSQL As String
        Conn2.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strDB
        Conn2.Open()
        strSQL = "SELECT SetNames.*, Schedule.* FROM SetNames LEFT JOIN Schedule ON SetNames.ID = Schedule.SetNameID ORDER BY SetNames.ID; "
        rcSet = Conn2.Execute(strSQL)

        'Step through each record found
        Do While Not rcSet.EOF
            cmbBackupSet.Items.Add(rcSet.Fields("Name").Value)
            rcSet.MoveNext()
        Loop

CleanUp:

        On Error Resume Next
        ' Errors are ignored here so that closing a recordset or connection that was never opened,
        ' after an early failure, does not raise again inside CleanUp.
        rcSet.Close()
        rcSet = Nothing
        Conn2.Close()
        Conn2 = Nothing
        Exit Function
ErrHandler:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.RefreshCombo")
        Resume CleanUp
        Resume
    End Function

    ''' <summary>
    ''' With lngsetid 0 the first row is selected and mCurrentSetID becomes 1, the row position
    ''' rather than the row's ID field. With any other lngsetid the set is found by comparing each
    ''' row's Name to the combo's current selection. In that case lngsetid itself is only stored in
    ''' glngDisplaySetID. bPrimary also adds every name to the combo as rows are read.
    ''' </summary>
    Private Function LoadBackupSets(ByVal lngsetid As Long, Optional ByVal bPrimary As Boolean = False) As Boolean
        On Error GoTo ErrHandler
        Dim strDB As String
        Dim rsSet As Recordset
        Dim strSQL As String
        Dim io As Integer
        ' bLoading stays True while rows are processed; CleanUp sets it back to False, also after
        ' an error.
        bLoading = True
        Dim strSelSet As String
        strDB = AppendBS(setdbpath) & "backup.mdb"
        Dim Conn As New ADODB.Connection
        Conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strDB
        Conn.Open()
        strSQL = "SELECT SetNames.*, Schedule.* FROM SetNames LEFT JOIN Schedule ON SetNames.ID = Schedule.SetNameID ORDER BY SetNames.ID; "
        rsSet = Conn.Execute(strSQL)
        Dim strBackupSchedule As String
        glngDisplaySetID = lngsetid

        io = 0
        'Step through each record found
        Do While Not rsSet.EOF
            If bPrimary Then
                ' Adding happens before the selection below, so with bPrimary the first item
                ' exists when index 0 is selected. Without bPrimary the combo must already hold
                ' items, or setting SelectedIndex raises an error.
                cmbBackupSet.Items.Add(rsSet.Fields("Name").Value)
            End If

            If io = 0 And lngsetid = 0 Then
                cmbBackupSet.SelectedIndex = io
                mCurrentSetID = (io + 1)
                ' The schedule text is built from the first row while the recordset still points
                ' at it.
                strBackupSchedule = BackupScheduleText(rsSet)

            End If

            io += 1
            If lngsetid <> 0 Then
                ' Needs a selected item: a SelectedIndex of -1 raises an error and sends control
                ' to ErrHandler. If several rows share the selected name, the last matching row's
                ' schedule text is the one kept.
                strSelSet = cmbBackupSet.Items.Item(cmbBackupSet.SelectedIndex)
                If rsSet.Fields("Name").Value = strSelSet Then
                    strBackupSchedule = BackupScheduleText(rsSet)
                End If
            End If

            rsSet.MoveNext()
        Loop

CleanUp:
        ' Placed before On Error Resume Next, so the flag is reset both on a normal exit and after
        ' ErrHandler resumes here.
        bLoading = False
        On Error Resume Next
        rsSet.Close()
        rsSet = Nothing
        Conn.Close()
        Conn = Nothing
        Exit Function
ErrHandler:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.LoadBackupsets()")
        Resume CleanUp
        Resume
    End Function

#End Region

End Class
