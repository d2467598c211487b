Option Strict Off
Option Explicit On
Partial Public Class frmUtility
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Collects every schedule, retention, patch, quota, compression, shutdown and file-selection
	''' control into locals, then hands them to SaveScheduleCtls for the set returned by GetSetID.
	''' Any runtime error, such as unparsable date, time or size text, shows a message box and
	''' leaves through LocalExit, so nothing is saved.
	''' </summary>
	Private Sub SaveSchedule()
		On Error GoTo LocalErr
		
		Dim intTime As Integer
		Dim datSetDate As Date
		Dim fSize As Double
		Dim arrFreqOpt(5) As Boolean
		Dim arrWeekdays(6) As Boolean
		Dim setTime As Date
		Dim setStartTime As String
		Dim setWindow As Integer
		Dim setSetsOnServer As Integer
		Dim setStoreMethod As Integer
		Dim setPermanent As Integer
		Dim setPurgeDeleted As Integer
		Dim setPurgeByDate As Integer
		Dim setPurgeDays As Integer
		Dim setCompLevel As Integer
		Dim setEncryptMethod As Integer

		' patch settings
		Dim lngPatchThreshold As Integer
		Dim lngPatchNumber As Integer
		Dim lngPatchMode As Integer
		Dim lngbeforeafter As Integer
		Dim strThreshold As String
		
		
		' Frequency codes are 0 daily, 1 weekly, 2 monthly, 3 once only and 4 on demand, the same
		' codes BackupScheduleText reads back. With no button checked, intTime stays 0, which
		' means daily.
		If rbDaily.Checked = True Then
			intTime = 0
		ElseIf rbWeekly.Checked = True Then 
			intTime = 1
		ElseIf rbMonthly.Checked = True Then 
			intTime = 2
		ElseIf rbOnceOnly.Checked = True Then 
			intTime = 3
		ElseIf rbOnDemand.Checked = True Then 
			intTime = 4
		End If
		
		' An empty box leaves datSetDate at the default Date value. Text that CDate cannot parse
		' raises an error and abandons the save.
		If txtStartDate.Text <> "" Then
			datSetDate = CDate(txtStartDate.Text)
		End If
		
		' Index 0 is "every" and indexes 1 to 5 are the first to fifth week. SaveScheduleCtls
		' writes them in that order to Every, First, Second, Third, Fourth and Fifth.
		If chkEvery.Checked = True Then
			arrFreqOpt(0) = True
		Else
			arrFreqOpt(0) = False
		End If
		
		If chkFirst.Checked = True Then
			arrFreqOpt(1) = True
		Else
			arrFreqOpt(1) = False
		End If
		
		If chkSecond.Checked = True Then
			arrFreqOpt(2) = True
		Else
			arrFreqOpt(2) = False
		End If
		
		If chkThird.Checked = True Then
			arrFreqOpt(3) = True
		Else
			arrFreqOpt(3) = False
		End If
		
		If chkFourth.Checked = True Then
			arrFreqOpt(4) = True
		Else
			arrFreqOpt(4) = False
		End If
		
		If chkFifth.Checked = True Then
			arrFreqOpt(5) = True
		Else
			arrFreqOpt(5) = False
		End If
		
		' Days run from Sunday at index 0 to Saturday at index 6, matching the Sun to Sat columns.
		If chkSunday.Checked = True Then
			arrWeekdays(0) = True
		Else
			arrWeekdays(0) = False
		End If
		
		If chkMonday.Checked = True Then
			arrWeekdays(1) = True
		Else
			arrWeekdays(1) = False
		End If
		
		If chkTuesday.Checked = True Then
			arrWeekdays(2) = True
		Else
			arrWeekdays(2) = False
		End If
		
		If chkWednesday.Checked = True Then
			arrWeekdays(3) = True
		Else
			arrWeekdays(3) = False
		End If
		
		If chkThursday.Checked = True Then
			arrWeekdays(4) = True
		Else
			arrWeekdays(4) = False
		End If
		
		If chkFriday.Checked = True Then
			arrWeekdays(5) = True
		Else
			arrWeekdays(5) = False
		End If
		
		If chkSaturday.Checked = True Then
			arrWeekdays(6) = True
		Else
			arrWeekdays(6) = False
		End If
		
		Dim bTaskSch As Boolean
		Dim setShutdown As Integer
		
		' The combo text is reformatted as "Medium Time" and then parsed back with CDate, so text
		' that is not a time raises an error here.
		setStartTime = Format(cmbStartTime1.Text, "Medium Time")
		setTime = CDate(setStartTime)
		setWindow = cmbAttemptWindow.SelectedIndex
		Dim intWindowHours As Integer
		
		' The stored window is 23 minus the selected index, so index 0 stores 23 and index 23
		' stores 0. BackupScheduleText shows a stored 0 as "Unlimited" and 23 as "23 Hour(s)".
		intWindowHours = 23 - setWindow
		
		setSetsOnServer = System.Convert.ToInt32(UpDownSets.Value)
		' StoreMethod is written as 1 for every save.
		setStoreMethod = 1
		
		If chkKLV.Checked = True Then
			setPermanent = 1
		Else
			setPermanent = 0
		End If
		If chkPurgeDeleted.Checked = True Then
			setPurgeDeleted = 1
		Else
			setPurgeDeleted = 0
		End If
		
		If chkPurgeDays.Checked = True Then
			setPurgeByDate = 1
		Else
			setPurgeByDate = 0
		End If
		
		setPurgeDays = System.Convert.ToInt32(UpDownDays.Value)
		
		
		' When chkThresholdValue is checked, the count in NumericUpDown3 is used and the size
		' threshold is forced to "0". BackupScheduleText treats PatchThreshold "0" as selecting
		' count mode.
		If chkThresholdValue.Checked = True Then
			lngbeforeafter = 1
		Else
			lngbeforeafter = 0
		End If
		
		lngPatchNumber = System.Convert.ToInt32(NumericUpDown3.Value)
		
		' If using Differential BUType, set the patch mode.
		If chkDiffMode.Checked = False Then
			lngPatchMode = 0
		Else
			lngPatchMode = 1
		End If

		If lngbeforeafter = 0 Then
			If cmbThresholdSize.Text = "" Then
				strThreshold = "0"
			Else
				' setWindow is reused as a scratch index. Its window value was already copied into
				' intWindowHours, so overwriting it does not change what is saved.
				setWindow = cmbThresholdSize.SelectedIndex
				strThreshold = cmbThresholdSize.Items.Item(setWindow)
			End If
		Else
			strThreshold = "0"
		End If
		' The chosen item's text must be numeric, because CLng raises an error on anything else
		' and the save is abandoned.
		lngPatchThreshold = CLng(strThreshold)
		' patch threshold *********
		
		Dim setRefPath As String
		If txtBitRefPath.Text = "" Then
			setRefPath = "C:\Temp\Rbackup\BitBackup"
		Else
			setRefPath = txtBitRefPath.Text
		End If

		' The quota is stored in MB, and 0 means unlimited. A GB entry is multiplied by 1024, so
		' 1.5 GB is stored as 1536, which BackupScheduleText shows back as "1.50" with unit index
		' 1. If cmbMBGB has neither index selected, fSize stays 0.
		If chkUnlimited.Checked Then
			fSize = 0
		Else
			If cmbMBGB.SelectedIndex = 0 Then   'MB
				fSize = CDbl(txtSessionQuota.Text)
			ElseIf cmbMBGB.SelectedIndex = 1 Then  'GB
				fSize = CDbl(txtSessionQuota.Text) * 1024
			End If
		End If
		
		' Compression indexes 0, 1 and 2 map to levels 1, 6 and 9, the reverse of the mapping in
		' BackupScheduleText. Any other index leaves setCompLevel at 0.
		setWindow = cmbCompression.SelectedIndex
		If setWindow = 0 Then
			setCompLevel = 1
		ElseIf setWindow = 1 Then 
			setCompLevel = 6
		ElseIf setWindow = 2 Then 
			setCompLevel = 9
		End If
		
		' Logoff takes precedence, so if both boxes are checked, code 1 is saved.
		If chkLogoff.Checked = True Then
			setShutdown = 1
		ElseIf chkShutdown.Checked = True Then 
			setShutdown = 2
		Else
			setShutdown = 0
		End If
		
		bTaskSch = chkTskScheduler.Checked

		setEncryptMethod = cmbEncryptMethod.SelectedIndex

		Dim lSelection As Integer = cmbSelection.SelectedIndex()

		glngDisplaySetID = GetSetID()
		' strTaskUser, strTaskPass and strFlags are form-level values that BackupScheduleText
		' fills when a set is loaded, so they are written back as they were loaded unless other
		' form code has changed them.
		SaveScheduleCtls(glngDisplaySetID, intTime, arrFreqOpt, arrWeekdays, datSetDate, setStartTime, setTime, intWindowHours, setSetsOnServer, setStoreMethod, setPermanent, setPurgeByDate, setPurgeDays, fSize, setCompLevel, setEncryptMethod, lngPatchNumber, lngPatchThreshold, lngPatchMode, setShutdown, bTaskSch, strTaskUser, strTaskPass, strFlags, lSelection, setPurgeDeleted)
