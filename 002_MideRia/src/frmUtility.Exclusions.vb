Option Strict Off
Option Explicit On
Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"
#End Region

	''' <summary>
	''' Unlocks the folder list for editing. Changes reach the table only through
	''' btnWildFolderUpdate.
	''' </summary>
	Private Sub btnWildFolderEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWildFolderEdit.Click
		txtWildcardFolders.ReadOnly = False
		btnApply.Enabled = True
		btnWildFolderUpdate.Enabled = True
	End Sub
	
	''' <summary>
	''' Fills the filename and folder text boxes as ";"-joined lists and ticks the matching
	''' special-folder boxes from the WILDCARDS rows of the given set.
	''' </summary>
	Private Function LoadWildcards(ByVal lngsetid As Long)
        On Error GoTo ErrHandler1

        'Loads the Wildcard values for this set
        Dim lngRecordsCount As Integer
        Dim dbBackup As ADODB.Connection
        Dim rstBackupset As ADODB.Recordset
        Dim strPath As String
        Dim strSQL As String
        Dim strvalue As String
        Dim strFileList As String
        Dim strWildFolderList As String
        Dim strVirFolder As String


        ' Holds off the change handlers that test bLoading, so filling the controls does not offer
        ' to save defaults.
        bLoading = True


        ' Clear every check first so boxes from a previously shown set do not carry over. Only "%"
        ' rows of this set are re-checked below.
        For lngRecordsCount = 0 To VirtualExclusionsList.Items.Count - 1
            VirtualExclusionsList.SetItemChecked(lngRecordsCount, False)
        Next
        txtWildcardFilename.ReadOnly = True
        txtWildcardFolders.ReadOnly = True


        strPath = AppendBS(setdbpath) & "backup.mdb"

        dbBackup = New ADODB.Connection
        dbBackup.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strPath
        dbBackup.Open()

        ' Reads the WILDCARDS rows of every set. The loop below keeps only those whose SetNameID
        ' equals lngsetid.
        strSQL = "SELECT Backupset.ID, Backupset.SetNameID, Backupset.FileName, Backupset.FileExt, " & _
            "Backupset.Status " & _
            "From Backupset " & _
            "WHERE  ((Backupset.FilePath)='WILDCARDS');"


        rstBackupset = dbBackup.Execute(strSQL)


        Do While Not rstBackupset.EOF
            'get all the filenames and then display the first one in the textbox and if there are any
            'others append them all together with ; delimeters
            If rstBackupset.Fields("SetNameID").Value = lngsetid Then
                strvalue = rstBackupset.Fields("Filename").Value
                If Strings.Left(strvalue, 1) = "*" Or Strings.Left(strvalue, 2) = "*." Or Strings.Right(strvalue, 1) = "*" Then
                    If strFileList = "" Then
                        strFileList = strvalue
                    Else
                        strFileList = strFileList & ";" & strvalue
                    End If
                ElseIf Strings.Left(strvalue, 1) = "?" And Strings.Right(strvalue, 1) = "?" Then
                    'these are wildcard excluded folders
                    If strWildFolderList = "" Then
                        strWildFolderList = strvalue
                    Else
                        strWildFolderList = strWildFolderList & ";" & strvalue
                    End If
                ElseIf Strings.Left(strvalue, 1) = "%" Then
                    ' Drops the first and last character, so "%Temporary Internet Files%" becomes
                    ' "Temporary Internet Files".
                    strVirFolder = Mid(strvalue, 2, Len(strvalue) - 2)

                    ' Set checkboxes if appropriate
                    Select Case strVirFolder
                        ' These indexes must match the order of items in VirtualExclusionsList and
                        ' the display texts handled in getEquiv. "Winnt" and "Windows" both map to
                        ' item 0. Item 2 is the internet cache and item 3 is the system folder.
                        Case "Winnt", "Windows"
                            VirtualExclusionsList.SetItemCheckState(0, CheckState.Checked)
                        Case "Temporary"
                            VirtualExclusionsList.SetItemCheckState(1, CheckState.Checked)
                        Case "System"
                            VirtualExclusionsList.SetItemCheckState(3, CheckState.Checked)
                        Case "Temporary Internet Files"
                            VirtualExclusionsList.SetItemCheckState(2, CheckState.Checked)
                        Case "Cookies"
                            VirtualExclusionsList.SetItemCheckState(4, CheckState.Checked)
                        Case "History"
                            VirtualExclusionsList.SetItemCheckState(5, CheckState.Checked)
                        Case "Application Data"
                            VirtualExclusionsList.SetItemCheckState(6, CheckState.Checked)
                    End Select

                End If

            End If
            ' go on to the next record
            rstBackupset.MoveNext()
        Loop

        txtWildcardFilename.Text = strFileList
        txtWildcardFolders.Text = strWildFolderList

        bLoading = False
