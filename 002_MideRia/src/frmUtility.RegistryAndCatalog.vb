Option Strict Off
Option Explicit On

Imports ADODB
Imports Microsoft.Win32

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

#Region "Dims"

#Region "Windows Form Designer generated code "
#End Region
#End Region

#Region "BrowseDir Routine"

    ''' <summary>
    ''' Accepts the picked folder only if it holds backup.mdb. It then points setdbpath there,
    ''' refills the account list and loads the catalog with OpenMDB. Only after a successful open
    ''' does it write DBPath to the registry and close the form, so LoadRegValues picks up the new
    ''' location on the next start.
    ''' </summary>
    Private Sub btnChangeDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnChangeDir.Click
        On Error GoTo L1
        Dim WasCorrectOpen As Boolean
        Dim NewFile As String
        Dim MideRiaRK As RegistryKey
        'Change the Registry entries
        Dim DBChangeInfo As String = "Default Client Database location has been changed." & Chr(13) & Chr(10) & "Restart the Utility to load the new set of values."
        Dim WasSuccessful As Boolean

        ' Creating a folder is hidden because a brand-new empty folder could never contain
        ' backup.mdb and would always be rejected below.
        fldrbrowse.ShowNewFolderButton = False
        fldrbrowse.ShowDialog()
        txtCurDir.Text = fldrbrowse.SelectedPath
        ' AppendBS guarantees exactly one separator, e.g. "C:\Data" becomes "C:\Data\backup.mdb"
        ' and "C:\" becomes "C:\backup.mdb".
        NewFile = AppendBS(txtCurDir.Text) & "backup.mdb"
        ' Dir returns "" when the file is absent, so an empty path or a folder without the catalog
        ' falls to the Else branch.
        If txtCurDir.Text <> "" And Dir(NewFile) <> "" Then
            ' setdbpath changes here for this session even if OpenMDB fails below; only the
            ' registry write waits for a successful open.
            setdbpath = txtCurDir.Text

            'make sure account combobox is up.
            LoadAccountCombo()


            chkClrSelections.Enabled = True
            chkClrSelections.Checked = False


            'OK DB exists here
            WasSuccessful = createnewfields()
            ' OpenMDB appends "\backup.mdb" itself, so it is given the folder, not the file.
            WasCorrectOpen = OpenMDB(setdbpath)
            If WasCorrectOpen Then
                Me.chkDist.Checked = True
                Me.chkDist.Visible = False
                Me.btnCopy.Enabled = True
                Me.btnApply.Enabled = False

                ' The True argument opens the key writable, which SetValue needs. A missing key
                ' returns Nothing, and the SetValue call then raises into L1.
                MideRiaRK = Registry.LocalMachine.OpenSubKey(REG_UTILITY, True)

                MideRiaRK.SetValue("DBPath", Me.txtCurDir.Text)
                MideRiaRK.Close()
                ' With OkOnly the result is always Ok, so the form always closes here.
                If MsgBox(DBChangeInfo, MsgBoxStyle.OkOnly, "Change Default Directory") = MsgBoxResult.Ok Then
                    Me.Close()
                End If
            End If
            ' Tooltips are set whether or not the catalog opened.
            settooltips()
        Else
            MsgBox("Invalid Selection. Select the folder that contains the client catalog file 'backup.mdb'.")
            ' Puts the previous path back in the box, and Reset clears the dialog's remembered
            ' selection.
            txtCurDir.Text = setdbpath
            fldrbrowse.Reset()
        End If
' Shared exit for both the normal and error paths, so bLoading is cleared either way.
L0:
        On Error Resume Next
        bLoading = False
        Exit Sub
L1:
        ' After reporting, Resume L0 continues at the shared exit, and the bare Resume after it is
        ' never reached.
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.ChangeDir()")
        Resume L0
        Resume
    End Sub

#End Region