LocalExit: 
		Exit Sub
LocalErr: 
		MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SaveSchedule()")
		Resume LocalExit
		Resume
	End Sub
	
	''' <summary>
	''' Opens backup.mdb in the folder held in setdbpath and loads the Schedule row for buSetID. It
	''' updates that row if one exists and adds one otherwise. After Update, it calls
	''' DesignatePermanentBackupSet only if the Permanent value changed. Every ByRef parameter is
	''' only read here, never assigned. Any runtime error shows a message box and still runs the
	''' close steps at LocalExit.
	''' </summary>
	Public Sub SaveScheduleCtls(ByVal buSetID As Long, ByRef intoptFreq As Integer, ByRef arrchkFreq() As Boolean, ByRef arrchkWeekdays() As Boolean, ByRef setDate As Date, ByRef setTime As Date, ByRef setServerTime As Date, ByRef setWindow As Integer, ByRef setSetsOnServer As Integer, ByRef setStoreMethod As Integer, ByRef setPermanent As Integer, ByRef setPurgeByDate As Integer, ByRef setPurgeDays As Integer, ByRef setSessionQuota As Double, ByRef setCompLevel As Integer, ByRef setEncryptMethod As Integer, ByRef lngPatchNumber As Integer, ByRef lngPatchThreshold As Integer, ByRef lngpatchmode As Integer, ByRef lngShutdown As Integer, ByVal bTaskSch As Boolean, ByVal strUser As String, ByVal strPass As String, ByVal strFlags As String, ByVal intSelection As Integer, ByRef setPurgeDeleted As Integer)
		On Error GoTo LocalErr
		
		Dim bPermanentSet As Boolean
		Dim sTmpString As String
		Dim sDBPath As String
		Dim cnTmp As New ADODB.Connection
		Dim rsTmp As ADODB.Recordset
		
		sDBPath = AppendBS(setdbpath) & "backup.mdb"
		
		
		cnTmp = New ADODB.Connection
		rsTmp = New ADODB.Recordset
		cnTmp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBPath
		' Read-write mode is required because the recordset below is edited and updated.
		cnTmp.Mode = ADODB.ConnectModeEnum.adModeReadWrite
		cnTmp.Open()
		
		' A dynamic cursor with optimistic locking gives an updatable recordset, where the row is
		' locked only during Update.
		rsTmp.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
		rsTmp.LockType = ADODB.LockTypeEnum.adLockOptimistic
		'open the table
		rsTmp.Open("Select * From Schedule Where SetNameID = " & buSetID, cnTmp, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
		
		' If no row matches, sTmpString stays empty. ADO can report RecordCount as -1 for a
		' dynamic cursor, so a non-empty StartTime is the second test for an existing row.
		If Not rsTmp.EOF Then
			sTmpString = CStr(rsTmp.Fields("StartTime").Value)
		End If
		
		Dim lngRecCount As Integer = rsTmp.RecordCount
		
		' This is the update branch. The matched row is already the current record, so the fields
		' are edited in place.
		If lngRecCount > 0 Or sTmpString <> "" Then
			With rsTmp
				.Fields("Frequency").Value = intoptFreq
				.Fields("Every").Value = arrchkFreq(0)
				.Fields("First").Value = arrchkFreq(1)
				.Fields("Second").Value = arrchkFreq(2)
				.Fields("Third").Value = arrchkFreq(3)
				.Fields("Fourth").Value = arrchkFreq(4)
				.Fields("Fifth").Value = arrchkFreq(5)
				
				.Fields("Sun").Value = arrchkWeekdays(0)
				.Fields("Mon").Value = arrchkWeekdays(1)
				.Fields("Tue").Value = arrchkWeekdays(2)
				.Fields("Wed").Value = arrchkWeekdays(3)
				.Fields("Thu").Value = arrchkWeekdays(4)
				.Fields("Fri").Value = arrchkWeekdays(5)
				.Fields("Sat").Value = arrchkWeekdays(6)
				
				.Fields("SetDate").Value = setDate
				' StartTime, ServerTime and Window are assigned only when they differ from the
				' stored value. The other fields are always written.
				If .Fields("StartTime").Value <> setTime Then .Fields("StartTime").Value = setTime
				If .Fields("ServerTime").Value <> setServerTime Then .Fields("ServerTime").Value = setServerTime
				If .Fields("Window").Value <> setWindow Then .Fields("Window").Value = setWindow
				.Fields("SetsOnServer").Value = setSetsOnServer
				.Fields("StoreMethod").Value = setStoreMethod
				' bPermanentSet records an actual change, so the audit rows are re-flagged only
				' when the Permanent value changes.
				If .Fields("Permanent").Value <> setPermanent Then
					bPermanentSet = True
					.Fields("Permanent").Value = setPermanent
				End If
				.Fields("PurgeDeleted").Value = setPurgeDeleted
				.Fields("PurgeDays").Value = setPurgeDays
				.Fields("SizeLimit").Value = setSessionQuota
				.Fields("CompLevel").Value = setCompLevel
				.Fields("EncryptMethod").Value = setEncryptMethod
				.Fields("PatchNumber").Value = lngPatchNumber
				.Fields("PatchThreshold").Value = lngPatchThreshold
				.Fields("PatchMode").Value = lngpatchmode
				.Fields("Shutdown").Value = lngShutdown
				.Fields("UseTaskScheduler").Value = bTaskSch
				.Fields("WindowsUserName").Value = strUser
				.Fields("WindowsPassword").Value = strPass
				' An empty strFlags keeps whatever SchedulerFlags value the row already has.
				If strFlags <> "" Then .Fields("SchedulerFlags").Value = strFlags
				.Fields("FileSelection").Value = intSelection
				.Update()
			End With 
		Else
			With rsTmp
				' This is the insert branch. AddNew creates the record, and SetNameID is set only
				' here, linking the new row to the set.
				.AddNew()
				.Fields("SetNameID").Value = buSetID
				.Fields("Frequency").Value = intoptFreq
				.Fields("Every").Value = arrchkFreq(0)
				.Fields("First").Value = arrchkFreq(1)
				.Fields("Second").Value = arrchkFreq(2)
				.Fields("Third").Value = arrchkFreq(3)
				.Fields("Fourth").Value = arrchkFreq(4)
				.Fields("Fifth").Value = arrchkFreq(5)
				
				.Fields("Sun").Value = arrchkWeekdays(0)
				.Fields("Mon").Value = arrchkWeekdays(1)
				.Fields("Tue").Value = arrchkWeekdays(2)
				.Fields("Wed").Value = arrchkWeekdays(3)
				.Fields("Thu").Value = arrchkWeekdays(4)
				.Fields("Fri").Value = arrchkWeekdays(5)
				.Fields("Sat").Value = arrchkWeekdays(6)
				
				.Fields("SetDate").Value = setDate
				.Fields("StartTime").Value = setTime
				.Fields("ServerTime").Value = setServerTime
				.Fields("Window").Value = setWindow
				.Fields("StoreMethod").Value = setStoreMethod
				.Fields("SetsOnServer").Value = setSetsOnServer
				' The IsDBNull test makes a null Permanent on the new record count as a change, so
				' the flag is written and the audit rows are flagged too.
				If IsDBNull(.Fields("Permanent").Value) OrElse .Fields("Permanent").Value <> setPermanent Then
					bPermanentSet = True
					.Fields("Permanent").Value = setPermanent
				End If
				.Fields("PurgeDeleted").Value = setPurgeDeleted
				.Fields("PurgeDays").Value = setPurgeDays
				.Fields("SizeLimit").Value = setSessionQuota
				.Fields("CompLevel").Value = setCompLevel
				.Fields("EncryptMethod").Value = setEncryptMethod
				.Fields("PatchNumber").Value = lngPatchNumber
				.Fields("PatchThreshold").Value = lngPatchThreshold
				.Fields("PatchMode").Value = lngpatchmode
				.Fields("Shutdown").Value = lngShutdown
				.Fields("UseTaskScheduler").Value = bTaskSch
				.Fields("WindowsUserName").Value = strUser
				.Fields("WindowsPassword").Value = strPass
				If strFlags <> "" Then .Fields("SchedulerFlags").Value = strFlags
				.Fields("FileSelection").Value = intSelection
				.Update()
			End With 
		End If
		' This runs only after the schedule row is updated. The expression setPermanent = 1 turns
		' the 0/1 code into the Boolean that the audit rows receive.
		If bPermanentSet Then
			DesignatePermanentBackupSet(buSetID, setPermanent = 1)
		End If
		
LocalExit: 
		' Errors are ignored during cleanup, so closing a recordset or connection that never
		' opened does not raise a second error.
		On Error Resume Next
		rsTmp.Close()
		rsTmp = Nothing
		
		cnTmp.Close()
		cnTmp = Nothing
		Exit Sub
LocalErr: 
		MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SaveScheduleCtls()")
		Resume LocalExit
	End Sub
	
	''' <summary>
	''' Writes the AutoOn state to the AutoSelect field of the SetNames row whose ID is setID. If no
	''' row matches, the field access at EOF raises an error, which shows a message box.
	''' </summary>
	Public Sub SaveAutoSelect(ByVal setID As Integer)
		On Error GoTo LocalErr
		
		Dim sDBPath As String
		Dim cnTmp As New ADODB.Connection
		Dim rsTmp As ADODB.Recordset
		
		sDBPath = AppendBS(setdbpath) & "backup.mdb"
		
		
		cnTmp = New ADODB.Connection
		rsTmp = New ADODB.Recordset
		cnTmp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBPath
		cnTmp.Mode = ADODB.ConnectModeEnum.adModeReadWrite
		cnTmp.Open()
		
		rsTmp.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
		rsTmp.LockType = ADODB.LockTypeEnum.adLockOptimistic
		
		'open the table
		rsTmp.Open("Select * From SetNames Where ID = " & setID, cnTmp)
		
		If AutoOn.Checked = True Then
			rsTmp.Fields("AutoSelect").Value = True
		Else
			rsTmp.Fields("AutoSelect").Value = False
		End If
		rsTmp.Update()
LocalExit: 
		On Error Resume Next
		rsTmp.Close()
		rsTmp = Nothing
		
		cnTmp.Close()
		cnTmp = Nothing
		Exit Sub
LocalErr: 
		MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SaveAutoselect()")
		Resume LocalExit
	End Sub
	
	''' <summary>
	''' Loads the BackupAudit rows for the set, oldest DateStamp first. The first row gets
	''' bSetPermanent and every later row gets False. For example, with three rows and bSetPermanent
	''' True, the oldest becomes True and the other two become False. With no rows, nothing changes.
	''' </summary>
	Private Sub DesignatePermanentBackupSet(ByRef lngSetID As Long, ByVal bSetPermanent As Boolean)
		
		Dim bFirstPermanentBackupFound As Boolean
		Dim sTmpDBPath As String
		Dim sSQLStmt As String
		Dim cnSet As ADODB.Connection
		Dim rsSet As ADODB.Recordset
		
		sTmpDBPath = AppendBS(setdbpath) & "backup.mdb"
		On Error GoTo LocalErr
		sSQLStmt = "SELECT BackupAudit.SetNameID, BackupAudit.DateStamp, BackupAudit.Status, BackupAudit.Permanent From BackupAudit Where(((BackupAudit.SetNameID) = " & lngSetID & ")) ORDER BY BackupAudit.DateStamp;"
		cnSet = New ADODB.Connection
		rsSet = New ADODB.Recordset
		cnSet.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & sTmpDBPath
		cnSet.Mode = ADODB.ConnectModeEnum.adModeReadWrite
		cnSet.Open()
		
		rsSet.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
		rsSet.LockType = ADODB.LockTypeEnum.adLockOptimistic
		
		rsSet.Open(sSQLStmt, cnSet)
		
		Do While Not rsSet.EOF
			If Not bFirstPermanentBackupFound Then
				rsSet.Fields("Permanent").Value = bSetPermanent
				rsSet.Update()
				bFirstPermanentBackupFound = True
			Else
				rsSet.Fields("Permanent").Value = False
				rsSet.Update()
			End If
			rsSet.MoveNext()
		Loop 
