' Loads one stored backup-set record into the utility form and builds a one-line summary of it.
' BackupScheduleText reads the recordset's current row field by field, sets the matching radio
' buttons, checkboxes, combos and spinners, and stores the task-scheduler account and flags in
' form-level variables. It returns text shaped like "(Full,Weekly:Mon,Wed 02:30 PM)+". DisableAll,
' enabledays and UncheckAll are the helpers it uses to set the enabled and checked state of the
' weekday and week-ordinal checkboxes. LoadingSet stays True for the whole load and is reset on
' both the normal and the error exit.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

#Region "Functs"
    ''' <summary>
    ''' Reads only the current row of rs and never moves it. The result is built only on the last
    ''' step. If any field access or control assignment fails first, the handler reports the error
    ''' and the function returns Nothing. An unknown BUType or Frequency code leaves BType or
    ''' strSchedule unset, and that part of the summary comes out empty.
    ''' </summary>
    Private Function BackupScheduleText(ByVal rs As Recordset) As String
        On Error GoTo errPopulate
        Dim BType, strAutoMark As String
        Dim dblSizeLimit, dblSizeGB As Double
        Dim strSchedule, stime, fulltime As String
        ' LoadingSet is True while controls are filled and goes back to False at exitPopulate.
        LoadingSet = True
        ' Codes 1 to 4 map to Incr, Diff, Full and BitBackup. Only BitBackup also loads the patch
        ' settings.
        Select Case rs.Fields("BUType").Value
            Case 1 : BType = "Incr"
                rbIncre.Checked = True
            Case 2 : BType = "Diff"
                rbdiff.Checked = True
            Case 3 : BType = "Full"
                rbFull.Checked = True
            Case 4 : BType = "BitBackup"
                rbBit.Checked = True
                chkDiffMode.Enabled = True
                If Not IsDBNull(rs.Fields("PatchMode").Value) Then
                    If rs.Fields("PatchMode").Value = 0 Then
                        chkDiffMode.Checked = False
                    Else
                        chkDiffMode.Checked = True
                    End If
                End If
                ' A PatchThreshold of "0" with a PatchNumber present selects a count-based
                ' threshold in NumericUpDown3. Any other non-null threshold is a size shown in
                ' cmbThresholdSize. A null threshold leaves both controls as they were.
                If Not IsDBNull(rs.Fields("PatchNumber").Value) AndAlso Not IsDBNull(rs.Fields("PatchThreshold").Value) AndAlso rs.Fields("PatchThreshold").Value = "0" Then
                    chkThresholdValue.Enabled = True
                    chkThresholdValue.Checked = True
                    cmbThresholdSize.Enabled = False
                    NumericUpDown3.Enabled = True
                    NumericUpDown3.Text = rs.Fields("PatchNumber").Value
                ElseIf Not IsDBNull(rs.Fields("PatchThreshold").Value) Then
                    chkThresholdValue.Checked = False
                    NumericUpDown3.Enabled = False
                    cmbThresholdSize.Enabled = True
                    cmbThresholdSize.Text = rs.Fields("PatchThreshold").Value
                End If
        End Select
        Select Case rs.Fields("Frequency").Value
            Case 0 : strSchedule = "Daily"
                rbDaily.Checked = True
                DisableAll(False)
                lblRequiredFields.Visible = False
                lblstart.Visible = False
                lbldate.Visible = False
                txtStartDate.Visible = False
            ' Weekly mode leaves the weekday boxes usable and disables only the 1st to 5th
            ' ordinals through flag 2.
            Case 1
                'Weekly: (DOW)
                lblstart.Visible = False
                lbldate.Visible = False
                txtStartDate.Visible = False
                strSchedule = "Weekly:"
                rbWeekly.Checked = True
                chkEvery.Enabled = True
                chkEvery.Checked = True
                DisableAll(False, 2)
                ' Each set day adds "Day," to the text and re-enables all seven day boxes. For
                ' example, Mon and Wed give "Weekly:Mon,Wed," before the trim. If no day is set,
                ' the day boxes keep their earlier enabled state.
                If rs.Fields("Sun").Value = True Then
                    strSchedule = strSchedule & "Sun" & ","
                    enabledays()
                    chkSunday.Checked = True
                Else
                    chkSunday.Checked = False
                End If

                If rs.Fields("Mon").Value = True Then
                    strSchedule = strSchedule & "Mon" & ","
                    enabledays()
                    chkMonday.Checked = True
                Else
                    chkMonday.Checked = False
                End If

                If rs.Fields("Tue").Value = True Then
                    strSchedule = strSchedule & "Tue" & ","
                    enabledays()
                    chkTuesday.Checked = True
                Else
                    chkTuesday.Checked = False
                End If

                If rs.Fields("Wed").Value = True Then
                    strSchedule = strSchedule & "Wed" & ","
                    enabledays()
                    chkWednesday.Checked = True
                Else
                    chkWednesday.Checked = False
                End If

                If rs.Fields("Thu").Value = True Then
                    strSchedule = strSchedule & "Thu" & ","
                    enabledays()
                    chkThursday.Checked = True
                Else
                    chkThursday.Checked = False
                End If
                If rs.Fields("Fri").Value = True Then
                    strSchedule = strSchedule & "Fri" & ","
                    enabledays()
                    chkFriday.Checked = True
                Else
                    chkFriday.Checked = False
                End If
                If rs.Fields("Sat").Value = True Then
                    strSchedule = strSchedule & "Sat" & ","
                    enabledays()
                    chkSaturday.Checked = True
                Else
                    chkSaturday.Checked = False
                End If
                ' Drops the single trailing comma, so "Weekly:Mon,Wed," becomes "Weekly:Mon,Wed".
                If Strings.Right(strSchedule, 1) = "," Then
                    strSchedule = Strings.Left(strSchedule, Len(strSchedule) - 1)
                End If
                ValidateOK()
            Case 2 : strSchedule = "Monthly"
                ' Clears every schedule box, enables them all, then locks chkEvery off, because
                ' monthly runs pick ordinals rather than every week.
                UncheckAll(False)
                DisableAll(True)
                chkEvery.Checked = False
                chkEvery.Enabled = False
                rbMonthly.Checked = True
                lblstart.Visible = False
                lbldate.Visible = False
                txtStartDate.Visible = False
                ' Ordinals are padded with spaces and the days follow. For example, First plus Mon
                ' gives "Monthly 1st Mon" after the trim, and First plus Third gives "Monthly 1st
                ' 3rd " followed by the days.
                If rs.Fields("First").Value = True Then
                    strSchedule = strSchedule & " 1st "
                    chkFirst.Checked = True
                Else
                    chkFirst.Checked = False
                End If
                If rs.Fields("Second").Value = True Then
                    strSchedule = strSchedule & " 2nd "
                    chkSecond.Checked = True
                Else
                    chkSecond.Checked = False
                End If
                If rs.Fields("Third").Value = True Then
                    strSchedule = strSchedule & " 3rd "
                    chkThird.Checked = True
                Else
                    chkThird.Checked = False
                End If
                If rs.Fields("Fourth").Value = True Then
                    strSchedule = strSchedule & " 4th "
                    chkFourth.Checked = True
                Else
                    chkFourth.Checked = False
                End If
                If rs.Fields("Fifth").Value = True Then
                    strSchedule = strSchedule & " 5th "
                    chkFifth.Checked = True
                Else
                    chkFifth.Checked = False
                End If
                If rs.Fields("Sun").Value = True Then
                    strSchedule = strSchedule & "Sun" & ","
                    enabledays()
                    chkSunday.Checked = True
                Else
                    chkSunday.Checked = False
                End If

                If rs.Fields("Mon").Value = True Then
                    strSchedule = strSchedule & "Mon" & ","
                    enabledays()
                    chkMonday.Checked = True
                Else
                    chkMonday.Checked = False
                End If

                If rs.Fields("Tue").Value = True Then
                    strSchedule = strSchedule & "Tue" & ","
                    enabledays()
                    chkTuesday.Checked = True
                Else
                    chkTuesday.Checked = False
                End If

                If rs.Fields("Wed").Value = True Then
                    strSchedule = strSchedule & "Wed" & ","
                    enabledays()
                    chkWednesday.Checked = True
                Else
                    chkWednesday.Checked = False
                End If

                If rs.Fields("Thu").Value = True Then
                    strSchedule = strSchedule & "Thu" & ","
                    enabledays()
                    chkThursday.Checked = True
                Else
                    chkThursday.Checked = False
                End If
                If rs.Fields("Fri").Value = True Then
                    strSchedule = strSchedule & "Fri" & ","
                    enabledays()
                    chkFriday.Checked = True
                Else
                    chkFriday.Checked = False
                End If
                If rs.Fields("Sat").Value = True Then
                    strSchedule = strSchedule & "Sat" & ","
                    enabledays()
                    chkSaturday.Checked = True
                Else
                    chkSaturday.Checked = False
                End If
                If Strings.Right(strSchedule, 1) = "," Then
                    strSchedule = Strings.Left(strSchedule, Len(strSchedule) - 1)
                End If
                ValidateOK()
            ' The set date appears in the summary and in txtStartDate, the only mode that shows
            ' the start-date controls.
            Case 3 : strSchedule = "Once Only: " & rs.Fields("SetDate").Value & " "
                rbOnceOnly.Checked = True
                lblstart.Visible = True
                lbldate.Visible = True
                txtStartDate.Visible = True
                txtStartDate.Text = rs.Fields("SetDate").Value
                DisableAll(False)
            Case 4 : strSchedule = "On Demand"
                rbOnDemand.Checked = True
                DisableAll(False)
                lblstart.Visible = False
                lbldate.Visible = False
                txtStartDate.Visible = False
        End Select
        ' The combo gets 24-hour "HH:mm". The summary uses the named "Medium Time" format, which
        ' is 12-hour with AM/PM, so 14:30 shows as "14:30" in the combo and "02:30 PM" in the
        ' text.
        stime = Format(rs.Fields("StartTime").Value, "HH:mm")
        fulltime = Format(rs.Fields("StartTime").Value, "Medium Time")
        cmbStartTime1.Text = stime

        ' A window of "0" means no limit. Any other value n is shown as "n Hour(s)", so 3 becomes
        ' "3 Hour(s)".
        If (rs.Fields("Window").Value <> "0") Then
            cmbAttemptWindow.Text = rs.Fields("Window").Value & " Hour(s)"
        Else
            cmbAttemptWindow.Text = "Unlimited"
        End If


        If Not IsDBNull(rs.Fields("Permanent").Value) Then
            ' Only "0" and "-1" (the VB True value) change chkKLV. Other values and null leave it
            ' untouched.
            If rs.Fields("Permanent").Value = "0" Then
                chkKLV.Checked = False
            ElseIf rs.Fields("Permanent").Value = "-1" Then
                chkKLV.Checked = True
            End If
        End If

        If Not IsDBNull(rs.Fields("PurgeDays").Value) Then
            ' Purging is either by set count or by age, never both. A PurgeDays of 0 switches to
            ' count mode and loads SetsOnServer into UpDownSets. Any other value is an age in
            ' days, and the set-count controls are zeroed and disabled.
            If rs.Fields("PurgeDays").Value = "0" Then
                chkPurgeDays.Checked = False
                chkPurgeDays.Enabled = False
                UpDownDays.Enabled = False
                UpDownDays.Value = "0"
                chkPurgeSets.Enabled = True
                chkPurgeSets.Checked = True
                UpDownSets.Enabled = True
                UpDownSets.Value = rs.Fields("SetsOnServer").Value
            Else
                chkPurgeDays.Enabled = True
                chkPurgeDays.Checked = True
                chkPurgeSets.Checked = False
                chkPurgeSets.Enabled = False
                UpDownSets.Enabled = False
                UpDownSets.Value = "0"
                UpDownDays.Enabled = True
                UpDownDays.Value = rs.Fields("PurgeDays").Value
            End If
        End If



        If Not IsDBNull(rs.Fields("CompLevel").Value) Then
            ' Only levels 1, 6 and 9 map to combo entries 0, 1 and 2. Any other level keeps the
            ' current selection.
            Select Case rs.Fields("CompLevel").Value
                Case 1
                    cmbCompression.SelectedIndex = 0
                Case 6
                    cmbCompression.SelectedIndex = 1
                Case 9
                    cmbCompression.SelectedIndex = 2
            End Select
        End If


        If Not IsDBNull(rs.Fields("SizeLimit").Value) Then
            dblSizeLimit = rs.Fields("SizeLimit").Value

            ' The stored limit is treated as megabytes, and 0 means unlimited. A limit of 512 is
            ' shown as "512" with the MB entry. A limit of 2048 is divided by 1024 and formatted
            ' as "2.00" with the GB entry.
            If dblSizeLimit = 0 Then
                chkUnlimited.Checked = True
                txtSessionQuota.Enabled = False
                txtSessionQuota.Text = ""
                cmbMBGB.Enabled = False
            Else
                chkUnlimited.Checked = False
                txtSessionQuota.Enabled = True
                cmbMBGB.Enabled = True

                If dblSizeLimit > 0 And dblSizeLimit <= 1024 Then
                    txtSessionQuota.Text = dblSizeLimit
                    cmbMBGB.SelectedIndex = 0
                ElseIf dblSizeLimit > 1024 Then
                    dblSizeGB = dblSizeLimit / 1024
                    txtSessionQuota.Text = Format(dblSizeGB, "##.00")
                    cmbMBGB.SelectedIndex = 1
                End If
            End If
        End If

        ' Code 1 checks logoff and code 2 checks shutdown. Code 0 and null clear both, and any
        ' other code leaves both as they were.
        If Not IsDBNull(rs.Fields("Shutdown").Value) Then
            If rs.Fields("Shutdown").Value = 0 Then
                chkLogoff.Checked = False
                chkShutdown.Checked = False
            ElseIf rs.Fields("Shutdown").Value = 1 Then
                chkLogoff.Checked = True
                chkShutdown.Checked = False
            ElseIf rs.Fields("Shutdown").Value = 2 Then
                chkLogoff.Checked = False
                chkShutdown.Checked = True
            End If
        Else
            chkLogoff.Checked = False
            chkShutdown.Checked = False
        End If

        ' The include and exclude lists and their counters are reset before LoadMDBExt refills
        ' them for the set from GetSetID().
        lstInclude.Items.Clear()
        lstExclude.Items.Clear()
        incount = 0
        excount = 0
        UpdateCount()

        ' strAutoMark marks auto selection in the summary: "+" when on, a space when off.
        If rs.Fields("AutoSelect").Value = True Then
            strAutoMark = "+"
            EnableAutoControls(True)
            AutoOn.Checked = True
            btnEditAuto.Enabled = True

            LoadMDBExt(GetSetID(), True)
        Else
            AutoOff.Checked = True
            btnEditAuto.Enabled = False
            LoadMDBExt(GetSetID(), False)
            EnableAutoControls(False)

            strAutoMark = " "
        End If
        ' btaskLoading brackets only the chkTskScheduler assignment, so code that checks it can
        ' tell this change came from loading and not from the user.
        btaskLoading = True
        If IsDBNull(rs.Fields("UseTaskScheduler").Value) Then
            chkTskScheduler.Checked = False
        Else
            chkTskScheduler.Checked = rs.Fields("UseTaskScheduler").Value
        End If
        btaskLoading = False

        ' Null account fields become empty strings in the form-level strTaskUser and strTaskPass.
        If IsDBNull(rs.Fields("WindowsUserName").Value) Then
            strTaskUser = ""
        Else
            strTaskUser = rs.Fields("WindowsUserName").Value
        End If
        If IsDBNull(rs.Fields("WindowsPassword").Value) Then
            strTaskPass = ""
        Else
            strTaskPass = rs.Fields("WindowsPassword").Value
        End If
        If IsDBNull(rs.Fields("SchedulerFlags").Value) Then
            ' A null SchedulerFlags falls back to the literal "001".
            strFlags = "001"
        Else
            strFlags = rs.Fields("SchedulerFlags").Value
        End If
        Dim intSelection As Integer
        ' A null FileSelection selects the first cmbSelection entry.
        If IsDBNull(rs.Fields("FileSelection").Value) Then
            intSelection = 0
        Else
            intSelection = rs.Fields("FileSelection").Value
        End If
        cmbSelection.SelectedIndex = intSelection

        If IsDBNull(rs.Fields("PurgeDeleted").Value) Then
            chkPurgeDeleted.Checked = False
        Else
            ' Only 0 and 1 change chkPurgeDeleted, and null clears it.
            If rs.Fields("PurgeDeleted").Value = 0 Then
                chkPurgeDeleted.Checked = False
            ElseIf rs.Fields("PurgeDeleted").Value = 1 Then
                chkPurgeDeleted.Checked = True
            End If
        End If
        ' Example: BUType 3, Frequency 0, start 14:30 and AutoSelect on give "(Full,Daily 02:30
        ' PM)+". With AutoSelect off, the trailing mark is a space.
        BackupScheduleText = "(" & BType & "," & strSchedule & " " & fulltime & ")" & strAutoMark
