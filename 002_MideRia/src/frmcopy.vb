' Packages the setup data folder named by frmUtility.setdbpath into an installer, either by
' copying it into a chosen folder (disk installer) or by zipping it into one self-extracting
' executable per edition with XceedZip. Before each copy or zip, SetEdition writes the edition
' code into three settings files inside that folder, so the output carries that edition. The Load
' handler picks the layout from frmUtility.BuildOption and sets isSilent when a setup.iss file is
' present. Button5_Click later reads isSilent to decide which command the executable runs after it
' unpacks.
Option Strict Off
Option Explicit On
Imports System.IO
Imports XceedZipLib
Public Class frmCopy
    ''' <summary>
    ''' Set only in frmCopy_Load: True when setup.iss exists in the data folder. Button5_Click reads
    ''' it to decide whether the silent-mode choice affects the post-extraction command.
    ''' </summary>
    Public isSilent As Boolean
    ''' <summary>
    ''' Unicode declaration bound to the wide-character Win32 entry point; INIWrite is its only
    ''' caller here, and its Integer result is never checked.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        'Return new file output
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        ' The dialog result is not tested, so cancelling writes whatever SelectedPath already
        ' holds, which may be empty; CreateInstall rejects an empty target.
        FolderBrowserDialog1.ShowDialog()
        txtTargetDir.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub frmCopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set account group/username
        lblAccountGroup.Text = frmUtility.currentaccount

        ' A setup.iss file in the data folder turns on silent mode. Index 0 becomes the default
        ' choice, and isSilent lets Button5_Click act on it.
        If File.Exists(frmUtility.AppendBS(frmUtility.setdbpath) & "setup.iss") Then
            lblSilentMode.Visible = True
            cmbSilentMode.Visible = True
            cmbSilentMode.SelectedIndex = 0
            isSilent = True
        Else
            isSilent = False
        End If

        ' BuildOption 1 shows the single-executable panel (GroupBox2); any other value shows the
        ' disk-copy panel (GroupBox1). Height and button position are moved so the unused panel
        ' leaves no gap.
        If frmUtility.BuildOption = 1 Then
            Me.Text = "Create Single .EXE Installer File"
            Me.Height = 325
            GroupBox1.Visible = False
            GroupBox2.Visible = True
            GroupBox2.Top = 40
            Button3.Top = 265
        Else
            Me.Text = "Create Disk Installer"
            Me.Height = 200
            GroupBox1.Visible = True
            GroupBox2.Visible = False
            Button3.Top = 140
            ' Preselects the first edition so CreateInstall always has an index to act on.
            cmbEdition.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' CreateInstall shows its own messages for an empty or invalid target, so this message
        ' also appears after those refusals, not only after an error.
        If Not CreateInstall() Then
            MsgBox("Unable to complete Copy! Procedure.", MsgBoxStyle.SystemModal)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the whole folder was copied. Every refusal, cancel or trapped error
    ''' leaves blnCopied False.
    ''' </summary>
    Private Function CreateInstall() As Boolean

        On Error GoTo PROC_ERR

        Dim blnResult, blnCopied As Boolean
        Dim SourceFolder, SourceDB As String
        Dim TargetFolder, TargetLic As String
        '-------------------------------------------------------
        SourceFolder = frmUtility.AppendBS(frmUtility.setdbpath)
        SourceDB = frmUtility.AppendBS(SourceFolder) & "backup.mdb"
        blnCopied = False

        ' An empty box is caught here, before AppendBS, so the later check never sees an empty
        ' TargetFolder.
        If txtTargetDir.Text = "" Then
            MsgBox("Invalid Copy Location. Please choose a valid destination folder.", _
            MsgBoxStyle.ApplicationModal + MsgBoxStyle.SystemModal)
            CreateInstall = blnCopied
            Exit Function
        Else
            TargetFolder = frmUtility.AppendBS(txtTargetDir.Text)
        End If

        TargetLic = frmUtility.AppendBS(TargetFolder) & "userlicense.txt"

        'determine selected edition
        Select Case cmbEdition.SelectedIndex
            Case 0
                SetEdition("0")
            Case 1
                SetEdition("1")
            Case 2
                SetEdition("2")
        End Select

        ' Refuses any target whose path contains the source path, which stops the copy from
        ' recursing into its own output. With source "C:\RB\", the target "C:\RB\out\" matches at
        ' position 1 and is refused, while "D:\Inst\" passes.
        If InStr(TargetFolder.Replace("/", "\"), SourceFolder.Replace("/", "\")) > 0 _
                Or SourceFolder = TargetFolder _
                Or TargetFolder = "" Then
            MsgBox("Invalid Copy Location. Please choose another destination folder.", _
            MsgBoxStyle.ApplicationModal + MsgBoxStyle.SystemModal)
            CreateInstall = blnCopied
            Exit Function
        End If

        Cursor.Current = Cursors.WaitCursor
        ' bQuiet is True, so an existing target is overwritten without the CopyDirectory prompt. A
        ' missing source throws, and the error lands in PROC_ERR.
        blnResult = CopyDirectory(SourceFolder, TargetFolder, True)
        ' The license file is copied along with everything else, then removed from the target when
        ' it is not to be shipped; File.Delete does nothing if the file is absent.
        If frmUtility.IncludeLicense = False Then
            File.Delete(TargetLic)
        End If
        Cursor.Current = Cursors.Default

        If blnResult = True Then
            blnCopied = True
            MsgBox("Installation Created on Target: " & TargetFolder, MsgBoxStyle.ApplicationModal + MsgBoxStyle.SystemModal, "RBS Utility")
            Me.Close()
        End If

PROC_EXIT:
        CreateInstall = blnCopied
        Exit Function

' Reports through frmUtility.StdError, then resumes at PROC_EXIT so the function still returns
' False.
PROC_ERR:
        frmUtility.StdError(Err.Number, Err.Description, Err.Source, "RBS Utility.CreateInstall")
        Resume PROC_EXIT
        Resume
    End Function

    ''' <summary>
    ''' Copies every file and subfolder of Src into Dest recursively and overwrites files with the
    ''' same name. Recursive calls pass bQuiet True, so the user is asked at most once, at the top
    ''' level.
    ''' </summary>
    Public Function CopyDirectory(ByVal Src As String, _
                                  ByVal Dest As String, _
                          Optional ByVal bQuiet As Boolean = False) As Boolean
        ' A missing source raises DirectoryNotFoundException rather than returning False, so
        ' callers need an error handler.
        If Not Directory.Exists(Src) Then
            Throw New DirectoryNotFoundException("The directory " & _
                                                 Src & " does not exists")

        ElseIf Directory.Exists(Dest) = False OrElse _
               bQuiet OrElse _
               MessageBox.Show( _
                                "directory " & Dest & " already exists." & vbCrLf & _
                                "If you continue, any files with the same name will be overwritten", _
                                "Continue?", _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2 _
                               ) <> DialogResult.Cancel Then

            ' Adds a trailing separator so the entry names below can be appended directly. For
            ' example, "D:\Inst" becomes "D:\Inst\" before "data.mdb" is added.
            If Dest.Substring(Dest.Length - 1, 1) <> Path.DirectorySeparatorChar Then
                Dest += Path.DirectorySeparatorChar
            End If

            If Directory.Exists(Dest) = False Then
                Directory.CreateDirectory(Dest)
            End If

            ' Directories and files both come back from GetFileSystemEntries; Directory.Exists
            ' tells them apart so subfolders recurse and files are copied.
            For Each element As String In Directory.GetFileSystemEntries(Src)

                If Directory.Exists(element) Then
                    CopyDirectory(element, Dest & Path.GetFileName(element), True)
                Else
                    File.Copy(element, Dest & Path.GetFileName(element), True)
                End If
            Next

            Return True
        End If

    End Function

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Return new file output
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowserDialog1.ShowDialog()
        txtExeDestFolder.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Reset clears the chosen FileName after it is taken, so the next open starts without a
        ' stale selection.
        ofd.ShowDialog()
        If ofd.FileName <> "" Then
            txtExeIconPath.Text = ofd.FileName
            ofd.Reset()
        End If
    End Sub

    Private Sub chkUseDefault_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDefault.CheckedChanged
        ' Checking the box locks the icon field to rbicon.ico in the data folder. Unchecking it
        ' re-enables manual choice but keeps the current path until it is replaced.
        If chkUseDefault.Checked Then
            txtExeIconPath.Enabled = False
            Button4.Enabled = False
            txtExeIconPath.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        Else
            txtExeIconPath.Enabled = True
            Button4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds one self-extracting executable for each edition flagged in Globals.gEdition, all from
    ''' the same data folder. The edition code is rewritten before each zip, so each archive packs
    ''' that edition's settings.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim exeResult, bReplaceConfirmed As Boolean, fullFilename As String
        Dim exeBuilt, exeFailed As Boolean
        ' A failing statement (a locked file that cannot be deleted, a zip setting) ends the run
        ' and is reported.
        On Error GoTo ExeErr

        If txtSelfExeName.Text = "" Then
            MsgBox("Invalid Entry. Please specify Executable Filename.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        ElseIf txtExeDestFolder.Text = "" Or txtExeDestFolder.Text = frmUtility.setdbpath _
            Or txtExeDestFolder.Text = frmUtility.AppendBS(frmUtility.setdbpath) Or Len(Dir(txtExeDestFolder.Text, FileAttribute.Directory)) = 0 Then
            MsgBox("Invalid Entry. Please specify a valid Destination Folder.", MsgBoxStyle.OkOnly, "Validate Entries")
            Exit Sub
        ElseIf txtExeIconPath.Text = "" Then
            txtExeIconPath.Text = frmUtility.AppendBS(frmUtility.setdbpath) & "rbicon.ico"
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim i As Integer = 0
        Dim strFilename As String

        ' Runs for i = 0, 1 and 2. Character i+1 of gEdition flags each edition, so "101" builds
        ' the pers and serv executables and skips desk.
        Do While i <= 2

            Dim exeDest As String

            ' The name is reloaded from the text box on each pass, so one edition's suffix never
            ' carries over into the next.
            fullFilename = txtSelfExeName.Text

            ' The suffix depends on the typed name. "App" becomes "App-pers-setup.exe",
            ' "App-setup" becomes "App-setup-pers.exe", and "App.exe" loses its last four
            ' characters to become "App-pers-setup.exe". The desk and serv cases below follow the
            ' same pattern.
            If Mid(Globals.gEdition, i + 1, 1) = "1" Then
                Select Case i
                    Case 0
                        SetEdition("0")
                        If InStr(fullFilename, ".exe") = 0 Then
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename += "-pers-setup.exe"
                            Else
                                fullFilename += "-pers.exe"
                            End If
                        Else
                            strFilename = Strings.Left(fullFilename, Len(fullFilename) - 4)
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename = strFilename & "-pers-setup.exe"
                            Else
                                fullFilename = strFilename & "-pers.exe"
                            End If
                        End If
                    Case 1
                        SetEdition("1")
                        If InStr(fullFilename, ".exe") = 0 Then
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename += "-desk-setup.exe"
                            Else
                                fullFilename += "-desk.exe"
                            End If
                        Else
                            strFilename = Strings.Left(fullFilename, Len(fullFilename) - 4)
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename = strFilename & "-desk-setup.exe"
                            Else
                                fullFilename = strFilename & "-desk.exe"
                            End If
                        End If
                    Case 2
                        SetEdition("2")
                        If InStr(fullFilename, ".exe") = 0 Then
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename += "-serv-setup.exe"
                            Else
                                fullFilename += "-serv.exe"
                            End If
                        Else
                            strFilename = Strings.Left(fullFilename, Len(fullFilename) - 4)
                            If InStr(fullFilename, "-setup") = 0 Then
                                fullFilename = strFilename & "-serv-setup.exe"
                            Else
                                fullFilename = strFilename & "-serv.exe"
                            End If
                        End If
                End Select

                exeDest = frmUtility.AppendBS(txtExeDestFolder.Text) & fullFilename

                ' One Yes covers every later edition in this run, which are then deleted silently.
                ' No ends the whole run, so editions still pending are not built.
                If File.Exists(exeDest) Then
                    If Not bReplaceConfirmed Then
                        If MsgBox("Destination file already exists. " & _
                                    "Do you wish to replace this existing file?", MsgBoxStyle.YesNo, _
                                    "Replace File?") = MsgBoxResult.Yes Then
                            bReplaceConfirmed = True
                            Cursor.Current = Cursors.WaitCursor
                            File.Delete(exeDest)
                        Else
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    Else
                        File.Delete(exeDest)
                    End If
                End If

                Dim objErr As xcdError
                Dim strHead, strDestFile As String
                Dim objZip As XceedZip = New XceedZip
                objZip = New XceedZip

                exeResult = objZip.License("YOUR-XCEED-LICENSE-KEY")

                objZip.ZipFilename = frmUtility.AppendBS(txtExeDestFolder.Text) & fullFilename
                objZip.SfxIconFilename = txtExeIconPath.Text

                ' Packs the entire data folder, subfolders included, so the settings just written
                ' by SetEdition go into this archive.
                objZip.FilesToProcess = frmUtility.AppendBS(frmUtility.setdbpath) & "*.*"

                objZip.SfxClearMessages()
                objZip.SfxClearButtons()
                objZip.SfxExistingFileBehavior = XceedZipLib.xcdSfxExistingFileBehavior.xseOverwrite
                objZip.SfxBinaryModule = frmUtility.AppendBS(Application.StartupPath) & "xcdsfx32.bin"

                objZip.ProcessSubfolders = True

                strDestFile = frmUtility.AppendBS(frmUtility.setdbpath) & "setup.exe"
                ' Drops the drive letter and colon so the path can follow "%w". For example,
                ' "C:\RB\setup.exe" becomes "\RB\setup.exe"; a path with no drive (Mono) stays whole.
                strDestFile = Strings.Right(strDestFile, Len(strDestFile) - InStr(strDestFile, ":"))
                ' The unpack folder is also "%w", so this command refers to setup.exe inside the
                ' extracted files.
                strHead = "%w" & strDestFile

                If isSilent = True Then
                    ' With setup.iss present, "-s" is passed to setup.exe unless the user chose
                    ' "No". Without setup.iss, no argument is passed.
                    If cmbSilentMode.SelectedItem = "No" Then
                        objZip.SfxExecuteAfter = objZip.SfxExecuteAfter & strHead & "|" & vbCrLf
                    Else
                        objZip.SfxExecuteAfter = objZip.SfxExecuteAfter & (strHead & "|-s" & vbCrLf)
                    End If
                Else
                    objZip.SfxExecuteAfter = objZip.SfxExecuteAfter & (strHead & "|" & vbCrLf)
                End If

                objZip.SfxDefaultUnzipToFolder = "%w"
                objZip.SfxInstallMode = True
                objErr = objZip.Zip()

                ' Shell returns without waiting, so signing runs alongside the next edition's
                ' build. A zip error is shown, and the loop goes on with the remaining editions.
                If objErr = xcdError.xerSuccess Then
                    exeBuilt = True
                    If chkSign.Checked = True Then
                        Shell(Application.StartupPath & "\signcode.exe", AppWinStyle.NormalFocus)
                    End If
                Else
                    exeFailed = True
                    Cursor.Current = Cursors.Default
                    MsgBox(objZip.GetErrorDescription(xcdValueType.xvtError, objErr), MsgBoxStyle.SystemModal)
                End If

            End If

            i += 1
        Loop

        Cursor.Current = Cursors.Default

        ' Success is shown only when an edition was built and none failed.
        If exeBuilt And Not exeFailed Then
            MsgBox("Self-extracting Executable(s) created successfully.", MsgBoxStyle.SystemModal)
        End If
        Exit Sub

' Any trapped failure ends the whole loop. Editions already built stay on disk, and no success
' message is shown.
ExeErr:
        Cursor.Current = Cursors.Default
        frmUtility.StdError(Err.Number, Err.Description, Err.Source, "RBS Utility.Button5_Click")
    End Sub

    ''' <summary>
    ''' Writes the edition code to three files in the data folder: the registry export, rbackup.ini
    ''' under [configuration] AccountType, and clsetup.ini under [root] PType. On Error Resume Next
    ''' lets a failed write pass silently.
    ''' </summary>
    Public Sub SetEdition(ByVal mEdition As String)
        'UPDATE account settings
        On Error Resume Next
        Dim INIFile, INIF, ClINIF As String
        INIFile = frmUtility.AppendBS(frmUtility.setdbpath) & "rbackup.ini"
        INIF = frmUtility.AppendBS(frmUtility.setdbpath) & "rbackup.reg"
        ClINIF = frmUtility.AppendBS(frmUtility.setdbpath) & "clsetup.ini"
        Dim Section As String

        Section = "HKEY_LOCAL_MACHINE\SOFTWARE\FennoVik, Inc.\Remote Backup\Settings"

        ' The quotes are part of the key and value so the written line reads "PType"="0", the form
        ' a registry export file uses.
        INIWrite(INIF, Section, """PType""", """" & mEdition & """")
        INIWrite(INIFile, "configuration", "AccountType", mEdition)
        INIWrite(ClINIF, "root", "PType", mEdition)

    End Sub

    Public Sub INIWrite( _
    ByVal INIPath As String, _
    ByVal SectionName As String, _
    ByVal KeyName As String, _
    ByVal TheValue As String)

        ' Creates the file or section if missing and replaces an existing key's value.
        WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the packages form without a modal wait; this form stays usable.
        frmpackages.Show()
    End Sub

    Private Sub cmbSilentMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSilentMode.SelectedIndexChanged

    End Sub
End Class