' Reached both after a normal load and through Resume from ErrHandler1. On Error Resume Next lets
' the cleanup run even when the recordset or connection never opened.
ErrHandler:
        On Error Resume Next
        ' Setting checks and text above fires ItemCheck and TextChanged, which enable the update
        ' buttons. Disabling them here means a freshly loaded set shows no pending change.
        btnWildFileUpdate.Enabled = False
        btnWildFolderUpdate.Enabled = False
        btnVirtualUpdate.Enabled = False
        rstBackupset.Close()
        rstBackupset = Nothing
        dbBackup.Close()
        dbBackup = Nothing
        Exit Function

ErrHandler1:
        Call StdError(Err.Number, Err.Description, Err.Source, "MideRia.LoadWildcards()")
        Resume ErrHandler

    End Function

	''' <summary>
	''' Brings the set's type-1 rows in line with the ";"-separated text. Rows that are not listed
	''' are deleted, missing entries are added, and rows that match are left as they are.
	''' </summary>
	Private Sub btnWildFileUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWildFileUpdate.Click
        'adds/removes records to the table for wildcard filename entries
        Dim setid As Long
        Dim dbBackup As ADODB.Connection
        Dim strPath As String
        Dim rstbackupset As ADODB.Recordset
        Dim strSQL As String
        Dim strFiles() As String
        Dim lngcounter As Integer
        Dim lngcounter2 As Integer
        Dim bNoMatch As Boolean
        Dim strFileToAdd As Boolean
        Dim newcol As Collection
        Dim resp As Integer
        Dim strmsg As String

        dbBackup = New ADODB.Connection
        newcol = New Collection

        On Error GoTo ErrorHandler1
        ' An empty box means every filename wildcard row of this set is deleted. In that case
        ' strFileToAdd serves only as a "clear all" flag, and no defaults prompt follows.
        If txtWildcardFilename.Text = "" Then
            strFileToAdd = True
        Else
            ' Entries are trimmed, so "*.tmp; *.log" yields "*.log".
            strFiles = Split(txtWildcardFilename.Text, ";")
            For lngcounter = 0 To UBound(strFiles)
                strFiles(lngcounter) = Trim(strFiles(lngcounter))
            Next
        End If

        setid = GetSetID()

        strPath = AppendBS(setdbpath) & "backup.mdb"

        dbBackup = New ADODB.Connection
        dbBackup.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strPath
        dbBackup.Open()

        rstbackupset = New ADODB.Recordset
        rstbackupset.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rstbackupset.LockType = ADODB.LockTypeEnum.adLockOptimistic

        strSQL = "SELECT * FROM BackupSet WHERE SetNameID = " & setid & " AND FilePath = 'WILDCARDS'"

        ' The dynamic cursor and optimistic locking allow Delete, AddNew and Update on this recordset.
        rstbackupset.Open(strSQL, dbBackup, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)


        If strFileToAdd Then
            'delete all entries in table for this set that are for wildcards
            Do While Not rstbackupset.EOF
                If TypeOfWildCard(rstbackupset.Fields("FileName").Value) = 1 Then
                    rstbackupset.Delete()
                End If
                rstbackupset.MoveNext()
            Loop
        Else
            'first remove any items from table not in textbox collection
            Do While Not rstbackupset.EOF
                bNoMatch = True
                'only check rows for filenames
                If TypeOfWildCard(rstbackupset.Fields("FileName").Value) = 1 Then
                    ' A kept row is recorded in newcol so the adding loop below can skip it. For
                    ' example, with table "*.tmp","*.bak" and text "*.tmp;*.log", "*.bak" is
                    ' deleted and "*.log" is added. Each entry keeps at most one row, so a
                    ' repeated row matches the next equal entry, or is deleted.
                    For lngcounter = 0 To UBound(strFiles)
                        If rstbackupset.Fields("Filename").Value = strFiles(lngcounter) And Not newcol.Contains(lngcounter.ToString) Then
                            newcol.Add((rstbackupset.Fields("FileName").Value), (lngcounter.ToString), Nothing, Nothing)
                            bNoMatch = False
                            Exit For
                        End If
                    Next
                    If bNoMatch = True Then
                        ' String not in collection so remove it from table
                        rstbackupset.Delete()
                    End If
                End If

                rstbackupset.MoveNext()
            Loop
            ' Then add new ones to table....
            For lngcounter = 0 To UBound(strFiles)
                strFileToAdd = True
                For lngcounter2 = 1 To newcol.Count
                    If strFiles(lngcounter) = newcol(lngcounter2) Then
                        strFileToAdd = False
                        Exit For
                    End If
                Next lngcounter2
                ' Only filename wildcards are added, as only they are loaded and deleted here.
                If strFileToAdd And TypeOfWildCard(strFiles(lngcounter)) = 1 Then
                    rstbackupset.AddNew()
                    rstbackupset.Fields("SetNameID").Value = CInt(setid)
                    ' FilePath 'WILDCARDS' is what LoadWildcards and the update handlers select
                    ' on. The value in FileName alone decides the row's kind.
                    rstbackupset.Fields("FilePath").Value = "WILDCARDS"
                    rstbackupset.Fields("FileName").Value = strFiles(lngcounter)
                    rstbackupset.Fields("FileExt").Value = ""
                    rstbackupset.Fields("Type").Value = BackupFileType.BackupOnUpdate
                    rstbackupset.Fields("Status").Value = Status.Selected
                    rstbackupset.Fields("Permanent").Value = "N"
                    rstbackupset.Fields("Temp_Status").Value = 0
                    rstbackupset.Update()
                End If

            Next lngcounter
            strmsg = "Do want to add these exclusions as defaults, so they get added" & vbNewLine & "to New Backup sets created on the Client?"
            resp = MsgBox(strmsg, vbYesNo, "Make Default?")
            If resp = vbYes Then
                ' This runs only when the box is not empty. The text is offered as the
                ' WildcardFiles default, unchanged.
                If AddExclusionsToINI(1, txtWildcardFilename.Text) Then
                    MsgBox("Updated successfully.", vbOKOnly, "Update")
                Else
                    MsgBox("The defaults were not changed.", vbOKOnly, "Update")
                End If
            End If
        End If

