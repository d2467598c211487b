''' <summary>
''' Builds two self-extracting installer executables with XceedZipLib from installer files in the
''' application's startup folder: a web restore agent and a disk restore agent. The Load handler
''' sets `configfile` to ServerConfig.ini in the startup folder, fills the server and port boxes
''' from it or from `Globals`, and sets the default destination. The web build writes the server
''' settings into that ini, validates the entries and makes the file name end in "-setup.exe". It
''' then packs the installer files and the ini into an archive that runs setup.exe after extraction,
''' and deletes the ini once the archive is built. The disk restore build follows the same steps
''' without the server settings or the ini. Each checkbox switches its build between a default icon
''' path and a chosen one, and the two builds share one file dialog and one folder dialog.
''' </summary>
Public Class frmAgents
    ''' <summary>
    ''' Set only in Load; the web build writes, packs and deletes this path, so it depends on Load
    ''' having run first.
    ''' </summary>
    Private configfile As String
    ''' <summary>
    ''' Rooting the dialog at the Desktop makes the desktop tree the browsable range; cancelling
    ''' leaves txtDest unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDest.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
    ''' <summary>
    ''' Reset after a pick clears FileName, so a later cancel in either icon browser finds FileName
    ''' empty and leaves its text box unchanged instead of reusing the earlier file.
    ''' </summary>
    Private Sub btnBrowseIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseIcon.Click
        ofd.ShowDialog()
        If ofd.FileName <> "" Then
            txtIconPath.Text = ofd.FileName
            ofd.Reset()
        End If
    End Sub
    ''' <summary>
    ''' The Unicode modifier and W aliases pass every string as UTF-16 to the kernel32 profile
    ''' functions.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' When the key is missing, a non-empty DefaultValue comes back because the API copies it and
    ''' returns its length; an empty default gives a count of zero and the result "".
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim RetVal As String
        ' The API writes into this 1024-space buffer and truncates longer values to 1023
        ' characters plus a terminating null.
        RetVal = Space(1024)
        Dim RetLng As Integer
        RetLng = GetPrivateProfileString(SectionName, KeyName, DefaultValue, RetVal, RetVal.Length(), INIPath)
        ' The return value counts the characters copied, so for a stored Port of "8080" it is 4
        ' and Substring(0, 4) gives "8080" without the trailing spaces.
        If RetLng > 0 Then
            INIRead = RetVal.Substring(0, RetLng)
        Else
            INIRead = ""
        End If
    End Function
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        INIRead = INIRead(INIPath, SectionName, KeyName, "")
    End Function
    ''' <summary>
    ''' A Nothing key makes the API return every key name in the section, each followed by a null
    ''' character, e.g. "Server", "Port" and "UsePassive" joined by nulls.
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        INIRead = INIRead(INIPath, SectionName, Nothing, "")
    End Function
    ''' <summary>
    ''' A Nothing section makes the API return every section name in the file, separated by null
    ''' characters.
    ''' </summary>
    Function INIRead(ByVal INIPath As String) As String
        INIRead = INIRead(INIPath, Nothing, Nothing, "")
    End Function
    ''' <summary>
    ''' The API creates the file, section or key as needed and replaces an existing value of the
    ''' key.
    ''' </summary>
    Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub
    ''' <summary>
    ''' Validates the server fields, rewrites ServerConfig.ini, validates the remaining fields, then
    ''' builds the archive. Because the ini is written before the name and destination checks, a
    ''' later exit still leaves the new ini in place for Load to read next time.
    ''' </summary>
    Private Sub btnBuildWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuildWeb.Click
        ' Any failing statement is skipped and execution continues, so a failed icon copy does
        ' not stop the build. A failed replace of the output file and the Zip result are reported.
        On Error Resume Next
        Dim ok As Boolean
        Dim pZipFilename, pIconPath, pDefaultIconPath As String
        Dim ZipError As XceedZipLib.xcdError

        If txtIP.Text = "" Then
            MsgBox("Invalid Server IP. Please specify LANRERO Server's IP Address or Domain Name.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If
        If txtport.Text = "" Then
            MsgBox("Invalid Port Number. Please specify LANRERO Server's Port Number.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If

        ' Deleting first leaves the ini holding only the three keys written next.
        If System.IO.File.Exists(configfile) Then System.IO.File.Delete(configfile)

        INIWrite(configfile, "Server", "Server", txtIP.Text)
        INIWrite(configfile, "Server", "Port", txtport.Text)
        INIWrite(configfile, "Server", "UsePassive", "true")

        If txtExeFilename.Text = "" Then
            MsgBox("Invalid Entry. Please specify Executable Filename.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If

        ' Rejects an empty destination, setdbpath with or without the appended separator, or a
        ' path for which Dir$ finds no directory match and returns "".
        If txtDest.Text = "" Or txtDest.Text = frmUtility.setdbpath Or txtDest.Text = frmUtility.AppendBS(frmUtility.setdbpath) Or Len(Dir$(txtDest.Text, FileAttribute.Directory)) = 0 Then
            MsgBox("Invalid Entry. Please specify a valid Destination Folder.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If

        ' With no icon chosen, the default rbicon.ico path is used both as the archive icon and
        ' for the copy step below.
        If txtIconPath.Text = "" Then
            txtIconPath.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        End If


        ' Makes the name end in ".exe" and adds "-setup" when it is absent, in any letter case.
        ' "agent" and "agent.EXE" both become "agent-setup.exe", and "agent-setup.exe" is kept.
        ' The Else branch treats the last four characters as ".exe".
        If InStr(txtExeFilename.Text, ".exe", CompareMethod.Text) = 0 Then
            If InStr(txtExeFilename.Text, "-setup", CompareMethod.Text) = 0 Then
                txtExeFilename.Text = txtExeFilename.Text & "-setup.exe"
            Else
                txtExeFilename.Text = txtExeFilename.Text & ".exe"
            End If
        Else
            Dim tstr As String
            tstr = Microsoft.VisualBasic.Left(txtExeFilename.Text, Len(txtExeFilename.Text) - 4)
            If InStr(txtExeFilename.Text, "-setup", CompareMethod.Text) = 0 Then
                txtExeFilename.Text = tstr & "-setup.exe"
            Else
                txtExeFilename.Text = tstr & ".exe"
            End If
        End If

        ' Output path checked for an existing file; the same expression is assigned to ZipFilename
        ' later.
        pZipFilename = frmUtility.AppendBS(txtDest.Text) & txtExeFilename.Text

        ' Answering No aborts the build. After a Yes, a file that still exists means Delete failed
        ' under Resume Next, and Err.Description shows why.
        If System.IO.File.Exists(pZipFilename) Then
            If MsgBox("Destination file already exists. Do you wish to replace this existing file?", MsgBoxStyle.YesNo, "Replace File?") = MsgBoxResult.Yes Then
                System.IO.File.Delete(pZipFilename)
                If System.IO.File.Exists(pZipFilename) Then
                    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Replace File?")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        Dim pExecuteAfter As String
        Dim newXceedZip As New XceedZipLib.XceedZip
        newXceedZip = New XceedZipLib.XceedZipClass
        ok = newXceedZip.License("XCEED-LICENSE-KEY-PLACEHOLDER")
        newXceedZip.ZipFilename = frmUtility.AppendBS(txtDest.Text) & txtExeFilename.Text
        newXceedZip.SfxIconFilename = txtIconPath.Text
        ' Every path is in the startup folder; ServerConfig.ini, written above, is packed with the
        ' installer files, which is why it has to exist before Zip runs.
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "_Setup.dll")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data1.cab")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data1.hdr")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data2.cab")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "ISSetup.dll")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "layout.bin")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.exe")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.ini")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.inx")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "ServerConfig.ini")

        ' Unchecked means a custom icon: it is copied over rbicon.ico in the startup folder and
        ' packed. A failed copy is skipped, and the existence check then decides whether the icon
        ' is packed.
        If CheckBox2.Checked = False Then
            pIconPath = txtIconPath.Text
            pDefaultIconPath = frmUtility.AppendBS(Application.StartupPath) & "rbicon.ico"
            If System.IO.File.Exists(pIconPath) Then
                FileCopy(pIconPath, pDefaultIconPath)
                If System.IO.File.Exists(pDefaultIconPath) Then newXceedZip.AddFilesToProcess(pDefaultIconPath)
            End If
        End If

        newXceedZip.SfxClearMessages()
        newXceedZip.SfxClearButtons()

        ' Files already present at the target are overwritten during extraction.
        newXceedZip.SfxExistingFileBehavior = XceedZipLib.xcdSfxExistingFileBehavior.xseOverwrite
        ' The self-extractor stub is taken from the startup folder next to the packed files.
        newXceedZip.SfxBinaryModule = frmUtility.AppendBS(Application.StartupPath) & "xcdsfx32.bin"
        newXceedZip.ProcessSubfolders = False

        Dim pExecFile As String
        pExecFile = frmUtility.AppendBS(Application.StartupPath) & "setup.exe"
        ' Drops the drive letter and colon (none under Mono), so "C:\Tools\setup.exe"
        ' becomes "\Tools\setup.exe" and the command run after extraction is "%w\Tools\setup.exe".
        pExecFile = (Microsoft.VisualBasic.Right$(pExecFile, Len(pExecFile) - InStr(pExecFile, ":")))
        ' With setup.exe in "C:\App", pExecFile is "\App\setup.exe" and the command becomes
        ' "%w\App\setup.exe".
        pExecuteAfter = "%w" & pExecFile
        newXceedZip.SfxExecuteAfter = newXceedZip.SfxExecuteAfter & pExecuteAfter & "|" & vbCrLf
        ' The extraction target uses the same "%w" prefix as the command above.
        newXceedZip.SfxDefaultUnzipToFolder = "%w"
        newXceedZip.SfxInstallMode = True

        Cursor.Current = Cursors.WaitCursor
        ' Clearing here makes the test below reflect only Zip, not errors skipped earlier such as
        ' a failed icon copy.
        Err.Clear()
        ZipError = newXceedZip.Zip()
        Cursor.Current = Cursors.Default

        ' Three outcomes: a runtime error from Zip, success, or a library error code turned into
        ' text by GetErrorDescription.
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
        ElseIf ZipError = XceedZipLib.xcdError.xerSuccess Then
            ' Only after success is the ini removed, so the next Load falls back to the `Globals`
            ' values; after a failure the ini stays and Load shows the entered server and port
            ' again.
            If System.IO.File.Exists(configfile) Then System.IO.File.Delete(configfile)
            MsgBox("Web Restore Agent Executable created successfully.")
        Else
            MsgBox(newXceedZip.GetErrorDescription(XceedZipLib.xcdValueType.xvtError, ZipError))
        End If

    End Sub


    Private Sub frmAgents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' The web build depends on this assignment to know where to write and delete the ini.
        configfile = frmUtility.AppendBS(Application.StartupPath) & "ServerConfig.ini"
        If System.IO.File.Exists(configfile) Then
            Dim pServer As String
            Dim pPort As String

            ' An empty value from the ini leaves the text box as it was.
            pServer = INIRead(configfile, "Server", "Server", "")
            If pServer <> "" Then txtIP.Text = pServer
            pPort = INIRead(configfile, "Server", "Port", "")
            If pPort <> "" Then txtport.Text = pPort
        Else
            txtIP.Text = Globals.RBSURL
            txtport.Text = Globals.RBSPORT
        End If

        ' The destination is reset to the Web subfolder on every load, whichever source filled the
        ' server fields.
        txtDest.Text = frmUtility.AppendBS(Application.StartupPath) & "Web"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same dialog and behaviour as btnBrowse, but fills the disk restore destination.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DRDestination.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Shares ofd with btnBrowseIcon, so the Reset after a pick affects both icon browsers.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ofd.ShowDialog()
        If ofd.FileName <> "" Then
            DRIcon.Text = ofd.FileName
            ofd.Reset()
        End If
    End Sub
    ''' <summary>
    ''' Same pipeline as the web build without the server checks. It does not write, pack or delete
    ''' ServerConfig.ini, and it reads CheckBox1, DREXEName, DRDestination and DRIcon.
    ''' </summary>
    Private Sub btnBuildDRAgent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuildDRAgent.Click
        On Error Resume Next


        Dim ok As Boolean
        Dim pZipFilename, pIconPath, pDefaultIconPath As String
        Dim ZipError As XceedZipLib.xcdError


        If DREXEName.Text = "" Then
            MsgBox("Invalid Entry. Please specify Executable Filename.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If

        If DRDestination.Text = "" Or DRDestination.Text = frmUtility.setdbpath Or DRDestination.Text = frmUtility.AppendBS(frmUtility.setdbpath) Or Len(Dir$(DRDestination.Text, FileAttribute.Directory)) = 0 Then
            MsgBox("Invalid Entry. Please specify a valid Destination Folder.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        End If

        If DRIcon.Text = "" Then
            DRIcon.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        End If


        ' Same name normalization as the web build: "restore-setup" already contains "-setup" and
        ' becomes "restore-setup.exe".
        If InStr(DREXEName.Text, ".exe", CompareMethod.Text) = 0 Then
            If InStr(DREXEName.Text, "-setup", CompareMethod.Text) = 0 Then
                DREXEName.Text = DREXEName.Text & "-setup.exe"
            Else
                DREXEName.Text = DREXEName.Text & ".exe"
            End If
        Else
            Dim tstr As String
            tstr = Microsoft.VisualBasic.Left(DREXEName.Text, Len(DREXEName.Text) - 4)
            If InStr(DREXEName.Text, "-setup", CompareMethod.Text) = 0 Then
                DREXEName.Text = tstr & "-setup.exe"
            Else
                DREXEName.Text = tstr & ".exe"
            End If
        End If

        pZipFilename = frmUtility.AppendBS(DRDestination.Text) & DREXEName.Text
        If System.IO.File.Exists(pZipFilename) Then
            If MsgBox("Destination file already exists. Do you wish to replace this existing file?", MsgBoxStyle.YesNo, "Replace File?") = MsgBoxResult.Yes Then
                System.IO.File.Delete(pZipFilename)
                If System.IO.File.Exists(pZipFilename) Then
                    MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Replace File?")
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        Dim pExecuteAfter As String
        Dim newXceedZip As New XceedZipLib.XceedZip
        newXceedZip = New XceedZipLib.XceedZipClass
        ok = newXceedZip.License("XCEED-LICENSE-KEY-PLACEHOLDER")
        newXceedZip.ZipFilename = frmUtility.AppendBS(DRDestination.Text) & DREXEName.Text
        newXceedZip.SfxIconFilename = DRIcon.Text
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "_Setup.dll")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data1.cab")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data1.hdr")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "data2.cab")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "ISSetup.dll")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "layout.bin")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.exe")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.ini")
        newXceedZip.AddFilesToProcess(frmUtility.AppendBS(Application.StartupPath) & "setup.inx")

        ' CheckBox1 plays the role that CheckBox2 plays in the web build: unchecked copies the
        ' chosen icon over rbicon.ico in the startup folder and packs it.
        If CheckBox1.Checked = False Then
            pIconPath = DRIcon.Text
            pDefaultIconPath = frmUtility.AppendBS(Application.StartupPath) & "rbicon.ico"
            If System.IO.File.Exists(pIconPath) Then
                FileCopy(pIconPath, pDefaultIconPath)
                If System.IO.File.Exists(pDefaultIconPath) Then newXceedZip.AddFilesToProcess(pDefaultIconPath)
            End If
        End If

        newXceedZip.SfxClearMessages()
        newXceedZip.SfxClearButtons()
        newXceedZip.SfxExistingFileBehavior = XceedZipLib.xcdSfxExistingFileBehavior.xseOverwrite
        newXceedZip.SfxBinaryModule = frmUtility.AppendBS(Application.StartupPath) & "xcdsfx32.bin"
        newXceedZip.ProcessSubfolders = False

        Dim pExecFile As String
        pExecFile = frmUtility.AppendBS(Application.StartupPath) & "setup.exe"
        pExecFile = (Microsoft.VisualBasic.Right$(pExecFile, Len(pExecFile) - InStr(pExecFile, ":")))
        pExecuteAfter = "%w" & pExecFile
        newXceedZip.SfxExecuteAfter = newXceedZip.SfxExecuteAfter & pExecuteAfter & "|" & vbCrLf
        newXceedZip.SfxDefaultUnzipToFolder = "%w"
        newXceedZip.SfxInstallMode = True

        Cursor.Current = Cursors.WaitCursor
        Err.Clear()
        ZipError = newXceedZip.Zip()
        Cursor.Current = Cursors.Default

        ' Unlike the web build, no config file is involved, so success only reports.
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
        ElseIf ZipError = XceedZipLib.xcdError.xerSuccess Then
            MsgBox("Disk Restore Agent Executable created successfully.")
        Else
            MsgBox(newXceedZip.GetErrorDescription(XceedZipLib.xcdValueType.xvtError, ZipError))
        End If

    End Sub

    ''' <summary>
    ''' Checking locks the icon field and forces the default path. Unchecking re-enables it but
    ''' keeps that path until the user picks another, so a build then copies the default icon file
    ''' if it exists.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            DRIcon.Enabled = False
            Button2.Enabled = False
            DRIcon.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        Else
            DRIcon.Enabled = True
            Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as CheckBox1 for the web agent's icon field and browse button.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            txtIconPath.Enabled = False
            btnBrowseIcon.Enabled = False
            txtIconPath.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        Else
            txtIconPath.Enabled = True
            btnBrowseIcon.Enabled = True
        End If
    End Sub

End Class