LocalExit: 
		'Close the connection to the backup set database.
		On Error Resume Next
		rsSet.Close()
		
		rsSet = Nothing
		cnSet.Close()
		cnSet = Nothing
		Exit Sub
LocalErr: 
		MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.DesignatePermanentBackupSet")
		Resume LocalExit
		
	End Sub
	
	''' <summary>
	''' The confirmation appears only when the user clears the box, not while a set is loading.
	''' Answering No sets Checked back to True, which re-enters this handler, but the prompt is
	''' skipped because the box is checked again.
	''' </summary>
	Private Sub chkKLV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKLV.CheckedChanged
		
		If bLoading = False And LoadingSet = False Then
			
			If (chkKLV.Checked = False) Then
				If MsgBox("If you turn off the Permanent flag, the last version set of files may be purged at the next backup." & vbCrLf & vbCrLf & "Are you sure you wish to turn off the Keep Last Version Online feature?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Keep Latest Version") = MsgBoxResult.No Then
					chkKLV.Checked = True
				End If
			End If
			
			btnDefault1.Enabled = True
		End If
		btnApply.Enabled = True
	End Sub
	
	''' <summary>
	''' Day-based and count-based purging are kept exclusive. Checking this box clears chkPurgeSets,
	''' whose handler re-enables this box and UpDownDays before this handler disables and zeroes
	''' UpDownSets. Clearing this box checks chkPurgeSets, whose handler disables this box and sets
	''' UpDownDays to 0.
	''' </summary>
	Private Sub chkPurgeDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurgeDays.CheckedChanged
		If bLoading = False And LoadingSet = False Then
			If (chkPurgeDays.Checked = True) Then
				chkPurgeSets.Checked = False
				chkPurgeSets.Enabled = False
				UpDownSets.Enabled = False
				UpDownSets.Value = CType("0", Decimal)
			Else
				chkPurgeSets.Enabled = True
				chkPurgeSets.Checked = True
				UpDownSets.Enabled = True
			End If
			btnDefault1.Enabled = True
		End If
		btnApply.Enabled = True
	End Sub
	
	''' <summary>
	''' This mirrors chkPurgeDays_CheckedChanged, so clearing one purge mode always checks the
	''' other, and the inactive counter is disabled and set to 0.
	''' </summary>
	Private Sub chkPurgeSets_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurgeSets.CheckedChanged
		If bLoading = False And LoadingSet = False Then
			If (chkPurgeSets.Checked = True) Then
				chkPurgeDays.Checked = False
				chkPurgeDays.Enabled = False
				UpDownDays.Enabled = False
				UpDownDays.Value = CType("0", Decimal)
			Else
				chkPurgeDays.Enabled = True
				chkPurgeDays.Checked = True
				UpDownDays.Enabled = True
			End If
			btnDefault1.Enabled = True
		End If
		btnApply.Enabled = True
	End Sub
	
	''' <summary>
	''' Asks for a set name and asks again while CheckBSName reports it is already taken. A
	''' cancelled InputBox returns "", so the loop ends unless a set named "" exists.
	''' </summary>
	Private Sub btnNewSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewSet.Click
		On Error GoTo LocalErr
		Dim tmpSetName As String
		Dim lngRetVal As Long
		Dim iRetVal As Integer

		tmpSetName = InputBox("Please, enter a set name:", "New Set")

		Do While CheckBSName(tmpSetName)
			tmpSetName = InputBox("That set name is used already! Please, enter a new set name:", "New Set")
		Loop

		' InStr returns the position of "(" and 0 when it is absent, so any position counts as
		' True. The name is then cleared and the sub exits without creating a set.
		If InStr(tmpSetName, "(") Then
			MsgBox("Illegal Character '(' in Set Name")
			tmpSetName = ""
		End If
		If tmpSetName = "" Then
			Exit Sub
		Else
			' The displayed set's ID is captured before the new set is created, so CopySets copies
			' from it into the new ID. The backup type comes from the radio buttons.
			glngDisplaySetID = GetSetID()
			lngRetVal = NewSetNameID(tmpSetName)
			CopySets(lngRetVal, glngDisplaySetID, GetBUType())
			cmbBackupSet.Items.Clear()
			RefreshCombo()
			iRetVal = cmbBackupSet.Items.Count
			' The last entry of the refreshed combo is selected, so the new set is shown if
			' RefreshCombo lists it last. An empty combo gives index -1.
			cmbBackupSet.SelectedIndex = iRetVal - 1
			LoadBackupSets(GetSetID(), False)
			LoadWildcards(GetSetID())
			btnApply.Enabled = True
		End If
LocalExit:
		Exit Sub
LocalErr:
		MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.NewSet")
		Resume LocalExit
		Resume
	End Sub
	
	''' <summary>
	''' Reads BUType for lBSID through DAO and returns 0 unless exactly one row is reported. The
	''' result is assigned at LocalExit, so after an error the value read so far, or 0, is returned.
	''' </summary>
	Public Function GetBUType(ByVal lBSID As Long) As Integer
		'New procedure which passes in the setnameID.
		On Error GoTo LocalErr
		
		Dim iTmp As Integer
		Dim dbTmp As DAO.Database
		Dim sDBPath As String
		Dim dbEng As New DAO.DBEngine
		Dim rsBS As DAO.Recordset
		Dim sSQL As String
		
		'Retrieve the BUType of the backup set
		sDBPath = AppendBS(setdbpath) & "backup.mdb"
		dbTmp = dbEng.OpenDatabase(sDBPath)

		sSQL = "Select BUType from Setnames Where ID = " & lBSID
		rsBS = dbTmp.OpenRecordset(sSQL)

		If rsBS.RecordCount = 1 Then
			iTmp = rsBS.Fields("BUType").Value
		Else
			iTmp = 0
		End If
LocalExit:
		On Error Resume Next
		rsBS.Close()
		rsBS = Nothing
		
		dbTmp.Close()
		dbTmp = Nothing
		
		GetBUType = iTmp
		Exit Function
LocalErr: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.GetBUType")
		Resume LocalExit
	End Function
	
	''' <summary>
	''' Returns the backup type from the form's radio buttons: 1 incremental, 2 differential, 3
	''' full, 4 BitBackup, and 0 when none is checked. These match the BUType codes that
	''' BackupScheduleText reads.
	''' </summary>
	Private Function GetBUType() As Integer
		
		On Error GoTo LocalErr
		
		Dim tmpint As Integer
		If rbIncre.Checked = True Then
			tmpint = 1
		ElseIf rbdiff.Checked = True Then 
			tmpint = 2
		ElseIf rbFull.Checked = True Then 
			tmpint = 3
		ElseIf rbBit.Checked = True Then 
			tmpint = 4
		Else
			tmpint = 0
		End If
