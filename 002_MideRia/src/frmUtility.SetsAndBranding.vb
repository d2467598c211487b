' Keeps backup-set records in the Jet database backup.mdb, in the folder held in setdbpath, and
' the branding files kept beside it. GetSetID turns the combo box selection into a SetNames ID,
' and the other set routines build on that ID. NewSetNameID adds a SetNames row, CopySets fills
' the new set from an existing one, and DeleteBackupSet removes a set with its dependent rows
' after asking the user. The branding handlers let the user pick replacement splash, about and
' icon files. A picked file is accepted only under its fixed file name (icons must also pass
' CheckIcon) and is then copied over the file in setdbpath. Most handlers end by enabling
' btnApply, and the file pickers use the shared pchange flag around each pick.
Option Strict Off
Option Explicit On
Imports ADODB
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports XceedZipLib

Partial Public Class frmUtility
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Finds the ID of the SetNames row whose Name equals the selected combo item by scanning every
	''' row in ID order. The loop does not stop at a match, so if two rows share a name the higher
	''' ID wins. With no match the result stays unset, and any error, such as no selection making
	''' Items(-1) throw, is passed to StdError.
	''' </summary>
	Public Function GetSetID() As String
		On Error GoTo ErrorHandler
		Dim intSelIndex As Integer
		Dim cnBackup As New ADODB.Connection
		Dim rsSetNames As ADODB.Recordset
		Dim curcbsel As String
		Dim strPathWithDB As String
		
		strPathWithDB = AppendBS(setdbpath) & "backup.mdb"
		cnBackup = New ADODB.Connection
		rsSetNames = New ADODB.Recordset
		' Uses ADO through the Jet 4.0 OLE DB provider, while the other set routines open the same
		' file through DAO.
		cnBackup.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strPathWithDB
		cnBackup.Open()
		
		rsSetNames = cnBackup.Execute("SELECT * FROM Setnames ORDER BY SetNames.ID")
		
		intSelIndex = cmbBackupSet.SelectedIndex
		curcbsel = cmbBackupSet.Items(intSelIndex)
		
		Do While Not rsSetNames.EOF
			If rsSetNames.Fields("Name").Value = curcbsel Then
				GetSetID = rsSetNames.Fields("ID").Value
			End If
			rsSetNames.MoveNext()
		Loop 
		
' Reached both after success and after an error, so On Error Resume Next keeps the close calls
' from raising on objects that never opened.
ExitHere: 
		On Error Resume Next
		rsSetNames.Close()
		rsSetNames = Nothing
		cnBackup.Close()
		cnBackup = Nothing
		Exit Function
		
