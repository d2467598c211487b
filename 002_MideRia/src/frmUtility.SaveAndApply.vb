' Lets the utility form write its connection, dial-up and path settings into the Preferences table
' of a backup.mdb database, reset that database's catalog and audit tables, compact it, and
' optionally copy it to an OnlineInstaller folder. The Apply and OK buttons drive the flow:
' confirm with the user, save through SaveChanges (which calls InitializeBackupSets), run
' RepairAndCompact, then offer the copy. Change handlers on the inputs keep btnApply and btnCopy
' in step while DBLoaded is set, mostly through Validation. The fields sIPAddr, sDUN1, sDUN2 and
' sOvrPW hold the last saved values so SaveChanges can skip unchanged secrets, and bLoading keeps
' some handlers from reacting while the form is being filled.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32

Partial Public Class frmUtility
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the form's values into the current row of Preferences in the database at spath and
    ''' returns True once the row update and the following steps finish. Errors inside
    ''' InitializeBackupSets are reported there and do not change this result. Any error raised here
    ''' shows a message and leaves the result False. bQuiet suppresses only the success message, not
    ''' the error box.
    ''' </summary>
    Public Function SaveChanges(ByVal spath As String, Optional ByVal bQuiet As Boolean = False) As Boolean
        Dim sAuth As String
        On Error GoTo CodeErr

        Dim i As Integer
        Dim nIndex As Long
        Dim cn As ADODB.Connection
        Dim rs As New ADODB.Recordset

        cn = New ADODB.Connection
        cn = New ADODB.Connection
        rs = New ADODB.Recordset

        ' The Jet 4.0 provider means spath must name an .mdb file; read/write mode is needed
        ' because the row is edited in place.
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & spath
        cn.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        cn.Open()

        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        ' There is no WHERE clause and no MoveNext, so the edits land on whichever row the
        ' recordset opens on; the table is treated as holding a single preferences row.
        rs.Open("Select * From Preferences", cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        rs.Fields("ServerURL").Value = EncryptString(txtURL.Text)

        If txtport.Text <> "" Then
            rs.Fields("FTPPort").Value = txtport.Text
        End If

        If txtDialIP.Text = "" Then
            rs.Fields("FTPURL").Value = System.DBNull.Value
        Else
            rs.Fields("FTPURL").Value = EncryptString(txtDialIP.Text)
        End If

        ' Dialup1, Dialup2 and OverridePW are written only when the text differs from the value
        ' cached in sDUN1, sDUN2 or sOvrPW, so an unchanged entry is not re-encrypted. An emptied
        ' Dialup1 becomes Null, while an emptied Dialup2 or override is encrypted as an empty
        ' string.
        If txtDial1.Text <> sDUN1 Then
            If Len(txtDial1.Text) > 0 Then
                rs.Fields("Dialup1").Value = EncryptString(txtDial1.Text)
            Else
                rs.Fields("Dialup1").Value = System.DBNull.Value
            End If
        End If

        If txtDial2.Text <> sDUN2 Then
            rs.Fields("Dialup2").Value = EncryptString(txtDial2.Text)
        End If

        If txtOverride.Text <> sOvrPW Then
            rs.Fields("OverridePW").Value = EncryptString(txtOverride.Text)
        End If

        ' The radio choice maps to ModemType as LAN 2, ISP 1, direct 0; if none is checked the
        ' stored value is left as it was.
        If optLAN.Checked = True Then
            rs.Fields("ModemType").Value = 2
        ElseIf optISP.Checked = True Then
            rs.Fields("ModemType").Value = 1
        ElseIf optDIRECT.Checked = True Then
            rs.Fields("ModemType").Value = 0
        End If

        nIndex = cmbAccountGroup.SelectedIndex
        Dim sItem As String = CStr(cmbAccountGroup.SelectedItem)

        ' Picks the first entry of strAccountArr, from index 0 up to one below its upper bound,
        ' whose text appears anywhere inside the selected combo item; for example, the item "Sales
        ' (GRP1)" matches the entry "GRP1". The first match wins.
        For i = 0 To UBound(strAccountArr) - 1
            If InStr(sItem, strAccountArr(i)) <> 0 Then
                sAuth = strAccountArr(i)
                Exit For
            End If
        Next i

        rs.Fields("Authentication").Value = EncryptString(sAuth)

        ' A blank path falls back to a fixed default folder; otherwise AppendBS gives it a
        ' trailing backslash and StripNulls is applied.
        If txtTempPath.Text = "" Then
            rs.Fields("TempPath").Value = "C:\Temp\RBackup\"
        Else
            rs.Fields("TempPath").Value = StripNulls(AppendBS(txtTempPath.Text))
        End If

        If txtBitRefPath.Text = "" Then
            rs.Fields("PatchRefPath").Value = "C:\Temp\RBackup\"
        Else
            rs.Fields("PatchRefPath").Value = StripNulls(AppendBS(txtBitRefPath.Text))
        End If

        ' The FTP credential, contact and EncryptPW columns are cleared to Null on every save,
        ' whatever they held before.
        rs.Fields("FTPLogin").Value = System.DBNull.Value
        rs.Fields("FTPPassword").Value = System.DBNull.Value
        rs.Fields("FirstName").Value = System.DBNull.Value
        rs.Fields("LastName").Value = System.DBNull.Value
        rs.Fields("Company").Value = System.DBNull.Value
        rs.Fields("Address1").Value = System.DBNull.Value
        rs.Fields("Address2").Value = System.DBNull.Value
        rs.Fields("City").Value = System.DBNull.Value
        rs.Fields("State").Value = System.DBNull.Value
        rs.Fields("Zipcode").Value = System.DBNull.Value
        rs.Fields("Country").Value = System.DBNull.Value
        rs.Fields("Telephone").Value = System.DBNull.Value
        rs.Fields("FAX").Value = System.DBNull.Value
        rs.Fields("EMail").Value = System.DBNull.Value
        rs.Fields("EncryptPW").Value = System.DBNull.Value

        ' The row is committed first; only after this does the backup-set reset run, so a failed
        ' update leaves the catalog and audit tables untouched.
        rs.Update()

        ' InitializeBackupSets opens backup.mdb under setdbpath, not spath, so the two files
        ' coincide only when the caller passes that path.
        InitializeBackupSets()

        If Not bQuiet Then
            MsgBox("Distribution Database Initialized Successfully", MsgBoxStyle.Information, "Distribution DB Initialization")
        End If

        ' Refreshing the caches here makes the next save treat these values as unchanged.
        sIPAddr = txtURL.Text
        sDUN1 = txtDial1.Text
        sDUN2 = txtDial2.Text
        sOvrPW = txtOverride.Text

        SaveChanges = True

' Shared exit: On Error Resume Next lets the closing steps run even if the recordset or connection
' never opened.
CodExit:
        On Error Resume Next
        rs.Close()
        cn.Close()
        rs = Nothing
        cn = Nothing
        Exit Function

CodeErr:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SaveChanges")
        Resume CodExit
    End Function

    ''' <summary>
    ''' Returns the encrypted AuthenticationKey of the account with AccountID nID, fetched through
    ''' ADORecordset. An unknown ID gives an empty string. An error also gives an empty string and
    ''' is reported through StdError.
    ''' </summary>
    Private Function AuthCode(ByVal nID As Long) As String
        On Error GoTo CodeErr

        Dim sSQLstr As String
        sSQLstr = "SELECT accounts.AuthenticationKey" & " From accounts" & " WHERE accounts.AccountID = " & nID
        Dim rs2 As New ADODB.Recordset
        rs2 = ADORecordset(sSQLstr)

        If rs2.EOF Then
            AuthCode = ""
        Else
            AuthCode = EncryptString(rs2.Fields("AuthenticationKey").Value)
        End If

