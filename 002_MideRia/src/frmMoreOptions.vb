''' <summary>
''' Edits the backup settings kept in a registry-style text file named rbackup.reg, inside the
''' folder that frmUtility.setdbpath gives. The Load handler reads each setting through INIRead and
''' turns it into control states. It does this with bLoading set, so the CheckedChanged handlers
''' ignore those changes. btnSaveOptions_Click turns the controls back into strings and writes them
''' with INIWrite, then closes the form. Both sides wrap every key and value in double quotes and
''' use one fixed section name, so reads and writes hit the same entries. Sizes are always stored as
''' MB numbers, and the MB/GB combos only change how they are shown.
''' </summary>
Public Class frmMoreOptions

    ''' <summary>
    ''' Full path of rbackup.reg, set in Load. INIRead checks for this exact path before it adds the
    ''' quotes, so Save works only after Load has set it.
    ''' </summary>
    Dim gRbackupReg As String
    Const REG_FILE_NAME = "rbackup.reg"
    Dim settingsSection As String
    ''' <summary>
    ''' True while Load fills the controls, so the CheckedChanged handlers exit instead of resetting
    ''' units or clearing the path text.
    ''' </summary>
    Dim bLoading As Boolean

    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Private Sub frmMoreOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        Dim sizeInGB As Double
        Dim storedValue As String
        Dim quotedDefault As String
        Dim path As String
        Dim regValue As String

        bLoading = True

        ' AppendBS makes sure a backslash separates the folder and the file name.
        gRbackupReg = AppendBS(frmUtility.setdbpath) & REG_FILE_NAME

        settingsSection = "HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings"

        'READ MAXFILESIZE FROM REGISTRY:

        quotedDefault = Chr(34) & "0" & Chr(34) 'range is 0 - infinity
        ' An empty result means the key was missing or unreadable, and that falls to the Else
        ' branch, which shows Unlimited.
        storedValue = INIRead(gRbackupReg, settingsSection, "MaxFileSizeLimit", "0")

        If storedValue <> "" Then
            ' A stored limit of "0" means unlimited, quoted or not. Values up to 1024 are shown as
            ' MB. Larger ones are shown as GB, so 2048 becomes "2.00" GB and 1536 becomes "1.50"
            ' GB; 1500 shows all its decimals, "1.46484375" GB, so Save writes 1500 back.
            If (storedValue = "0" Or storedValue = quotedDefault) Then
                optUnlimited.Checked = True
                optMaxFileSize.Checked = False
                txtMaxFileSize.Text = ""
                txtMaxFileSize.Enabled = False
                cmbMBGB.Enabled = False

            ElseIf Val(storedValue) > 0 Then

                optUnlimited.Checked = False
                optMaxFileSize.Checked = True
                txtMaxFileSize.Enabled = True
                cmbMBGB.Enabled = True

                If ((Val(storedValue) <= 1024) And (Val((storedValue > 0)) = True)) Then
                    txtMaxFileSize.Text = Val(storedValue)
                    cmbMBGB.SelectedIndex = 0
                Else
                    ' Values above 1024 MB are shown in GB. For example, 5120 becomes 5120 / 1024
                    ' = 5 and is shown as "5.00".
                    sizeInGB = CDbl(storedValue)
                    sizeInGB = sizeInGB / 1024
                    txtMaxFileSize.Text = Format(sizeInGB, "##.00########")
                    cmbMBGB.SelectedIndex = 1
                End If
            End If
        Else
            optUnlimited.Checked = True
            optMaxFileSize.Checked = False
            txtMaxFileSize.Text = ""
            txtMaxFileSize.Enabled = False
            cmbMBGB.Enabled = False
        End If

        'READING FREESPACE THRESHOLD VALUE FROM REGISTRY.
        quotedDefault = Chr(34) & "300" & Chr(34) '300 by default
        storedValue = INIRead(gRbackupReg, settingsSection, "FreeSpaceThreshold", "300")

        If storedValue <> "" Then
            ' The default 300 counts as MB whether it comes back bare or quoted. Other values
            ' follow the same MB/GB split as the max file size.
            If (storedValue = "300" Or storedValue = quotedDefault) Then
                txtFreeSpace.Text = "300"
                cmbFreeSpaceMBGB.SelectedIndex = 0
            ElseIf ((Val(storedValue) <= 1024) And (Val((storedValue > 0)) = True)) Then
                txtFreeSpace.Text = Val(storedValue)
                cmbFreeSpaceMBGB.SelectedIndex = 0
            Else
                sizeInGB = CDbl(storedValue)
                sizeInGB = sizeInGB / 1024
                txtFreeSpace.Text = Format(sizeInGB, "##.00########")
                cmbFreeSpaceMBGB.SelectedIndex = 1
            End If
        Else
            txtFreeSpace.Text = "300"
            cmbFreeSpaceMBGB.SelectedIndex = 0
        End If

        'READ PAUSE MODE FROM REGISTRY:
        quotedDefault = Chr(34) & "False" & Chr(34)

        storedValue = INIRead(gRbackupReg, settingsSection, "PauseMode", "False")
        If storedValue <> "" Then
            ' Index 0 of the combo stands for True and index 1 for False. Any value other than
            ' "True", including an empty one, shows as False.
            If storedValue = "True" Then
                cmbPauseMode.SelectedIndex = 0
            ElseIf storedValue = "False" Then
                cmbPauseMode.SelectedIndex = 1
            Else
                cmbPauseMode.SelectedIndex = 1
            End If
        Else
            cmbPauseMode.SelectedIndex = 1
        End If

        'READ EVENT LOGS FROM REGISTRY:

        quotedDefault = Chr(34) & "False" & Chr(34)
        storedValue = INIRead(gRbackupReg, settingsSection, "WriteEventLogs", "False")

        If storedValue <> "" Then
            If storedValue = "True" Then
                ' Uses the same True/False index mapping as PauseMode, so unknown text shows as
                ' False.
                cmbEventLog.SelectedIndex = 0
            ElseIf storedValue = "False" Then
                cmbEventLog.SelectedIndex = 1
            Else
                cmbEventLog.SelectedIndex = 1
            End If
        Else
            cmbEventLog.SelectedIndex = 1
        End If

        'LOCAL BACKUP AND PATH:
        storedValue = INIRead(gRbackupReg, settingsSection, "LocalTransfer", "False")

        If storedValue <> "" Then

            If storedValue = "True" Then
                chkLocalBackup.Checked = True
                'READ THE LOCAL BACKUP PATH:
                path = INIRead(gRbackupReg, settingsSection, "LocalTransferPath", "")

                ' If LocalTransfer is True but no path is stored, the box is shown unchecked. The
                ' next Save then writes LocalTransfer as False.
                If path <> "" Then
                    txtLocalBackupPath.Enabled = True
                    txtLocalBackupPath.Text = path
                Else
                    chkLocalBackup.Checked = False
                    txtLocalBackupPath.Text = ""
                    txtLocalBackupPath.Enabled = False
                End If
            Else
                chkLocalBackup.Checked = False
                txtLocalBackupPath.Text = ""
                txtLocalBackupPath.Enabled = False
            End If

        Else
            chkLocalBackup.Checked = False
            txtLocalBackupPath.Text = ""
            txtLocalBackupPath.Enabled = False
        End If

        ' Only the exact names listed below pick a language. Anything else, including the default
        ' text passed here, falls to Case Else and shows index 0.
        regValue = INIRead(gRbackupReg, settingsSection, "Culture", "Engligh US")
        If regValue <> "" Then

            Select Case regValue
                Case "English US"
                    cmbLanguage.SelectedIndex = 0
                Case "German"
                    cmbLanguage.SelectedIndex = 1
                Case "Spanish (Spanish)"
                    cmbLanguage.SelectedIndex = 2
                ' Both spellings select index 3, but Save always writes back "Portuguese".
                Case "Portuguese", "Portugese"
                    cmbLanguage.SelectedIndex = 3
                Case "Hungarian"
                    cmbLanguage.SelectedIndex = 4
                Case "French (Canadian)"
                    cmbLanguage.SelectedIndex = 5
                Case "Italian"
                    cmbLanguage.SelectedIndex = 6
                Case Else
                    cmbLanguage.SelectedIndex = 0
            End Select
        Else
            cmbLanguage.SelectedIndex = 0
        End If

        ' Cleared only at the end, so every control change above runs with the CheckedChanged
        ' handlers turned off.
        bLoading = False

    End Sub

    ''' <summary>
    ''' Adds a trailing backslash unless one is already there. "C:\data" becomes "C:\data\",
    ''' "C:\data\" stays as it is, and an empty string becomes "\".
    ''' </summary>
    Function AppendBS(ByVal strA As String) As String
        On Error Resume Next
        If Microsoft.VisualBasic.Right(strA, 1) <> "\" Then
            AppendBS = strA & "\"
        Else
            AppendBS = strA
        End If
    End Function

    ''' <summary>
    ''' Reads a key into a 1024-character buffer and returns only the Ret characters the API reports
    ''' copying. A return of 0 gives "", which every caller treats as a missing setting. Longer
    ''' values come back cut to fit the buffer.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
        ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim RetVal As String
        Dim Ret As Integer
        RetVal = Space(1024)

        ' Quoting is done only for rbackup.reg, so that the key and the default match the quoted
        ' form that Save writes.
        If INIPath = gRbackupReg Then
            KeyName = Chr(34) & KeyName & Chr(34)
            DefaultValue = Chr(34) & DefaultValue & Chr(34)
        End If

        Ret = GetPrivateProfileString(SectionName, KeyName, _
            DefaultValue, RetVal, RetVal.Length, INIPath)

        If Ret > 0 Then
            INIRead = RetVal.Substring(0, Ret)
        Else
            INIRead = ""
        End If
    End Function

    ''' <summary>
    ''' Passes the strings through as they are; callers add the quotes around the key and value
    ''' themselves.
    ''' </summary>
    Private Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, _
        ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub


    Private Sub btnSaveOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveOptions.Click

        ' Each check below can exit early. Any setting written before that point stays in the
        ' file, and the form stays open.
        On Error Resume Next

        Dim index As Integer
        Dim writeValue As String
        Dim path As String

        settingsSection = "HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings"

        'MAXFILESIZE:
        If optUnlimited.Checked = True Then
            writeValue = "0"
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "MaxFileSizeLimit" & Chr(34), Chr(34) & writeValue & Chr(34))
        Else
            If (txtMaxFileSize.Text = "" Or IsNumeric(txtMaxFileSize.Text) = False) Then
                MsgBox("Invalid Entry in Max FileSize Limit.")
                Exit Sub
            End If
            index = cmbMBGB.SelectedIndex
            Select Case index
                Case 0  'MB
                    writeValue = txtMaxFileSize.Text
                Case 1  'convert GB to MB
                    ' Converts GB back to MB before storing. For example, 1.5 GB becomes CStr(1.5
                    ' * 1024) = "1536".
                    writeValue = CStr(CDbl(txtMaxFileSize.Text) * 1024)
            End Select
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "MaxFileSizeLimit" & Chr(34), Chr(34) & writeValue & Chr(34))
        End If

        'FREE SPACE THRESHOLD:
        If (txtFreeSpace.Text = "" Or IsNumeric(txtFreeSpace.Text) = False) Then
            MsgBox("Invalid Entry in FreeSpace Threshold value.")
            Exit Sub
        End If
        index = cmbFreeSpaceMBGB.SelectedIndex
        Select Case index
            Case 0  'MB
                writeValue = txtFreeSpace.Text
            Case 1  'convert GB to MB
                ' Free space is also stored in MB, so 2 GB is written as "2048".
                writeValue = CStr(CDbl(txtFreeSpace.Text) * 1024)
        End Select
        INIWrite(gRbackupReg, settingsSection, Chr(34) & "FreeSpaceThreshold" & Chr(34), Chr(34) & writeValue & Chr(34))

        index = cmbPauseMode.SelectedIndex
        Select Case index
            Case 0  'enable pausemode
                writeValue = "True"
            Case 1  'disable pausemode
                writeValue = "False"
        End Select
        INIWrite(gRbackupReg, settingsSection, Chr(34) & "PauseMode" & Chr(34), Chr(34) & writeValue & Chr(34))

        'EVENT LOG:
        index = cmbEventLog.SelectedIndex
        Select Case index
            Case 0
                writeValue = "True"
            Case 1
                writeValue = "False"
        End Select
        INIWrite(gRbackupReg, settingsSection, Chr(34) & "WriteEventLogs" & Chr(34), Chr(34) & writeValue & Chr(34))

        If chkLocalBackup.Checked = True Then
            path = txtLocalBackupPath.Text
            If path = "" Then
                MsgBox("Invalid Local Backup Path.")
                Exit Sub
            End If

            ' The path is checked before either key is written, so an empty path leaves both
            ' LocalTransfer keys unchanged.
            writeValue = "True"
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "LocalTransfer" & Chr(34), Chr(34) & writeValue & Chr(34))

            writeValue = path
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "LocalTransferPath" & Chr(34), Chr(34) & writeValue & Chr(34))


        Else

            writeValue = "False"
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "LocalTransfer" & Chr(34), Chr(34) & writeValue & Chr(34))

            ' Turning local backup off also clears the stored path, written as an empty quoted
            ' value.
            writeValue = ""
            INIWrite(gRbackupReg, settingsSection, Chr(34) & "LocalTransferPath" & Chr(34), Chr(34) & writeValue & Chr(34))

        End If

        'LANGUAGE PORTION:
        index = cmbLanguage.SelectedIndex
        Select Case index
            Case 0
                writeValue = "English US"
            Case 1
                writeValue = "German"
            Case 2
                writeValue = "Spanish (Spanish)"
            Case 3
                writeValue = "Portuguese"
            Case 4
                writeValue = "Hungarian"
            Case 5
                writeValue = "French (Canadian)"
            Case 6
                writeValue = "Italian"
        End Select

        ' Each language name here matches a Case in Load, so the choice reads back at the same
        ' index.
        INIWrite(gRbackupReg, settingsSection, Chr(34) & "Culture" & Chr(34), Chr(34) & writeValue & Chr(34))

        ' Reached only when every check above has passed.
        Me.Close()

    End Sub


    Private Sub optMaxFileSize_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMaxFileSize.CheckedChanged

        On Error Resume Next

        If bLoading = True Then Exit Sub

        If optMaxFileSize.Checked = True Then
            txtMaxFileSize.Enabled = True
            cmbMBGB.Enabled = True
            ' Choosing a size limit resets the unit to MB but keeps whatever text is already in
            ' the box.
            cmbMBGB.SelectedIndex = 0
        End If

    End Sub

    Private Sub optUnlimited_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnlimited.CheckedChanged

        On Error Resume Next

        If bLoading = True Then Exit Sub

        ' The text is left as it is; Save ignores it and writes "0" while Unlimited is checked.
        If optUnlimited.Checked = True Then
            txtMaxFileSize.Enabled = False
            cmbMBGB.Enabled = False
        End If

    End Sub


    Private Sub chkLocalBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocalBackup.CheckedChanged

        On Error Resume Next

        If bLoading = True Then Exit Sub
        If chkLocalBackup.Checked = True Then
            txtLocalBackupPath.Enabled = True
        Else
            ' Unchecking clears the path, so checking again requires a new entry before Save
            ' accepts it.
            txtLocalBackupPath.Text = ""
            txtLocalBackupPath.Enabled = False
        End If

    End Sub

End Class
