' Maintains the lists of file extensions on the utility form and stores them per backup set.
' FileExt.ini fills lstListAll with ".ext<TAB>description" lines, and the user copies selections
' into lstInclude or lstExclude; IsIncluded keeps any extension out of both lists at once.
' LoadMDBExt and SaveFileExtensions move those two lists to and from the BackupSet table in
' backup.mdb, and the save also rewrites the include and exclude ini files. The counters incount,
' excount and totalcount are shared by every handler that changes a list, and UpdateCount copies
' them to the labels. The same code also replaces a customization icon and runs LANREROIcon.exe on
' a chosen program and icon.
Imports System.IO

Partial Public Class frmUtility
    Inherits System.Windows.Forms.Form

    '=============== SELECTION STATES ==================

    '============= FILE CUSTOMIZATION ==================

    Private Sub btnrbicon4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrbicon4.Click
        ' pchange stays True while the dialog and the copy run, and both branches of the name and
        ' format check below set it back to False.
        pchange = True
        Ofd.ShowDialog()
        '----- If no file or the current file is chosen, txtrbicon4 keeps the current file and nothing else is done.
        If Ofd.FileName <> "" And Ofd.FileName <> strrbicon4 Then
            txtrbicon4.Text = Ofd.FileName
        Else
            txtrbicon4.Text = strrbicon4
            Exit Sub
        End If
        '-- Checks if filename is acceptable and format is proper. If not resets the txtrbicon4 to strrbicon4
        If LCase(FileNameOnly(txtrbicon4.Text)) = "rbicon4.ico" And CheckIcon(txtrbicon4.Text, 4) Then
            ' The accepted file overwrites the current customization file at strrbicon4; the True
            ' argument allows replacing an existing file.
            File.Copy(txtrbicon4.Text, strrbicon4, True)
            pchange = False
        Else
            MsgBox("Filename Mismatch. Make sure the filename and format for customization files remain the same.", , "Filename Invalid")
            pchange = False
            txtrbicon4.Text = strrbicon4
            ' Reset clears the dialog's remembered file name, so a rejected file is not offered
            ' again on the next open.
            Ofd.Reset()
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash, or the whole input if it has none, e.g.
    ''' "C:\a\rbicon4.ico" has backslashes at 3 and 5, so j = 6 and Mid takes 11 characters, giving
    ''' "rbicon4.ico".
    ''' </summary>
    Function FileNameOnly(ByVal sIn As String) As String
        On Error Resume Next

        Dim i As Integer = 1, j As Integer
        sIn = Replace(sIn, "/", "\") ' Mono on Linux gives "/" paths

        ' Each pass searches from just past the previous backslash; InStr returns 0 once none
        ' remain, which ends the loop with j one past the last backslash.
        Do While i <> 0
            i = InStr(i, sIn, "\")
            If i > 0 Then
                i = i + 1
                j = i
            End If

        Loop

        ' j stays 0 when the path has no backslash; a path ending in a backslash gives j = Len + 1
        ' and an empty result.
        If j Then
            FileNameOnly = Mid(sIn, j, Len(sIn) - j + 1)
            Exit Function
        End If

        FileNameOnly = sIn
    End Function

    ''' <summary>
    ''' Fills lstListAll with one item per line of FileExt.ini and adds each line to totalcount; any
    ''' error is shown as "number - description" and the rest of the load is skipped.
    ''' </summary>
    Private Sub LoadFileExtensions()

        Dim fe, fi, fx As String

        On Error GoTo errhandler

        fe = AppendBS(programfolder) & "FileExt.ini"
        fi = AppendBS(programfolder) & "FileExtInclude.ini"
        fx = AppendBS(programfolder) & "FileExtExclude.ini"

        Dim sLine As String
        lstListAll.Items.Clear()
        '-- reading fileext.ini file
        Dim objReader As IO.StreamReader

        objReader = File.OpenText(fe)
        ' Peek returns -1 at end of file, so reading stops after the last line, including a last
        ' line without a line break.
        Do While objReader.Peek() <> -1
            sLine = objReader.ReadLine()
            lstListAll.Items.Add(sLine)
            totalcount = totalcount + 1
        Loop
        objReader.Close()
        UpdateCount()

exitsub:
        Exit Sub

errhandler:
        MsgBox(Err.Number & " - " & Err.Description)
        Resume exitsub
    End Sub

    ''' <summary>
    ''' Copies every selected master-list item into lstInclude unless its extension is already in
    ''' either list, reporting each duplicate separately, then updates the counts and enables Apply.
    ''' </summary>
    Private Sub btnInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInclude.Click

        Dim i As Integer

        If lstListAll.SelectedItems.Count = 0 Then
            MsgBox("No File Extensions Selected.", , "AutoSelect")
            Exit Sub
        End If

        For i = 0 To lstListAll.SelectedItems.Count - 1
            ' The item's extension is the text before its last tab, the same first field that
            ' IsIncluded compares against.
            If IsIncluded(1, ExtensionOnly(lstListAll.SelectedItems(i))) = False Then
                lstInclude.Items.Add(lstListAll.SelectedItems(i))
                incount = incount + 1
            Else
                MsgBox("The Selection " & Chr(34) & lstListAll.SelectedItems(i) & Chr(34) & " is already a part of the Include/Exclude List.", , "AutoSelect")
            End If
        Next

        ' Clearing the selection stops a second click from adding the same items again.
        lstListAll.ClearSelected()
        UpdateCount()
        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the text before the last tab with any tabs removed, e.g. ".txt&lt;TAB&gt;Text
    ''' Document" gives ".txt"; a value with no tab gives "".
    ''' </summary>
    Private Function ExtensionOnly(ByVal value As String) As String
        On Error Resume Next

        Dim i As Integer
        ExtensionOnly = ""

        For i = Len(value) To 1 Step -1
            If Mid(value, i, 1) = Chr(9) Then
                ExtensionOnly = StripTab(Strings.Left(value, i))
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the text after the last tab, e.g. ".txt&lt;TAB&gt;Text Document" gives "Text
    ''' Document"; a value with no tab gives "".
    ''' </summary>
    Private Function FileDescriptionOnly(ByVal value As String) As String
        On Error Resume Next

        Dim i As Integer
        FileDescriptionOnly = ""

        For i = Len(value) To 1 Step -1
            If Mid(value, i, 1) = Chr(9) Then
                FileDescriptionOnly = StripTab(Strings.Right(value, Len(value) - i))
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the input with every tab character removed; for empty input sout is never assigned
    ''' and Nothing is returned, which VB string comparison treats as "".
    ''' </summary>
    Private Function StripTab(ByVal sValue As String) As String

        Dim i As Integer
        Dim sout As String
        For i = 1 To Len(sValue)
            If Mid(sValue, i, 1) <> Chr(9) Then
                sout = sout & Mid(sValue, i, 1)
            End If
        Next
        StripTab = sout
    End Function

    ''' <summary>
    ''' Returns the input with every period removed, e.g. ".tar.gz" gives "targz"; like StripTab,
    ''' empty input returns Nothing.
    ''' </summary>
    Private Function StripPeriod(ByVal sValue As String) As String

        Dim i As Integer
        Dim sout As String
        For i = 1 To Len(sValue)
            If Mid(sValue, i, 1) <> "." Then
                sout = sout & Mid(sValue, i, 1)
            End If
        Next
        StripPeriod = sout
    End Function

    ''' <summary>
    ''' Reports whether value equals the first tab-separated field of any item in lstInclude or
    ''' lstExclude; inex is not read, so both lists are searched whatever is passed.
    ''' </summary>
    Private Function IsIncluded(ByVal inex As Integer, ByVal value As String) As Boolean


        Dim i As Integer
        Dim bValue As Boolean = False
        'include
        For i = 0 To lstInclude.Items.Count - 1
            ' Items are "extension<TAB>description", so vals(0) is the extension; the match is an
            ' exact string comparison.
            Dim vals As String() = Split(lstInclude.Items(i), Chr(9))
            If vals(0) = value Then
                bValue = True
                ' A match in the include list jumps past the exclude scan, which cannot change the
                ' result.
                GoTo ex
            End If
        Next
        'exclude
        For i = 0 To lstExclude.Items.Count - 1
            Dim vals As String() = Split(lstExclude.Items(i), Chr(9))
            If vals(0) = value Then
                bValue = True
                Exit For
            End If
        Next
ex:
        Return bValue
    End Function

    ''' <summary>
    ''' Mirror of btnInclude_Click that adds to lstExclude and excount, with the same check against
    ''' both lists.
    ''' </summary>
    Private Sub btnExclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExclude.Click

        Dim i As Integer

        If lstListAll.SelectedItems.Count = 0 Then
            MsgBox("No File Extensions Selected.", , "AutoSelect")
            Exit Sub
        End If

        For i = 0 To lstListAll.SelectedItems.Count - 1
            If IsIncluded(2, ExtensionOnly(lstListAll.SelectedItems(i))) = False Then
                lstExclude.Items.Add(lstListAll.SelectedItems(i))
                excount = excount + 1
            Else
                MsgBox("The Selection " & Chr(34) & lstListAll.SelectedItems(i) & Chr(34) & " is already a part of the Include/Exclude List.", , "AutoSelect")
            End If
        Next

        lstListAll.ClearSelected()
        UpdateCount()
        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Apply-independent toggle: the edit button is usable only while AutoOn is checked.
    ''' </summary>
    Private Sub AutoOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AutoOn.Checked Then
            btnEditAuto.Enabled = True
        Else
            btnEditAuto.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows AutoTab and makes it the selected page of tab2.
    ''' </summary>
    Private Sub btnEditAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditAuto.Click
        Me.AutoTab.Show()
        tab2.SelectedTab = AutoTab
        btnApply.Enabled = True
    End Sub

    Private Sub btnClearInclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearInclude.Click
        ' Removing an item changes the selection, so the loop removes the first selected item
        ' until none is left, lowering incount and refreshing the labels each time.
        Do While lstInclude.SelectedItems.Count <> 0
            lstInclude.Items.Remove(lstInclude.SelectedItem)
            incount = incount - 1
            UpdateCount()
        Loop
        btnApply.Enabled = True

    End Sub

    Private Sub btnClearExclude_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearExclude.Click
        ' Same removal loop for the exclude list, lowering excount per removed item.
        Do While lstExclude.SelectedItems.Count <> 0
            lstExclude.Items.Remove(lstExclude.SelectedItem)
            excount = excount - 1
            UpdateCount()
        Loop

        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the three counters in the form "(n extns)"; no value is returned.
    ''' </summary>
    Function UpdateCount()

        lblIncludeCount.Text = "(" & incount & " extns)"
        lblExcludeCount.Text = "(" & excount & " extns)"
        lblTotalExtns.Text = "(" & totalcount & " extns)"

    End Function

    ''' <summary>
    ''' Adds the stored extensions of backup set setid to the include and exclude lists, skipping
    ''' any already present; bAutoSelect is not read here.
    ''' </summary>
    Private Sub LoadMDBExt(ByVal setid As Integer, ByVal bAutoSelect As Boolean)
        Dim i As Integer
        Dim dbconnection As New ADODB.Connection
        Dim rs As ADODB.Recordset, db As String
        Dim vals As String()
        Dim sISSELECT As String


        On Error GoTo errhandler

        ' The database sits in setdbpath; every method here that reaches BackupSet opens its own
        ' Jet connection to this file and closes it before returning.
        db = AppendBS(setdbpath) & "backup.mdb"

        dbconnection = New ADODB.Connection
        rs = New ADODB.Recordset

        dbconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db
        dbconnection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        dbconnection.Open()

        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        ' Rows with FilePath USER_TYPE or HKEY_CLASSES_ROOT for this set hold the extension lists;
        ' DelExtensions selects the same rows.
        rs.Open("SELECT * FROM BackupSet WHERE (((Backupset.FilePath)='USER_TYPE') OR ((Backupset.Filepath) = 'HKEY_CLASSES_ROOT')) AND (Backupset.SetNameID = " & setid & ")", dbconnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        Do While Not rs.EOF

            If rs.Fields("FileExt").Value IsNot DBNull.Value Then
                ' FileExt can hold several space-separated extensions, as SaveFileExtensions
                ' writes them, e.g. ".jpg .jpeg" with FileName "Image" adds ".jpg<TAB>Image" and
                ' ".jpeg<TAB>Image".
                vals = Split(rs.Fields("FileExt").Value, " ")
                For i = 0 To UBound(vals)
                    If IsIncluded(1, vals(i)) = False Then
                        sISSELECT = vals(i) & Chr(9) & rs.Fields("FileName").Value
                        ' Status "2" goes to the include list and "1" to the exclude list,
                        ' matching what SaveFileExtensions writes; rows with any other status are
                        ' skipped.
                        If rs.Fields("Status").Value = "2" Then
                            lstInclude.Items.Add(sISSELECT)
                            incount = incount + 1
                        ElseIf rs.Fields("Status").Value = "1" Then
                            lstExclude.Items.Add(sISSELECT)
                            excount = excount + 1
                        End If
                    End If
                Next
            End If

            rs.MoveNext()
        Loop

        UpdateCount()

' The normal path falls through to here as well, so the recordset and connection are closed on
' success and after an error.
errclose:
        On Error Resume Next
        rs.Close()
        rs = Nothing
        dbconnection.Close()
        dbconnection = Nothing
        Exit Sub

errhandler:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.LoadMDBExt()")
        Resume errclose
    End Sub


    ''' <summary>
    ''' Deletes every extension row of the given set and returns True, or shows the error and
    ''' returns False.
    ''' </summary>
    Private Function DelExtensions(ByVal setid As Integer) As Boolean
        Dim dbconnection As New ADODB.Connection
        Dim rs As ADODB.Recordset, db As String

        On Error GoTo errhandler

        db = AppendBS(setdbpath) & "backup.mdb"

        dbconnection = New ADODB.Connection
        rs = New ADODB.Recordset

        dbconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db
        dbconnection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        dbconnection.Open()

        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        rs.Open("SELECT Backupset.SetNameID, Backupset.FileExt, Backupset.FileName, Backupset.Status FROM BackupSet WHERE (((Backupset.FilePath)='USER_TYPE') OR ((Backupset.Filepath) = 'HKEY_CLASSES_ROOT')) AND (Backupset.SetNameID = " & setid & ")", dbconnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)

        ' Each current row is deleted and the cursor moved on until EOF, so all rows matched by
        ' the query are removed.
        Do While Not rs.EOF
            rs.Delete()
            rs.MoveNext()
        Loop

        DelExtensions = True

errclose:
        On Error Resume Next
        rs.Close()
        rs = Nothing
        dbconnection.Close()
        dbconnection = Nothing
        Exit Function

errhandler:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.DelExtensions()")
        DelExtensions = False
        Resume errclose

    End Function

    ''' <summary>
    ''' Replaces the stored extension rows of set setid with the current include and exclude lists
    ''' and rewrites FileExtInclude.ini and FileExtExclude.ini from the same grouped items.
    ''' </summary>
    Private Sub SaveFileExtensions(ByVal setid As Integer)

        Dim fi, fx, db As String
        Dim col As Collection
        Dim colExcluded As Collection
        Dim oExt As cExt
        Dim bValue As Boolean

        Dim dbconnection As New ADODB.Connection
        Dim rs As ADODB.Recordset


        On Error GoTo errhandler
        fi = AppendBS(programfolder) & "FileExtInclude.ini"
        fx = AppendBS(programfolder) & "FileExtExclude.ini"
        db = AppendBS(setdbpath) & "backup.mdb"

        '-- remove the previous file extensions
        bValue = DelExtensions(setid)
        ' If the old rows could not be deleted, nothing is written, so the database is never left
        ' holding old and new rows together.
        If bValue = False Then Exit Sub

        dbconnection = New ADODB.Connection
        rs = New ADODB.Recordset

        dbconnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db
        dbconnection.Mode = ADODB.ConnectModeEnum.adModeReadWrite
        dbconnection.Open()

        rs.CursorType = ADODB.CursorTypeEnum.adOpenDynamic
        rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
        ' The whole table is opened only so AddNew can append rows; no existing row is read.
        rs.Open("SELECT * FROM BackupSet", dbconnection, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        col = GetIncludeItems()
        colExcluded = GetExcludedItems()

        ' Output mode truncates the file; each line is a grouped Key,
        ' "description<TAB>extensions", the reverse field order of FileExt.ini lines.
        FileOpen(1, fi, OpenMode.Output)
        Dim i As Integer
        For i = 1 To col.Count
            oExt = New cExt
            oExt = col.Item(i)
            PrintLine(1, oExt.Key)

            rs.AddNew()
            rs.Fields("SetNameID").Value = setid
            rs.Fields("FilePath").Value = "USER_TYPE"
            rs.Fields("FileName").Value = oExt.Filename
            rs.Fields("FileExt").Value = oExt.Ext
            ' New rows always get FilePath USER_TYPE, even though the deletion also removed
            ' HKEY_CLASSES_ROOT rows of this set.
            rs.Fields("Type").Value = 1
            ' Status 2 marks an included extension group; LoadMDBExt reads it back into
            ' lstInclude.
            rs.Fields("Status").Value = 2
            rs.Fields("Permanent").Value = "Y"
            rs.Fields("Temp_Status").Value = 0
            rs.Update()
        Next
        FileClose(1)

        FileOpen(2, fx, OpenMode.Output)
        For i = 1 To colExcluded.Count
            oExt = New cExt
            oExt = colExcluded.Item(i)

            PrintLine(2, oExt.Key)

            rs.AddNew()
            rs.Fields("SetNameID").Value = setid
            rs.Fields("FilePath").Value = "USER_TYPE"
            rs.Fields("FileName").Value = oExt.Filename
            rs.Fields("FileExt").Value = oExt.Ext
            rs.Fields("Type").Value = 1
            ' Status 1 marks an excluded group, read back into lstExclude.
            rs.Fields("Status").Value = 1
            rs.Fields("Permanent").Value = "Y"
            rs.Fields("Temp_Status").Value = 0

            rs.Update()
        Next
        FileClose(2)

errclose:
        On Error Resume Next
        ' An error while a list is written leaves its file open; both numbers are closed here.
        FileClose(1)
        FileClose(2)
        rs.Close()
        rs = Nothing
        dbconnection.Close()
        dbconnection = Nothing
        Exit Sub

errhandler:
        MsgBox("Error:" & Err.Number & " - " & Err.Description & " occurred in " & Err.Source, MsgBoxStyle.Critical, "MideRia.SaveFileExtensions()")
        Resume errclose

    End Sub

    ''' <summary>
    ''' Groups lstInclude items by description, returning one cExt per description with its
    ''' extensions joined by spaces, e.g. ".jpg&lt;TAB&gt;Image" and ".jpeg&lt;TAB&gt;Image" give
    ''' Filename "Image", Ext ".jpg .jpeg", Key "Image&lt;TAB&gt;.jpg .jpeg".
    ''' </summary>
    Private Function GetIncludeItems() As Collection
        Dim col As Collection
        Dim oExt, oc As cExt
        Dim i As Integer

        On Error GoTo errhandler

        col = New Collection

        For i = 0 To lstInclude.Items.Count - 1
            oExt = New cExt
            oExt.Filename = FileDescriptionOnly(lstInclude.Items(i))
            oExt.Ext = ExtensionOnly(lstInclude.Items(i))

            If col.Count > 0 Then
                'check to see if an item with the description already exists
                If col.Contains(oExt.Filename) Then
                    oc = col.Item(oExt.Filename)
                    col.Remove(oExt.Filename)
                    oExt.Filename = oc.Filename
                    oExt.Ext = oc.Ext & " " & oExt.Ext
                    oExt.Key = oc.Filename & Chr(9) & oc.Ext & " " & ExtensionOnly(lstInclude.Items(i))

                    ' The merged item is removed and added again, so it moves to the end of the
                    ' collection and the save order follows the last item of each group.
                    col.Add(oExt, oc.Filename)
                    oc = Nothing
                Else
                    'add it to the collection
                    oExt.Key = oExt.Filename & Chr(9) & oExt.Ext
                    col.Add(oExt, oExt.Filename)
                End If
            Else
                oExt.Key = oExt.Filename & Chr(9) & oExt.Ext
                col.Add(oExt, oExt.Filename)
            End If
            oExt = Nothing
        Next

        GetIncludeItems = col

        Exit Function

errhandler:
        MsgBox("Error in GetIncludeItems(). Err: " & Err.Number & " Description: " & Err.Description)
        ' Resume Next continues with the statement after the failing one, so one bad item shows a
        ' message but the rest are still grouped.
        Resume Next

    End Function

    ''' <summary>
    ''' Same grouping as GetIncludeItems, applied to lstExclude, producing the items saved with
    ''' Status 1.
    ''' </summary>
    Private Function GetExcludedItems() As Collection
        Dim col As Collection
        Dim oExt, oc As cExt
        Dim sTemp, FileDesc As String
        Dim i As Integer

        On Error GoTo errhandler

        col = New Collection

        For i = 0 To lstExclude.Items.Count - 1
            oExt = New cExt
            FileDesc = FileDescriptionOnly(lstExclude.Items(i))
            sTemp = ExtensionOnly(lstExclude.Items(i))

            If col.Count > 0 Then
                'check to see if an item with the description already exists
                If col.Contains(FileDesc) Then
                    oc = col.Item(FileDesc)
                    col.Remove(FileDesc)
                    oExt.Filename = oc.Filename
                    oExt.Ext = oc.Ext & " " & sTemp
                    oExt.Key = oc.Filename & Chr(9) & oc.Ext & " " & sTemp
                    col.Add(oExt, oc.Filename)
                    oc = Nothing
                Else
                    'add it to the collection
                    oExt.Filename = FileDesc
                    oExt.Ext = sTemp
                    oExt.Key = FileDesc & Chr(9) & sTemp
                    col.Add(oExt, FileDesc)
                End If
            Else
                oExt.Filename = FileDesc
                oExt.Ext = sTemp
                oExt.Key = FileDesc & Chr(9) & sTemp
                col.Add(oExt, FileDesc)
            End If
            oExt = Nothing
        Next

        GetExcludedItems = col

        Exit Function

errhandler:
        MsgBox("Error in GetExcludeItems(). Err: " & Err.Number & " Description: " & Err.Description)
        Resume Next

    End Function

    ''' <summary>
    ''' Adds a new extension to FileExt.ini and lstListAll and then straight into the include list;
    ''' nothing happens unless both name and extension are filled in.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim sDesc, sExt, fe, sline As String

        If txtName.Text = "" Or txtExtension.Text = "" Then Exit Sub
        sDesc = txtName.Text
        sExt = txtExtension.Text

        ' The leading dot guarantees FileExtOnly finds a period, so "txt" and ".txt" both become
        ' "txt".
        If Strings.Left(sExt, 1) <> "." Then
            sExt = "." + sExt
        End If

        ' Only the text after the last period is kept, e.g. "tar.gz" becomes ".tar.gz" and then
        ' "gz".
        sExt = FileExtOnly(sExt)

        ' The stored line takes the ".ext<TAB>description" form that LoadFileExtensions reads from
        ' FileExt.ini.
        sline = "." & sExt & Chr(9) & sDesc
        fe = AppendBS(programfolder) & "FileExt.ini"

        ' Append mode adds the line at the end of FileExt.ini and keeps the existing lines.
        FileOpen(2, fe, OpenMode.Append)
        PrintLine(2, sline)
        FileClose(2)

        txtName.Text = ""
        txtExtension.Text = ""

        lstListAll.Items.Add(sline)
        totalcount = totalcount + 1
        ' The same duplicate check as btnInclude_Click, so an extension is never in both lists.
        If IsIncluded(1, "." & sExt) = False Then
            lstInclude.Items.Add(sline)
            incount = incount + 1
        Else
            MsgBox("The Selection " & Chr(34) & sline & Chr(34) & " is already a part of the Include/Exclude List.", , "AutoSelect")
        End If
        UpdateCount()
        btnApply.Enabled = True

    End Sub

    ''' <summary>
    ''' Returns the text after the last period, or "" when there is none, e.g. "archive.tar.gz"
    ''' gives "gz".
    ''' </summary>
    Function FileExtOnly(ByVal sIn As String) As String
        On Error Resume Next

        Dim i As Integer
        FileExtOnly = ""

        For i = Len(sIn) To 1 Step -1
            If Mid(sIn, i, 1) = "." Then
                FileExtOnly = Strings.Right(sIn, Len(sIn) - i)
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Lets the user pick the program file, starting in setdbpath; an empty dialog result clears
    ''' the text box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        EXEFileBrowse.InitialDirectory = AppendBS(setdbpath)
        EXEFileBrowse.ShowDialog()
        If EXEFileBrowse.FileName <> "" Then
            txtExeFile.Text = EXEFileBrowse.FileName
        Else
            txtExeFile.Text = ""
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as Button1_Click for the icon file shown in txtIconFile.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        IconFileBrowse.InitialDirectory = AppendBS(setdbpath)
        IconFileBrowse.ShowDialog()
        If IconFileBrowse.FileName <> "" Then
            txtIconFile.Text = IconFileBrowse.FileName
        Else
            txtIconFile.Text = ""
        End If
        btnApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs LANREROIcon.exe from the application folder on the chosen program and icon files.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Dim sLANREROIcon, sCommand As String

        sLANREROIcon = AppendBS(Application.StartupPath) & "LANREROIcon.exe"
        ' Dir returns "" when the file does not exist, so the tool is never started from a missing
        ' path.
        If Dir(sLANREROIcon) = "" Then
            MsgBox("File Not Found(53). LANREROIcon.exe doesn't exist.")
            Exit Sub
        End If

        If txtExeFile.Text = "" Or txtIconFile.Text = "" Then
            MsgBox("No Selections made. Select the path for Exe File and Icon File first.")
            Exit Sub
        End If

        '--- Passing File and Icon as Command Line Argument
        sCommand = txtExeFile.Text + "$" + txtIconFile.Text
        ' The command has the form "<startup folder>\LANREROIcon.exe <exe path>$<icon path>", with
        ' both paths joined into a single argument.
        sCommand = sLANREROIcon + " " + sCommand
        ' True makes Shell wait until LANREROIcon.exe exits before Apply is enabled.
        Shell(sCommand, AppWinStyle.NormalFocus, True)

        btnApply.Enabled = True

    End Sub

End Class