CodExit:
        On Error Resume Next
        rs2.Close()
        rs2 = Nothing
        Exit Function

CodeErr:
        AuthCode = ""
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.AuthCode")
        Resume CodExit
    End Function

    ''' <summary>
    ''' Clears the catalog and audit tables of backup.mdb through DAO. When chkClrSelections is
    ''' checked, it also replaces the backup set, schedule and set names with copies of their Dflt
    ''' tables. Errors are reported through StdError and not passed to the caller.
    ''' </summary>
    Private Function InitializeBackupSets()

On Error GoTo CodeErr

Dim strBackupFullDBName As String
Dim sSQLstr(0 To 9) As String
Dim idbx As Integer
Dim idby As Integer

Dim blnTableGood As Boolean
'UPGRADE_NOTE: dbq was upgraded to dbq_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
Dim dbq_Renamed As DAO.QueryDef

    strBackupFullDBName = setdbpath & "\backup.mdb"

    Dim dbEngine As DAO.DBEngine = New DAO.DBEngine
    'UPGRADE_NOTE: db was upgraded to db_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Dim db_Renamed As DAO.Database


    db_Renamed = dbEngine.OpenDatabase(strBackupFullDBName)

    'if backupset isn't there then create it
    If LCase(db_Renamed.TableDefs("SetNamesDflt").Name) = "setnamesdflt" Then
        blnTableGood = True
    Else
        blnTableGood = False
    End If

    If blnTableGood = True Then

        If LCase(db_Renamed.TableDefs("BackupSetDflt").Name) = "backupsetdflt" Then
            blnTableGood = True
        Else
            blnTableGood = False
        End If

        If blnTableGood = True Then

            If LCase(db_Renamed.TableDefs("ScheduleDflt").Name) = "scheduledflt" Then
                blnTableGood = True
            Else
                blnTableGood = False
            End If

        End If

    End If
    ' Statements 0 to 2 always run; idby holds the last array index the loop executes.
    sSQLstr(0) = "DELETE Catalog.* from Catalog;"
    sSQLstr(1) = "DELETE BackupAudit.* from BackupAudit;"
    sSQLstr(2) = "DELETE BackupAuditLog.* from BackupAuditLog;"

    idby = 2

    'Clear backup set, schedule, setnames.
    If chkClrSelections.Checked = True Then

        ' The deletes come before the inserts so each table ends up holding exactly the rows of
        ' its default table; setting idby to 8 extends the loop to include them.
        sSQLstr(3) = "DELETE Backupset.* FROM Backupset;"
        sSQLstr(4) = "DELETE Schedule.* FROM Schedule;"
        sSQLstr(5) = "DELETE SetNames.* FROM SetNames;"
        sSQLstr(6) = "INSERT INTO SetNames SELECT SetNamesDflt.* FROM SetNamesDflt;"
        sSQLstr(7) = "INSERT INTO Backupset SELECT BackupsetDflt.* FROM BackupsetDflt;"
        sSQLstr(8) = "INSERT INTO Schedule SELECT ScheduleDflt.* FROM ScheduleDflt;"

        idby = 8
    End If

    For idbx = 0 To idby
        ' An unnamed QueryDef is temporary and is not stored in the database. Statements execute
        ' in array order, and a failure stops the rest, while those already run stay applied.
        dbq_Renamed = db_Renamed.CreateQueryDef("", sSQLstr(idbx))
        dbq_Renamed.Execute()
        dbq_Renamed = Nothing
    Next idbx

' Resume Next keeps Close from raising if the database never opened.
CodExit:
    On Error Resume Next
    'UPGRADE_NOTE: Object dbq may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
    dbq_Renamed = Nothing
    db_Renamed.Close()
    Exit Function
CodeErr:
    StdError(Err.Number, Err.Description, Err.Source, "MideRia.InitializeBackupSets()")
    Resume CodExit

    End Function

    ''' <summary>
    ''' Checking the box fills txtURL with a host built from locatoraddress; unchecking it clears
    ''' the field. Outside form loading, the choice is saved as the string "True" or "False" in the
    ''' value chklocator under REG_UTILITY in HKEY_LOCAL_MACHINE, which needs write access to that
    ''' key.
    ''' </summary>
    Private Sub chkUseLocator_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUseLocator.CheckedChanged
        On Error GoTo CodeErr
        Dim sRegKey As RegistryKey
        If chkUseLocator.Checked = True Then
            txtURL.Text = locatoraddress & ".ddns.locator.example"

            If bLoading = False Then
                sRegKey = Registry.LocalMachine.OpenSubKey(REG_UTILITY, True) 'allows write
                sRegKey.SetValue("chklocator", "True")
            End If

        ElseIf chkUseLocator.Checked = False Then
            txtURL.Text = ""
            If bLoading = False Then
                sRegKey = Registry.LocalMachine.OpenSubKey(REG_UTILITY, True) 'allows write
                sRegKey.SetValue("chklocator", "False")
            End If

        End If

CodExit:
        On Error Resume Next
        ' If sRegKey was never opened, as during loading, Resume Next swallows the error from
        ' Close.
        sRegKey.Close()
        Exit Sub

CodeErr:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.chkUseLocator")
        Resume CodExit
    End Sub

    ''' <summary>
    ''' Closes the form. When Apply is enabled and a database is loaded, it first offers to save the
    ''' pending changes. It then always compacts backup.mdb and stops thrLoadExtensions if that
    ''' thread is still running.
    ''' </summary>
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        On Error GoTo CodeErr

        Dim bGood As Boolean
        Dim ServerFile As String
        Dim OnlineInstallerFile As String

        ServerFile = AppendBS(setdbpath) & "Backup.mdb"
        ' UpFolder gives the parent of setdbpath. The installer copy is looked for in
        ' OnlineInstaller, then in Web\OnlineInstaller; an empty string means neither exists, so
        ' no copy is offered. For example, setdbpath "D:\App\Server" gives
        ' "D:\App\OnlineInstaller\Backup.mdb".
        OnlineInstallerFile = AppendBS(UpFolder(setdbpath)) & "OnlineInstaller\Backup.mdb"

        If Dir(OnlineInstallerFile) = "" Then
            OnlineInstallerFile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\Backup.mdb"
            If Dir(OnlineInstallerFile) = "" Then
                OnlineInstallerFile = ""
            End If
        End If

        'If it's not enabled then just close it.
        If btnApply.Enabled = True Then
            If DBLoaded = True Then
                'check for save
                If AskToChange() = MsgBoxResult.Yes Then
                    bGood = SaveChanges(AppendBS(setdbpath) & "backup.mdb")
                    If bGood = True Then
                        If OnlineInstallerFile <> "" Then

                            If AskToCopyToOnlineInstaller() = MsgBoxResult.Yes Then
                                FileCopy(ServerFile, OnlineInstallerFile)
                                ' Compares the last-modified times of the source and the copy; a
                                ' mismatch shows the manual-copy warning instead of the success
                                ' message.
                                If FileDateTime(ServerFile) = FileDateTime(OnlineInstallerFile) Then
                                    MsgBox("Catalog Database copied to OnlineInstaller", MsgBoxStyle.Information, "Copied Successfully")
                                Else
                                    MsgBox("Files Don't match, please check and if necessary ..." & vbCrLf & vbCrLf & _
                                    "Copy '" & ServerFile & "'" & vbCrLf & vbCrLf & _
                                    " to '" & OnlineInstallerFile & "'" & vbCrLf & vbCrLf & "manually or resolve the issue and repeat", MsgBoxStyle.Exclamation, "Copy Exception")
                                End If
                            End If
                        End If
                    End If
                    btnCopy.Enabled = True
                    DBLoaded = False
                Else
                    bGood = CancelChanges()
                    btnCopy.Enabled = True
                    DBLoaded = False
                End If

            End If

        Else
            bGood = CancelChanges()
            btnCopy.Enabled = True
            DBLoaded = False
        End If

        ' Compaction runs on every close path, including when nothing was saved.
        bGood = RepairAndCompact()

        ' Abort is attempted only while the loader thread reports Running; other states, such as
        ' waiting or sleeping, are left alone.
        If thrLoadExtensions.ThreadState = Threading.ThreadState.Running Then
          thrLoadExtensions.Abort()
        End If

        Me.Close()

