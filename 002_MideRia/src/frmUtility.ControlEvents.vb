' Handles the settings dialog's control events. Most handlers only turn on btnApply, so any edit
' marks the settings as changed, while Validating handlers keep focus in boxes whose text is not
' numeric or not in range. Paired options clear each other: license Yes and No always, log off and
' shutdown only while bLoading and LoadingSet are False. The background thread thrLoadExtensions
' is polled by Timer1 through loadingcomplete to show lblWait, sets the AutoTab cursor, and is
' aborted when the form closes. createnewfields opens backup.mdb through DAO and calls
' createFieldsCatalog to add any missing columns to the Schedule and Preferences tables.
Imports System.Diagnostics.Process
Imports System.Resources
Imports System.Threading
Imports System.ComponentModel
Imports DAO
Imports Microsoft.Win32
Imports System.Runtime.CompilerServices
Imports System.IO
Imports System.Security.Cryptography
Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the license Yes and No boxes exclusive and makes sure that, once Yes is chosen, a
    ''' license file exists and has content to edit. Nothing is prompted for a file that exists and
    ''' is not empty. btnApply is enabled on every change, including when Yes is cleared.
    ''' </summary>
    Private Sub chkLicenseYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLicenseYes.CheckedChanged
        If chkLicenseYes.Checked Then
            ' Setting No to False raises chkLicenseNo_CheckedChanged, which only enables Apply
            ' because No is then unchecked.
            chkLicenseNo.Checked = False
            EditNotepad.Enabled = True 'to enable NotePad edit
            ' Dir returns an empty string when no file matches licensefile, so this branch runs
            ' only when the file is absent.
            If Dir(licensefile) = "" Then   ' Is there a License text file saved at AppPath?
                If MsgBox("No 'Supplemental Service and License Agreement' was found. Do you wish to create one?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'create a license file in C:\Programms\ProgramName Type license agreement if not exist
                    Dim ofile As Stream = File.Create(licensefile)
                    ' The stream from File.Create is closed at once, so the empty file is not held
                    ' open when Notepad opens it.
                    ofile.Close()
                    ' Start is Process.Start, called unqualified through the Imports of
                    ' System.Diagnostics.Process. The path has its backslashes turned into forward
                    ' slashes and is wrapped in quotes, so a path with spaces reaches Notepad as
                    ' one argument.
                    Start("notepad.exe", """" & Replace(licensefile, "\", "/") & """")                           ' Open in "NotePad"
                Else
                    ' Declining the new file undoes the choice: Yes is cleared and No is set,
                    ' which runs chkLicenseNo_CheckedChanged and leaves EditNotepad disabled.
                    chkLicenseYes.Checked = False
                    chkLicenseNo.Checked = True
                    EditNotepad.Enabled = False 'to disable NotePad edit
                End If
            ElseIf FileLen(licensefile) = 0 Then
                ' A zero-length file exists but has no text. Cancel leaves it blank and Yes stays
                ' checked.
                If MsgBox("The 'Supplemental Service and License Agreement' is Blank. Click OK to edit the file now.", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    'open file to edit it. OK button was clicked
                    Start("notepad.exe", """" & Replace(licensefile, "\", "/") & """")
                End If
            End If
        End If
        ' Runs whether Yes was checked or cleared, so any toggle counts as a pending change.
        btnApply.Enabled = True

    End Sub
    Private Sub OnProcessExit(ByVal sender As Object, ByVal e As EventArgs)
        Dim notepadProc As Process = CType(sender, Process)

    End Sub

    ''' <summary>
    ''' Checking No clears Yes and disables editing. Clearing No changes nothing else, because Yes
    ''' sets No to False itself when it is checked.
    ''' </summary>
    Private Sub chkLicenseNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLicenseNo.CheckedChanged
        If (chkLicenseNo.Checked) Then
            chkLicenseYes.Checked = False
            EditNotepad.Enabled = False 'to disable NotePad edit
        End If
        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Opens the license file in Notepad only when it exists. If it is absent, the click does
    ''' nothing and shows no message, unlike the prompt offered when Yes is checked.
    ''' </summary>
    Private Sub EditNotepad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditNotepad.Click
        If Dir(licensefile) <> "" Then                         ' Is there a License text file saved in AppPath?
            Start("notepad.exe", """" & Replace(licensefile, "\", "/") & """")                           ' Open in "NotePad"
        End If
    End Sub

    ''' <summary>
    ''' Holds the restored window at a fixed size: width 551 and a height of at least 475. For
    ''' example, a MinimumSize.Height of 500 gives a height of 500. Minimized and maximized states
    ''' are left alone.
    ''' </summary>
    Private Sub frmUtility_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Normal Then
            Me.Width = 551
            Me.Height = Math.Max(475, Me.MinimumSize.Height) ' Windows clamps to MinimumSize, Mono does not
        End If
    End Sub

    ''' <summary>
    ''' Polled by Timer1_Tick. The first call that finds the thread no longer Running also hides
    ''' lblWait and stops Timer1, so the polling ends itself after loading.
    ''' </summary>
    Private Function loadingcomplete() As Boolean
        ' Only the exact Running state counts as still loading. Any other state of
        ' thrLoadExtensions, including a thread that is blocked or sleeping, ends the wait.
        If thrLoadExtensions.ThreadState = ThreadState.Running Then
            loadingcomplete = False
        Else
            loadingcomplete = True
            lblWait.Visible = False
            Timer1.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Shows lblWait on each tick while loading continues. Hiding the label and stopping the timer
    ''' are left to loadingcomplete, so the order of those calls matters.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If loadingcomplete() = False Then
            lblWait.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the box until its text is numeric and between 0 and 32765,
    ''' where 0 means unlimited.
    ''' </summary>
    Private Sub UpDownDays_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UpDownDays.Validating
        If Not IsNumeric(UpDownDays.Text) Then
            MsgBox("Incorrect value entered. Value should be numeric. Accepted Range is from 0 to 32765 days." & vbNewLine & "For Unlimited, set the value to 0.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        ElseIf (UpDownDays.Text > 32765 Or UpDownDays.Text < 0) Then
            MsgBox("Incorrect value entered. Accepted Range is from 0 to 32765 days." & vbNewLine & "For Unlimited, set the value to 0.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Checks UpDownSets the same way as UpDownDays: the text must be numeric and between 0 and
    ''' 32765, with 0 meaning unlimited.
    ''' </summary>
    Private Sub UpDownSets_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UpDownSets.Validating
        If Not IsNumeric(UpDownSets.Text) Then
            MsgBox("Incorrect value entered. Value should be numeric. Accepted Range is from 0 to 32765 sets." & vbNewLine & "For Unlimited, set the value to 0.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        ElseIf (UpDownSets.Text > 32765 Or UpDownSets.Text < 0) Then
            MsgBox("Incorrect value entered. Accepted Range is from 0 to 32765 days." & vbNewLine & "For Unlimited, set the value to 0.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Only checks that the text is numeric, with no range check, so values such as "-3" or "1.5"
    ''' pass. The same holds for the validators of txtRetainLogs, txtSubfolderlimit, txtTimeout,
    ''' txtStoreNameChars and txtBitBackupFolderLimit below.
    ''' </summary>
    Private Sub txtQueueLimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtQueueLimit.Validating
        If Not IsNumeric(txtQueueLimit.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtRetainLogs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRetainLogs.Validating
        If Not IsNumeric(txtRetainLogs.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtSubfolderlimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSubfolderlimit.Validating
        If Not IsNumeric(txtSubfolderlimit.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtTimeout_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimeout.Validating
        If Not IsNumeric(txtTimeout.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtStoreNameChars_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStoreNameChars.Validating
        If Not IsNumeric(txtStoreNameChars.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBitBackupFolderLimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBitBackupFolderLimit.Validating
        If Not IsNumeric(txtBitBackupFolderLimit.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric and within the range.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Makes sure FieldName exists in TableName and returns True once it does. When AllowZeroLength
    ''' is True, it also allows zero-length values on an existing field. FieldType is a
    ''' DAO.DataTypeEnum value, and Size is used only for dbText. On failure it shows a message and
    ''' returns False.
    ''' </summary>
    Function createFieldsCatalog(ByVal pdb As DAO.Database, ByVal TableName As String, ByVal FieldName As String, Optional ByVal FieldType As Integer = 0, Optional ByVal Size As Integer = 0, Optional ByVal AllowZeroLength As Boolean = False) As Boolean
        '' Purpose   : Create new fields into the catalog
        On Error GoTo L2
        Dim pTbd As DAO.TableDef
        Dim pFld As DAO.Field
        Dim i As Integer
        ' Begins as False, so the only way to True is finding the field inside the loop.
        createFieldsCatalog = False
        ' Count limits the loop to three passes. A pass that does not find the field appends it,
        ' and the next pass finds it. For example, a missing field is created on pass 1 and found
        ' on pass 2, which returns True through L1.
        Dim Count As Integer = 1

        Do

            ' The TableDef is fetched again on each pass, because pTbd is set to Nothing at the
            ' end of the previous pass. A table that does not exist raises an error that goes to
            ' L2.
            pTbd = pdb.TableDefs(TableName)

            ' Field names are compared with =, which is case-sensitive under the default Option
            ' Compare Binary, so a field that differs only in case is not matched.
            For i = 0 To pTbd.Fields.Count - 1
                pFld = pTbd.Fields(i)
                If pFld.Name = FieldName Then
                    If AllowZeroLength = True Then
                        If Not pFld.AllowZeroLength Then
                            pFld.AllowZeroLength = True
                            ' The field is already in the table, so an error from appending it
                            ' again is passed over, as before; other errors still go to L2.
                            On Error Resume Next
                            pTbd.Fields.Append(pFld)
                            pTbd.Fields.Refresh()
                            On Error GoTo L2
                        End If
                    End If
                    createFieldsCatalog = True
                    ' Leaves the loop straight away so the later creation code never runs for a
                    ' field that already exists.
                    GoTo L1
                End If
            Next i

            ' Only dbText passes Size to CreateField; every other type uses the default size for
            ' its type.
            If FieldType = DAO.DataTypeEnum.dbText Then
                pFld = pTbd.CreateField(FieldName, FieldType, Size)

            Else
                pFld = pTbd.CreateField(FieldName, FieldType)
            End If
            If AllowZeroLength = True Then
                pFld.AllowZeroLength = True
            End If
            ' Append adds the field to the table, and Refresh updates the Fields collection so the
            ' next pass can see the new field.
            pTbd.Fields.Append(pFld)
            pTbd.Fields.Refresh()
            pTbd = Nothing
            Count = Count + 1
        Loop While Count <= 3
        ' Reached only when three passes have not found the field, so the caller gets False along
        ' with the message.
        If createFieldsCatalog = False Then
            MsgBox("Unable to create Extra Fields Patch in Catalog Table, Try again Later")
        End If
' Common exit: releases the TableDef reference for the found, not-found and error cases alike.
L1:
        pTbd = Nothing
        Exit Function
' Any error routed here, such as a missing table or a failed append, makes the function return
' False with the same message and leaves through L1, so pTbd is still released.
L2:
        createFieldsCatalog = False
        MsgBox("Unable to create Extra Fields Patch in Catalog Table, Try again Later")
        ' Resume L1 clears the error state and continues at L1.
        Resume L1
        Resume

        Exit Function
    End Function
    ''' <summary>
    ''' Opens backup.mdb in the setdbpath folder and adds the extra Schedule and Preferences
    ''' columns. The result is True only when the first five fields, checked in order, exist or were
    ''' created; the first one that fails stops the rest of that chain. The six fields after the
    ''' chain are always attempted, and their results do not affect the return value.
    ''' </summary>
    Private Function createnewfields() As Boolean
        Dim dbEngine As DAO.DBEngine
        Dim db As DAO.Database
        Dim strDBPath As String

        dbEngine = New DAO.DBEngineClass
        ' AppendBS is applied to setdbpath before the file name is joined, so the folder and
        ' "backup.mdb" end up separated.
        strDBPath = AppendBS(setdbpath) + "backup.mdb"
        ' The three optional OpenDatabase arguments are left empty, so the DAO defaults apply.
        db = dbEngine.OpenDatabase(strDBPath, , , )

        createnewfields = False


        If createFieldsCatalog(db, "Schedule", "PatchNumber", DAO.DataTypeEnum.dbLong, 0) Then
            If createFieldsCatalog(db, "Schedule", "PatchThreshold", DAO.DataTypeEnum.dbLong, 0) Then
                ' Only PatchRefPath goes into Preferences. The other checked fields go into
                ' Schedule, and it is the only text field in the chain, so its 255 is the only
                ' Size that takes effect here.
                If createFieldsCatalog(db, "Preferences", "PatchRefPath", DAO.DataTypeEnum.dbText, 255) Then
                    If createFieldsCatalog(db, "Schedule", "PatchMode", DAO.DataTypeEnum.dbLong, 0) Then
                        If createFieldsCatalog(db, "Schedule", "Shutdown", DAO.DataTypeEnum.dbLong, 0) Then
                            createnewfields = True
                        End If
                    End If
                End If
            End If

        End If

        ' These results are ignored. A failure still shows createFieldsCatalog's message but
        ' leaves createnewfields' result unchanged.
        createFieldsCatalog(db, "Schedule", "UseTaskScheduler", DAO.DataTypeEnum.dbBoolean, 0)
        ' The three text fields pass True for AllowZeroLength, so an empty string can be stored.
        ' An existing field that lacks this setting is updated as well.
        createFieldsCatalog(db, "Schedule", "WindowsUserName", DAO.DataTypeEnum.dbText, 255, True)
        createFieldsCatalog(db, "Schedule", "WindowsPassword", DAO.DataTypeEnum.dbText, 255, True)
        createFieldsCatalog(db, "Schedule", "SchedulerFlags", DAO.DataTypeEnum.dbText, 255, True)
        createFieldsCatalog(db, "Schedule", "FileSelection", DAO.DataTypeEnum.dbInteger, 0)
        createFieldsCatalog(db, "Schedule", "PurgeDeleted", DAO.DataTypeEnum.dbInteger, 0)
        ' The database is closed before the references are cleared, so backup.mdb is released when
        ' the function returns.
        db.Close()
        dbEngine = Nothing
        db = Nothing


    End Function
    ''' <summary>
    ''' Log off and shutdown clear each other only when the user changes them. While bLoading or
    ''' LoadingSet is True, both can be set from stored values without one clearing the other.
    ''' </summary>
    Private Sub chkLogoff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLogoff.CheckedChanged
        If bLoading = False And LoadingSet = False Then
            If chkLogoff.Checked = True Then
                chkShutdown.Checked = False
            End If
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirrors chkLogoff_CheckedChanged. This handler does not enable btnApply;
    ''' chkShutdown_CheckStateChanged below does that.
    ''' </summary>
    Private Sub chkShutdown_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShutdown.CheckedChanged
        If bLoading = False And LoadingSet = False Then
            If chkShutdown.Checked = True Then
                chkLogoff.Checked = False

            End If
        End If

    End Sub

    Private Sub AutoTab_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoTab.MouseHover
        ' The wait cursor shows only while thrLoadExtensions is in the exact Running state.
        If thrLoadExtensions.ThreadState = ThreadState.Running Then
            Cursor.Current = Cursors.WaitCursor

        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Sets the same cursor as the MouseHover handler, so the wait cursor also appears when AutoTab
    ''' gets focus from the keyboard.
    ''' </summary>
    Private Sub AutoTab_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoTab.GotFocus
        If thrLoadExtensions.ThreadState = ThreadState.Running Then
            Cursor.Current = Cursors.WaitCursor
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' A change to the days or sets value enables btnDefault1, so the values can be put back, and
    ''' btnApply.
    ''' </summary>
    Private Sub UpDownDays_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDays.ValueChanged
        btnDefault1.Enabled = True
        btnApply.Enabled = True
    End Sub

    Private Sub UpDownSets_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownSets.ValueChanged
        btnDefault1.Enabled = True
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' Enables only btnDefault. btnApply is enabled by cmbThresholdSize_SelectedValueChanged in the
    ''' SelectedValueChanged region.
    ''' </summary>
    Private Sub cmbThresholdSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbThresholdSize.SelectedIndexChanged
        btnDefault.Enabled = True
    End Sub

    ''' <summary>
    ''' btnDefault is enabled only by user changes, not while bLoading is True. btnApply is enabled
    ''' in both cases.
    ''' </summary>
    Private Sub chkDiffMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDiffMode.CheckedChanged
        If bLoading = False Then
            btnDefault.Enabled = True
        End If
        btnApply.Enabled = True
    End Sub
    ''' <summary>
    ''' While pchange is False, any edit is replaced by strsplash at once, so the box stays
    ''' read-only in effect. Apply is still enabled. The handlers for txtAbout and the txtrbicon
    ''' boxes below work the same way, each with its own stored string.
    ''' </summary>
    Private Sub txtSplash_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSplash.TextChanged
        If (pchange = False) Then
            txtSplash.Text = strsplash
        End If

        btnApply.Enabled = True
    End Sub
    Private Sub txtAbout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAbout.TextChanged
        If (pchange = False) Then
            txtAbout.Text = strabout
        End If
        btnApply.Enabled = True
    End Sub
    Private Sub txtrbicon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrbicon.TextChanged
        If (pchange = False) Then
            txtrbicon.Text = strrbicon
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub txtrbicon1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrbicon1.TextChanged
        If (pchange = False) Then
            txtrbicon1.Text = strrbicon1
        End If
        btnApply.Enabled = True
    End Sub
    Private Sub txtrbicon3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrbicon3.TextChanged
        If (pchange = False) Then
            txtrbicon3.Text = strrbicon3
        End If
        btnApply.Enabled = True
    End Sub
    Private Sub txtrbicon4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrbicon4.TextChanged
        If (pchange = False) Then
            txtrbicon4.Text = strrbicon4
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' A blank override is rejected only while the box is enabled, so a disabled box may stay
    ''' empty. Text made only of spaces is not blank here and passes.
    ''' </summary>
    Private Sub txtOverride_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOverride.Validating
        If txtOverride.Enabled And txtOverride.Text = "" Then
            MsgBox("Incorrect value entered. Value cannot be blank.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True

        End If
    End Sub

    Private Sub frmUtility_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' The loader thread is aborted only if it is still Running when the form closes. Closing
        ' does the same, so whichever event runs first stops it. Mono raises both at once when Load
        ' closes the dialog (account group mismatch), before the thread exists.
        If thrLoadExtensions IsNot Nothing AndAlso thrLoadExtensions.ThreadState = ThreadState.Running Then

            ' Abort raises ThreadAbortException on the loader thread. The ThreadState check runs
            ' just before it, so the thread can still change state between the two.
            thrLoadExtensions.Abort()

        End If
    End Sub

    Private Sub frmUtility_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' A running load does not stop the form from closing; the thread is aborted instead. Mono
        ' validates every control before Closing and passes a failure in as e.Cancel (Windows checks
        ' only the focused control), so the close goes ahead as on Windows.
        e.Cancel = False
        ' Closing runs before Closed, so in the usual order this abort happens first, and the
        ' check in frmUtility_Closed then finds the thread no longer Running.
        If thrLoadExtensions IsNot Nothing AndAlso thrLoadExtensions.ThreadState = ThreadState.Running Then
            thrLoadExtensions.Abort()
        End If
    End Sub

    ' Mono validates every control when the form closes (Windows only the focused one); a close
    ' during Load (Account Group Mismatch) finds boxes not filled yet, so it skips validation.
    Public Overrides Function ValidateChildren() As Boolean
        ' OrElse skips MyBase.ValidateChildren entirely while bLoading is True and returns True,
        ' so no Validating handler runs and no message box appears.
        Return bLoading OrElse MyBase.ValidateChildren()
    End Function

    ''' <summary>
    ''' Checked only while the box is enabled. Unlike the other numeric boxes, it has no range rule.
    ''' </summary>
    Private Sub txtSessionQuota_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSessionQuota.Validating
        If txtSessionQuota.Enabled And Not IsNumeric(txtSessionQuota.Text) Then
            MsgBox("Incorrect value entered. Value should be Numeric.", MsgBoxStyle.Information, "Validation")
            e.Cancel = True

        End If
    End Sub
    ''' <summary>
    ''' Checking the box opens the schedule editing step at once and shows btnEditSchedule so it can
    ''' be reopened later. Clearing the box only hides the button. btnApply is enabled by the
    ''' CheckStateChanged handler below.
    ''' </summary>
    Private Sub chkTskScheduler_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTskScheduler.CheckedChanged
        If chkTskScheduler.Checked Then
            loadTaskSchedule(True)

            btnEditSchedule.Visible = True
        Else
            btnEditSchedule.Visible = False

        End If

    End Sub

    Private Sub chkTskScheduler_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTskScheduler.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub Tab1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' A new frmScheduler is created on each call. EditUserInfo runs only while btaskLoading is
    ''' False and receives the form-level strTaskUser, strTaskPass and strFlags. The bFirst argument
    ''' is not read here, so calls with or without it behave the same.
    ''' </summary>
    Private Sub loadTaskSchedule(Optional ByVal bFirst As Boolean = False)
        ' loads Edit User Modal form
        Dim tempModalForm As New frmScheduler
        If btaskLoading = False Then
            tempModalForm.EditUserInfo(strTaskUser, strTaskPass, strFlags, False)
        End If

    End Sub
    ''' <summary>
    ''' Reopens the schedule editing and counts it as a pending change, whether or not anything was
    ''' edited.
    ''' </summary>
    Private Sub btnEditSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSchedule.Click
        loadTaskSchedule()
        btnApply.Enabled = True
    End Sub

    Private Sub cmbOverrideAS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOverrideAS.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Sets the same Enabled value on all three lists and the four include, exclude and clear
    ''' buttons, so these controls are always enabled or disabled together.
    ''' </summary>
    Private Sub EnableAutoControls(ByVal bEnabled As Boolean)
        ' Enable or Disable Selection, Include/Exclude list and buttons
        lstListAll.Enabled = bEnabled
        lstInclude.Enabled = bEnabled
        lstExclude.Enabled = bEnabled
        btnInclude.Enabled = bEnabled
        btnExclude.Enabled = bEnabled
        btnClearInclude.Enabled = bEnabled
        btnClearExclude.Enabled = bEnabled
    End Sub

    ''' <summary>
    ''' Both AutoOn and AutoOff changes mark the settings as changed. Each handler passes its own
    ''' fixed value to EnableAutoControls.
    ''' </summary>
    Private Sub AutoOn_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoOn.CheckedChanged
        EnableAutoControls(True)
        btnApply.Enabled = True

    End Sub

    Private Sub AutoOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoOff.CheckedChanged
        EnableAutoControls(False)
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds a new extension entry from txtName and txtExtension. It appends the entry to
    ''' FileExt.ini, adds it to lstListAll, and adds it to the exclude list when it is in neither
    ''' list. If either box is empty, the click does nothing and shows no message.
    ''' </summary>
    Private Sub btnAddExclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExclude.Click
        Dim Name As String, Extension As String, tLine As String
        Dim fname As String
        If txtName.Text = "" Or txtExtension.Text = "" Then
            Exit Sub
        End If

        Name = txtName.Text
        Extension = txtExtension.Text
        ' A leading dot is added when missing, so "txt" and ".txt" both reach FileExtOnly as
        ' ".txt".
        If Strings.Left(Extension, 1) <> "." Then
            Extension = "." & Extension
        End If

        Extension = FileExtOnly(Extension)
        ' Each entry is a dot, the extension, a tab and the name, the same format used for lines
        ' in FileExt.ini and for list items.
        tLine = "." & Extension & vbTab & Name
        fname = AppendBS(programfolder) + "FileExt.ini"
        ' OpenMode.Append creates FileExt.ini if it does not exist and otherwise adds to its end.
        ' The line is written before the duplicate check, so a rejected extension is still saved
        ' to the file and shown in lstListAll.
        FileOpen(2, fname, OpenMode.Append)
        PrintLine(2, tLine)                         ' Write tLine to file.
        FileClose(2)                         ' Close file.

        ' Clearing the boxes raises their TextChanged handlers, which enable btnApply as well.
        txtName.Text = ""
        txtExtension.Text = ""

        ' Each list addition is matched by an increment of its counter before UpdateCount, so the
        ' shown totals stay in step with the lists. As in btnExclude_Click, an extension already
        ' in either list is not added to the exclude list again.
        lstListAll.Items.Add(tLine)
        totalcount = totalcount + 1
        If IsIncluded(2, "." & Extension) = False Then
            lstExclude.Items.Add(tLine)
            excount = excount + 1
        Else
            MsgBox("The Selection " & Chr(34) & tLine & Chr(34) & " is already a part of the Include/Exclude List.", , "AutoSelect")
        End If
        UpdateCount()
        btnApply.Enabled = True
    End Sub

    Private Sub frmUtility_TabStopChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TabStopChanged

    End Sub

    ''' <summary>
    ''' The tooltip is set to the control's current text on each hover, so it follows the latest
    ''' value and text cut off by the control's width can be read in full. txtCurDir and
    ''' cmbAccountGroup below work the same way.
    ''' </summary>
    Private Sub cmbBackupSet_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBackupSet.MouseHover
        tip2.SetToolTip(Me.cmbBackupSet, cmbBackupSet.Text)
    End Sub

    Private Sub txtCurDir_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurDir.MouseHover
        tip2.SetToolTip(Me.txtCurDir, txtCurDir.Text)
    End Sub

    Private Sub cmbAccountGroup_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAccountGroup.MouseHover
        tip2.SetToolTip(Me.cmbAccountGroup, cmbAccountGroup.Text)
    End Sub

    ''' <summary>
    ''' btnCopy is enabled each time the form becomes the active window, including the first
    ''' activation after it opens.
    ''' </summary>
    Private Sub frmUtility_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        btnCopy.Enabled = True

    End Sub

#Region "CheckChanged"
    ' Check Changed Events applied to all controls for Enabling the Apply Button

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox10_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox11_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox12_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox13_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox14_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox15_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox15.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox16_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox17_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox18_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox19_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox2_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox3_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox4_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox5_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox6_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox7_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox8_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub CheckBox9_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkClrSelections_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkClrSelections.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkDist_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDist.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkEvery_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEvery.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkHiddenFiles_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHiddenFiles.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkHideProgress_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideProgress.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkPurgeDeleted_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPurgeDeleted.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkPurgeSets_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPurgeSets.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkReadOnlyFiles_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReadOnlyFiles.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkRunSchedule_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRunSchedule.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkSaturday_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaturday.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkSaveCat_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveCat.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkSecond_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSecond.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkShutdown_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShutdown.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkStealth_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStealth.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkSunday_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSunday.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkSystemFiles_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSystemFiles.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkTempFiles_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTempFiles.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkThird_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThird.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkThresholdValue_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThresholdValue.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkThursday_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkThursday.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkTuesday_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTuesday.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkUnlimited_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUnlimited.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkUseLocator_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseLocator.CheckStateChanged
        btnApply.Enabled = True
    End Sub

    Private Sub chkWednesday_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWednesday.CheckStateChanged
        btnApply.Enabled = True
    End Sub
#End Region

#Region "SelectedValueChanged"
    ''' <summary>
    ''' Each handler in this region only enables btnApply, except cmbSelection_SelectedValueChanged,
    ''' which also shows a notice. These handlers have no bLoading check, so values set during
    ''' loading enable Apply too.
    ''' </summary>
    Private Sub cmbAttemptWindow_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAttemptWindow.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbCompression_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCompression.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbEncryptMethod_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEncryptMethod.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbLogLevel_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLogLevel.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbMaxMemory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaxMemory.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbMBGB_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMBGB.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbMode_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMode.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbOverrideAS_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOverrideAS.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbPriority_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPriority.SelectedValueChanged
        btnApply.Enabled = True
    End Sub


    ''' <summary>
    ''' The Fast Pick notice appears only when a user chooses index 2, not when stored settings
    ''' select it during loading. btnApply is enabled first in both cases.
    ''' </summary>
    Private Sub cmbSelection_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSelection.SelectedValueChanged
        btnApply.Enabled = True
        If bLoading = False Then
            If cmbSelection.SelectedIndex = 2 Then
                Dim strTip As String
                strTip = "Fast Pick Selection Mode:" & vbCrLf & "It is recommended to use this mode ONLY if you have large number of files for backup (greater than 50,000) " & vbCrLf & "and/or in cases where Archive Bit Selection Mode cannot be used."
                strTip += vbCrLf & vbCrLf & "Refer to Help File for more information about this selection mode."
                MsgBox(strTip, MsgBoxStyle.Information, "File Selection Mode")
            End If
        End If
    End Sub

    Private Sub cmbShowSchedule_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShowSchedule.SelectedValueChanged
        btnApply.Enabled = True
    End Sub


    Private Sub cmbSkipTempFiles_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSkipTempFiles.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbSpeedLevel_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSpeedLevel.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbStartTime_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStartTime.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbStartTime1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStartTime1.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbThresholdSize_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbThresholdSize.SelectedValueChanged
        btnApply.Enabled = True
    End Sub

    Private Sub cmbTransferVerification_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTransferVerification.SelectedValueChanged
        btnApply.Enabled = True
    End Sub
#End Region

#Region "CheckChanged1"
    ''' <summary>
    ''' When one of these radio buttons is checked, the one cleared in the same group raises
    ''' CheckedChanged too. Both handlers set the same value, so the result is the same.
    ''' </summary>
    Private Sub radOFAAsk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOFAAsk.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub radOFANo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOFANo.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub radOFAYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOFAYes.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub radServiceAsk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radServiceAsk.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub radServiceNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radServiceNo.CheckedChanged
        btnApply.Enabled = True
    End Sub

    Private Sub radServiceYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radServiceYes.CheckedChanged
        btnApply.Enabled = True
    End Sub
#End Region

#Region "TextChanged"
    ''' <summary>
    ''' These TextChanged handlers have no bLoading check, so text filled in programmatically also
    ''' enables btnApply.
    ''' </summary>
    Private Sub txtBitBackupFolderLimit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBitBackupFolderLimit.TextChanged
        btnApply.Enabled = True
    End Sub
    Private Sub txtBitRefPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBitRefPath.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCcaption0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCcaption0.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCcaption1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCcaption1.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCcaption2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCcaption2.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCMenuCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCMenuCaption.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCurDir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurDir.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCUrl0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCUrl0.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCUrl1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCUrl1.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtCUrl2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCUrl2.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtDialLogin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDialLogin.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtDialPw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDialPw.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtExeFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExeFile.TextChanged
        btnApply.Enabled = True

    End Sub

    Private Sub txtExtension_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExtension.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtIconFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIconFile.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtProCaption_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProCaption.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtProUrl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProUrl.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtQueueLimit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQueueLimit.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtRetainLogs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetainLogs.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtSessionQuota_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSessionQuota.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtStartDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartDate.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtStoreNameChars_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStoreNameChars.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtSubfolderlimit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSubfolderlimit.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtTempPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempPath.TextChanged
        btnApply.Enabled = True
    End Sub

    Private Sub txtTimeout_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeout.TextChanged
        btnApply.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' Makes txtWildcardFilename editable and enables both btnWildFileUpdate and btnApply, so
    ''' pressing Edit counts as a change before any text is typed.
    ''' </summary>
    Private Sub btnWildFileEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWildFileEdit.Click
        txtWildcardFilename.ReadOnly = False
        btnApply.Enabled = True
        btnWildFileUpdate.Enabled = True
    End Sub

End Class