#Region "Misc. Routines..."

    ''' <summary>
    ''' An empty input gives "\" because Right("",1) is "", which is not a backslash.
    ''' </summary>
    Public Shared Function AppendBS(ByVal strA As String) As String
        On Error Resume Next
        If Strings.Right(strA, 1) <> "\" Then
            AppendBS = strA & "\"
        Else
            AppendBS = strA
        End If
    End Function

    ''' <summary>
    ''' Shows only the number and description. sSrc is accepted but not displayed, sCaption titles
    ''' the box, and nothing is returned.
    ''' </summary>
    Public Shared Function StdError(ByVal nErr As Long, ByVal sDesc As String, ByVal sSrc As String, Optional ByVal sCaption As String = "RBS Utility") As Object
        MsgBox("Error: " & nErr & ". " & sDesc, MsgBoxStyle.OkOnly, sCaption)
    End Function


    Private Function settooltips() As Object
        ToolTip1.SetToolTip(Label1, "RBS Server Host Address (DNS, IP, Domain)")
        ToolTip1.SetToolTip(txtURL, "RBS Server Host Address (DNS, IP, Domain)")
        ToolTip1.SetToolTip(lblport, "Command Port")
        ToolTip1.SetToolTip(Label2, "Used for modifications through the Client's override password")
        ToolTip1.SetToolTip(txtOverride, "Used for modifications through the Client's override password")
        ToolTip1.SetToolTip(chkClrSelections, "Clears User Specific Information from the Catalog.")


    End Function
#End Region

#Region "Registry Functions"

    ''' <summary>
    ''' Reads three HKLM keys into globals, with defaults of "False" for chklocator, "111" for
    ''' Editions, "21" for Port and "0" for DBType. Under Resume Next a missing key leaves the
    ''' variable as Nothing, so every later read from it fails silently and the related globals keep
    ''' their earlier values.
    ''' </summary>
    Public Function LoadRegValues() As Object
        On Error Resume Next
        Dim MideRiaRK As RegistryKey
        Dim RBSSettingRK As RegistryKey
        Dim RBSINSTALLRK As RegistryKey

        MideRiaRK = Registry.LocalMachine.OpenSubKey(REG_UTILITY)
        setdbpath = MideRiaRK.GetValue("DBPath")
        guselocator = MideRiaRK.GetValue("chklocator", "False")
        gEdition = MideRiaRK.GetValue("Editions", "111")
        RBSINSTALLRK = Registry.LocalMachine.OpenSubKey(REG_INSTALL)
        sServerPort = RBSINSTALLRK.GetValue("Port", "21")
        locatoraddress = RBSINSTALLRK.GetValue("Locator", "")
        ' sServerPort must be loaded before OpenMDB runs, because OpenMDB compares the catalog's
        ' FTPPort against it.
        txtport.Text = sServerPort
        'initialize the RBSPORT variable with this value
        RBSPORT = sServerPort

        RBSSettingRK = Registry.LocalMachine.OpenSubKey(REG_SETTINGS)
        ServerDBName = RBSSettingRK.GetValue("DBName")
        gDSName = RBSSettingRK.GetValue("DSName")
        gDBUser = RBSSettingRK.GetValue("DBUser")
        gDBPass = RBSSettingRK.GetValue("DBPass")
        gDBType = RBSSettingRK.GetValue("DBType", "0")
        programfolder = RBSSettingRK.GetValue("ProgramFolder")
        gLocalIP = RBSSettingRK.GetValue("LocalIP")
        ' Err still holds the most recent error raised since Resume Next, so at most one failure,
        ' the last, is reported.
        If Err.Number <> 0 Then StdError(Err.Number, Err.Description, Err.Source, "MideRia.frmUtility.LoadRegValues")

    End Function

#End Region

#Region "Database Access..."

#Region "Open MDB and populate controls"

    ''' <summary>
    ''' Opens backup.mdb through Jet OLE DB, reads the Preferences row and fills controls and
    ''' globals from it. Returns True only if every read completes. An error or an unknown account
    ''' jumps to cleanup with bResult still False.
    ''' </summary>
    Function OpenMDB(ByVal sFile As String) As Boolean
        On Error GoTo L1
        bApplyOK = False

        Dim iCtr As Integer
        Dim lID As Long
        Dim sAccount As String
        Dim sAcctAuthKey As String
        Dim bResult As Boolean = False

        Dim sDB As String = sFile & "\backup.mdb"
        Dim cn As Connection
        Dim rs As Recordset

        cn = New Connection
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
        "Persist Security Info=False;" & _
        "Data Source=" & sDB
        cn.Open()

        ' Only the current first record of Preferences is read, and no other rows are looked at.
        rs = cn.Execute("Select * From Preferences")

        If Not IsDBNull(rs.Fields("ServerURL").Value) Then
            sAcctAuthKey = DecryptString(rs.Fields("ServerURL").Value)

            If sAcctAuthKey = "127.0.0.1" Or InStr(sAcctAuthKey, "127.0.0.1") > 0 Then
                If gLocalIP <> "" Then
                    txtURL.Text = gLocalIP
                Else
                    txtURL.Text = sAcctAuthKey
                End If
            Else
                txtURL.Text = sAcctAuthKey
            End If
            RBSURL = txtURL.Text
            sIPAddr = txtURL.Text
        End If

        If Not IsDBNull(rs.Fields("FTPPort").Value) Then
            ' Whenever the field is not null, the registry port wins. For example, a catalog value
            ' of 2121 with registry "21" gives mFTPPort = 21, and equal values give the same
            ' number. With Option Strict Off the field is compared to the string by late binding.
            If rs.Fields("FTPPort").Value <> sServerPort Then
                mFTPPort = CLng(sServerPort)
            Else
                mFTPPort = rs.Fields("FTPPort").Value
            End If
        Else
            'port if omitted is the default port
            mFTPPort = 21
        End If

        If Not IsDBNull(rs.Fields("OverridePW").Value) Then
            'This is saved in the database as an encrypted string
            txtOverride.Text = DecryptString(rs.Fields("OverridePW").Value)

        Else
            ' A null override password falls back to the fixed default shown.
            txtOverride.Text = "Admin"
        End If


        'Modem type mods: 0 = dir net, 1 = ISP, 2 = LAN
        Select Case rs.Fields("ModemType").Value
            Case 0
                optDIRECT.Checked = True
            Case 1
                optISP.Checked = True
            Case 2
                optLAN.Checked = True
            Case Else
                optLAN.Checked = True
        End Select

        'Modem dialup mods:
        If Not IsDBNull(rs.Fields("Dialup1").Value) Then
            txtDial1.Text = DecryptString(rs.Fields("Dialup1").Value)
        Else
            txtDial1.Text = ""
        End If

        If Not IsDBNull(rs.Fields("Dialup2").Value) Then
            txtDial2.Text = DecryptString(rs.Fields("Dialup2").Value)
        Else
            txtDial2.Text = ""
        End If

        ' LoadAccountCombo must already have filled the combo; an empty combo means the loop never
        ' runs and no account is selected. The key is decrypted and looked up again for each item
        ' until a match is found.
        For iCtr = 0 To cmbAccountGroup.Items.Count - 1 'just try each index in the combo
            'Account information mods:
            If Not IsDBNull(rs.Fields("Authentication").Value) Then
                lID = AccountIDByAuthCode(DecryptString(rs.Fields("Authentication").Value))
                ' lID is 0 when there is no such account or the lookup failed. Jumping to L0 skips
                ' all remaining preference reads, and OpenMDB returns False.
                If lID = 0 Then GoTo L0 'no such account or the lookup failed: reported once, not per combo item

                sAcctAuthKey = StripNulls(DecryptString(rs.Fields("Authentication").Value))
                sAccount = cmbAccountGroup.Items(iCtr)

                ' Items have the form "Name(Key)", so a substring hit selects the item. For
                ' example, "Sales(AB12)" with key "AB12" gives position 7, which is truthy. An
                ' empty key gives InStr = 1 and selects the first item.
                If InStr(sAccount, sAcctAuthKey) Then
                    mlngSaveAccountID = lID
                    cmbAccountGroup.SelectedIndex = iCtr
                    currentaccount = cmbAccountGroup.Items(iCtr) 'set global currentaccount to this value
                    Exit For
                End If
            End If
        Next 'iCtr

        If Not IsDBNull(rs.Fields("HowHeard").Value) Then
            strlock = rs.Fields("HowHeard").Value

            'if explorer 4 option bits are blank, set to 0's
            If Len(strlock) < 17 Then
                strlock = strlock & "000000"
            End If
        Else
            strlock = "000000000000000000000000"
        End If


        ' TempPath and PatchRefPath keep their previous values when the field is null.
        If Not IsDBNull(rs.Fields("TempPath").Value) Then
            strTempPath = rs.Fields("TempPath").Value
        End If

        If Not IsDBNull(rs.Fields("PatchRefPath").Value) Then
            strBitRefPath = rs.Fields("PatchRefPath").Value
        End If

        If Not IsDBNull(rs.Fields("EncryptMethod").Value) Then
            EncryptionIndex = rs.Fields("EncryptMethod").Value
            ' A null field leaves EncryptionIndex as it was, while a stored 0 is stored as 1.
            If EncryptionIndex = 0 Then EncryptionIndex = 1 'Assume Carrick DES if 0

        End If

        'Begin dropout mod variables
        sDUN1 = txtDial1.Text
        ' These copies hold the plain text after decryption and defaults have been applied, taken
        ' from the controls rather than the raw fields.
        sDUN2 = txtDial2.Text
        sOvrPW = txtOverride.Text
        'End dropout mod variables


        DBLoaded = True
        ' DBLoaded is set before Validation runs, and Validation alone decides bApplyOK.
        bApplyOK = Validation()
        bResult = True