CodExit:
        On Error Resume Next
        Exit Sub

CodeErr:

        StdError(Err.Number, Err.Description, Err.Source, "MideRia.CommandOK")
        Resume CodExit

    End Sub

    ''' <summary>
    ''' Compacts backup.mdb in two passes, first into temp.mdb and then back over the original, and
    ''' returns True once the second pass completes. With txtCurDir empty, nothing is touched and
    ''' the result is True. An error before the second compaction goes to StdError and leaves the
    ''' result False.
    ''' </summary>
    Private Function RepairAndCompact()
        On Error GoTo CodeErr
        'UPGRADE_NOTE: dbEngine was upgraded to dbEngine_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Dim dbEngine_Renamed As DAO.DBEngine
        Dim sRepFile As String
        Dim sRepBack As String

        dbEngine_Renamed = New DAO.DBEngine

        If txtCurDir.Text <> "" Then
            sRepFile = AppendBS(setdbpath) & "backup.mdb"
            sRepBack = AppendBS(setdbpath) & "\temp.mdb"

            RepairAndCompact = False

            ' A leftover temp.mdb is deleted first because DAO's CompactDatabase fails when the
            ' destination file already exists; it is removed only while backup.mdb is present.
            If Dir(sRepBack) <> "" Then
                If Dir(sRepFile) <> "" Then
                    Kill(sRepBack)
                End If
            End If

            dbEngine_Renamed.CompactDatabase(sRepFile, sRepBack)

            ' The original is deleted only after the first pass has produced temp.mdb, so a failed
            ' first pass keeps backup.mdb intact.
            If Dir(sRepBack) <> "" Then
                Kill(sRepFile)

                dbEngine_Renamed.CompactDatabase(sRepBack, sRepFile)

                RepairAndCompact = True

                ' temp.mdb is removed only once backup.mdb exists again.
                If Dir(sRepFile) <> "" Then
                    If Dir(sRepBack) <> "" Then
                        Kill(sRepBack)
                    End If
                End If
            Else
                RepairAndCompact = False
            End If

        Else

            RepairAndCompact = True

        End If