' Reached both after success and through Resume from ErrorHandler1. The box is locked again and
' the button disabled either way.
ErrorHandler:
        On Error Resume Next
        btnWildFileUpdate.Enabled = False
        txtWildcardFilename.ReadOnly = True
        rstbackupset.Close()
        rstbackupset = Nothing
        dbBackup.Close()
        dbBackup = Nothing

        Exit Sub

ErrorHandler1:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, _
            MsgBoxStyle.Critical, "MideRia.WildcardFileUpdate()")
        Resume ErrorHandler
    End Sub

	''' <summary>
	''' Type 1, 2 and 3 write the WildcardFiles, WildcardFolders and VirtualFolders keys of the
	''' Exclusions section. An existing non-empty value is replaced only after the user agrees. An
	''' empty or missing value is written without asking.
	''' </summary>
	Private Function AddExclusionsToINI(ByVal type As Integer, ByVal data As String) As Boolean
		On Error Resume Next

		Select Case type

			Case 1 'processing wildcard files

                Dim strExisting As String
                strExisting = INIRead(gRBackupINI, "Exclusions", "WildcardFiles", "")

				If strExisting <> "" Then
					Dim resp As Integer
					' There are already exclusions in the backup.ini file
					resp = MsgBox("Wildcard File Exclusions already exist. Do you wish to replace them?", vbYesNo, "Replace?")
					If resp = vbYes Then
						If Not INIWrite(gRBackupINI, "Exclusions", "WildcardFiles", data) Then Exit Function
					Else
						Exit Function
					End If
				Else
					'Add new value = Yes
					If Not INIWrite(gRBackupINI, "Exclusions", "WildcardFiles", data) Then Exit Function
				End If

			Case 2 'processing wildcard folders
                Dim strExisting As String
                strExisting = INIRead(gRBackupINI, "Exclusions", "WildcardFolders", "")

				If strExisting <> "" Then
					Dim resp As Integer
					' There are already exclusions in the backup.ini file
					resp = MsgBox("Wildcard Folder Exclusions already exist. Do you wish to replace them?", vbYesNo, "Replace?")
					If resp = vbYes Then
						If Not INIWrite(gRBackupINI, "Exclusions", "WildcardFolders", data) Then Exit Function
					Else
						Exit Function
					End If
				Else
					'Add new value = Yes
					If Not INIWrite(gRBackupINI, "Exclusions", "WildcardFolders", data) Then Exit Function
				End If

			Case 3 'processing Virtual items
                Dim strExisting As String
                strExisting = INIRead(gRBackupINI, "Exclusions", "VirtualFolders", "")

				If strExisting <> "" Then
					Dim resp As Integer
					' There are already exclusions in the backup.ini file
					resp = MsgBox("Virtual Exclusions already exist. Do you wish to replace them?", vbYesNo, "Replace?")
					If resp = vbYes Then
						If Not INIWrite(gRBackupINI, "Exclusions", "VirtualFolders", data) Then Exit Function
					Else
						Exit Function
					End If
				Else
					'Add new value = Yes
					If Not INIWrite(gRBackupINI, "Exclusions", "VirtualFolders", data) Then Exit Function
				End If

		End Select

        ' A declined replacement or a failed write has left with False above; an error resumed past
        ' gives False too.
        AddExclusionsToINI = (Err.Number = 0)
    End Function

	''' <summary>
	''' Rows are classified by the first matching rule. A leading "*" or a trailing "*" gives 1, as
	''' in "*.tmp" or "report*". A value that both starts and ends with "?" gives 2, as in
	''' "?cache?". A leading "%" gives 3, as in "%Cookies%". Anything else gives 0. Because the
	''' filename test runs first, "*abc?" counts as 1. LoadWildcards repeats these same tests in the
	''' same order, so the two must be changed together.
	''' </summary>
	Private Function TypeOfWildCard(ByVal strValue As String) As Integer
        'function returns 1 if wildcard filename entry
        'function returns 2 if wildcard folder entry
        'function returns 3 if virtual folder entry
        'Function returns 0 if not valid type of entry
        If Strings.Left(strValue, 1) = "*" Or Strings.Left(strValue, 2) = "*." Or Strings.Right(strValue, 1) = "*" Then
            TypeOfWildCard = 1
        ElseIf Strings.Left(strValue, 1) = "?" And Strings.Right(strValue, 1) = "?" Then
            TypeOfWildCard = 2
        ElseIf Strings.Left(strValue, 1) = "%" Then
            TypeOfWildCard = 3
        Else
            TypeOfWildCard = 0
        End If
    End Function

	''' <summary>
	''' Same synchronisation as btnWildFileUpdate_Click, but it acts only on type-2 ("?name?") rows
	''' and saves defaults under WildcardFolders.
	''' </summary>
	Private Sub btnWildFolderUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWildFolderUpdate.Click
        'adds/removes records to the table for wildcard folder entries
        Dim setid As Long
        Dim dbBackup As ADODB.Connection
        Dim strPath As String
        Dim rstbackupset As ADODB.Recordset
        Dim strSQL As String
        Dim strFiles() As String
        Dim lngcounter As Integer
        Dim lngcounter2 As Integer
        Dim bNoMatch As Boolean
        Dim strFileToAdd As Boolean
        Dim newcol As Collection
        Dim resp As Integer
        Dim strmsg As String

        dbBackup = New ADODB.Connection
        newcol = New Collection

        On Error GoTo ErrorHandler1
        ' An empty box deletes all folder wildcard rows of this set and skips the defaults prompt.
        If txtWildcardFolders.Text = "" Then
            strFileToAdd = True
        Else
            strFiles = Split(txtWildcardFolders.Text, ";")
            For lngcounter = 0 To UBound(strFiles)
                strFiles(lngcounter) = Trim(strFiles(lngcounter))
            Next
        End If

        setid = GetSetID()

        strPath = AppendBS(setdbpath) & "backup.mdb"

        dbBackup = New ADODB.Connection
        dbBackup.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strPath
        dbBackup.Open()

        rstbackupset = New ADODB.Recordset
        rstbackupset.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rstbackupset.LockType = ADODB.LockTypeEnum.adLockOptimistic

        strSQL = "SELECT * FROM BackupSet WHERE SetNameID = " & setid & " AND FilePath = 'WILDCARDS'"

        rstbackupset.Open(strSQL, dbBackup, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)


        If strFileToAdd Then
            'delete all entries in table for this set that are for wildcards
            Do While Not rstbackupset.EOF
                If TypeOfWildCard(rstbackupset.Fields("FileName").Value) = 2 Then
                    rstbackupset.Delete()
                End If
                rstbackupset.MoveNext()
            Loop
        Else
            'first remove any items from table not in textbox collection
            Do While Not rstbackupset.EOF
                bNoMatch = True
                'only check rows for folders
                If TypeOfWildCard(rstbackupset.Fields("FileName").Value) = 2 Then
                    For lngcounter = 0 To UBound(strFiles)
                        If rstbackupset.Fields("Filename").Value = strFiles(lngcounter) And Not newcol.Contains(lngcounter.ToString) Then
                            newcol.Add((rstbackupset.Fields("Filename").Value), (lngcounter.ToString), Nothing, Nothing)
                            bNoMatch = False
                            Exit For
                        End If
                    Next
                    If bNoMatch = True Then
                        ' String not in collection so remove it from table
                        rstbackupset.Delete()
                    End If
                End If

                rstbackupset.MoveNext()
            Loop
            ' Then add new ones to table....
            For lngcounter = 0 To UBound(strFiles)
                strFileToAdd = True
                For lngcounter2 = 1 To newcol.Count
                    If strFiles(lngcounter) = newcol(lngcounter2) Then
                        strFileToAdd = False
                        Exit For
                    End If
                Next lngcounter2
                If strFileToAdd And TypeOfWildCard(strFiles(lngcounter)) = 2 Then
                    rstbackupset.AddNew()
                    rstbackupset.Fields("SetNameID").Value = CInt(setid)
                    rstbackupset.Fields("FilePath").Value = "WILDCARDS"
                    rstbackupset.Fields("FileName").Value = strFiles(lngcounter)
                    rstbackupset.Fields("FileExt").Value = ""
                    rstbackupset.Fields("Type").Value = BackupFileType.BackupOnUpdate
                    rstbackupset.Fields("Status").Value = Status.Selected
                    rstbackupset.Fields("Permanent").Value = "N"
                    rstbackupset.Fields("Temp_Status").Value = 0
                    rstbackupset.Update()
                End If

            Next lngcounter
            strmsg = "Do want to add these exclusions as defaults, so they get added" & vbNewLine & "to New Backup sets created on the Client?"
            resp = MsgBox(strmsg, vbYesNo, "Make Default?")
            If resp = vbYes Then
                If AddExclusionsToINI(2, txtWildcardFolders.Text) Then
                    MsgBox("Updated successfully.", vbOKOnly, "Update")

                Else
                    MsgBox("The defaults were not changed.", vbOKOnly, "Update")
                End If
            End If
        End If