' Reached normally, by GoTo after a failed account lookup, and after errors. Resume Next lets
' closing an unopened recordset or connection pass without re-entering the handler.
L0:
        On Error Resume Next
        rs.Close()
        rs = Nothing
        cn.Close()
        cn = Nothing

        Return bResult
L1:
        ' bResult is still False on this path, so the caller sees a failed open.
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.frmUtility.OpenMDB")
        Resume L0
        Resume
        Return bResult

    End Function
#End Region

#Region "String Encryption / Decryption"

    ''' <summary>
    ''' An empty input returns "" without calling desNEW. On error the result is never assigned, so
    ''' the function returns Nothing.
    ''' </summary>
    Public Function EncryptString(ByVal sIn As String) As String
        On Error GoTo L1
        If sIn = "" Then
            EncryptString = ""
        Else
            EncryptString = desNEW.EncryptBYTES(sIn)
        End If
L0:
        Exit Function
L1:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.frmUtility.EncryptString")
        Resume L0
    End Function

    ''' <summary>
    ''' Routes by format: empty returns "", an all-hex string goes to desNEW.DecryptBYTES, and
    ''' anything else goes through the CARR key-space calls. Those calls run in order: create,
    ''' initialise with DataKey, decrypt into a buffer, then clear and destroy the key space.
    ''' </summary>
    Public Function DecryptString(ByVal sIn As String) As String
        'This function changed to Carrick code 2/03/2002
        'Added 9/27-9/29/2001 for DES and VB Encryption
        Dim carrickRC As Integer
        Dim carrickHandle As Long
        Dim retCode As Long
        Dim theOutputBuffer As String
        Dim numberOfBlocks As Long
        Dim DecExtArray As String

        On Error GoTo L1
        If sIn = "" Then
            DecryptString = ""
            GoTo L0
        End If

        ' For example, "0A1F" takes the hex path, while "AB C" contains a space and goes on to the
        ' key-space routine.
        If IsValidHex(sIn) = True Then 'The data is Hexadecimal so DES it
            DecryptString = desNEW.DecryptBYTES(sIn)
            GoTo L0
        End If

        'Making it here, the string must be a character arrray (Carrick was used for Encryption)

        theOutputBuffer = Space(255) 'Just plain space buffers... nohing special here
        carrickHandle = CARRCREATEKEYSPACE()
        retCode = CARRINITIALIZEKEYSPACE(carrickHandle, DataKey, 8)
        ' The input's character length is passed as the block count.
        numberOfBlocks = Len(sIn)

        carrickRC = CARRDECRYPT(carrickHandle, sIn, theOutputBuffer, numberOfBlocks)
        DecExtArray = RTrim(theOutputBuffer)

        DecryptString = DecExtArray
        CARRCLEARKEYSPACE(carrickHandle)
        retCode = CARRDESTROYKEYSPACE(carrickHandle)

L0:
        Exit Function
        'End code modification - Carrick DES started 1/30/2002

L1:

        ' Error 48 gets a specific explanation, and End then terminates the whole application at
        ' once, so Resume L0 is never reached in that case.
        If Err.Number = 48 Then
            StdError(Err.Number, "Component Sharing Violation" & Chr(13) & _
                                  Chr(10) & Chr(13) & Chr(10) & "*** IMPORTANT: PLEASE NOTE: " & Chr(13) & _
                                  Chr(10) & "This has occurred because this program is attempting to use a" & _
                                  Chr(13) & Chr(10) & "DLL that is already in use by another program of the Remote Backup Suite" & _
                                  Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Each of these programs must have exclusive use of the computer" & _
                                  Chr(13) & Chr(10) & "(1) RBS Database Utility (This Program), (2) The Registration Wizard and (3) The Main Client Program. (rbClient.exe) " & _
                                  Chr(13) & Chr(10) & Chr(13) & Chr(10) & "To Avoid this error, please avoid running the Remote Backup Client, Registration Wizard or RBS Utility concurrently.", Err.Source, "RBS Utility")
            End
        Else
            StdError(Err.Number, Err.Description, Err.Source, "MideRia.frmUtility.DecryptString")
        End If
        Resume L0
    End Function

    ''' <summary>
    ''' Case-insensitive. An empty string returns True because the loop never runs, but
    ''' DecryptString handles "" before calling this.
    ''' </summary>
    Private Function IsValidHex(ByVal strToCheck As String) As Boolean
        On Error Resume Next
        Dim i As Integer
        Dim lngLen As Long

        IsValidHex = True
        lngLen = Len(strToCheck)

        For i = 1 To lngLen
            If InStr("0123456789ABCDEFabcdef", Mid(strToCheck, i, 1)) = 0 Then
                IsValidHex = False
                Exit Function
            End If
        Next
    End Function
#End Region

#End Region 'End DataBase Access

#Region "Modem toggle"

    '***********
    'Begin optDirect modification  5/23/2001
    '***********
    Private Sub optDIRECT_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDIRECT.CheckedChanged
        ' The dial-up fields are editable only while direct networking is selected.
        If optDIRECT.Checked = True Then
            Me.txtDialIP.Enabled = True
            Me.txtDialLogin.Enabled = True
            Me.txtDialPw.Enabled = True
            Me.txtDial1.Enabled = True
            Me.txtDial2.Enabled = True
        ElseIf optDIRECT.Checked = False Then
            Me.txtDialIP.Enabled = False
            Me.txtDialLogin.Enabled = False
            Me.txtDialPw.Enabled = False
            Me.txtDial1.Enabled = False
            Me.txtDial2.Enabled = False
        End If
        ' Once a catalog is loaded, any toggle counts as an unsaved change: Copy is disabled until
        ' Apply is enabled.
        If DBLoaded = True Then
            btnCopy.Enabled = False
            btnApply.Enabled = True
        End If
    End Sub
    '***********
    'End optDirect modification
    '***********

#End Region

#Region "Copy Routine..."
    ''' <summary>
    ''' Apply is enabled once f3 closes, whatever happened in that dialog.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCopy.Click
        f3.ShowDialog()
        btnApply.Enabled = True
    End Sub

#End Region

#Region "Activate/Deactivate..."

#Region "Cancel Form..."

    ''' <summary>
    ''' Cancels pending changes and ignores the result. It resets the button state, stops the
    ''' background extension loader if it is running, and closes the form. Resume Next lets the
    ''' close go ahead even if any step raises.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        On Error Resume Next
        Dim lResult As Boolean
        lResult = CancelChanges()

        btnApply.Enabled = False
        btnCopy.Enabled = True
        DBLoaded = False

        If thrLoadExtensions.ThreadState = Threading.ThreadState.Running Then
            thrLoadExtensions.Abort()
        End If
        Me.Close()
    End Sub


#End Region

#End Region

#Region "Database Access..."

#Region "Open ADO Recordset..."
    ''' <summary>
    ''' Opens a connection from the registry DSN and credentials. The keyset cursor makes
    ''' RecordCount usable, which LoadAccountCombo relies on. Clearing the local references does not
    ''' close anything, because the returned recordset still uses the connection. On error the
    ''' function returns Nothing.
    ''' </summary>
    Public Function ADORecordset(ByVal sSQL As String) As Recordset
        On Error GoTo L1
        Dim db As Connection
        Dim rs As Recordset
        Dim sErrDesc As String

        db = New Connection
        db.Open(gDSName, gDBUser, gDBPass)
        rs = New Recordset

        rs.Open(sSQL, db, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
        ADORecordset = rs

L0:
        On Error Resume Next
        db = Nothing
        rs = Nothing
        Exit Function
L1:
        ' The failing SQL is added to the message to help pinpoint the query.
        sErrDesc = Err.Description & vbCrLf & " (SQL: " & sSQL & ")"
        StdError(Err.Number, sErrDesc, Err.Source, "MideRia.frmUtility.ADORecordset")
        Resume L0
        Resume
    End Function
#End Region

#Region "Declare Variables and Loads"

#Region "Load Combo Routine..."
    ''' <summary>
    ''' Fills the account combo with open accounts only (Closed=0). strAccountArr(i) holds the key
    ''' of combo item i.
    ''' </summary>
    Public Sub LoadAccountCombo()
        On Error GoTo L1
        Dim iCtr As Integer, iCount As Integer
        Dim rs As Recordset
        Dim sSQL As String
        Dim sItem As String

        sSQL = "SELECT Accounts.AccountID, Accounts.AccountName, Accounts.AuthenticationKey From Accounts WHERE (Accounts.Closed=0);"

        rs = ADORecordset(sSQL)

        cmbAccountGroup.Items.Clear()

        iCount = rs.RecordCount
        iCtr = 0
        ' The array gets an upper bound of RecordCount, so it has one spare slot beyond the last
        ' account.
        ReDim Preserve strAccountArr(iCount)

        While Not rs.EOF
            Dim sName, sAuth
            sName = rs.Fields("AccountName").Value
            sAuth = rs.Fields("AuthenticationKey").Value
            strAccountArr(iCtr) = sAuth
            iCtr = iCtr + 1
            ' OpenMDB relies on this "Name(Key)" format when it matches the decrypted key by
            ' substring.
            sItem = sName & "(" & sAuth & ")"
            cmbAccountGroup.Items.Add(sItem)
            rs.MoveNext()
        End While

L0:
        On Error Resume Next
        rs.Close()
        rs = Nothing
        Exit Sub
L1:
        ' Error 3078 gets a fuller message pointing the user to choose another server database.
        If Err.Number = 3078 Then
            sItem = "The database: " & ServerDBName & " contains one or more invalid objects" & vbCrLf & vbCrLf & "You may be pointing to older version or invalid database, " & vbCrLf & "if so select 'File, Set Server Database' from the Menu bar to set the correct database. "
        Else
            sItem = Err.Description
        End If
        StdError(Err.Number, sItem, Err.Source, "MideRia.LoadAccountCombo")
        Resume L0
        Resume
    End Sub
#End Region

#Region "Account ID By Auth. Code Routine..."
    ''' <summary>
    ''' Returns the AccountID for a key with embedded nulls removed, or 0. If no row matches, it
    ''' warns and closes the form; OpenMDB then skips to cleanup on the 0.
    ''' </summary>
    Private Function AccountIDByAuthCode(ByVal sCode As String) As Object
        On Error GoTo L1
        Dim rs As Recordset
        Dim sAuth As String
        Dim sSQL As String
        Dim smsg As String

        sAuth = sCode
        sAuth = StripNulls(sAuth)

        ' Single quotes are doubled, so a key like O'Neil is sent as 'O''Neil'.
        sSQL = "SELECT accounts.AccountID From accounts WHERE accounts.AuthenticationKey = '" & Replace(sAuth, "'", "''") & "'"

        rs = New Recordset

        rs = ADORecordset(sSQL)

        ' EOF right after opening means no account has this key.
        If rs.EOF Then
            AccountIDByAuthCode = 0
            smsg = "Invalid Account Group encountered." & Chr(13) & _
                   Chr(10) & "The Account Group - " & sAuth & " is not a valid Account Group on your RBS Server." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                   "Customize Client Installer needs to quit."

            MsgBox(smsg, MsgBoxStyle.Critical, "Account Group Mismatch")
            Me.Close()
        Else
            AccountIDByAuthCode = rs.Fields("AccountID").Value
        End If

L0:
        On Error Resume Next
        rs.Close()
        rs = Nothing
        Exit Function
L1:
        ' Any error also yields 0, which the caller treats the same as an unknown account.
        AccountIDByAuthCode = 0
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.AccountIDByAuthCode")
        Resume L0
        Resume
    End Function
#End Region

#Region "Strip Nulls routine..."
    ''' <summary>
    ''' Drops every Chr(0) wherever it appears, e.g. "AB" followed by two nulls becomes "AB". Empty
    ''' input returns Nothing, which VB compares equal to "".
    ''' </summary>
    Private Function StripNulls(ByVal sIn As String) As String
        On Error Resume Next
        Dim iCtr As Integer
        For iCtr = 1 To Len(sIn)
            If Asc(Mid(sIn, iCtr, 1)) <> 0 Then
                StripNulls = StripNulls & Mid(sIn, iCtr, 1)
            End If
        Next
    End Function
#End Region

#End Region

#End Region
End Class
