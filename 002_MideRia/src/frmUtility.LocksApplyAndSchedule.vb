' Keeps a lock-flag string (strlock) in step with nineteen option check boxes, writes it with the
' encryption choice into the Preferences table of backup.mdb, and drives the backup schedule page
' of the form. LoadLockValues turns strlock into check states, where a '2' in gServerLock disables
' a box. GetLockCode and Switch turn the boxes back into '1' and '0' characters. ApplyChanges
' calls GetLockCode first, then saves the set, backup options, schedule, auto-select, file
' extensions and two ini files in a fixed order. The schedule radio buttons and day and week check
' boxes share ValidateOK, IsNormal and ChangeNormal to paint empty groups red, and most handlers
' do nothing while LoadingSet is True.
Option Strict Off
Option Explicit On
Imports System.IO.Path

Imports System.IO
Imports ADODB
Imports System.Security.Cryptography

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the first 19 characters of strlock into check states: '1' checks the box at that
    ''' position and '0' unchecks it. Any other character, or a string too short to reach the
    ''' position, leaves the box as it was. For example, "10x" checks CheckBox1, unchecks CheckBox2
    ''' and leaves CheckBox3 alone.
    ''' </summary>
    Private Sub LoadLockValues()
        ' A failed step moves on to the next one, so one bad position does not stop the rest of
        ' the boxes from loading.
        On Error Resume Next
        Dim LockCode As String
        Dim x As Integer

        LockCode = strlock

        ' Mid is 1-based, so loop index x reads character x + 1 and drives CheckBox(x + 1).
        For x = 0 To 18
            Select Case x
                Case 0
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox1.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox1.Checked = False
                    End If
                Case 1
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox2.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox2.Checked = False
                    End If

                Case 2
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox3.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox3.Checked = False
                    End If
                Case 3
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox4.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox4.Checked = False
                    End If
                Case 4
                    ' For positions 5, 10 and 13 to 19, a '2' at the same position in gServerLock
                    ' disables the box and skips strlock, so the box keeps its current checked
                    ' state rather than the one in strlock.
                    If Mid(gServerLock, 5, 1) = "2" Then
                        CheckBox5.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox5.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox5.Checked = False
                    End If
                Case 5
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox6.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox6.Checked = False
                    End If
                Case 6
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox7.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox7.Checked = False
                    End If
                Case 7
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox8.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox8.Checked = False
                    End If
                Case 8
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox9.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox9.Checked = False
                    End If

                Case 9
                    If Mid(gServerLock, 10, 1) = "2" Then
                        CheckBox10.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox10.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox10.Checked = False
                    End If

                Case 10
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox11.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox11.Checked = False
                    End If

                Case 11
                    If Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox12.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox12.Checked = False
                    End If

                Case 12
                    If Mid(gServerLock, 13, 1) = "2" Then
                        CheckBox13.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox13.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox13.Checked = False
                    End If

                Case 13
                    If Mid(gServerLock, 14, 1) = "2" Then
                        CheckBox14.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox14.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox14.Checked = False
                    End If

                Case 14
                    If Mid(gServerLock, 15, 1) = "2" Then
                        CheckBox15.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox15.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox15.Checked = False
                    End If
                Case 15
                    If Mid(gServerLock, 16, 1) = "2" Then
                        CheckBox16.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox16.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox16.Checked = False
                    End If
                Case 16
                    If Mid(gServerLock, 17, 1) = "2" Then
                        CheckBox17.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox17.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox17.Checked = False
                    End If

                Case 17
                    If Mid(gServerLock, 18, 1) = "2" Then
                        CheckBox18.Enabled = False
                        ' Position 18 also disables Label73 and cmbMode along with its check box.
                        Label73.Enabled = False
                        cmbMode.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox18.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox18.Checked = False
                    End If

                Case 18
                    If Mid(gServerLock, 19, 1) = "2" Then
                        CheckBox19.Enabled = False
                    ElseIf Mid(LockCode, x + 1, 1) = "1" Then
                        CheckBox19.Checked = True
                    ElseIf Mid(LockCode, x + 1, 1) = "0" Then
                        CheckBox19.Checked = False
                    End If

            End Select
        Next

    End Sub

    'switches the index value in a strlock var
    Public Function Switch(ByVal Index As Integer, Optional ByVal Rev As Boolean = False) As String
        ' The Mid statement overwrites one character of strlock in place and never changes its
        ' length. Rev False writes '1' and Rev True writes '0', so Switch(2) on "000" gives "001".
        ' On an error the current strlock is returned unchanged.
        On Error Resume Next

        If Rev = False Then
            Mid(strlock, Index + 1, 1) = "1"
        Else
            Mid(strlock, Index + 1, 1) = "0"
        End If

        ' Returns the shared string itself, which callers assign back to strlock.
        Switch = strlock
    End Function

    ''' <summary>
    ''' Does the reverse of LoadLockValues: each of the 19 boxes writes '1' if checked or '0' if not
    ''' into its position of strlock. Disabled boxes are written from their Checked state too.
    ''' Characters past position 19 are left as they were. With only CheckBox1 checked, the code
    ''' starts "100…".
    ''' </summary>
    Public Function GetLockCode() As String
        On Error Resume Next
        Dim x As Integer

        For x = 0 To 18
            Select Case x
                Case 0
                    If CheckBox1.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 1
                    If CheckBox2.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 2
                    If CheckBox3.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 3
                    If CheckBox4.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 4
                    If CheckBox5.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 5
                    If CheckBox6.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 6
                    If CheckBox7.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 7
                    If CheckBox8.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 8
                    If CheckBox9.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 9
                    If CheckBox10.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 10
                    If CheckBox11.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 11
                    If CheckBox12.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 12
                    If CheckBox13.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 13
                    If CheckBox14.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 14
                    If CheckBox15.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 15
                    If CheckBox16.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 16
                    If CheckBox17.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 17
                    If CheckBox18.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

                Case 18
                    If CheckBox19.Checked = True Then
                        strlock = Switch(x)
                    Else
                        strlock = Switch(x, True)
                    End If

            End Select
        Next

        GetLockCode = strlock
    End Function

    Private Function ApplyChanges() As Boolean
        ' Runs in this order: build the lock code, open the database, write the lock code and
        ' encryption method, close, then save the set, backup options, schedule, auto-select,
        ' extensions and ini files, and update IncludeLicense. Returns True only when every step
        ' finishes. Returns False if the backup options save fails or if any error reaches
        ' error_handler.
        On Error GoTo error_handler
        Dim Response As Boolean
        Dim i As Integer
        Dim BackupType As Integer
        Dim encType As Integer
        Dim adoConn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim BackupPath As String
        Dim LockCode As String
        Dim setid As Integer
        ' The database is backup.mdb in the setdbpath folder. CopyToIni writes its ini files to
        ' the same folder.
        BackupPath = AppendBS(setdbpath) & "backup.mdb"
        LockCode = GetLockCode()
        adoConn = New ADODB.Connection

        rs = New ADODB.Recordset
        ' The Jet 4.0 OLE DB provider opens the Access .mdb file for reading and writing.
        adoConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & BackupPath
        adoConn.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        adoConn.Open()
        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        ' The whole Preferences table is opened, and the fields below are written to the current
        ' row, which right after Open is the first row. With an empty table, the field writes
        ' raise an error that goes to error_handler.
        rs.Open("Select * From Preferences", adoConn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' Pads the code with '0' to exactly 27 characters, so a 19-character code gains 8 zeros.
        ' The If guard stops the loop from running forever on a code longer than 27, which is kept
        ' as it is.
        If Len(LockCode) < 27 Then
            Do While Len(LockCode) <> 27
                LockCode = CStr(LockCode) & "0"
            Loop
        End If
        If paramlock = True Then
            ' When paramlock is set, position 24 is forced to '2' whatever GetLockCode produced.
            Mid(LockCode, 24, 1) = "2"
        End If


        ' Each position that gServerLock marks '2' turns a local '0' into '2', and a local '1' is
        ' kept. For example, with '2' at server position 5, a code of "00000…" becomes "00002…".
        For i = 1 To 27
            If Mid(mainModule.gServerLock, i, 1) = "2" Then
                If Mid(LockCode, i, 1) = "0" Then
                    Mid(LockCode, i, 1) = "2"
                End If
            End If
        Next


        ' The finished lock code is stored in the HowHeard column.
        rs.Fields("HowHeard").Value = LockCode


        ' Combo index 0 is stored as 0 and later indexes are shifted up by one, so index 1 is
        ' stored as 2 and index 2 as 3. Stored value 1 is never written here.
        encType = cmbEncryptMethod.SelectedIndex
        If encType = 0 Then
            rs.Fields("EncryptMethod").Value = encType
        Else
            rs.Fields("EncryptMethod").Value = encType + 1
        End If
        ' Commits both changed fields of the current row before the connection is closed.
        rs.Update()


        rs.Close()
        adoConn.Close()
        rs = Nothing
        adoConn = Nothing
        ' The set id is read only after the Preferences connection is closed.
        setid = GetSetID()

        ' Incremental, differential, full and bit map to types 1 to 4. If no option is checked,
        ' the type defaults to 1.
        If rbIncre.Checked = True Then
            BackupType = 1
        ElseIf rbdiff.Checked = True Then
            BackupType = 2
        ElseIf rbFull.Checked = True Then
            BackupType = 3
        ElseIf rbBit.Checked = True Then
            BackupType = 4
        Else
            BackupType = 1
        End If

        Call SaveSet((setid), BackupType)

        ' A failed options save returns False at once, but the Preferences row and the set saved
        ' above stay written. Schedule, auto-select, extensions, ini files and IncludeLicense are
        ' then skipped.
        Response = SaveBackupOptions()
        If Response = False Then
            ApplyChanges = False
            Exit Function
        End If


        Call SaveSchedule()

        Call SaveAutoSelect((setid))
        Call SaveFileExtensions(setid)
        ' CopyToIni has no error handler, so a file error there is caught by error_handler here,
        ' and IncludeLicense is not updated.
        Call CopyToIni()
        If chkLicenseYes.Checked = True Then
            IncludeLicense = True
        Else
            IncludeLicense = False
        End If
        ApplyChanges = True
' On the success path rs and adoConn are already Nothing, so these Close calls fail and Resume
' Next ignores them. On the error path they close whatever is still open.
exit_handler:
        On Error Resume Next
        rs.Close()
        adoConn.Close()
        Exit Function
error_handler:
        ' After the message, control goes to exit_handler, and the function returns its default
        ' False.
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.ApplyChanges")
        Resume exit_handler
        Resume

    End Function

    '*******************************************************************************
    'Routine that copies a couple of data items to the ini file for use by other
    'system on the server machine.
    '*******************************************************************************
    Private Sub CopyToIni()

        Dim rcapFile_Renamed As String
        Dim rcapping As String
        Dim prnCapFile_Renamed As String
        Dim prncaping As String

        ' Both ini files sit beside backup.mdb in the setdbpath folder.
        rcapFile_Renamed = AppendBS(setdbpath) & "rcap.ini"
        prnCapFile_Renamed = AppendBS(setdbpath) & "printcap.ini"

        ' An empty caption is replaced with default text, and that text is written back into the
        ' text box as well as the file.
        If txtrcap.Text = "" Then
            txtrcap.Text = "Remote Backup 2007"
        End If
        rcapping = txtrcap.Text
        prncaping = txtprintcap.Text


        ' OpenMode.Output creates or overwrites the file, so each file ends up holding one line.
        ' File numbers 1 and 2 are fixed, so they must not already be open elsewhere when this
        ' runs.
        FileOpen(1, rcapFile_Renamed, OpenMode.Output)
        PrintLine(1, rcapping)
        FileClose(1)

        FileOpen(2, prnCapFile_Renamed, OpenMode.Output)
        PrintLine(2, prncaping)
        FileClose(2)

    End Sub


    ''' <summary>
    ''' Unlike the other schedule handlers, this one has no LoadingSet check, so it also runs while
    ''' a set is loading. btnApply is enabled whenever the option changes, whether it is being
    ''' selected or cleared.
    ''' </summary>
    Private Sub rbDaily_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbDaily.CheckedChanged
        If rbDaily.Checked = True Then
            Call UncheckAll(False)
            Call DisableAll(False, 1)

        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Weekly mode enables every day box and checks chkEvery. ValidateOK is called for its
    ''' colouring, so the day boxes turn red if no day is checked.
    ''' </summary>
    Private Sub rbWeekly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbWeekly.CheckedChanged

        If rbWeekly.Checked = True And LoadingSet = False Then
            Call DisableAll(False, 2)
            chkEvery.Enabled = True
            chkEvery.Checked = True
            chkSunday.Enabled = True
            chkMonday.Enabled = True
            chkTuesday.Enabled = True
            chkWednesday.Enabled = True
            chkThursday.Enabled = True
            chkFriday.Enabled = True
            chkSaturday.Enabled = True
            Dim sValid As Boolean
            sValid = ValidateOK

        End If
        btnApply.Enabled = True
    End Sub


    ''' <summary>
    ''' Weekly mode requires at least one weekday. Monthly mode checks for at least one week of
    ''' the month and then at least one weekday, and returns True only when both pass. Any
    ''' other schedule mode returns False and changes no colours.
    ''' </summary>
    Private Function ValidateOK() As Boolean
        On Error Resume Next
        ' Starts as False, so modes other than weekly and monthly return False.
        ValidateOK = False
        If rbWeekly.Checked = True Then
            ' if no check boxes are checked, turn all checkbox entries RED
            If chkSunday.Checked = True Or chkMonday.Checked = True Or chkTuesday.Checked = True Or chkWednesday.Checked = True Or chkThursday.Checked = True Or chkFriday.Checked = True Or chkSaturday.Checked = True Then
                ValidateOK = True
                ' Clears only the weekday colours and hides lblRequiredFields. The week-of-month
                ' boxes are not touched.
                Call IsNormal(False)
            Else
                chkSunday.ForeColor = System.Drawing.Color.Red
                chkMonday.ForeColor = System.Drawing.Color.Red
                chkTuesday.ForeColor = System.Drawing.Color.Red
                chkWednesday.ForeColor = System.Drawing.Color.Red
                chkThursday.ForeColor = System.Drawing.Color.Red
                chkFriday.ForeColor = System.Drawing.Color.Red
                chkSaturday.ForeColor = System.Drawing.Color.Red
                lblRequiredFields.Visible = True
                ValidateOK = False
                Exit Function
            End If
        ElseIf rbMonthly.Checked = True Then
            If chkFirst.Checked = True Or chkSecond.Checked = True Or chkThird.Checked = True Or chkFourth.Checked = True Or chkFifth.Checked = True Then
                ValidateOK = True
                Call IsNormal(True)
            Else

                chkFirst.ForeColor = System.Drawing.Color.Red
                chkSecond.ForeColor = System.Drawing.Color.Red
                chkThird.ForeColor = System.Drawing.Color.Red
                chkFourth.ForeColor = System.Drawing.Color.Red
                chkFifth.ForeColor = System.Drawing.Color.Red
                lblRequiredFields.Visible = True
                ValidateOK = False
            End If
            ' This runs even when the week check above failed, so both groups can be red at
            ' once. A checked weekday keeps the week check's result and its red boxes.
            If chkSunday.Checked = True Or chkMonday.Checked = True Or chkTuesday.Checked = True Or chkWednesday.Checked = True Or chkThursday.Checked = True Or chkFriday.Checked = True Or chkSaturday.Checked = True Then
                ' Resets the week-of-month boxes to black only when the week check passed.
                ' lblRequiredFields is hidden either way, even if week boxes stay red.
                Call IsNormal(ValidateOK)
                Exit Function
            Else
                chkSunday.ForeColor = System.Drawing.Color.Red
                chkMonday.ForeColor = System.Drawing.Color.Red
                chkTuesday.ForeColor = System.Drawing.Color.Red
                chkWednesday.ForeColor = System.Drawing.Color.Red
                chkThursday.ForeColor = System.Drawing.Color.Red
                chkFriday.ForeColor = System.Drawing.Color.Red
                chkSaturday.ForeColor = System.Drawing.Color.Red
                lblRequiredFields.Visible = True
                ValidateOK = False
            End If
        Else
        End If
    End Function

    ''' <summary>
    ''' Paints all seven weekday boxes black and hides lblRequiredFields. gflag True also paints the
    ''' five week-of-month boxes black. It is the shared reset used by ValidateOK and the day
    ''' handlers.
    ''' </summary>
    Private Function IsNormal(ByVal gflag As Boolean)

        chkSunday.ForeColor = System.Drawing.Color.Black
        chkMonday.ForeColor = System.Drawing.Color.Black
        chkTuesday.ForeColor = System.Drawing.Color.Black
        chkWednesday.ForeColor = System.Drawing.Color.Black
        chkThursday.ForeColor = System.Drawing.Color.Black
        chkFriday.ForeColor = System.Drawing.Color.Black
        chkSaturday.ForeColor = System.Drawing.Color.Black
        lblRequiredFields.Visible = False
        If gflag = True Then
            chkFirst.ForeColor = System.Drawing.Color.Black
            chkSecond.ForeColor = System.Drawing.Color.Black
            chkThird.ForeColor = System.Drawing.Color.Black
            chkFourth.ForeColor = System.Drawing.Color.Black
            chkFifth.ForeColor = System.Drawing.Color.Black
        End If
    End Function

    ''' <summary>
    ''' Resets only the week-of-month boxes and leaves lblRequiredFields as it is, unlike IsNormal.
    ''' </summary>
    Private Function ChangeNormal()


        chkFirst.ForeColor = System.Drawing.Color.Black
        chkSecond.ForeColor = System.Drawing.Color.Black
        chkThird.ForeColor = System.Drawing.Color.Black
        chkFourth.ForeColor = System.Drawing.Color.Black
        chkFifth.ForeColor = System.Drawing.Color.Black

    End Function

    ''' <summary>
    ''' Checking a day clears the weekday red at once without re-checking the rest. Unchecking a day
    ''' runs the full ValidateOK, which repaints empty groups. Both branches are skipped while
    ''' LoadingSet is True. Of the seven day handlers, only Monday's and Friday's also enable
    ''' btnApply.
    ''' </summary>
    Private Sub chkSunday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSunday.CheckedChanged
        If LoadingSet = False And chkSunday.Checked = True Then
            ' IsNormal(False) also hides lblRequiredFields, even in monthly mode when the
            ' week-of-month boxes may still be red.
            IsNormal(False)
        ElseIf LoadingSet = False And chkSunday.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkMonday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMonday.CheckedChanged
        If LoadingSet = False And chkMonday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkMonday.Checked = False Then
            ValidateOK()
        End If

        btnApply.Enabled = True

    End Sub

    Private Sub chkTuesday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTuesday.CheckedChanged
        If LoadingSet = False And chkTuesday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkTuesday.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkWednesday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkWednesday.CheckedChanged
        If LoadingSet = False And chkWednesday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkWednesday.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkThursday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkThursday.CheckedChanged
        If LoadingSet = False And chkThursday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkThursday.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkFriday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFriday.CheckedChanged
        If LoadingSet = False And chkFriday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkFriday.Checked = False Then
            ValidateOK()
        End If

        btnApply.Enabled = True


    End Sub

    Private Sub chkSaturday_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaturday.CheckedChanged
        If LoadingSet = False And chkSaturday.Checked = True Then
            IsNormal(False)
        ElseIf LoadingSet = False And chkSaturday.Checked = False Then
            ValidateOK()
        End If
    End Sub

    ''' <summary>
    ''' Monthly mode clears and disables chkEvery. ValidateOK then runs right away, so any group
    ''' with nothing checked turns red as soon as the mode is picked.
    ''' </summary>
    Private Sub rbMonthly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbMonthly.CheckedChanged
        If LoadingSet = False And rbMonthly.Checked = True Then
            Call UncheckAll(False)
            Call DisableAll(True, 1)
            chkEvery.Checked = False
            chkEvery.Enabled = False
            Dim mValid As Boolean
            mValid = ValidateOK

        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Checking a week box clears only the week-of-month red through ChangeNormal. Unchecking runs
    ''' ValidateOK again. Among the five week handlers, only First, Fourth and Fifth enable
    ''' btnApply.
    ''' </summary>
    Private Sub chkFirst_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFirst.CheckedChanged
        If LoadingSet = False And chkFirst.Checked = True Then
            ChangeNormal()
        ElseIf LoadingSet = False And chkFirst.Checked = False Then
            ValidateOK()
        End If

        btnApply.Enabled = True


    End Sub

    Private Sub chkSecond_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSecond.CheckedChanged
        If LoadingSet = False And chkSecond.Checked = True Then
            ChangeNormal()
        ElseIf LoadingSet = False And chkSecond.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkThird_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkThird.CheckedChanged
        If LoadingSet = False And chkThird.Checked = True Then
            ChangeNormal()
        ElseIf LoadingSet = False And chkThird.Checked = False Then
            ValidateOK()
        End If
    End Sub

    Private Sub chkFourth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFourth.CheckedChanged
        If LoadingSet = False And chkFourth.Checked = True Then
            ChangeNormal()
        ElseIf LoadingSet = False And chkFourth.Checked = False Then
            ValidateOK()
        End If

        btnApply.Enabled = True


    End Sub

    Private Sub chkFifth_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFifth.CheckedChanged
        If LoadingSet = False And chkFifth.Checked = True Then
            ChangeNormal()
        ElseIf LoadingSet = False And chkFifth.Checked = False Then
            ValidateOK()
        End If

        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the start date label, box and date label when this option is selected and hides them
    ''' when it is cleared. While LoadingSet is True their visibility is left as it is.
    ''' </summary>
    Private Sub rbOnceOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbOnceOnly.CheckedChanged
        If LoadingSet = False And rbOnceOnly.Checked = True Then
            lblstart.Visible = True
            txtStartDate.Visible = True
            lbldate.Visible = True
            Call UncheckAll(False)
            Call DisableAll(False, 1)
        ElseIf LoadingSet = False And rbOnceOnly.Checked = False Then
            lblstart.Visible = False
            txtStartDate.Visible = False
            lbldate.Visible = False
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears and disables the day controls just as Daily does, but only outside set loading.
    ''' btnApply is enabled on any change.
    ''' </summary>
    Private Sub rbOnDemand_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rbOnDemand.CheckedChanged
        If LoadingSet = False And rbOnDemand.Checked = True Then
            Call UncheckAll(False)
            Call DisableAll(False, 1)
        End If
        btnApply.Enabled = True
    End Sub

End Class