ErrorHandler: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.GetSetID")
		Resume ExitHere
		
	End Function
	''' <summary>
	''' Adds a SetNames row through the saved SQL in sInsertNewSet and returns the value in the
	''' first column of the first row of sSelectNewSetID, not lngID itself. On any error StdError
	''' reports it and the result is 0.
	''' </summary>
	Public Function NewSetNameID(Optional ByVal sName As String = "(Untitled)") As Long
		
		Dim strPathWithDB As String
		Dim dbCreate As DAO.Database
		Dim WB As DAO.DBEngine
		Dim qdQueryDef As DAO.QueryDef
		Dim rsRecSet As DAO.Recordset
		On Error GoTo ErrorHandler
		Dim lngID As Integer
		
		strPathWithDB = AppendBS(setdbpath) & "backup.mdb"
		WB = New DAO.DBEngine
		dbCreate = WB.OpenDatabase(strPathWithDB)
		
		rsRecSet = dbCreate.OpenRecordset("Select max(ID)As [mxid] FROM SetNames")
		rsRecSet.MoveFirst()
		' The new ID is one above the current maximum, e.g. a highest ID of 7 gives 8; an empty
		' table, whose maximum is Null, gives 1.
		lngID = IIf(IsDBNull(rsRecSet.Fields("mxid").Value), 0, rsRecSet.Fields("mxid").Value) + 1
		rsRecSet.Close()
		
		' A QueryDef created with an empty name is temporary in DAO and is not saved to the
		' database.
		qdQueryDef = dbCreate.CreateQueryDef("", sInsertNewSet)
		qdQueryDef.Parameters("newName").Value = sName
		qdQueryDef.Parameters("newID").Value = lngID
		qdQueryDef.Execute()
		qdQueryDef.Close()
		
		rsRecSet = dbCreate.OpenRecordset(sSelectNewSetID)
		rsRecSet.MoveFirst()
		NewSetNameID = rsRecSet.Fields(0).Value
		
		
ExitHere: 
		On Error Resume Next
		rsRecSet.Close()
		rsRecSet = Nothing
		qdQueryDef = Nothing
		dbCreate.Close()
		dbCreate = Nothing
		Exit Function
ErrorHandler: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.NewSetNameID()")
		Resume ExitHere
	End Function
	
	''' <summary>
	''' Gives set newID its contents, type and schedule from set oldID. A zero oldID means the set
	''' selected in the combo box, and a zero intSetType means type 1. Returns True once every step
	''' has run, and False if an error reaches the handler.
	''' </summary>
	Public Function CopySets(ByVal newID As Integer, Optional ByVal oldID As Integer = 0, Optional ByVal intSetType As Integer = 0) As Boolean
		Dim strPathWithDB As String
		Dim dbCreate As DAO.Database
		Dim WB As DAO.DBEngine
		Dim qdQueryDef As DAO.QueryDef
		Dim rsOld As DAO.Recordset
		Dim rsNew As DAO.Recordset
		
		Dim sSchRet As String
		Dim Idx As Integer
		
		
		strPathWithDB = AppendBS(setdbpath) & "backup.mdb"
		On Error GoTo ErrorHandler
		WB = New DAO.DBEngine
		dbCreate = WB.OpenDatabase(strPathWithDB)
		
		If intSetType = 0 Then
			intSetType = 1
		End If
		If oldID = 0 Then
			oldID = CInt(GetSetID())
		End If
		
		qdQueryDef = dbCreate.CreateQueryDef("", sCopySets)
		qdQueryDef.Parameters("newID").Value = newID
		qdQueryDef.Parameters("oldID").Value = oldID
		qdQueryDef.Execute()
		qdQueryDef.Close()
		qdQueryDef = Nothing
		qdQueryDef = Nothing
		qdQueryDef = dbCreate.CreateQueryDef("", sSetBUType)
		qdQueryDef.Parameters("SetNameID").Value = newID
		qdQueryDef.Parameters("SetType").Value = intSetType
		qdQueryDef.Execute()
		qdQueryDef.Close()
		qdQueryDef = Nothing
		qdQueryDef = Nothing
		
		
		' sAddSchedule must run before rsNew is opened below; otherwise newID would have no
		' schedule row to copy into and the copy would be skipped.
		qdQueryDef = dbCreate.CreateQueryDef("", sAddSchedule)
		qdQueryDef.Parameters("SNameID").Value = newID
		qdQueryDef.Execute()
		qdQueryDef.Close()
		qdQueryDef = Nothing
		
		
		' Both recordsets use this same column list, so field indexes line up between old and new;
		' adding or reordering columns shifts the loop below.
		sSchRet = "SELECT Schedule.SetNameID, Schedule.Frequency, Schedule.StartTime, Schedule.ServerTime, Schedule.Window, Schedule.StoreMethod, Schedule.Permanent, Schedule.PurgeDays, Schedule.SizeLimit, Schedule.SetsOnServer, Schedule.CompLevel, Schedule.EncryptMethod, Schedule.Every, Schedule.First, Schedule.Second, Schedule.Third, Schedule.Fourth, Schedule.Sun, Schedule.Fifth, Schedule.Mon, Schedule.Tue, Schedule.Wed, Schedule.Thu, Schedule.Fri, Schedule.Sat, Schedule.PatchNumber, Schedule.PatchThreshold, Schedule.PatchMode, Schedule.Shutdown, SetNames.AutoSelect FROM Schedule INNER JOIN SetNames ON Schedule.SetNameID = SetNames.ID "
		rsOld = dbCreate.OpenRecordset(sSchRet & "WHERE (((Schedule.SetNameID)=" & oldID & "));")
		rsNew = dbCreate.OpenRecordset(sSchRet & "WHERE (((Schedule.SetNameID)=" & newID & "));")
		
		
		' If either set has no schedule row nothing is copied, yet the function still returns
		' True.
		If Not rsOld.EOF And Not rsNew.EOF Then
			rsNew.Edit()
			' Index 0 is Schedule.SetNameID and is skipped so the copied schedule stays attached
			' to newID; every later column, including the joined SetNames.AutoSelect, takes the old
			' set's value (BUType is not among them: it keeps intSetType). Only the first schedule
			' row of each set is touched.
			For Idx = 1 To rsOld.Fields.Count - 1
				rsNew.Fields(Idx).Value = rsOld.Fields(Idx).Value
			Next Idx
			rsNew.Update()
		End If
		CopySets = True