ErrorHandler:
        On Error Resume Next
        txtWildcardFolders.ReadOnly = True
        btnWildFolderUpdate.Enabled = False

        rstbackupset.Close()
        rstbackupset = Nothing
        dbBackup.Close()
        dbBackup = Nothing

        Exit Sub

ErrorHandler1:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, _
            MsgBoxStyle.Critical, "MideRia.WildcardFolderUpdate()")
        Resume ErrorHandler
    End Sub

	''' <summary>
	''' Special-folder rows are rebuilt rather than merged. Every type-3 row of the set is deleted,
	''' then one row is added per checked item.
	''' </summary>
	Private Sub btnVirtualUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVirtualUpdate.Click
        'Get all the items from the Virtual folders checklist box and delete all from the table
        'whose filename contains a % at the start.
        'Then add any checked values from the checklist box.

        Dim setid As Long
        Dim dbBackup As ADODB.Connection
        Dim strPath As String
        Dim rstbackupset As ADODB.Recordset
        Dim strSQL As String
        Dim lngcounter As Integer
        Dim newcol As Collection
        Dim resp As Integer
        Dim strmsg As String
        Dim strValues As String

        dbBackup = New ADODB.Connection
        newcol = New Collection

        On Error GoTo ErrorHandler1

        setid = GetSetID()

        strPath = AppendBS(setdbpath) & "backup.mdb"

        dbBackup = New ADODB.Connection
        dbBackup.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & strPath
        dbBackup.Open()

        rstbackupset = New ADODB.Recordset
        rstbackupset.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rstbackupset.LockType = ADODB.LockTypeEnum.adLockOptimistic

        'delete all entries in table for this set that are for Virtual
        strSQL = "SELECT * FROM BackupSet WHERE SetNameID = " & setid & " AND FilePath = 'WILDCARDS'"
        rstbackupset.Open(strSQL, dbBackup, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

       
        Do While Not rstbackupset.EOF
            If TypeOfWildCard(rstbackupset.Fields("FileName").Value) = 3 Then
                rstbackupset.Delete()
            End If
            rstbackupset.MoveNext()
        Loop


        ' strValues gets one character per list item, in list order. For example, with items 0 and
        ' 2 checked out of 7, it becomes "1010000". This string, not the folder names, is what
        ' gets saved as the default.
        For lngcounter = 0 To VirtualExclusionsList.Items.Count - 1
            If VirtualExclusionsList.GetItemCheckState(lngcounter) = CheckState.Checked Then
                strValues = strValues & "1"
                ' Add the value to the table

                rstbackupset.AddNew()
                rstbackupset.Fields("SetNameID").Value = CInt(setid)
                rstbackupset.Fields("FilePath").Value = "WILDCARDS"
                ' Stores the "%name%" form. LoadWildcards strips the percent signs to re-check the
                ' box, so the names here and there must stay paired.
                rstbackupset.Fields("FileName").Value = getEquiv(VirtualExclusionsList.GetItemText(VirtualExclusionsList.Items(lngcounter)))
                ' NOTE:  We map the english phrases to windows var names
                rstbackupset.Fields("FileExt").Value = ""
                rstbackupset.Fields("Type").Value = BackupFileType.BackupOnUpdate
                rstbackupset.Fields("Status").Value = Status.Selected
                rstbackupset.Fields("Permanent").Value = "N"
                rstbackupset.Fields("Temp_Status").Value = 0
                rstbackupset.Update()
            Else
                strValues = strValues & "0"
            End If

        Next lngcounter

        strmsg = "Do want to add these exclusions as defaults, so they get added" & vbNewLine & "to New Backup sets created on the Client?"
        resp = MsgBox(strmsg, vbYesNo, "Make Default?")
        If resp = vbYes Then
            If AddExclusionsToINI(3, strValues) Then
                MsgBox("Updated successfully.", vbOKOnly, "Update")

            Else
                MsgBox("The defaults were not changed.", vbOKOnly, "Update")
            End If
        End If

ErrorHandler:
        On Error Resume Next
        btnVirtualUpdate.Enabled = False

        rstbackupset.Close()
        rstbackupset = Nothing
        dbBackup.Close()
        dbBackup = Nothing

        Exit Sub

ErrorHandler1:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, _
            MsgBoxStyle.Critical, "MideRia.WildcardVirtualUpdate()")
        Resume ErrorHandler
    End Sub

	'New function dealing with virtual folders
	Private Function getEquiv(ByVal strname As String) As String
        Select Case strname
            Case "Windows Folder"
                getEquiv = "%Windows%"
            Case "Temporary Folder"
                getEquiv = "%Temporary%"
            Case "System Folder"
                getEquiv = "%System%"
            Case "Internet Cache Folder"
                getEquiv = "%Temporary Internet Files%"
            Case "Cookies Folder"
                getEquiv = "%Cookies%"
            Case "History Folder"
                getEquiv = "%History%"
            Case "Application Data Folder"
                getEquiv = "%Application Data%"
        End Select
	End Function

	''' <summary>
	''' Any edit marks the filename list as pending. LoadWildcards turns this off again after it
	''' fills the box.
	''' </summary>
	Private Sub txtWildcardFilename_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWildcardFilename.TextChanged
        btnWildFileUpdate.Enabled = True
    End Sub

    Private Sub txtWildcardFolders_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWildcardFolders.TextChanged
        btnWildFolderUpdate.Enabled = True
    End Sub

    Private Sub VirtualExclusionsList_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles VirtualExclusionsList.ItemCheck
        btnVirtualUpdate.Enabled = True
    End Sub

    Private Sub tab2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab2.SelectedIndexChanged

	End Sub

	Private Sub btnRestoreAgents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreAgents.Click
        frmAgents.Show()
    End Sub

	Private Sub btnHelpDesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpDesk.Click
        frmTechInfo.Show()
    End Sub

    ''' <summary>
    ''' Saves the current compression, file selection and session size to the Schedule section of
    ''' the ini file as defaults for new sets.
    ''' </summary>
    Private Sub btnDefault2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault2.Click
        On Error Resume Next
        Dim intIndex As Integer
        Dim dblMaxsizeK As Double
        Dim strvalue As String

        'get the user settings and save to ini file
        'compression
        intIndex = cmbCompression.SelectedIndex
        ' Combo positions 0, 1 and 2 are saved as levels "1", "6" and "9".
        Select Case intIndex
            Case 0 '1
                strvalue = "1"
            Case 1 '6
                strvalue = "6"
            Case 2 '9
                strvalue = "9"
        End Select
        INIWrite(gRBackupINI, "Schedule", "CompLevel", strvalue)

        'file selection
        intIndex = cmbSelection.SelectedIndex
        Select Case intIndex
            Case 0
                strvalue = "0"
            Case 1
                strvalue = "1"
            Case 2
                strvalue = "2"
        End Select
        INIWrite(gRBackupINI, "Schedule", "FileSelection", strvalue)

        ' Session quota
        If chkUnlimited.Checked Then
            dblMaxsizeK = 0
        Else
            If cmbMBGB.SelectedIndex = 0 Then
                dblMaxsizeK = CDbl(txtSessionQuota.Text)
            ElseIf cmbMBGB.SelectedIndex = 1 Then
                ' Unit position 1 scales the typed number by 1024. For example, 2 at position 1 is
                ' saved as 2048, while 2 at position 0 is saved as 2.
                dblMaxsizeK = CDbl(txtSessionQuota.Text) * 1024
            End If
        End If
        INIWrite(gRBackupINI, "Schedule", "SessionQuota", CStr(dblMaxsizeK))

        ' The values are now saved as defaults, so the button is disabled until the next user
        ' change.
        btnDefault2.Enabled = False
        btnApply.Enabled = True

    End Sub

    Private Sub cmbCompression_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompression.SelectedIndexChanged
        ' The defaults button is offered only for a user's change, not while a form or set load is
        ' filling the controls. Apply is enabled in both cases.
        If bLoading = False And LoadingSet = False Then
            btnDefault2.Enabled = True
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub cmbSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelection.SelectedIndexChanged
        If bLoading = False And LoadingSet = False Then
            btnDefault2.Enabled = True
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub chkPurgeDeleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPurgeDeleted.CheckedChanged
        If bLoading = False And LoadingSet = False Then
            btnDefault1.Enabled = True
        End If
        btnApply.Enabled = True
    End Sub

    Private Sub chkPromptTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPromptTemp.CheckedChanged
        On Error Resume Next
        ' During loading the checkbox is being set from stored values, so the path box is left as
        ' loaded.
        If bLoading = False Then
            ' Checked clears and locks the temp path and shows the prompt-text button. Unchecked
            ' unlocks the box and restores strTempPath.
            If chkPromptTemp.Checked Then
                'If value is 1
                txtTempPath.Text = ""
                txtTempPath.Enabled = False
                btnPromptText.Visible = True
            Else
                'If value is 0
                txtTempPath.Enabled = True
                txtTempPath.Text = strTempPath
                btnPromptText.Visible = False
            End If
        End If
    End Sub

End Class