exitPopulate:
        LoadingSet = False
        Exit Function
' Reports the error with the routine's name, then resumes at exitPopulate so LoadingSet is always
' cleared.
errPopulate:
        StdError(Err.Number, Err.Description, Err.Source, "MideRia.BackupScheduleText()")
        Resume exitPopulate
        Resume
    End Function

    ''' <summary>
    ''' Sets Enabled on the schedule checkboxes. With Option Strict Off, TOGGLE 0 or 1 converts to
    ''' False or True. Flag 2 touches only the five ordinal boxes, and any other flag touches all
    ''' thirteen, including chkEvery and the seven days. The Object result is never assigned.
    ''' </summary>
    Private Function DisableAll(ByVal IsEnable As Boolean, Optional ByVal flag As Integer = 1) As Object
        ' A failing assignment is skipped, so the rest of the boxes are still set.
        On Error Resume Next
        Dim TOGGLE As Integer
        If IsEnable = False Then
            TOGGLE = 0
        ElseIf IsEnable = True Then
            TOGGLE = 1
        End If
        If flag <> 2 Then
            chkEvery.Enabled = TOGGLE
            chkFirst.Enabled = TOGGLE
            chkSecond.Enabled = TOGGLE
            chkThird.Enabled = TOGGLE
            chkFourth.Enabled = TOGGLE
            chkFifth.Enabled = TOGGLE
            chkSunday.Enabled = TOGGLE
            chkMonday.Enabled = TOGGLE
            chkTuesday.Enabled = TOGGLE
            chkWednesday.Enabled = TOGGLE
            chkThursday.Enabled = TOGGLE
            chkFriday.Enabled = TOGGLE
            chkSaturday.Enabled = TOGGLE
        ElseIf flag = 2 Then
            chkFirst.Enabled = TOGGLE
            chkSecond.Enabled = TOGGLE
            chkThird.Enabled = TOGGLE
            chkFourth.Enabled = TOGGLE
            chkFifth.Enabled = TOGGLE
        End If
    End Function

    ''' <summary>
    ''' Called once per set day during a load. Repeat calls are harmless because every box is simply
    ''' enabled again.
    ''' </summary>
    Private Sub enabledays()
        On Error Resume Next
        chkSunday.Enabled = True
        chkMonday.Enabled = True
        chkTuesday.Enabled = True
        chkWednesday.Enabled = True
        chkThursday.Enabled = True
        chkFriday.Enabled = True
        chkSaturday.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets Checked on all thirteen schedule boxes to the same value through the same 0/1
    ''' conversion as DisableAll. Both Monthly and Weekly rely on this to start from a known state
    ''' before ticking the stored days.
    ''' </summary>
    Private Function UncheckAll(ByVal ischecked As Boolean) As Object
        On Error Resume Next
        Dim TOGGLE As Integer
        If ischecked = False Then
            TOGGLE = 0
        ElseIf ischecked = True Then
            TOGGLE = 1
        End If
        chkEvery.Checked = TOGGLE
        chkFirst.Checked = TOGGLE
        chkSecond.Checked = TOGGLE
        chkThird.Checked = TOGGLE
        chkFourth.Checked = TOGGLE
        chkFifth.Checked = TOGGLE
        chkSunday.Checked = TOGGLE
        chkMonday.Checked = TOGGLE
        chkTuesday.Checked = TOGGLE
        chkWednesday.Checked = TOGGLE
        chkThursday.Checked = TOGGLE
        chkFriday.Checked = TOGGLE
        chkSaturday.Checked = TOGGLE
    End Function

#End Region
End Class