ExitHere: 
		On Error Resume Next
		qdQueryDef = Nothing
		rsNew.Close()
		rsOld.Close()
		rsNew = Nothing
		rsOld = Nothing
		dbCreate.Close()
		dbCreate = Nothing
		Exit Function
ErrorHandler: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.CopySets")
		Resume ExitHere
	End Function
	''' <summary>
	''' After a successful delete the combo box is rebuilt, its last item is selected, and that
	''' set's details and wildcards are reloaded. Apply is enabled even when the delete was refused
	''' or cancelled.
	''' </summary>
	Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click
		Dim iAns As Integer
		
		If DeleteBackupSet() Then
			cmbBackupSet.Items.Clear()
			RefreshCombo()
			iAns = cmbBackupSet.Items.Count
			cmbBackupSet.SelectedIndex = iAns - 1
			LoadBackupSets(GetSetID(), False)
			LoadWildcards(GetSetID())
		End If
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' lngSetID first holds a combo box index, where 0 means the current selection. It is then
	''' swapped for the SetNames ID of the row with that item's name. Returns True only after every
	''' delete statement has run.
	''' </summary>
	Function DeleteBackupSet(Optional ByVal lngSetID As Integer = 0) As Boolean
		
		Dim strPathWithDB As String
		Dim dbCreate As DAO.Database
		Dim WB As DAO.DBEngine
		Dim qdQueryDef As DAO.QueryDef
		Dim rsRecSet As DAO.Recordset
		On Error GoTo ErrorHandler
		Dim strSetName As String
		Dim cntCatalogEntries, cntBackupSetEnts As Double
		Dim strMSGBoxQuestion As String
		Dim strSql As String
		Dim bTaskDelete As Boolean
		
		strPathWithDB = AppendBS(setdbpath) & "backup.mdb"
		WB = New DAO.DBEngine
		dbCreate = WB.OpenDatabase(strPathWithDB)
		
		If lngSetID = 0 Then
			lngSetID = cmbBackupSet.SelectedIndex
		End If
		strSetName = cmbBackupSet.Items(lngSetID)
		
		rsRecSet = dbCreate.OpenRecordset("SELECT SetNames.* FROM SetNames")
		While Not rsRecSet.EOF
			If rsRecSet.Fields("Name").Value = strSetName Then
				lngSetID = rsRecSet.Fields("ID").Value
			End If
			rsRecSet.MoveNext()
		End While
		' DAO's RecordCount counts only rows already visited, so moving to the last row makes it
		' the full table count. Fewer than 2 sets means this is the last one, and deleting it is
		' refused.
		rsRecSet.MoveLast(0)
		If rsRecSet.RecordCount < 2 Then
			strMSGBoxQuestion = "You cannot delete the last Backup Set. Please add a new set before deleting this one"
			MsgBox(strMSGBoxQuestion, MsgBoxStyle.Exclamation, "Delete Set")
			DeleteBackupSet = False
			GoTo ExitHere
		End If
		
		'get catalog info
		
		rsRecSet = dbCreate.OpenRecordset("SELECT Count(Catalog.ID) AS CountOfID From [Catalog] WHERE (((Catalog.SetNameID)=" & lngSetID & "));")
		If Not rsRecSet.EOF Then
			cntCatalogEntries = rsRecSet.Fields("CountOfID").Value
		Else
			cntCatalogEntries = 0
		End If
		
		'get backup history
		rsRecSet = dbCreate.OpenRecordset("SELECT Count(BackupSet.ID) AS CountOfID From [BackupSet] WHERE (((BackupSet.SetNameID)=" & lngSetID & "));")
		If Not rsRecSet.EOF Then
			cntBackupSetEnts = rsRecSet.Fields("CountOfID").Value
		Else
			cntBackupSetEnts = 0
		End If
		
		
		If cntCatalogEntries > 0 Then
			strMSGBoxQuestion = "Backup Set '" & strSetName & "' contains entries indicating that files remain on the Server." & vbCrLf & "Deleting the set will remove these catalog entries." & vbCrLf & vbCrLf & "Are you sure you wish to Delete this Backup Set?"
			bTaskDelete = ((MsgBox(strMSGBoxQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Delete Backup Set?")) = MsgBoxResult.Yes)
		ElseIf cntBackupSetEnts > 0 Then
			strMSGBoxQuestion = "Backup Set '" & strSetName & "' has files defined for exclusion or inclusion, but nothing has been backed up, you can safely delete this backup set. Do you wish to do so?"
			bTaskDelete = ((MsgBox(strMSGBoxQuestion, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Remote Backup Delete Set")) = MsgBoxResult.Yes)
		Else
			bTaskDelete = True
		End If
		
		If Not bTaskDelete Then
			DeleteBackupSet = False
		Else
			' Rows in BackupSet, Catalog, BackupAuditLog, BackupAudit and Schedule that carry this
			' SetNameID are removed before the SetNames row itself, so no remaining row refers to
			' the deleted ID.
			strSql = "DELETE BackupSet.* from BackupSet WHERE SetNameID = " & lngSetID
			qdQueryDef = dbCreate.CreateQueryDef("", strSql)
			qdQueryDef.Execute()
			strSql = "DELETE Catalog.* from Catalog WHERE SetNameID = " & lngSetID
			qdQueryDef = dbCreate.CreateQueryDef("", strSql)
			qdQueryDef.Execute()
			
			strSql = "DELETE BackupAuditLog.* from BackupAuditLog WHERE SetNameID = " & lngSetID
			qdQueryDef = dbCreate.CreateQueryDef("", strSql)
			qdQueryDef.Execute()
			
			strSql = "DELETE BackupAudit.* from BackupAudit WHERE SetNameID = " & lngSetID
			qdQueryDef = dbCreate.CreateQueryDef("", strSql)
			qdQueryDef.Execute()
			
			strSql = "DELETE * FROM Schedule WHERE SetNameID =" & lngSetID
			qdQueryDef = dbCreate.CreateQueryDef("", strSql)
			qdQueryDef.Execute()
			
			qdQueryDef = dbCreate.CreateQueryDef("", sDeleteSetName)
			qdQueryDef.Parameters("SetNameID").Value = lngSetID
			qdQueryDef.Execute()
			DeleteBackupSet = True
		End If
		
		
ExitHere: 
		On Error Resume Next
		qdQueryDef.Close()
		qdQueryDef = Nothing
		rsRecSet.Close()
		rsRecSet = Nothing
		dbCreate.Close()
		dbCreate = Nothing
		Exit Function
		
ErrorHandler: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.DeleteBackupSet")
		Resume ExitHere
		
	End Function
	''' <summary>
	''' Checking Unlimited clears and locks the quota box and unit list. Unchecking unlocks them
	''' with a quota of "0" and the first unit selected.
	''' </summary>
	Private Sub chkUnlimited_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUnlimited.CheckedChanged
		If chkUnlimited.CheckState = System.Windows.Forms.CheckState.Checked Then
			txtSessionQuota.Text = ""
			txtSessionQuota.Enabled = False
			cmbMBGB.Enabled = False
		Else
			txtSessionQuota.Enabled = True
			txtSessionQuota.Text = "0"
			cmbMBGB.Enabled = True
			cmbMBGB.SelectedIndex = 0
		End If
		btnDefault2.Enabled = True
	End Sub
	''' <summary>
	''' Points the module-level branding paths at their fixed file names in setdbpath. A text box is
	''' filled only when its file exists, so a missing file leaves that box as it was.
	''' </summary>
	Private Sub LoadGraphics()
		On Error GoTo ErrorHandler
		
		Dim strRCap As String
		Dim strPrintCap As String
		Dim strFileName As String
		
		
		strsplash = AppendBS(setdbpath) & "rbsplash.bmp"
		strabout = AppendBS(setdbpath) & "rbabout.bmp"
		strrbicon = AppendBS(setdbpath) & "rbicon.ico"
		strrbicon1 = AppendBS(setdbpath) & "rbicon1.ico"
		strrbicon3 = AppendBS(setdbpath) & "rbicon3.ico"
		strrbicon4 = AppendBS(setdbpath) & "rbicon4.ico"
		licensefile = AppendBS(setdbpath) & "userlicense.txt"
		If Dir(strsplash) <> "" Then
			txtSplash.Text = strsplash
		End If
		If Dir(strabout) <> "" Then
			txtAbout.Text = strabout
		End If
		If Dir(strrbicon) <> "" Then
			txtrbicon.Text = strrbicon
		End If
		If Dir(strrbicon1) <> "" Then
			txtrbicon1.Text = strrbicon1
		End If
		If Dir(strrbicon3) <> "" Then
			txtrbicon3.Text = strrbicon3
		End If
		If Dir(strrbicon4) <> "" Then
			txtrbicon4.Text = strrbicon4
		End If
		Dim prcappath As String = AppendBS(setdbpath) & "rcap.ini"
		Dim pcappath As String = AppendBS(setdbpath) & "printcap.ini"
		
		' An empty rcap.ini is skipped because Input would hit end of file. Otherwise Input reads
		' only the first comma- or line-delimited value.
		If Dir(prcappath) <> "" Then
			If FileLen(prcappath) = 0 Then
			Else
				FileOpen(1, prcappath, OpenMode.Input)
				Input(1, strRCap)
				txtrcap.Text = strRCap
				FileClose(1)
			End If
		End If
		
		' Every value in printcap.ini is read and each gets a leading space, so values a and b
		' become " a b".
		If Dir(pcappath) <> "" Then
			If FileLen(pcappath) = 0 Then
			Else
				FileOpen(2, pcappath, OpenMode.Input)
				
				Do While Not EOF(2)
					Input(2, strFileName)
					strPrintCap = strPrintCap & " " & strFileName
				Loop 
				txtprintcap.Text = strPrintCap
				FileClose(2)
			End If
		End If
		' A non-empty userlicense.txt turns license inclusion on and enables editing. An empty or
		' absent file turns it off.
		If Dir(licensefile) <> "" Then
			If FileLen(licensefile) <> 0 Then
				chkLicenseYes.Checked = True
				IncludeLicense = True
				chkLicenseNo.Checked = False
				EditNotepad.Enabled = True
			Else
				chkLicenseYes.Checked = False
				chkLicenseNo.Checked = True
				EditNotepad.Enabled = False
				IncludeLicense = False
			End If
		Else
			chkLicenseYes.Checked = False
			chkLicenseNo.Checked = True
			EditNotepad.Enabled = False
			IncludeLicense = False
		End If
		
ExitHere: 
		Exit Sub
ErrorHandler: 
		StdError(Err.Number, Err.Description, Err.Source, "MideRia.LoadBackupsets()")
		Resume ExitHere
		Resume 
	End Sub
	Private Sub btnSplashPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSplashPreview.Click
		' Dir returns an empty string for a path that does not exist, so only an existing file is
		' opened. Backslashes become slashes and the path is quoted.
		If Dir(txtSplash.Text) <> "" Then
			System.Diagnostics.Process.Start("xdg-open", """" & Replace(txtSplash.Text, "\", "/") & """") ' Mono 6.8 opens no document itself; other programs need a Linux path
		End If
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' An empty or unchanged pick falls back to strsplash. Unlike the about and icon handlers, this
	''' one then continues rather than exiting, so Apply is still enabled and pchange stays True.
	''' </summary>
	Private Sub btnSplashChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSplashChange.Click
		
		pchange = True
		OpenFileDialog1.ShowDialog()
		If OpenFileDialog1.FileName <> "" And OpenFileDialog1.FileName <> strsplash Then
			txtSplash.Text = OpenFileDialog1.FileName
		Else
			txtSplash.Text = strsplash
		End If
		' The comparison ignores case, so RBSPLASH.BMP from any folder is accepted and copied over
		' strsplash, overwriting it.
		If LCase(FileNameOnly(txtSplash.Text)) = "rbsplash.bmp" Then
			If txtSplash.Text <> strsplash Then
				File.Copy(txtSplash.Text, strsplash, True)
				pchange = False
			End If
		Else
			MsgBox("Filename Mismatch. Make sure the filename for customization files remain the same.", MsgBoxStyle.OkOnly, "Filename Invalid")
			pchange = False
			txtSplash.Text = strsplash
		End If
		btnApply.Enabled = True
	End Sub
	Private Sub btnAboutPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAboutPreview.Click
		If Dir(txtAbout.Text) <> "" Then
			System.Diagnostics.Process.Start("xdg-open", """" & Replace(txtAbout.Text, "\", "/") & """") ' Mono 6.8 opens no document itself; other programs need a Linux path
		End If
	End Sub
	''' <summary>
	''' Unlike the splash handler, an empty or unchanged pick exits at once, leaving pchange True
	''' and Apply untouched.
	''' </summary>
	Private Sub btnAboutChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAboutChange.Click
		
		pchange = True
		OpenFileDialog1.ShowDialog()
		If OpenFileDialog1.FileName <> "" And OpenFileDialog1.FileName <> strabout Then
			txtAbout.Text = OpenFileDialog1.FileName
		Else
			txtAbout.Text = strabout
			Exit Sub
		End If
		
		If LCase(FileNameOnly(txtAbout.Text)) = "rbabout.bmp" Then
			If txtAbout.Text <> strabout Then
				File.Copy(txtAbout.Text, strabout, True)
				pchange = False
			End If
		Else
			MsgBox("Filename Mismatch. Make sure the filename for customization files remain the same.", MsgBoxStyle.OkOnly, "Filename Invalid")
			pchange = False
			txtAbout.Text = strabout
		End If
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' The tooltip shows the current length, for example "12 char(s)" for twelve characters.
	''' </summary>
	Private Sub txtrcap_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtrcap.TextChanged
		Dim strLen As String
		strLen = Len(txtrcap.Text) & " char(s)"
		tip2.SetToolTip(txtrcap, strLen)
		btnApply.Enabled = True
	End Sub
	Private Sub txtprintcap_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtprintcap.TextChanged
		Dim strLen As String
		strLen = Len(txtprintcap.Text) & " char(s)"
		tip2.SetToolTip(txtprintcap, strLen)
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' The picked file must be named rbicon.ico, in any case, and pass CheckIcon as icon 1, which
	''' requires 32x32. VB's And evaluates both sides, so CheckIcon runs and updates the preview
	''' even when the name is wrong. On rejection Ofd.Reset restores the dialog's defaults.
	''' </summary>
	Private Sub btnrbicon_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnrbicon.Click
		
		pchange = True
		Ofd.ShowDialog()
		If Ofd.FileName <> "" And Ofd.FileName <> strrbicon Then
			txtrbicon.Text = Ofd.FileName
		Else
			txtrbicon.Text = strrbicon
			Exit Sub
		End If
		If LCase(FileNameOnly(txtrbicon.Text)) = "rbicon.ico" And CheckIcon(txtrbicon.Text, 1) Then
			File.Copy(txtrbicon.Text, strrbicon, True)
			pchange = False
		Else
			MsgBox("Filename Mismatch. Make sure the filename and format for customization files remain the same.", MsgBoxStyle.OkOnly, "Filename Invalid")
			pchange = False
			txtrbicon.Text = strrbicon
			Ofd.Reset()
		End If
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' Loads the file's small shell icon into pic, then checks the file's own size for the given
	''' slot. Any error shows a message box and returns False.
	''' </summary>
	Private Function CheckIcon(ByVal path As String, ByVal iconnumber As Integer) As Boolean
		On Error GoTo ErrorHandler
		
		Dim strIconLoc As String
		Dim rbsmall As Integer = 16
		Dim iHSize As Integer
		Dim iWSize As Integer
		Dim hImgSmall As IntPtr
		Dim shinfo As SHFILEINFO
		Dim iconY As Integer = 16
		Dim iconX As Integer = 16
		Dim fico As System.Drawing.Icon
		
		
		iHSize = 16
		iWSize = 32
		
		iconY = 32
		iconX = 32
		'Stores file information in an SHFILEINFO structure
		shinfo = New SHFILEINFO
		
		'Initialize the fields that are returned as strings
		shinfo.szDisplayName = New String(Chr(0), 260)
		shinfo.szTypeName = New String(Chr(0), 80)
		
		strIconLoc = path
		' The flags ask the shell to put a small icon handle in shinfo.hIcon. The function's
		' return value is not used for the icon.
		hImgSmall = SHGetFileInfo(strIconLoc, 0, shinfo, Marshal.SizeOf(shinfo), SHGFI_ICON Or SHGFI_SMALLICON)
		
		fico = System.Drawing.Icon.FromHandle(shinfo.hIcon)
		
		' Slot 1 previews through ImageList1 and the other slots through ImageList2. pic shows
		' item 0 of the chosen list, which is the newest icon only while that list holds a single
		' image.
		If iconnumber <= 1 Then
			ImageList1.Images.Add(fico)
			pic.Image = ImageList1.Images.Item(0)
		Else
			ImageList2.Images.Add(fico)
			pic.Image = ImageList2.Images.Item(0)
		End If
		' Icon 1 must measure 32x32 and icons 2 to 4 must measure 16x16. Any other number skips
		' the size check and returns True. The shell's small icon above is 16x16 whatever the file
		' holds, so the chosen file is measured itself, at its image nearest the size asked for.
		Select Case iconnumber
			Case 1
				fico = New System.Drawing.Icon(path, iconX, iconY)
				If fico.Height <> iconY Or fico.Width <> iconX Then
					CheckIcon = False
					Exit Function
				End If
			Case 2, 3, 4
				' The Icon constructor takes width then height, here 16 and 16.
				fico = New System.Drawing.Icon(path, iHSize, rbsmall)
				If fico.Height <> rbsmall Or fico.Width <> iHSize Then
					CheckIcon = False
					Exit Function
				End If
		End Select
		
		CheckIcon = True
ExitHere: 
		Exit Function
ErrorHandler: 
		
		MsgBox("Error - " & Err.Number & ". Description - " & Err.Description, , "CheckIcon")
		Resume ExitHere
	End Function
	''' <summary>
	''' Same flow as the rbicon handler, but the file must be rbicon1.ico and pass CheckIcon as icon
	''' 2, which requires 16x16.
	''' </summary>
	Private Sub btnrbicon1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnrbicon1.Click
		
		pchange = True
		Ofd.ShowDialog()
		If Ofd.FileName <> "" And Ofd.FileName <> strrbicon1 Then
			txtrbicon1.Text = Ofd.FileName
		Else
			txtrbicon1.Text = strrbicon1
			Exit Sub
		End If
		If LCase(FileNameOnly(txtrbicon1.Text)) = "rbicon1.ico" And CheckIcon(txtrbicon1.Text, 2) Then
			File.Copy(txtrbicon1.Text, strrbicon1, True)
			pchange = False
		Else
			MsgBox("Filename Mismatch. Make sure the filename and format for customization files remain the same.", MsgBoxStyle.OkOnly, "Filename Invalid")
			pchange = False
			txtrbicon1.Text = strrbicon1
			Ofd.Reset()
		End If
		btnApply.Enabled = True
	End Sub
	''' <summary>
	''' Same flow for rbicon3.ico, checked as icon 3, which requires 16x16.
	''' </summary>
	Private Sub btnrbicon3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnrbicon3.Click
		
		pchange = True
		Ofd.ShowDialog()
		If Ofd.FileName <> "" And Ofd.FileName <> strrbicon3 Then
			txtrbicon3.Text = Ofd.FileName
		Else
			txtrbicon3.Text = strrbicon3
			Exit Sub
		End If
		If LCase(FileNameOnly(txtrbicon3.Text)) = "rbicon3.ico" And CheckIcon(txtrbicon3.Text, 3) Then
			File.Copy(txtrbicon3.Text, strrbicon3, True)
			pchange = False
		Else
			MsgBox("Filename Mismatch. Make sure the filename and format for customization files remain the same.", MsgBoxStyle.OkOnly, "Filename Invalid")
			pchange = False
			txtrbicon3.Text = strrbicon3
			Ofd.Reset()
		End If
		btnApply.Enabled = True
	End Sub
	
End Class