LocalExit: 
		GetBUType = tmpint
		Exit Function
LocalErr: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.GetBUType()")
		
	End Function
	
	''' <summary>
	''' Reads every SetNames row and returns True if any Name equals sName exactly. Under the
	''' default binary text comparison, case matters. If an error occurs, the result read so far is
	''' returned after cleanup.
	''' </summary>
	Public Function CheckBSName(ByVal sName As String) As Boolean
		On Error GoTo LocalErr
		
		Dim bResult As Boolean
		Dim cnSets As New ADODB.Connection
		Dim sSQL, sDBPath As String
		Dim rsSets As ADODB.Recordset
		
		sDBPath = AppendBS(setdbpath) & "backup.mdb"
		
		bResult = False
		cnSets = New ADODB.Connection
		rsSets = New ADODB.Recordset
		
		'open the database file
		cnSets.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBPath
		cnSets.Open()
		
		sSQL = "SELECT * FROM Setnames ORDER BY SetNames.ID"
		
		rsSets = cnSets.Execute(sSQL)
		
		' The loop continues after a match, so every row is read, but the result is the same as
		' stopping at the first match.
		Do While Not rsSets.EOF
			If rsSets.Fields("Name").Value = sName Then
				bResult = True
			End If
			rsSets.MoveNext()
		Loop 
		
LocalExit: 
		On Error Resume Next
		rsSets.Close()
		rsSets = Nothing
		
		cnSets.Close()
		cnSets = Nothing
		CheckBSName = bResult
		Exit Function
LocalErr: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.CheckBSName")
		Resume LocalExit
	End Function
End Class