CodExit:
        Exit Function

CodeErr:

        StdError(Err.Number, Err.Description, Err.Source, "MideRia.RepairAndCompact()")
        Resume CodExit

    End Function

    ''' <summary>
    ''' Turns forward slashes into backslashes, then removes the last path segment, so
    ''' "C:\Data\Server" gives "C:\Data". With a trailing backslash only that backslash is removed
    ''' ("C:\Data\" gives "C:\Data"). A path with no backslash makes the length -1, which Left
    ''' rejects with an error.
    ''' </summary>
    Public Function UpFolder(ByVal spath As String) As String

        Dim lentocut As Integer
        Dim l As Integer
        Dim lpos As Integer

        spath = Replace(spath, "/", "\") ' Mono on Linux gives "/" paths
        lpos = InStr(spath, "\")
        l = 0
        ' Each pass stores the current backslash position in l and searches again from two
        ' characters past it, so the loop ends with l at the last backslash found.
        Do While lpos
            l = lpos
            lentocut = lpos + 1
            lpos = InStr(lentocut + 1, spath, "\")
        Loop

        UpFolder = Microsoft.VisualBasic.Left(spath, l - 1)

    End Function

    Private Sub optLAN_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optLAN.CheckedChanged
        If DBLoaded = True Then
            btnCopy.Enabled = False
            btnApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation and returns the MsgBoxResult as an integer; with chkDist checked, the
    ''' prompt warns that existing backup and user information will be deleted.
    ''' </summary>
    Private Function AskToChange() As Integer
        On Error Resume Next

        If chkDist.Checked = True Then
            AskToChange = MsgBox("You are about to make changes to the backup.mdb database." & vbCrLf & vbCrLf & _
            "*** IMPORTANT ***" & vbCrLf & vbCrLf & _
            "This option will reinitialize the selected database and" & vbCrLf & _
            "delete existing backup and user information (if any)" & vbCrLf & vbCrLf & _
            "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Changes")
            Exit Function
        Else
            AskToChange = MsgBox("You are about to make changes to the Backup.mdb database.  Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Changes")
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Same pattern as AskToChange: the prompt mentions customization files only when chkDist is
    ''' checked.
    ''' </summary>
    Private Function AskToCopyToOnlineInstaller() As Integer
        On Error Resume Next

        If chkDist.Checked = True Then
            AskToCopyToOnlineInstaller = MsgBox("Would you like to copy the changed database and customization files to the Online Installer?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Changes")
            Exit Function
        Else
            AskToCopyToOnlineInstaller = MsgBox("Would you like to copy the changed database to the Online Installer?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Save Changes")
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' The dial-up fields are usable only in ISP mode. Any mode change with a loaded database marks
    ''' the form dirty by enabling Apply and disabling Copy.
    ''' </summary>
    Private Sub optISP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optISP.CheckedChanged
        If optISP.Checked = True Then
            txtDialIP.Enabled = True
            txtDialLogin.Enabled = True
            txtDialPw.Enabled = True
            txtDial1.Enabled = True
            txtDial2.Enabled = True
        ElseIf optISP.Checked = False Then
            txtDialIP.Enabled = False
            txtDialLogin.Enabled = False
            txtDialPw.Enabled = False
            txtDial1.Enabled = False
            txtDial2.Enabled = False
        End If
        If DBLoaded = True Then
            btnCopy.Enabled = False
            btnApply.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Override and port edits mark the form dirty without running Validation.
    ''' </summary>
    Private Sub txtOverride_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOverride.TextChanged
        If DBLoaded = True Then
            btnCopy.Enabled = False
            btnApply.Enabled = True
        End If
    End Sub

    Private Sub txtport_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtport.TextChanged
        If DBLoaded = True Then
            btnCopy.Enabled = False
            btnApply.Enabled = True
        End If
    End Sub

    Private Sub txtURL_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtURL.TextChanged

        ' Unlike the port and override handlers, a URL edit leads to this handler enabling Apply
        ' only when Validation passes, and Validation has already set both buttons by itself.
        If DBLoaded = True Then
            If Validation() = True Then

                btnCopy.Enabled = False
                btnApply.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns True unless the selected account item is empty, or Dialup1 is empty in direct mode,
    ''' or the URL or override password is empty in the other modes. It also sets btnApply to the
    ''' result and btnCopy to the opposite, so every call changes the buttons.
    ''' </summary>
    Private Function Validation() As Boolean
        ' With Resume Next, an error raised while testing a condition continues into that If's
        ' body, which here only sets the result to False.
        On Error Resume Next

        Validation = True

        If IsDBNull(cmbAccountGroup) = True Then
            Validation = False
        ElseIf cmbAccountGroup.SelectedItem = "" Then
            Validation = False
        End If

        If optDIRECT.Checked = True Then
          If txtDial1.Text = "" Then
            Validation = False
          End If
        Else
            If txtURL.Text = "" Or txtOverride.Text = "" Then
                Validation = False
            End If
        End If

        btnApply.Enabled = Validation
        btnCopy.Enabled = Not btnApply.Enabled

    End Function

    ''' <summary>
    ''' Validation's button settings are partly overridden: Apply ends up enabled whatever the
    ''' result, while btnCopy keeps the value Validation gave it. The selected item is also stored
    ''' in currentaccount.
    ''' </summary>
    Private Sub cmbAccountGroup_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbAccountGroup.SelectedIndexChanged
        Dim bGood As Boolean

        bGood = Validation()
        currentaccount = cmbAccountGroup.SelectedItem

        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' The final line enables Apply on every edit, even while loading or when Validation fails.
    ''' btnCopy is left as Validation set it, or unchanged if Validation was skipped.
    ''' </summary>
    Private Sub txtDialIP_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDialIP.TextChanged

        On Error Resume Next
        If bLoading = False Then
            If DBLoaded = True Then
                If Validation() = True Then
                    btnApply.Enabled = True
                    btnCopy.Enabled = False
                End If

            End If

        End If

        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Follows the same rule as the txtDialIP handler: Apply always ends up enabled.
    ''' </summary>
    Private Sub txtDial1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial1.TextChanged

        On Error Resume Next
        If bLoading = False Then
            If DBLoaded = True Then
                If Validation() = True Then
                    btnApply.Enabled = True
                    btnCopy.Enabled = False
                End If
            End If
        End If

        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Follows the same rule as the txtDialIP handler for Dialup2.
    ''' </summary>
    Private Sub txtDial2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDial2.TextChanged
        On Error Resume Next
        If bLoading = False Then
            If DBLoaded = True Then
                If Validation() = True Then
                    btnApply.Enabled = True
                    btnCopy.Enabled = False
                End If
            End If
        End If

        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears and disables the URL, dial-up and override fields and the port box, then resets the
    ''' saved-value caches to empty strings. After this, a later SaveChanges treats any non-empty
    ''' Dialup1, Dialup2 or override as changed.
    ''' </summary>
    Public Function CancelChanges() As Boolean
        On Error Resume Next

        txtURL.Text = ""
        txtDial1.Text = ""
        txtDial2.Text = ""
        txtOverride.Text = ""
        txtURL.Enabled = False
        txtDial1.Enabled = False
        txtDial2.Enabled = False
        txtOverride.Enabled = False
        txtport.Enabled = False

        sIPAddr = txtURL.Text
        sDUN1 = txtDial1.Text
        sDUN2 = txtDial2.Text
        sOvrPW = txtOverride.Text
        btnCopy.Enabled = True

    End Function

    ''' <summary>
    ''' A blank URL is refused up front. With a loaded database and the user's consent, the handler
    ''' runs ApplyChanges, compacts, saves the preferences and offers to copy the database and
    ''' customization files to the installer folder.
    ''' </summary>
    Private Sub btnApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnApply.Click
        On Error GoTo CodeErr

        Dim bGood As Boolean
        Dim ServerFile As String
        Dim OnlineInstallerFile As String

        If txtURL.Text = "" Then
            MsgBox("LANRERO Server IP Address or URL cannot be blank. Please enter a valid LANRERO Server IP/URL (Basic Settings).", MsgBoxStyle.Exclamation)
            txtURL.Focus()
            Exit Sub
        End If

        If DBLoaded = True Then

            If AskToChange() = MsgBoxResult.Yes Then
                'create index, table and update
                ServerFile = AppendBS(setdbpath) & "backup.mdb"

                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                bGood = ApplyChanges()
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

                ' The cursor is restored before this check. A False from ApplyChanges ends the
                ' handler here, skipping compaction, the save, and the button and caption changes
                ' below.
                If bGood = False Then Exit Sub

                ' Here compaction runs before SaveChanges, so the Preferences row and the reset
                ' tables are written into the freshly compacted file.
                bGood = RepairAndCompact()

                OnlineInstallerFile = AppendBS(UpFolder(setdbpath)) & "OnlineInstaller\Backup.mdb"

                If Dir(OnlineInstallerFile) = "" Then
                    OnlineInstallerFile = AppendBS(UpFolder(setdbpath)) & "Web\OnlineInstaller\Backup.mdb"
                    If Dir(OnlineInstallerFile) = "" Then
                        OnlineInstallerFile = ""
                    End If
                End If

                bGood = SaveChanges(ServerFile)
                If bGood = True Then
                    If OnlineInstallerFile <> "" Then
                        If AskToCopyToOnlineInstaller() = MsgBoxResult.Yes Then
                            bGood = CopyFiles()
                            FileCopy(ServerFile, OnlineInstallerFile)

                            ' Success is reported only if CopyFiles returned True and both
                            ' database files carry the same last-modified time.
                            If bGood AndAlso FileDateTime(ServerFile) = FileDateTime(OnlineInstallerFile) Then
                                MsgBox("Catalog Database and Customization Files copied to OnlineInstaller", MsgBoxStyle.Information, "Copied Successfully")
                            Else
                                MsgBox("Files Don't match, please check and if necessary ..." & vbCrLf & vbCrLf & _
                                "Copy '" & ServerFile & "'" & vbCrLf & vbCrLf & _
                                " to '" & OnlineInstallerFile & "'" & vbCrLf & vbCrLf & "manually or resolve the issue and repeat", MsgBoxStyle.Exclamation, "Copy Exception")

                            End If
                        End If
                    End If
                End If

                btnCopy.Enabled = True

            End If

        End If
        ' Also reached when no database is loaded or the user declined, so in those cases too the
        ' Cancel button becomes Close and Apply is disabled.
        btnCancel.Text = "Close"
        ToolTip1.SetToolTip(btnCancel, "Close Utility")

        btnApply.Enabled = False

CodExit:
        On Error Resume Next
        Exit Sub
CodeErr:

        StdError(Err.Number, Err.Description, Err.Source, "MideRia.CommandApply")
        Resume CodExit

    End Sub

End Class
